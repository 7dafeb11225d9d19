' Stand-in for the setup program of a new myWorkTimer2013 release, which the update server offers.
' It installs nothing: it only tells on its output and in Setup.log beside itself that it ran and
' which version it installs (its own AssemblyVersion, the version of stubs/UpdateServer/release.xml).
Imports System.IO

Module Setup

    Sub Main()
        Dim myText As String = Now.ToString & " Setup stand-in ran: installs version " & GetType(Setup).Assembly.GetName().Version.ToString
        Console.WriteLine(myText)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Setup.log"), myText & Environment.NewLine)
    End Sub

End Module
