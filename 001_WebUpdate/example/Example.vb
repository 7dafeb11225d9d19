' Example for the WebUpdate library:
'   WebUpdate.Example.exe <UpdateMessages file> [<URL>]
' loads the UpdateMessages file and prints it back as XML; for a URL it prints what WebAid tells of it.
Imports System.Xml
Imports WebUpdate

Module Example

    Sub Main(args() As String)
        If args.Length = 0 Then
            Console.WriteLine("Usage: WebUpdate.Example.exe <UpdateMessages file> [<URL>]")
            Return
        End If

        Dim myMessages As UpdateMessages = UpdateMessages.FromXmlFile(args(0))
        Dim myDoc As New XmlDocument
        myDoc.AppendChild(myMessages.ToXMLNode(myDoc))
        myDoc.Save(Console.Out)
        Console.WriteLine()

        If args.Length > 1 Then
            Dim myUrl As String = args(1)
            Dim mySize As Long = WebAid.WebFileSize(myUrl)
            Console.WriteLine("File name:  " & WebAid.FileNameFromURL(myUrl))
            Console.WriteLine("Extension:  " & WebAid.FileExtFromURL(myUrl))
            Console.WriteLine("Size:       " & If(mySize < 0, "unknown", WebAid.FileSizeToString(CInt(mySize), 1)))
            Console.WriteLine("Available:  " & WebAid.IsWebAvailable(myUrl).ToString)
        End If
    End Sub

End Module
