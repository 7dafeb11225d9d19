Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml
Imports WebUpdate
Imports Xunit

''' <summary>
''' The tests drive WebUpdater and UpdateDialog against a local HTTP server, pumping Windows Forms
''' messages so that work posted with BeginInvoke gets to run.
''' </summary>
Public Class WebUpdateTests

    ''' <summary>A server on 127.0.0.1 that answers each path with its bytes; unknown paths get 404.</summary>
    Private Shared Function Serve(files As Dictionary(Of String, Byte())) As String
        ' Port 0 makes the system pick a free port; the TcpListener is stopped at once so that
        ' HttpListener can bind the same port under its prefix.
        Dim tcp As New TcpListener(IPAddress.Loopback, 0)
        tcp.Start()
        Dim url As String = "http://127.0.0.1:" & CType(tcp.LocalEndpoint, IPEndPoint).Port & "/"
        tcp.Stop()
        Dim listener As New HttpListener
        listener.Prefixes.Add(url)
        listener.Start()
        ' Answers requests one at a time for the rest of the process; as a background thread it
        ' does not keep the test run alive.
        Dim t As New Thread(Sub()
                                Do
                                    Dim ctx As HttpListenerContext = listener.GetContext()
                                    Dim data() As Byte = Nothing
                                    If files.TryGetValue(ctx.Request.Url.AbsolutePath, data) Then
                                        ' The length is set for HEAD requests too, so those get
                                        ' the size header without any body.
                                        ctx.Response.ContentLength64 = data.Length
                                        If ctx.Request.HttpMethod <> "HEAD" Then ctx.Response.OutputStream.Write(data, 0, data.Length)
                                    Else
                                        ctx.Response.StatusCode = 404
                                    End If
                                    ctx.Response.Close()
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
        Return url
    End Function

    Private Shared Function ReleaseFile(version As String, state As String) As Byte()
        ' A Release document in the shape Release.FromXMLNode reads, with the given version and
        ' state and a fixed SetupURL and comment.
        Return Encoding.UTF8.GetBytes("<Release><Version>" & version & "</Version><ReleaseState>" & state &
            "</ReleaseState><SetupURL>http://127.0.0.1/Setup.exe</SetupURL><Comment>New</Comment></Release>")
    End Function

    Private Shared Function Running() As Version
        ' Parsed exactly as WebUpdater.Search does, so test versions compare against the same
        ' running version.
        Return New Version(Application.ProductVersion.Split("+"c)(0))
    End Function

    ''' <summary>SearchAsync with a shown ParentForm; pumps its messages until SearchCompleted or the wait ends.
    ''' A dialog that opens is recorded and closed.</summary>
    Private Shared Function Search(url As String, Optional lastUpdate As Date = Nothing, Optional waitMs As Integer = 10000, Optional ByRef dialog As Form = Nothing) As UpdateEventArgs
        Dim result As UpdateEventArgs = Nothing
        Dim shown As Form = Nothing
        Using parent As New Form
            parent.Show()
            ' With Interval Day and the default LastUpdate, the next search date lies far in the
            ' past and SearchAsync searches. With Now minus 23 hours, it lies an hour ahead and no
            ' search starts.
            Dim updater As New WebUpdater With {.ParentForm = parent, .UpdateURL = url, .Interval = WebUpdater.UpdateInterval.Day, .LastUpdate = lastUpdate}
            AddHandler updater.SearchCompleted, Sub(s, e)
                                                    result = e
                                                    ' SearchCompleted is raised before SearchDone opens
                                                    ' the modal dialog. This posted call therefore runs
                                                    ' inside the dialog's message loop, finds the open
                                                    ' UpdateDialog and closes it, so ShowDialog does not
                                                    ' return OK and the parent is not closed.
                                                    parent.BeginInvoke(Sub()
                                                                           shown = Application.OpenForms.OfType(Of UpdateDialog).FirstOrDefault
                                                                           If shown IsNot Nothing Then shown.Close()
                                                                       End Sub)
                                                End Sub
            updater.SearchAsync()
            Dim sw As Stopwatch = Stopwatch.StartNew
            ' Waits for a result, and after a Yes also for the dialog to be seen, or until waitMs
            ' passes. DoEvents lets the calls posted with BeginInvoke run on this thread.
            While (result Is Nothing OrElse (result.SearchResult = UpdateSearchResult.Yes AndAlso shown Is Nothing)) AndAlso sw.ElapsedMilliseconds < waitMs
                Application.DoEvents()
                Thread.Sleep(10)
            End While
        End Using
        dialog = shown
        Return result
    End Function

    <Fact>
    Public Sub MessagesRoundTripAndFileDefaults()
        Dim msg As New UpdateMessages With {.StartButtonText = "Go", .NoNewVersionAvailable = "Nothing new"}
        ' Writes every property to XML and reads it back; every public property must come back
        ' equal.
        Dim back As UpdateMessages = UpdateMessages.FromXMLNode(msg.ToXMLNode(New XmlDocument))
        For Each p In GetType(UpdateMessages).GetProperties
            Assert.Equal(p.GetValue(msg), p.GetValue(back))
        Next

        Dim file As String = Path.GetTempFileName
        ' The unknown element is ignored, and InstallButtonText is missing from the file, so it
        ' must keep its default.
        IO.File.WriteAllText(file, "<UpdateMessages><StartButtonText>Go</StartButtonText><Unknown>x</Unknown><CancelButtonText>Stop</CancelButtonText></UpdateMessages>")
        Dim loaded As UpdateMessages = UpdateMessages.FromXmlFile(file)
        IO.File.Delete(file)
        Assert.Equal("Go", loaded.StartButtonText)
        Assert.Equal("Stop", loaded.CancelButtonText)
        Assert.Equal(New UpdateMessages().InstallButtonText, loaded.InstallButtonText)
    End Sub

    <Fact>
    Public Sub HigherReleasedVersionGivesYesAndShowsTheDialog()
        ' One major version above the running one, so the release always compares as newer.
        Dim higher As New Version(Running.Major + 1, 0, 0, 0)
        Dim url As String = Serve(New Dictionary(Of String, Byte()) From {{"/release.xml", ReleaseFile(higher.ToString, "Released")}})
        Dim dialog As Form = Nothing
        Dim e As UpdateEventArgs = Search(url & "release.xml", dialog:=dialog)
        Assert.Equal(UpdateSearchResult.Yes, e.SearchResult)
        Assert.Equal(higher, e.Release.Version)
        Assert.Equal("http://127.0.0.1/Setup.exe", e.Release.SetupURL)
        Assert.NotNull(dialog)
        Assert.Contains("New", DirectCast(dialog, UpdateDialog).LabelComment.Text)
    End Sub

    <Fact>
    Public Sub SameVersionOrSuspendedGivesNo()
        Dim url As String = Serve(New Dictionary(Of String, Byte()) From {
            {"/same.xml", ReleaseFile(Running.ToString, "Released")},
            {"/suspended.xml", ReleaseFile(New Version(Running.Major + 1, 0).ToString, "Suspended")}})
        Assert.Equal(UpdateSearchResult.No, Search(url & "same.xml").SearchResult)
        Assert.Equal(UpdateSearchResult.No, Search(url & "suspended.xml").SearchResult)
    End Sub

    <Fact>
    Public Sub UnreachableOrMalformedGivesError()
        ' The Version constructor rejects "1.x", the missing file gets a 404, and port 1 refuses
        ' the connection; each lands in Search's Catch as Error.
        Dim url As String = Serve(New Dictionary(Of String, Byte()) From {{"/bad.xml", Encoding.UTF8.GetBytes("<Release><Version>1.x</Version></Release>")}})
        Assert.Equal(UpdateSearchResult.Error, Search(url & "bad.xml").SearchResult)
        Assert.Equal(UpdateSearchResult.Error, Search(url & "missing.xml").SearchResult)
        Assert.Equal(UpdateSearchResult.Error, Search("http://127.0.0.1:1/release.xml").SearchResult)
    End Sub

    <Fact>
    Public Sub SearchAsyncWaitsForTheInterval()
        Dim url As String = Serve(New Dictionary(Of String, Byte()) From {{"/release.xml", ReleaseFile("99.0", "Released")}})
        ' No search starts, so the handler never runs and the result stays Nothing; the one-second
        ' wait bounds the test.
        Assert.Null(Search(url & "release.xml", Now.AddHours(-23), 1000))
    End Sub

    <Fact>
    Public Sub DownloadPutsTheSetupFileIntoTemp()
        ' The upper bound makes 100001 bytes, filled from a fixed seed so the file compares byte
        ' for byte.
        Dim data(100000) As Byte
        Call New Random(3).NextBytes(data)
        Dim url As String = Serve(New Dictionary(Of String, Byte()) From {{"/WebUpdateTestSetup.exe", data}})
        Dim oldContext As SynchronizationContext = SynchronizationContext.Current
        ' Without this context, WebClient's completion handler would run on a pool thread rather
        ' than through the pumped message loop.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Dim updater As New WebUpdater
        Using dlg As New UpdateDialog(updater, New Release With {.SetupURL = url & "WebUpdateTestSetup.exe"})
            dlg.Download()
            Dim sw As Stopwatch = Stopwatch.StartNew
            ' The button shows InstallButtonText only after a successful download with a matching
            ' length.
            While dlg.ButtonStart.Text <> updater.Messages.InstallButtonText AndAlso sw.ElapsedMilliseconds < 10000
                Application.DoEvents()
                Thread.Sleep(10)
            End While
            SynchronizationContext.SetSynchronizationContext(oldContext)
            Dim file As String = Path.Combine(Path.GetTempPath, "WebUpdateTestSetup.exe")
            Assert.Equal(file, dlg.myFile)
            Assert.Equal(data, IO.File.ReadAllBytes(file))
            IO.File.Delete(file)
        End Using
    End Sub

End Class
