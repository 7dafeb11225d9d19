''' <summary>
''' Tests ApplicationLogFile's Saveit switch, how SplashScreen.GetStartTime chooses the start time,
''' and that ShowWTCalcDetails shows the start and planned end it opens with. The log test reads
''' today's log file under the application data folder.
''' </summary>
Public Class StartTimeAndLogTests

    <Fact>
    Public Sub WriteToLogWritesTheLineOnlyWhileSaveitIsSet()
        ' The path matches the log's YYYYMMDD encoding: one file per day under
        ' ApplicationData\Pelnotor\MyWorkTimer.
        Dim file As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Pelnotor", "MyWorkTimer", Now.ToString("yyyyMMdd") & ".log")
        Dim log As New ApplicationLogFile(ApplicationLogFile.DateEncodingType.YYYYMMDD, True, DateFormat.GeneralDate)
        log.CategoryWidth = 23
        log.DateWidth = 20
        ' Written while Saveit is still off, so this line must not reach the file.
        log.WriteToLog(New Exception("not saved"), "LogTestOff")
        log.Saveit = True
        log.WriteToLog(New Exception("disk full"), "LogTestOn")

        Dim lines As String() = IO.File.ReadAllLines(file)
        ' The category appears in the line and the exception message ends it.
        Assert.Contains(lines, Function(l) l.Contains("LogTestOn") AndAlso l.EndsWith("disk full"))
        Assert.DoesNotContain(lines, Function(l) l.Contains("LogTestOff"))
    End Sub

    <Fact>
    Public Sub GetStartTimeTakesTheAppStartAndFallsBackFromYesterdaysBoot()
        Dim splash As SplashScreen = Global.myWorkTimer2013.My.MyProject.Forms.SplashScreen
        Dim wt As New SplashScreen.myWorkTimer
        wt.StartTime = DigitStartTime.AppStart
        wt.StartDateAppStart = Today.AddHours(7).AddMinutes(50)
        wt.TimeAddStart = 5
        splash.GetStartTime(wt)
        ' AppStart at 07:50 minus TimeAddStart of 5 minutes gives 07:45.
        Assert.Equal(Today.AddHours(7).AddMinutes(45), wt.CurrentStartTime)

        wt.StartTime = DigitStartTime.SystemBoot
        wt.StartDateSystemBoot = Today.AddHours(-2)
        wt.StartDateUserLogin = Today.AddHours(7)
        splash.GetStartTime(wt)
        ' The boot time of 22:00 yesterday lies before today, so the user login at 07:00 is used
        ' instead: 07:00 − 5 min = 06:55.
        Assert.Equal(Today.AddHours(6).AddMinutes(55), wt.CurrentStartTime)
    End Sub

    <Fact>
    Public Sub WTCalcDetailsShowsTheStartAndPlannedEndItOpensWith()
        Dim forms = Global.myWorkTimer2013.My.MyProject.Forms
        Dim start As Date = Today.AddHours(7).AddMinutes(45)
        forms.SplashScreen.myConfiguration.Worktimer.CurrentStartTime = start
        forms.SplashScreen.myConfiguration.Worktimer.CurrentPlannedTimeDef = start.AddHours(8.5)

        ' The form reads the values when it becomes visible, so it must show those set just
        ' before.
        forms.ShowWTCalcDetails.Show()
        Dim shown As String() = {forms.ShowWTCalcDetails.LabelCurrentStart.Text, forms.ShowWTCalcDetails.LabelPlannedDef.Text}
        forms.ShowWTCalcDetails.Close()
        Assert.Equal({start.ToString("g"), start.AddHours(8.5).ToString("g")}, shown)
    End Sub

End Class
