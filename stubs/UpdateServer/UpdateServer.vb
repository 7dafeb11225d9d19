' Stand-in for the maker's update server. Serves on http://127.0.0.1:<port>/ (port from the first
' argument, default 8080) the release file release.xml beside it, with its own address put in for
' %SERVER%, and the stand-in setup program Setup.exe, which the build copies beside it. It writes the
' release file's address into the registry value UpdateUrl under
' HKEY_CURRENT_USER\SOFTWARE\Pelnotor\MyWorkTimer, where myWorkTimer2013 reads it.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Microsoft.Win32

Module UpdateServer

    Sub Main(args() As String)
        Dim myAddress As String = "http://127.0.0.1:" & If(args.Length > 0, args(0), "8080") & "/"
        Dim myDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim myListener As New HttpListener
        myListener.Prefixes.Add(myAddress)
        myListener.Start()
        Using myKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Pelnotor\MyWorkTimer")
            myKey.SetValue("UpdateUrl", myAddress & "release.xml")
        End Using
        Console.WriteLine("Update server stand-in on " & myAddress & "release.xml (UpdateUrl set). Ctrl+C ends it.")

        Do
            Dim myContext As HttpListenerContext = myListener.GetContext()
            Dim myName As String = myContext.Request.Url.AbsolutePath.TrimStart("/"c)
            Dim myData() As Byte = Nothing
            If myName = "release.xml" Then
                myData = Encoding.UTF8.GetBytes(File.ReadAllText(Path.Combine(myDir, myName)).Replace("%SERVER%", myAddress))
            ElseIf myName = "Setup.exe" Then
                myData = File.ReadAllBytes(Path.Combine(myDir, myName))
            End If
            Console.WriteLine(myContext.Request.HttpMethod & " /" & myName & If(myData Is Nothing, " 404", " 200"))
            If myData Is Nothing Then
                myContext.Response.StatusCode = 404
            Else
                myContext.Response.ContentLength64 = myData.Length
                If myContext.Request.HttpMethod <> "HEAD" Then myContext.Response.OutputStream.Write(myData, 0, myData.Length)
            End If
            myContext.Response.Close()
        Loop
    End Sub

End Module
