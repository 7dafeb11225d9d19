#Region "Imports"
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
#End Region

''' <summary>
''' Der Updatedialog: bietet die neue Version an, lädt die Setupdatei in den Temp-Ordner und startet sie.
''' </summary>
Friend Class UpdateDialog
    Inherits Form

    ''' <summary>
    ''' The Start button acts on this state: Ready starts the download, Loaded runs the setup, and
    ''' Canceled closes the dialog. Loading never reaches the button because Download disables it
    ''' until the completion handler runs.
    ''' </summary>
    Private Enum DialogState
        Ready
        Loading
        Loaded
        Canceled
    End Enum

    Friend WithEvents LabelMessage As New Label
    Friend WithEvents LabelComment As New Label
    Friend WithEvents LinkHomepage As New LinkLabel
    Friend WithEvents ProgressBarDownload As New ProgressBar
    Friend WithEvents ButtonStart As New Button
    Friend WithEvents ButtonCancel As New Button
    Private WithEvents myClient As WebClient
    Private myUpdater As WebUpdater
    Private myRelease As Release
    Private myMessages As UpdateMessages
    Private myState As DialogState = DialogState.Ready
    ''' <summary>
    ''' Set by Download to the temp path named after the URL's file name; the tests read it back
    ''' after the download.
    ''' </summary>
    Friend myFile As String
    ''' <summary>
    ''' A negative value means the server gave no size; the text then shows no size and the
    ''' completion check skips the length comparison.
    ''' </summary>
    Private mySize As Long

    Public Sub New(updater As WebUpdater, release As Release)
        myUpdater = updater
        myRelease = release
        myMessages = updater.Messages

        Me.Text = myMessages.UpdateDialogCaption
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 236)

        LabelMessage.SetBounds(12, 12, 376, 50)
        LabelMessage.Text = myMessages.NewVersionAvailable
        LabelComment.SetBounds(12, 66, 376, 80)
        LabelComment.Text = release.Comment
        LabelComment.Visible = updater.ShowReleaseComment
        LinkHomepage.SetBounds(12, 150, 376, 20)
        LinkHomepage.Text = myMessages.HomepageLinkText
        ProgressBarDownload.SetBounds(12, 174, 376, 18)
        ProgressBarDownload.Visible = False
        ButtonStart.SetBounds(176, 200, 100, 26)
        ButtonStart.Text = myMessages.StartButtonText
        ButtonCancel.SetBounds(288, 200, 100, 26)
        ButtonCancel.Text = myMessages.CancelButtonText
        Me.Controls.AddRange(New Control() {LabelMessage, LabelComment, LinkHomepage, ProgressBarDownload, ButtonStart, ButtonCancel})
    End Sub

    ''' <summary>
    ''' Lädt die Setupdatei unter ihrem eigenen Namen in den Temp-Ordner.
    ''' </summary>
    Friend Sub Download()
        Dim _url As String = myRelease.SetupURL
        myFile = Path.Combine(Path.GetTempPath, WebAid.FileNameFromURL(_url))
        mySize = WebAid.WebFileSize(_url)
        LabelMessage.Text = myMessages.UpdateIsLoading
        If mySize >= 0 Then LabelMessage.Text &= " (" & WebAid.FileSizeToString(CInt(mySize), 1) & ")"
        ProgressBarDownload.Visible = True
        ButtonStart.Enabled = False
        myState = DialogState.Loading
        ' A new client is made for each download, and its events arrive through the Handles
        ' clauses below. WebClient raises them on the synchronization context that is current at
        ' this call, which is why the test installs a WindowsFormsSynchronizationContext first.
        myClient = New WebClient
        myClient.DownloadFileAsync(New Uri(_url), myFile)
    End Sub

    Private Sub myClient_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles myClient.DownloadProgressChanged
        ProgressBarDownload.Value = e.ProgressPercentage
    End Sub

    Private Sub myClient_DownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs) Handles myClient.DownloadFileCompleted
        If e.Cancelled Then
            LabelMessage.Text = myMessages.DownloadCanceledByUser
        ElseIf e.Error IsNot Nothing OrElse (mySize >= 0 AndAlso New FileInfo(myFile).Length <> mySize) Then
            ' Mono reports a connection lost mid-file as success; the length tells.
            LabelMessage.Text = myMessages.DownloadCanceled
        Else
            ' Set to 100 directly, because the last progress event need not report 100 percent.
            ProgressBarDownload.Value = 100
            LabelMessage.Text = myMessages.ExitAndInstall
            ButtonStart.Text = myMessages.InstallButtonText
            myState = DialogState.Loaded
        End If
        ' Still Loading here only after a cancel or a failed download, since success has already
        ' moved the state to Loaded. Canceled makes the next Start click close the dialog.
        If myState = DialogState.Loading Then
            ButtonStart.Text = myMessages.InstallButtonTextAfterCancelation
            myState = DialogState.Canceled
        End If
        ' Undoes the disabling done in Download, whatever the outcome.
        ButtonStart.Enabled = True
    End Sub

    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click
        Try
            Select Case myState
                Case DialogState.Ready
                    Download()
                Case DialogState.Loaded
                    ' Starts the setup; OK tells the WebUpdater to close ParentForm.
                    Process.Start(myFile)
                    ' Setting DialogResult on a modal form closes it, so ShowDialog in WebUpdater
                    ' returns OK.
                    Me.DialogResult = DialogResult.OK
                Case Else
                    Me.Close()
            End Select
        Catch ex As Exception
            ' The message of any exception thrown by Download or Process.Start is shown, and the
            ' state is left as it was.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        If myState = DialogState.Loading Then
            ' The state is checked again after the question, because the download can finish while
            ' the message box is open; CancelAsync is then not called.
            If MsgBox(myMessages.LikeToCancel, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes AndAlso myState = DialogState.Loading Then
                myClient.CancelAsync()
            End If
        Else
            ' Closing without a result makes ShowDialog return Cancel, so WebUpdater leaves
            ' ParentForm open.
            Me.Close()
        End If
    End Sub

    Private Sub LinkHomepage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHomepage.LinkClicked
        Try
            ' Opened with the system's default handler; an empty or invalid Homepage throws, and
            ' its message is shown instead.
            Process.Start(myUpdater.Homepage)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
