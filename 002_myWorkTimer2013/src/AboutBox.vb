''' <summary>
''' Fills the About window's title and labels from the assembly information when the window loads; a
''' failure there goes to SplashScreen.log under "AboutBox_Load" rather than escaping, and OK closes
''' the window.
''' </summary>
Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = "About " & My.Application.Info.Title
            LabelProductName.Text = My.Application.Info.Title
            LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
            LabelCopyright.Text = My.Application.Info.Copyright
            LabelCompanyName.Text = My.Application.Info.CompanyName
            LabelDescription.Text = My.Application.Info.Description
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "AboutBox_Load")
        End Try
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
