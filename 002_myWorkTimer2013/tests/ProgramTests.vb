Imports Microsoft.Win32

Public Class ProgramTests

    <Fact>
    Public Sub LoadCreatesTheMonthFileAndClosingWritesTodaysRow()
        ' These are the My.Forms default instances, the same form objects the program itself uses.
        Dim forms = Global.myWorkTimer2013.My.MyProject.Forms
        ' A new random folder keeps the month file apart from real data and from other runs.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(dir)
        ' Sets the registry value WTDBPath under MainConfig.MyRegpath, so the program keeps its
        ' month files in the temporary folder.
        SetRegistryValue(Registry.CurrentUser, forms.MainConfig.MyRegpath, "WTDBPath", dir)
        ' The month file is named from the year and month as yyyyMM, with the extension .WT1.
        Dim file As String = IO.Path.Combine(dir, Now.ToString("yyyyMM") & ".WT1")

        forms.SplashScreen.Show()
        ' Showing SplashScreen runs its Load, which must already have created the month file.
        Assert.True(IO.File.Exists(file))
        ' The work timer's first tick, 3 s after the start, takes today's start time.
        Dim until As Date = Now.AddSeconds(3.5)
        Do While Now < until
            ' DoEvents pumps this thread's message queue, so the WinForms timer can tick while the
            ' test waits; 3.5 s leaves half a second past the first tick.
            Application.DoEvents()
        Loop
        forms.SplashScreen.Close()

        Dim db As New XMLDB
        Assert.True(db.LoadDB(file))
        ' GetIntDate turns today into the value stored in the Date column. Assert.Single fails
        ' both when the row is missing and when closing wrote it twice.
        Assert.Single(db._MyDataSet.Tables("Worktimer").Select("Date = " & db.GetIntDate(Now)))
    End Sub

    <Fact>
    Public Sub AppliedSettingsAreReadBackFromTheRegistry()
        Dim dlg As MainConfig = Global.myWorkTimer2013.My.MyProject.Forms.MainConfig
        Dim cfg As New SplashScreen.WorkTimerConfig
        ' ReadConfig fills a fresh config from the registry and LoadConfigDialog puts it into the
        ' controls, so Apply writes the stored values plus the changes made below.
        dlg.ReadConfig(cfg)
        dlg.LoadConfigDialog(cfg)
        dlg.Show()
        dlg.ComboBoxLayout.SelectedIndex = 2
        dlg.ComboBoxWtTimer.SelectedIndex = 1
        dlg.CheckBoxGenericCounterB.Checked = True
        dlg.TextBoxCounterBName.Text = "Holiday"
        dlg.ComboBoxBNumberFormat.SelectedIndex = 3
        dlg.NumericUpDownPauseDefault.Value = 30
        dlg.DateTimePickerWTDefault.Value = Today.AddHours(7).AddMinutes(45)
        dlg.Btn_Apply.PerformClick()
        dlg.Hide()

        ' Reading into a new WorkTimerConfig proves the values come back from the registry, not
        ' from the dialog's memory.
        cfg = New SplashScreen.WorkTimerConfig
        dlg.ReadConfig(cfg)
        Assert.Equal(2, cfg.Layout)
        Assert.Equal(1, cfg.Worktimer.Timer)
        Assert.True(cfg.CounterB.Enable)
        Assert.Equal("Holiday", cfg.CounterB.Name)
        Assert.Equal(3, cfg.CounterB.NumberFormat)
        Assert.Equal(30, cfg.Worktimer.PauseIntDefault)
        ' Only the time of day is compared, so the date part of the picker does not matter.
        Assert.Equal("07:45", cfg.Worktimer.TimeDefault.ToString("HH:mm"))
    End Sub

    ' 08:00 to 17:00 against a 09:00 day: 30 minutes short with a 30 minute pause, 15 with 15, 45 with 45.
    <Fact>
    Public Sub ReportListsLoadsAndRecalculatesTheMonthFileTheProgramWrites()
        Dim forms = Global.myWorkTimer2013.My.MyProject.Forms
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(dir)
        Dim db As New XMLDB
        db.CreateDB(IO.Path.Combine(dir, Now.ToString("yyyyMM") & ".WT1"))
        ' Works 08:00 to 17:00 with a 30 minute pause against a 9 hour day: 9:00 − 0:30 = 8:30
        ' worked, which is −00:30 or −0.5 in decimal.
        db.Add(Today.AddHours(8), Today.AddHours(17), 30, Today.AddHours(9), "report")
        Dim row As Data.DataRow = db._MyDataSet.Tables("Worktimer").Rows(0)
        Dim added As Object() = {row("AddTime"), row("AddTimeDec")}
        ' A second Add for the same day is expected to update the same row: the row taken above
        ' then shows 9:00 − 0:15 − 9:00 = −00:15.
        db.Add(Today.AddHours(8), Today.AddHours(17), 15, Today.AddHours(9), "report")
        Dim updated As Object = row("AddTime")
        db.Save()
        ' Report takes its folder and its planned day length from SplashScreen's configuration, so
        ' both are set before it opens.
        forms.SplashScreen.myConfiguration.Worktimer.DBpath = dir
        forms.SplashScreen.myConfiguration.Worktimer.TimeDefault = Today.AddHours(9)

        forms.Report.Show()
        ' Report is expected to preselect the current month's file.
        Assert.Equal(Now.ToString("yyyyMM"), forms.Report.ComboBoxSelectReport.SelectedItem)
        forms.Report.ButtonSelectMonth.PerformClick()
        Dim grid As DataGridView = forms.Report.DataGridViewReport.Dgv
        Dim description As Object = grid.Rows(0).Cells("Description").Value
        grid.CurrentCell = grid.Rows(0).Cells("Pause")
        ' BeginEdit, the editing control and EndEdit take the same path as a user's typing, which
        ' is what triggers the recalculation.
        grid.BeginEdit(True)
        grid.EditingControl.Text = "45"
        grid.EndEdit()
        Dim edited As Object() = {grid.Rows(0).Cells("CalcTime").Value, grid.Rows(0).Cells("AddTime").Value}
        Dim foot As DataGridView = forms.Report.DataGridViewReport.Controls.OfType(Of DataGridView)().First(Function(g) g IsNot grid)
        Dim total As Object = foot.Rows(0).Cells("CalcTime").Value
        ' Values are captured before Report closes and asserted afterwards, so a failing assertion
        ' does not leave the shared form open.
        forms.Report.Close()

        Assert.Equal("report", description)
        Assert.Equal(New Object() {"-00:30", (-0.5).ToString("00.00")}, added)
        Assert.Equal("-00:15", updated)
        ' A pause of 45 minutes gives 9:00 − 0:45 = 8:15 worked, which is 00:45 short of the 9
        ' hour day.
        Assert.Equal(New Object() {"08:15", "-00:45"}, edited)
        ' With one row the footer total equals that row's CalcTime, but the footer writes the
        ' hours without a leading zero.
        Assert.Equal("8:15", total)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionFromTheAssembly()
        Dim about As AboutBox = Global.myWorkTimer2013.My.MyProject.Forms.AboutBox
        about.Show()
        Dim version As String = about.LabelVersion.Text
        about.Close()
        Assert.Equal("Version 1.0.0.0", version)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopTogglesAndResetCentresTheCounter()
        Dim forms = Global.myWorkTimer2013.My.MyProject.Forms
        forms.ShowCounter.Show()
        ' Each click toggles both ShowCounter.TopMost and the stored setting, so a second click
        ' must turn both off again.
        forms.SplashScreen.AlwaysOnTopToolStripMenuItem.PerformClick()
        Dim onTop As Boolean() = {forms.ShowCounter.TopMost, forms.MainConfig.getAlwaysOnTop}
        forms.SplashScreen.AlwaysOnTopToolStripMenuItem.PerformClick()
        Dim offTop As Boolean() = {forms.ShowCounter.TopMost, forms.MainConfig.getAlwaysOnTop}
        forms.ShowCounter.Location = New Drawing.Point(0, 0)
        forms.SplashScreen.ToolStripMenuItemResetDisplayPos.PerformClick()
        ' The centre is the location plus half the size, using integer division. The range of ±1
        ' pixel allows for odd widths and heights.
        Dim centre As Drawing.Point = forms.ShowCounter.Location + New Drawing.Size(forms.ShowCounter.Width \ 2, forms.ShowCounter.Height \ 2)
        forms.ShowCounter.Hide()

        Assert.Equal({True, True}, onTop)
        Assert.Equal({False, False}, offTop)
        Dim screen As Drawing.Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
        Assert.InRange(centre.X, screen.Width \ 2 - 1, screen.Width \ 2 + 1)
        Assert.InRange(centre.Y, screen.Height \ 2 - 1, screen.Height \ 2 + 1)
    End Sub

    ' The click opens AskTime with ShowDialog; a timer answers it from inside the dialog's loop.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub EditStartTimeTakesTheTimeOnlyOnOK(ok As Boolean)
        Dim splash As SplashScreen = Global.myWorkTimer2013.My.MyProject.Forms.SplashScreen
        Dim before As Date = Today.AddHours(6).AddMinutes(10)
        splash.myConfiguration.Worktimer.CurrentStartTime = before
        Dim answer As New Timer With {.Interval = 100}
        ' PerformClick below blocks inside AskTime's ShowDialog loop, so only this timer, ticking
        ' within that loop, can set the time and close the dialog.
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        Dim ask As AskTime = TryCast(f, AskTime)
                                        If ask IsNot Nothing Then
                                            ' The timer stops before it clicks, so it cannot tick
                                            ' again and act on a later dialog.
                                            answer.Stop()
                                            ask.DateTimePickerTime.Value = Today.AddHours(7).AddMinutes(30)
                                            If ok Then ask.OK_Button.PerformClick() Else ask.Cancel_Button.PerformClick()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        answer.Start()
        splash.EditStartTimeToolStripMenuItem.PerformClick()
        answer.Dispose()

        Dim wt As SplashScreen.myWorkTimer = splash.myConfiguration.Worktimer
        If ok Then
            Assert.Equal(Today.AddHours(7).AddMinutes(30), wt.CurrentStartTime)
            Assert.Equal(Today.AddHours(7).AddMinutes(30), wt.StartDateManual)
        Else
            ' With Cancel the start time set before the click must stay at 06:10.
            Assert.Equal(before, wt.CurrentStartTime)
        End If
    End Sub

End Class
