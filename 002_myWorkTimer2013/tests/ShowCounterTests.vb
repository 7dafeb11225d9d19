Public Class ShowCounterTests

    Private ReadOnly splash As SplashScreen = Global.myWorkTimer2013.My.MyProject.Forms.SplashScreen
    Private ReadOnly counter As ShowCounter = Global.myWorkTimer2013.My.MyProject.Forms.ShowCounter

    ' As SplashScreen's Load does: index 0 Digit, 1 Round.
    Public Sub New()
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
        splash.myConfiguration.CounterA.DestinationDate = Now.Add(New TimeSpan(2, 3, 4, 30))
        splash.RefreshTimerA()

        Dim g = splash.myIconSets(1).Green
        Dim expected = {g.Empty, g.Number2, g.Empty, g.Number0, g.Number3, g.Empty, g.Number0, g.Number4}
        Dim boxes = {counter.PictureBoxANumber08, counter.PictureBoxANumber07, counter.PictureBoxANumber06, counter.PictureBoxANumber05,
                     counter.PictureBoxANumber04, counter.PictureBoxANumber03, counter.PictureBoxANumber02, counter.PictureBoxANumber01}
        For i As Integer = 0 To 7
            Assert.Same(expected(i), boxes(i).Image)
        Next
    End Sub

    <Fact>
    Public Sub WorkTimerShowsHoursAndMinutesAndChangesColourAfterTimeMin()
        splash.myConfiguration.Worktimer.Timer = 0
        splash.myConfiguration.Worktimer.NumberFormat = 0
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
        counter.PictureBoxWTNumber05.Image = CType(Global.myWorkTimer2013.My.Resources.ResourceManager.GetObject("DigitButton"), Drawing.Image)
        counter.PictureBoxWTNumber04.Image = New Drawing.Bitmap(CType(Global.myWorkTimer2013.My.Resources.ResourceManager.GetObject("DigitButton"), Drawing.Image))
        counter.PictureBoxWTNumber03.Image = splash.myIconSets(0).Red.Number1
        counter.PictureBoxWTNumber02.Image = CType(Global.myWorkTimer2013.My.Resources.ResourceManager.GetObject("DigitRed"), Drawing.Image)
        counter.PictureBoxWTNumber01.Image = splash.myIconSets(0).SetupButton
        counter.PictureBoxSetup.Image = counter.PictureBoxWTNumber05.Image
        counter.PictureBoxSetup.BackColor = Drawing.Color.Blue : counter.BackColor = Drawing.Color.Magenta
        Dim pb As New PictureBox : pb.Image = splash.myIconSets(0).Red.Number1 : pb.SetBounds(counter.PictureBoxSetup.Left - 20, 0, 20, 20) : counter.Controls.Add(pb) : pb.BringToFront()
        Dim pb2 As New PictureBox : pb2.Image = splash.myIconSets(0).Red.Number1 : pb2.SetBounds(counter.PictureBoxSetup.Left - 20, 20, 20, 20) : counter.PanelCounterA.Controls.Add(pb2) : pb2.BringToFront()
        Dim pb3 As New PictureBox : pb3.BackColor = Drawing.Color.White : pb3.Image = splash.myIconSets(0).Red.Number1 : pb3.SetBounds(counter.PictureBoxSetup.Left + 20, 20, 20, 20) : counter.Controls.Add(pb3) : pb3.BringToFront()
        Console.WriteLine("setup " & counter.PictureBoxSetup.SizeMode.ToString() & (counter.PictureBoxSetup.Image Is Nothing) & counter.PictureBoxSetup.Enabled & counter.PictureBoxSetup.Padding.ToString() & counter.PictureBoxSetup.ClientRectangle.ToString() & counter.PictureBoxSetup.Visible & counter.PictureBoxSetup.IsHandleCreated & counter.PictureBoxSetup.Parent.Name & counter.Controls.GetChildIndex(counter.PictureBoxSetup))
        counter.SetDesktopLocation(100, 100)
        For k = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        Dim scr As New Drawing.Bitmap(400, 100)
        Using gr = Drawing.Graphics.FromImage(scr)
            gr.CopyFromScreen(100, 100, 0, 0, New Drawing.Size(400, 100))
        End Using
        scr.Save("/tmp/sc/testshot.png")
        Assert.True(counter.PanelWorktimer.Visible)
        Assert.True(counter.PanelCounterA.Visible)
        Assert.False(counter.PanelCounterB.Visible)
        Assert.False(counter.PanelCounterC.Visible)
        Dim wide As Drawing.Size = counter.ClientSize

        cfg.Layout = 1
        counter.DrawShowCounter(cfg)
        Dim tall As Drawing.Size = counter.ClientSize
        counter.Hide()
        Assert.Equal(2 * wide.Height, tall.Height)
        Assert.True(tall.Width < wide.Width)
        Assert.NotNull(counter.PictureBoxSetup.Image)
        Dim bmp As New Drawing.Bitmap(40, 40)
        Using gr = Drawing.Graphics.FromImage(bmp)
            gr.DrawImage(counter.PictureBoxSetup.Image, 0, 0)
        End Using
        Console.WriteLine("drawn " & bmp.GetPixel(2, 2).ToString() & " fmt " & counter.PictureBoxSetup.Image.PixelFormat.ToString() & " res " & counter.PictureBoxSetup.Image.HorizontalResolution & " raw " & counter.PictureBoxSetup.Image.RawFormat.ToString())
        Console.WriteLine(counter.PictureBoxSetup.Bounds.ToString() & CType(counter.PictureBoxSetup.Image, Drawing.Bitmap).GetPixel(2, 2).ToString() & counter.PictureBoxSetup.Visible)
    End Sub

End Class
