''' <summary>
''' Shows how the work timer's start and planned ends come about: the start candidates, the
''' current start, the planned ends and the pause lengths of SplashScreen.myConfiguration.Worktimer.
''' </summary>
Public Class ShowWTCalcDetails

    ' The default instance is reused by ShowDialog, so the values are read each time it opens.
    Private Sub ShowWTCalcDetails_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Try
            With SplashScreen.myConfiguration.Worktimer
                LabelSystemBoot.Text = .StartDateSystemBoot.ToString("g")
                LabelUserLogin.Text = .StartDateUserLogin.ToString("g")
                LabelAppStart.Text = .StartDateAppStart.ToString("g")
                LabelManual.Text = .StartDateManual.ToString("g")
                LabelCurrentStart.Text = .CurrentStartTime.ToString("g")
                LabelPlannedMin.Text = .CurrentPlannedTimeMin.ToString("g")
                LabelPlannedDef.Text = .CurrentPlannedTimeDef.ToString("g")
                LabelPlannedMax.Text = .CurrentPlannedTimeMax.ToString("g")
                LabelPauseMin.Text = .PauseIntMin & " min"
                LabelPauseDef.Text = .PauseIntDefault & " min"
                LabelPauseMax.Text = .PauseIntMax & " min"
            End With
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "ShowWTCalcDetails")
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
