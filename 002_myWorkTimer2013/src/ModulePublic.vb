' Shared helpers for the timer: re-dating and trimming DateTime values, reading, writing and
' deleting string values under a registry key, asking WMI for boot and interactive-logon times,
' cropping a strip from an image, and switching a per-user Run entry on or off. Most helpers catch
' their own exceptions and return a fallback (Now, the supplied default, False or the source
' image) instead of throwing, so callers must accept those fallbacks as possible results. The
' registry helpers open and close their own subkey on each call, and no state is kept between
' calls.
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Management
Imports myWorkTimer2013.ModulePublic

Module ModulePublic

    ''' <summary>
    ''' correct DateOnly part of this MyDateTime using Now
    ''' </summary>
    ''' <returns></returns>
    Public Function FixDateTimeReg(ByVal MyDateTime As DateTime) As DateTime
        Try
            ' Keeps only the hour and minute of MyDateTime, with seconds forced to 0, on today's
            ' date; e.g. 3 Jan 08:45:30 read on 10 Mar gives 10 Mar 08:45:00.
            Return New DateTime(Now.Year, Now.Month, Now.Day, MyDateTime.Hour, MyDateTime.Minute, 0)
        Catch ex As Exception
            Return Now
        End Try
    End Function

    ''' <summary>
    ''' remove Time part of this MyDateTime
    ''' </summary>
    ''' <returns></returns>
    Public Function GetDateOnly(ByVal MyDateTime As DateTime) As DateTime
        Try
            ' Building a new value at midnight also leaves its Kind as Unspecified, whatever Kind
            ' the input had.
            Return New DateTime(MyDateTime.Year, MyDateTime.Month, MyDateTime.Day, 0, 0, 0)
        Catch ex As Exception
            Return Now
        End Try
    End Function

    ''' <summary>
    ''' get registry value
    ''' </summary>
    Public Function GetRegistryValue(regKey As RegistryKey, subKey As String, valueName As String, ByVal DefaultResult As String) As String
        ' The result starts as DefaultResult, so a missing subkey or any outer exception returns
        ' it unchanged.
        GetRegistryValue = DefaultResult
        Dim myRegKey As RegistryKey
        Try
            myRegKey = regKey.OpenSubKey(subKey)
            If myRegKey IsNot Nothing Then
                Try
                    ' A missing value makes GetValue return Nothing, and ToString then throws into
                    ' the inner catch, giving the default. Non-string values come back as their
                    ' ToString text.
                    GetRegistryValue = myRegKey.GetValue(valueName).ToString()
                Catch ex As Exception
                    GetRegistryValue = DefaultResult
                End Try
                ' The inner Try keeps a failed read from skipping this Close.
                myRegKey.Close()
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' set registry value
    ''' </summary>
    Public Function SetRegistryValue(regKey As RegistryKey, subKey As String, valueName As String, value As String) As Boolean
        Try
            ' The subkey is opened writable, and if it is absent it is created with read-write
            ' access.
            Dim myRegKey As RegistryKey = regKey.OpenSubKey(subKey, True)
            If myRegKey Is Nothing Then
                myRegKey = regKey.CreateSubKey(subKey, RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
            If myRegKey IsNot Nothing Then
                myRegKey.SetValue(valueName, value)
                myRegKey.Close()
                ' True only after the value was written; a null key or any exception ends in
                ' False.
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' delete registry value
    ''' </summary>
    Public Function DeleteRegistryValue(regKey As RegistryKey, subKey As String, valueName As String) As Boolean
        Dim myRegKey As RegistryKey

        Try
            myRegKey = regKey.OpenSubKey(subKey, True)
            If Not (myRegKey Is Nothing) Then
                Dim ret As Boolean = True
                Try
                    ' DeleteValue throws when the value is absent, so deleting a missing value
                    ' returns False, the same as a missing subkey.
                    myRegKey.DeleteValue(valueName)
                Catch ex As Exception
                    ret = False
                End Try
                myRegKey.Close()
                Return ret
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' get the last boot time of the system
    ''' </summary>
    Public Function GetSystemBootTime() As DateTime
        Dim BootTime As DateTime
        Dim mo As ManagementObject
        Dim query As SelectQuery
        Dim searcher As ManagementObjectSearcher
        Try
            ' Primary='true' selects the running OS. If several rows come back the last one wins,
            ' and if none come back BootTime keeps its default DateTime.MinValue.
            ' ManagementDateTimeConverter turns the CIM datetime string into a DateTime.
            query = New SelectQuery("SELECT LastBootUpTime FROM Win32_OperatingSystem WHERE Primary='true'")
            searcher = New ManagementObjectSearcher(query)
            For Each mo In searcher.Get()
                BootTime = ManagementDateTimeConverter.ToDateTime(mo.Properties("LastBootUpTime").Value.ToString())
            Next
            searcher = Nothing
            mo = Nothing
            Return BootTime
        Catch ex As Exception
            Return Now
        End Try
    End Function

    ''' <summary>
    ''' get the start time of the interactive user session
    ''' </summary>
    Public Function GetUserLoginTime() As DateTime
        Dim LoginTime As DateTime
        Dim mo As ManagementObject
        Dim query As SelectQuery
        Dim searcher As ManagementObjectSearcher
        Try
            ' Now is overwritten later by LoginTime, which stays DateTime.MinValue when no session
            ' has LogonType 2 (interactive); with several such sessions the last one enumerated
            ' wins.
            GetUserLoginTime = Now
            query = New SelectQuery("Select * from Win32_Session")
            searcher = New ManagementObjectSearcher(query)
            For Each mo In searcher.Get()
                If mo.Properties("LogonType").Value.ToString().Equals("2") Then
                    LoginTime = ManagementDateTimeConverter.ToDateTime(mo.Properties("StartTime").Value.ToString())
                End If
            Next
            searcher = Nothing
            mo = Nothing
            GetUserLoginTime = LoginTime
        Catch ex As Exception
            GetUserLoginTime = Now
        End Try
    End Function

    ''' <summary>
    ''' copy one Image source part to an Image of size ToDestWidth, ImageHeight
    ''' </summary>
    ''' <returns></returns>
    Public Function CopyImagePart(ByVal MySourceImage As Image, ByVal FromSourceX As Integer, ByVal ToDestWidth As Integer, ByVal ImageHeight As Integer) As Image
        Try
            Dim SourceImg As New Bitmap(MySourceImage)
            Dim DestImg As New Bitmap(ToDestWidth, ImageHeight)
            Dim DestGraphics As Graphics = Graphics.FromImage(DestImg)
            ' Copies a ToDestWidth-wide strip of the top ImageHeight rows starting at FromSourceX;
            ' e.g. FromSourceX 100, width 50, height 20 copies source columns 100 to 149.
            Dim Src As New Rectangle(FromSourceX, 0, ToDestWidth, ImageHeight)
            Dim Dst As New Rectangle(0, 0, ToDestWidth, ImageHeight)
            DestGraphics.DrawImage(SourceImg, Dst, Src, GraphicsUnit.Pixel)
            DestGraphics.Dispose()
            SourceImg.Dispose()
            Return DestImg
        Catch ex As Exception
            ' On failure the caller gets back the very instance it passed in, not a new bitmap.
            Return MySourceImage
        End Try
    End Function

    ''' <summary>
    ''' return max(A,B) integer
    ''' </summary>
    Public Function getLargeInt(ByVal A As Integer, ByVal B As Integer) As Integer
        ' When A equals B, B is returned.
        If A > B Then Return A Else Return B
    End Function

    ''' <summary>
    ''' Autostart Enable/Disable myWorkTimer
    ''' </summary>
    Function Autostart(ByVal AutostartEnable As Boolean)
        Dim regKey As Microsoft.Win32.RegistryKey
        ' Uses the current user's Run key, with the assembly name as the value name and the entry
        ' assembly path as the data. Passing False to DeleteValue keeps a missing entry from
        ' throwing.
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        If AutostartEnable Then
            regKey.SetValue(My.Application.Info.AssemblyName, System.Reflection.Assembly.GetEntryAssembly().Location)
        Else
            regKey.DeleteValue(My.Application.Info.AssemblyName, False)
        End If
        regKey.Close()
        ' The function has no declared return type, so it returns the flag as Object.
        Return AutostartEnable
    End Function

End Module
