#Region "Imports"
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml
#End Region

''' <summary>
''' Sucht auf dem Update-Server nach einer neuen Version der Anwendung und bietet sie zum Download an.
''' </summary>
<Description("Sucht auf dem Update-Server nach einer neuen Version der Anwendung.")>
Public Class WebUpdater
    Inherits Component

#Region "Enumerations"
    ''' <summary>
    ''' Gibt an, wie oft SearchAsync sucht.
    ''' </summary>
    Public Enum UpdateInterval
        Day = 0
        Week = 1
        Month = 2
    End Enum
#End Region

#Region "Events"
    ''' <summary>
    ''' Die Suche hat begonnen. Wird im Thread von ParentForm ausgelöst.
    ''' </summary>
    Public Event SearchStarted(ByVal sender As Object, ByVal e As UpdateEventArgs)

    ''' <summary>
    ''' Die Suche ist beendet; e.SearchResult sagt Yes, No oder Error. Wird im Thread von ParentForm ausgelöst.
    ''' </summary>
    Public Event SearchCompleted(ByVal sender As Object, ByVal e As UpdateEventArgs)
#End Region

#Region "Properties"
    ''' <summary>
    ''' True: SearchAsync läuft, sobald ParentForm geladen wird.
    ''' </summary>
    <DefaultValue(False)>
    Public Property AutoStart As Boolean = False

    ''' <summary>
    ''' Die Homepage, die der Link im Updatedialog öffnet.
    ''' </summary>
    Public Property Homepage As String = ""

    ''' <summary>
    ''' Der Abstand zwischen zwei Suchen von SearchAsync.
    ''' </summary>
    Public Property Interval As UpdateInterval = UpdateInterval.Week

    ''' <summary>
    ''' Die Texte der Meldungen und des Updatedialogs.
    ''' </summary>
    Public Property Messages As New UpdateMessages

    ''' <summary>
    ''' True: der Updatedialog zeigt den Kommentar des Releases.
    ''' </summary>
    Public Property ShowReleaseComment As Boolean = True

    ''' <summary>
    ''' Die Adresse der Releasedatei auf dem Update-Server.
    ''' </summary>
    Public Property UpdateURL As String = ""

    ''' <summary>
    ''' Der Zeitpunkt der letzten Suche; SearchAsync sucht erst wieder nach LastUpdate + Interval.
    ''' </summary>
    Public Property LastUpdate As Date

    Private WithEvents _ParentForm As Form

    ''' <summary>
    ''' Das Formular, in dessen Thread die Ereignisse laufen und dem der Updatedialog gehört.
    ''' </summary>
    Public Property ParentForm As Form
        Get
            Return _ParentForm
        End Get
        Set(value As Form)
            _ParentForm = value
        End Set
    End Property
#End Region

#Region "Search"
    ''' <summary>
    ''' Sucht im Hintergrund, wenn LastUpdate + Interval vorbei ist. Nur ein Treffer zeigt den Updatedialog.
    ''' </summary>
    Public Sub SearchAsync()
        Dim _next As Date
        Select Case Interval
            Case UpdateInterval.Day
                _next = LastUpdate.AddDays(1)
            Case UpdateInterval.Week
                _next = LastUpdate.AddDays(7)
            Case Else
                _next = LastUpdate.AddMonths(1)
        End Select
        If Now >= _next Then StartSearch(False)
    End Sub

    ''' <summary>
    ''' Sucht sofort; meldet auch, wenn keine neue Version da ist oder der Server nicht erreichbar ist.
    ''' </summary>
    Public Sub SearchManually()
        StartSearch(True)
    End Sub

    Private Sub StartSearch(manually As Boolean)
        Dim _thread As New Thread(Sub() Search(manually))
        _thread.IsBackground = True
        _thread.Start()
    End Sub

    ''' <summary>
    ''' Läuft im Hintergrundthread: liest die Releasedatei und vergleicht sie mit Application.ProductVersion.
    ''' </summary>
    Private Sub Search(manually As Boolean)
        OnParentThread(Sub() RaiseEvent SearchStarted(Me, New UpdateEventArgs))
        Dim _e As New UpdateEventArgs(UpdateSearchResult.No)
        Try
            Dim _doc As New XmlDocument
            _doc.XmlResolver = Nothing
            _doc.LoadXml(WebAid.ReadInternetFile(UpdateURL))
            _e.Release = Release.FromXMLNode(_doc.GetElementsByTagName("Release")(0))
            ' The informational version may carry a "+build" suffix; only the number counts.
            Dim _running As New Version(Application.ProductVersion.Split("+"c)(0))
            If _e.Release.State = ReleaseState.Released AndAlso _e.Release.Version > _running Then
                _e.SearchResult = UpdateSearchResult.Yes
            End If
        Catch ex As Exception
            _e = New UpdateEventArgs(UpdateSearchResult.Error)
        End Try
        OnParentThread(Sub() SearchDone(_e, manually))
    End Sub

    Private Sub SearchDone(e As UpdateEventArgs, manually As Boolean)
        RaiseEvent SearchCompleted(Me, e)
        Select Case e.SearchResult
            Case UpdateSearchResult.Yes
                ' OK means the setup was started: the program ends its normal way. The close
                ' comes after the dialog, because a form disabled by a modal dialog ignores it.
                Using _dlg As New UpdateDialog(Me, e.Release)
                    If _dlg.ShowDialog(ParentForm) = DialogResult.OK Then ParentForm.Close()
                End Using
            Case UpdateSearchResult.No
                If manually Then MsgBox(Messages.NoNewVersionAvailable, MsgBoxStyle.Information, Messages.UpdateDialogCaption)
            Case Else
                If manually Then MsgBox(Messages.UpdateServerNotAvailable, MsgBoxStyle.Exclamation, Messages.UpdateDialogCaption)
        End Select
    End Sub

    ''' <summary>
    ''' Führt d im Thread von ParentForm aus; ohne ParentForm direkt.
    ''' </summary>
    Private Sub OnParentThread(d As Action)
        If _ParentForm IsNot Nothing AndAlso _ParentForm.IsHandleCreated Then
            _ParentForm.BeginInvoke(d)
        Else
            d()
        End If
    End Sub

    Private Sub _ParentForm_Load(sender As Object, e As EventArgs) Handles _ParentForm.Load
        If AutoStart Then SearchAsync()
    End Sub
#End Region

End Class
