''' <summary>
''' Writes caught exceptions to a log file, one file per day named after the date (yyyyMMdd.log).
''' Each line: the time in the given DateFormat padded to DateWidth, the category padded to
''' CategoryWidth, and the exception's message. Nothing is written while Saveit is False.
''' </summary>
Public Class ApplicationLogFile

    ''' <summary>
    ''' How the date names the file; YYYYMMDD is the only one.
    ''' </summary>
    Public Enum DateEncodingType
        YYYYMMDD = 0
    End Enum

    Public Property Saveit As Boolean
    Public Property CategoryWidth As Integer
    Public Property DateWidth As Integer

    Dim myDateFormat As DateFormat
    Dim myLogPath As String

    ''' <summary>
    ''' InUserAppData True puts the log into the user's application data (Pelnotor\MyWorkTimer),
    ''' which the user can always write; False puts it beside the program.
    ''' </summary>
    Sub New(ByVal DateEncoding As DateEncodingType, ByVal InUserAppData As Boolean, ByVal TimeFormat As DateFormat)
        myDateFormat = TimeFormat
        If InUserAppData Then
            myLogPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Pelnotor", "MyWorkTimer")
        Else
            myLogPath = AppDomain.CurrentDomain.BaseDirectory
        End If
    End Sub

    Public Sub WriteToLog(ByVal ex As Exception, ByVal Category As String)
        ' Logging must never throw into the Catch block that called it. A message over several
        ' lines is joined, so each call stays one line.
        Try
            If Not Saveit Then Exit Sub
            Dim myLine As String = FormatDateTime(Now, myDateFormat).PadRight(DateWidth) & " " & Category.PadRight(CategoryWidth) & " " & ex.Message.Replace(vbCr, "").Replace(vbLf, " ")
            IO.Directory.CreateDirectory(myLogPath)
            IO.File.AppendAllText(IO.Path.Combine(myLogPath, Now.ToString("yyyyMMdd") & ".log"), myLine & Environment.NewLine)
        Catch

        End Try
    End Sub

End Class
