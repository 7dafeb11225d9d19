''' <summary>
''' Tests ShowCounter, the window of picture-box digits that SplashScreen fills from
''' myConfiguration. The tests work on the shared default instances splash and counter. xUnit builds
''' the class again for every test, so the constructor sees that both icon sets exist before a test
''' runs. Some tests drive the counter through SplashScreen's refresh methods and compare images;
''' others raise mouse and click events through reflection.
''' </summary>
Public Class ShowCounterTests

    Private ReadOnly splash As SplashScreen = Global.myWorkTimer2013.My.MyProject.Forms.SplashScreen
    Private ReadOnly counter As ShowCounter = Global.myWorkTimer2013.My.MyProject.Forms.ShowCounter

    ' As SplashScreen's Load does: index 0 Digit, 1 Round.
    Public Sub New()
        ' The guard adds the sets only once, so Digit stays at index 0 and Round at index 1 for
        ' every test.
        If splash.myIconSets.Count = 0 Then
            splash.myIconSets.Add(splash.CreateIconSet("Digit"))
            splash.myIconSets.Add(splash.CreateIconSet("Round"))
        End If
    End Sub

    <Fact>
    Public Sub CounterShowsDaysHoursMinutesInItsStyleAndColour()
        splash.myConfiguration.CounterA.NumberStyle = 1
        splash.myConfiguration.CounterA.IconColor = SplashScreen.DigitColor.Green
        splash.myConfiguration.CounterA.NumberFormat = 3
        ' 2 days 3 h 4 min 30 s ahead; the extra 30 s keeps the minutes at 04 while the refresh
        ' runs.
        splash.myConfiguration.CounterA.DestinationDate = Now.Add(New TimeSpan(2, 3, 4, 30))
        splash.RefreshTimerA()

        Dim g = splash.myIconSets(1).Green
        ' The boxes run from the highest digit to the lowest: day "2", blank, hours "03", blank,
        ' minutes "04". Box 08 and the separators stay empty. NumberStyle 1 selects the Round set.
        Dim expected = {g.Empty, g.Number2, g.Empty, g.Number0, g.Number3, g.Empty, g.Number0, g.Number4}
        Dim boxes = {counter.PictureBoxANumber08, counter.PictureBoxANumber07, counter.PictureBoxANumber06, counter.PictureBoxANumber05,
                     counter.PictureBoxANumber04, counter.PictureBoxANumber03, counter.PictureBoxANumber02, counter.PictureBoxANumber01}
        For i As Integer = 0 To 7
            ' Assert.Same needs the very Image object from the icon set, not an equal copy.
            Assert.Same(expected(i), boxes(i).Image)
        Next
    End Sub

    <Fact>
    Public Sub WorkTimerShowsHoursAndMinutesAndChangesColourAfterTimeMin()
        splash.myConfiguration.Worktimer.Timer = 0
        splash.myConfiguration.Worktimer.NumberFormat = 0
        ' Started 65 minutes ago, so the counter reads 1:05. That is still under TimeMin (2 h), so
        ' TimeColorMin (green) is used.
        splash.myConfiguration.Worktimer.CurrentStartTime = Now.AddMinutes(-65)
        splash.myConfiguration.Worktimer.TimeMin = Today.AddHours(2)
        splash.myConfiguration.Worktimer.TimeDefault = Today.AddHours(8)
        splash.myConfiguration.Worktimer.TimeColorMin = SplashScreen.DigitColor.Green
        splash.myConfiguration.Worktimer.TimeColorDefault = SplashScreen.DigitColor.Red
        splash.RefreshTimerWT()

        Dim g = splash.myIconSets(0).Green
        Assert.Same(g.Empty, counter.PictureBoxWTNumber05.Image)
        Assert.Same(g.Number1, counter.PictureBoxWTNumber04.Image)
        Assert.Same(g.DDot, counter.PictureBoxWTNumber03.Image)
        Assert.Same(g.Number0, counter.PictureBoxWTNumber02.Image)
        Assert.Same(g.Number5, counter.PictureBoxWTNumber01.Image)

        ' With TimeMin at 1 h the elapsed 1:05 is past it but still under TimeDefault (8 h), so
        ' the digits switch to TimeColorDefault (red).
        splash.myConfiguration.Worktimer.TimeMin = Today.AddHours(1)
        splash.RefreshTimerWT()
        Assert.Same(splash.myIconSets(0).Red.Number5, counter.PictureBoxWTNumber01.Image)
    End Sub

    <Fact>
    Public Sub DrawShowCounterHidesDisabledPanelsAndLaysOutRowOrColumn()
        Dim cfg As New SplashScreen.WorkTimerConfig
        cfg.Worktimer.Enable = True
        cfg.CounterA.Enable = True
        cfg.Layout = 0
        counter.DrawShowCounter(cfg)
        counter.Show()
        Assert.True(counter.PanelWorktimer.Visible)
        Assert.True(counter.PanelCounterA.Visible)
        Assert.False(counter.PanelCounterB.Visible)
        Assert.False(counter.PanelCounterC.Visible)
        Dim wide As Drawing.Size = counter.ClientSize

        cfg.Layout = 1
        counter.DrawShowCounter(cfg)
        Dim tall As Drawing.Size = counter.ClientSize
        counter.Hide()
        ' Layout 0 sets the two shown panels side by side and layout 1 stacks them. Stacking
        ' doubles the height and narrows the window.
        Assert.Equal(2 * wide.Height, tall.Height)
        Assert.True(tall.Width < wide.Width)
    End Sub

    ' Raises a control's own event as a user's click or mouse action does.
    Private Shared Sub Raise(target As Control, name As String, e As EventArgs)
        ' Calls Control's protected OnX method by reflection, which raises the event to the form's
        ' handlers.
        GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    ' No tray under Xvfb: the set-up button is the way to the menu.
    <Fact>
    Public Sub SetupButtonOpensTheMenu()
        counter.Show()
        Raise(counter.PictureBoxSetup, "OnClick", EventArgs.Empty)
        ' Visible is read before the menu is closed and asserted afterwards, so the menu and
        ' counter are hidden even if the test fails.
        Dim shown As Boolean = splash.NotifyIconContextMenuStrip.Visible
        splash.NotifyIconContextMenuStrip.Close()
        counter.Hide()
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub DragMovesTheCounterAndSavesItsPosition()
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        counter.Show()
        counter.Location = New Drawing.Point(100, 80)
        Application.DoEvents()
        Cursor.Position = counter.Location + New Drawing.Size(5, 5)
        Raise(counter, "OnMouseDown", press)
        ' The cursor moves by (40, 30) from the press point, so the form should end at (100 + 40,
        ' 80 + 30) = (140, 110).
        Cursor.Position = counter.Location + New Drawing.Size(45, 35)
        Raise(counter, "OnMouseMove", press)
        Raise(counter, "OnMouseUp", press)
        Dim moved As Drawing.Point = counter.DesktopLocation
        counter.Location = New Drawing.Point(0, 0)
        ' The counter is moved to (0, 0) first, so SetPosCounter can only put it back at (140,
        ' 110) if the drag stored that position.
        Global.myWorkTimer2013.My.MyProject.Forms.MainConfig.SetPosCounter()
        Dim restored As Drawing.Point = counter.DesktopLocation
        counter.Hide()

        Assert.Equal(New Drawing.Point(140, 110), moved)
        Assert.Equal(moved, restored)
    End Sub

End Class
