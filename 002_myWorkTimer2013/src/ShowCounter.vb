''' <summary>
''' The borderless counter window: one panel for the work timer and one for each counter A, B and
''' C, plus the set-up button. SplashScreen fills the digit boxes on every tick, DrawShowCounter
''' lays the window out from the configuration.
''' </summary>
Public Class ShowCounter

    Dim myDragging As Boolean = False
    Dim myDragOffset As Size

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Every box stretches its image to the size DrawShowCounter gives it, and passes its
        ' mouse events on, so the window can be dragged at any point except the set-up button.
        Call Me.PrepareBoxes(Me)
    End Sub

    Private Sub PrepareBoxes(ByVal myParent As Control)
        For Each myControl As Control In myParent.Controls
            If TypeOf myControl Is PictureBox Then CType(myControl, PictureBox).SizeMode = PictureBoxSizeMode.StretchImage
            If myControl IsNot PictureBoxSetup Then
                AddHandler myControl.MouseDown, AddressOf ShowCounter_MouseDown
                AddHandler myControl.MouseMove, AddressOf ShowCounter_MouseMove
                AddHandler myControl.MouseUp, AddressOf ShowCounter_MouseUp
                Call Me.PrepareBoxes(myControl)
            End If
        Next
    End Sub

#Region "Draw"

    ''' <summary>
    ''' Shows the panel of each enabled timer, sizes its boxes by DigitSize (0 large, 1 medium,
    ''' 2 small) and places the visible panels by Layout: 0 one row, 1 one column, 2 two to a row,
    ''' 3 one row from right to left, 4 one column from bottom to top. The set-up button sits
    ''' right of the panels. The size the window needs goes to SplashScreen.mylastFormSize.
    ''' </summary>
    Public Sub DrawShowCounter(ByVal config As SplashScreen.WorkTimerConfig)
        Try
            Dim myLegend As SplashScreen.Legend
            Dim myPanels As New List(Of Panel)

            '*** Work timer: legend 0 HoursMinutes, 1 Minutes; the negative box only when counting down
            If config.Worktimer.Enable Then
                myLegend = SplashScreen.myIconSets(config.Worktimer.NumberStyle).Legend
                PictureBoxWTNegative.Visible = config.Worktimer.Timer <> 0
                Call Me.DrawPanel(PanelWorktimer, config.Worktimer.NumberStyle, config.Worktimer.DigitSize, config.Worktimer.Symbol, config.Worktimer.ShowLegend,
                                  If(config.Worktimer.NumberFormat = 0, myLegend.HoursMinutes, myLegend.Minutes), PictureBoxWTSymbol, PictureBoxWTLegend,
                                  If(config.Worktimer.Timer = 0, Nothing, PictureBoxWTNegative),
                                  PictureBoxWTNumber05, PictureBoxWTNumber04, PictureBoxWTNumber03, PictureBoxWTNumber02, PictureBoxWTNumber01)
                myPanels.Add(PanelWorktimer)
            End If
            PanelWorktimer.Visible = config.Worktimer.Enable

            '*** Counters A, B, C
            If Me.DrawCounter(config.CounterA, PanelCounterA, PictureBoxASymbol, PictureBoxALegend, PictureBoxANumber08, PictureBoxANumber07, PictureBoxANumber06, PictureBoxANumber05,
                              PictureBoxANumber04, PictureBoxANumber03, PictureBoxANumber02, PictureBoxANumber01) Then myPanels.Add(PanelCounterA)
            If Me.DrawCounter(config.CounterB, PanelCounterB, PictureBoxBSymbol, PictureBoxBLegend, PictureBoxBNumber08, PictureBoxBNumber07, PictureBoxBNumber06, PictureBoxBNumber05,
                              PictureBoxBNumber04, PictureBoxBNumber03, PictureBoxBNumber02, PictureBoxBNumber01) Then myPanels.Add(PanelCounterB)
            If Me.DrawCounter(config.CounterC, PanelCounterC, PictureBoxCSymbol, PictureBoxCLegend, PictureBoxCNumber08, PictureBoxCNumber07, PictureBoxCNumber06, PictureBoxCNumber05,
                              PictureBoxCNumber04, PictureBoxCNumber03, PictureBoxCNumber02, PictureBoxCNumber01) Then myPanels.Add(PanelCounterC)

            '*** Layout: 3 and 4 are 0 and 1 in reverse order; 2 uses cells of the largest panel
            If config.Layout = 3 Or config.Layout = 4 Then myPanels.Reverse()
            Dim myCellWidth As Integer = 0
            Dim myCellHeight As Integer = 0
            For Each myPanel As Panel In myPanels
                myCellWidth = getLargeInt(myCellWidth, myPanel.Width)
                myCellHeight = getLargeInt(myCellHeight, myPanel.Height)
            Next
            Dim myX As Integer = 0
            Dim myY As Integer = 0
            Dim myWidth As Integer = 0
            Dim myHeight As Integer = 0
            For i As Integer = 0 To myPanels.Count - 1
                Select Case config.Layout
                    Case 1, 4
                        myPanels(i).Location = New Point(0, myY)
                        myY = myY + myPanels(i).Height
                    Case 2
                        myPanels(i).Location = New Point((i Mod 2) * myCellWidth, (i \ 2) * myCellHeight)
                    Case Else
                        myPanels(i).Location = New Point(myX, 0)
                        myX = myX + myPanels(i).Width
                End Select
                myWidth = getLargeInt(myWidth, myPanels(i).Right)
                myHeight = getLargeInt(myHeight, myPanels(i).Bottom)
            Next

            '*** Set-up button
            Dim mySetupSize As SplashScreen.IconSize = Me.GetIconSize(SplashScreen.myIconSets(config.SetupiconStyle), config.SetupiconDigit)
            PictureBoxSetup.Image = SplashScreen.myIconSets(config.SetupiconStyle).SetupButton
            PictureBoxSetup.SetBounds(myWidth, 0, mySetupSize.WidthSetup, mySetupSize.Height)

            SplashScreen.mylastFormSize.Width = PictureBoxSetup.Right
            SplashScreen.mylastFormSize.Height = getLargeInt(myHeight, PictureBoxSetup.Bottom)
            Me.setFormSize(SplashScreen.mylastFormSize)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "DrawShowCounter")
        End Try
    End Sub

    ''' <summary>
    ''' Legend by NumberFormat: 0 Minutes, 1 Hours, 2 Days, 3 DayMinHour, 4 YearDay; for 5
    ''' SplashScreen.CheckLegend sets it. Returns whether the counter's panel is shown.
    ''' </summary>
    Private Function DrawCounter(ByVal counter As SplashScreen.myCounter, ByVal myPanel As Panel, ByVal mySymbolBox As PictureBox, ByVal myLegendBox As PictureBox, ByVal ParamArray myBoxes() As PictureBox) As Boolean
        myPanel.Visible = counter.Enable
        If counter.Enable Then
            Dim myLegend As SplashScreen.Legend = SplashScreen.myIconSets(counter.NumberStyle).Legend
            Dim myLegendImage As Image = Nothing
            Select Case counter.NumberFormat
                Case 0
                    myLegendImage = myLegend.Minutes
                Case 1
                    myLegendImage = myLegend.Hours
                Case 2
                    myLegendImage = myLegend.Days
                Case 3
                    myLegendImage = myLegend.DayMinHour
                Case 4
                    myLegendImage = myLegend.YearDay
            End Select
            Call Me.DrawPanel(myPanel, counter.NumberStyle, counter.DigitSize, counter.Symbol, counter.ShowLegend, myLegendImage, mySymbolBox, myLegendBox, Nothing, myBoxes)
        End If
        Return counter.Enable
    End Function

    ''' <summary>
    ''' Places symbol (a square of Height, none for Symbol 0), negative box, digit boxes (given
    ''' from left to right) and legend in one row and sizes the panel around them.
    ''' </summary>
    Private Sub DrawPanel(ByVal myPanel As Panel, ByVal myNumberStyle As Integer, ByVal myDigitSize As Integer, ByVal mySymbol As Integer, ByVal myShowLegend As Boolean, ByVal myLegendImage As Image,
                          ByVal mySymbolBox As PictureBox, ByVal myLegendBox As PictureBox, ByVal myNegativeBox As PictureBox, ByVal ParamArray myBoxes() As PictureBox)
        Dim myIconNumberSet As SplashScreen.IconNumberSet = SplashScreen.myIconSets(myNumberStyle)
        Dim mySize As SplashScreen.IconSize = Me.GetIconSize(myIconNumberSet, myDigitSize)
        Dim myX As Integer = 0

        mySymbolBox.Visible = mySymbol > 0
        If mySymbol > 0 Then
            mySymbolBox.Image = myIconNumberSet.IconSymbol(mySymbol - 1)
            myX = PlaceBox(mySymbolBox, myX, mySize.Height, mySize.Height)
        End If
        If myNegativeBox IsNot Nothing Then myX = PlaceBox(myNegativeBox, myX, getLargeInt(mySize.WidthMinus, mySize.WidthPlus), mySize.Height)
        For Each myBox As PictureBox In myBoxes
            myX = PlaceBox(myBox, myX, mySize.WidthNumber, mySize.Height)
        Next
        myLegendBox.Visible = myShowLegend
        If myShowLegend Then
            If myLegendImage IsNot Nothing Then myLegendBox.Image = myLegendImage
            myX = PlaceBox(myLegendBox, myX, mySize.WidthLegend, mySize.Height)
        End If
        myPanel.Size = New Size(myX, mySize.Height)
    End Sub

    Private Function PlaceBox(ByVal myBox As PictureBox, ByVal myX As Integer, ByVal myWidth As Integer, ByVal myHeight As Integer) As Integer
        myBox.SetBounds(myX, 0, myWidth, myHeight)
        Return myX + myWidth
    End Function

    'DigitSize 0 large, 1 medium, 2 small
    Private Function GetIconSize(ByVal myIconNumberSet As SplashScreen.IconNumberSet, ByVal myDigitSize As Integer) As SplashScreen.IconSize
        Select Case myDigitSize
            Case 1
                Return myIconNumberSet.IconSizeMedium
            Case 2
                Return myIconNumberSet.IconSizeSmall
            Case Else
                Return myIconNumberSet.IconSizeLarge
        End Select
    End Function

    ''' <summary>
    ''' Gives the window the size DrawShowCounter recorded.
    ''' </summary>
    Public Sub setFormSize(ByVal size As SplashScreen.LastFormSize)
        Try
            Me.ClientSize = New Size(size.Width, size.Height)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "setFormSize")
        End Try
    End Sub

#End Region
#Region "Images"

    ''' <summary>
    ''' box01 shows Display.Number01, the least significant slot, box08 the most significant.
    ''' </summary>
    Public Sub UpdateImagesCounterABC(ByVal counter As SplashScreen.myCounter, ByVal box01 As PictureBox, ByVal box02 As PictureBox, ByVal box03 As PictureBox, ByVal box04 As PictureBox,
                                      ByVal box05 As PictureBox, ByVal box06 As PictureBox, ByVal box07 As PictureBox, ByVal box08 As PictureBox)
        Try
            Dim myDigits As SplashScreen.IconNumberSetDetails = Me.GetDigits(counter.NumberStyle, counter.IconColor)
            box01.Image = Me.GetDigitImage(myDigits, counter.Display.Number01)
            box02.Image = Me.GetDigitImage(myDigits, counter.Display.Number02)
            box03.Image = Me.GetDigitImage(myDigits, counter.Display.Number03)
            box04.Image = Me.GetDigitImage(myDigits, counter.Display.Number04)
            box05.Image = Me.GetDigitImage(myDigits, counter.Display.Number05)
            box06.Image = Me.GetDigitImage(myDigits, counter.Display.Number06)
            box07.Image = Me.GetDigitImage(myDigits, counter.Display.Number07)
            box08.Image = Me.GetDigitImage(myDigits, counter.Display.Number08)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "UpdateImagesCounterABC")
        End Try
    End Sub

    ''' <summary>
    ''' box01 to box05 show Display.Number01 to Number05: minutes, DDot and hours for
    ''' Calc2partsDisplay, or five digits of minutes for CalcIntDisplay. The negative box shows
    ''' Minus while Negative is set, else Plus.
    ''' </summary>
    Public Sub UpdateImagesWorkTimer(ByVal wt As SplashScreen.myWorkTimer, ByVal negativeBox As PictureBox, ByVal box01 As PictureBox, ByVal box02 As PictureBox, ByVal box03 As PictureBox,
                                     ByVal box04 As PictureBox, ByVal box05 As PictureBox)
        Try
            Dim myDigits As SplashScreen.IconNumberSetDetails = Me.GetDigits(wt.NumberStyle, wt.IconColor)
            negativeBox.Image = If(wt.Negative, myDigits.Minus, myDigits.Plus)
            box01.Image = Me.GetDigitImage(myDigits, wt.Display.Number01)
            box02.Image = Me.GetDigitImage(myDigits, wt.Display.Number02)
            box03.Image = Me.GetDigitImage(myDigits, wt.Display.Number03)
            box04.Image = Me.GetDigitImage(myDigits, wt.Display.Number04)
            box05.Image = Me.GetDigitImage(myDigits, wt.Display.Number05)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "UpdateImagesWorkTimer")
        End Try
    End Sub

    'IconColor as DigitColor: 0 Yellow, 1 Green, 2 Red
    Private Function GetDigits(ByVal myNumberStyle As Integer, ByVal myColor As Integer) As SplashScreen.IconNumberSetDetails
        Select Case myColor
            Case SplashScreen.DigitColor.Green
                Return SplashScreen.myIconSets(myNumberStyle).Green
            Case SplashScreen.DigitColor.Red
                Return SplashScreen.myIconSets(myNumberStyle).Red
            Case Else
                Return SplashScreen.myIconSets(myNumberStyle).Yellow
        End Select
    End Function

    'Code of a display slot: 0-9 digit, -90 Dot, -92 DDot, -1 and -99 (and anything else) Empty
    Private Function GetDigitImage(ByVal myDigits As SplashScreen.IconNumberSetDetails, ByVal myCode As Integer) As Image
        Select Case myCode
            Case 0 To 9
                Return {myDigits.Number0, myDigits.Number1, myDigits.Number2, myDigits.Number3, myDigits.Number4,
                        myDigits.Number5, myDigits.Number6, myDigits.Number7, myDigits.Number8, myDigits.Number9}(myCode)
            Case -90
                Return myDigits.Dot
            Case -92
                Return myDigits.DDot
            Case Else
                Return myDigits.Empty
        End Select
    End Function

#End Region
#Region "Mouse"

    Private Sub ShowCounter_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            myDragging = True
            myDragOffset = New Size(Control.MousePosition.X - Me.Left, Control.MousePosition.Y - Me.Top)
        End If
    End Sub

    Private Sub ShowCounter_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If myDragging Then Me.Location = Control.MousePosition - myDragOffset
    End Sub

    'the position is read back by MainConfig.SetPosCounter at the next start
    Private Sub ShowCounter_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Try
            If myDragging Then
                myDragging = False
                MainConfig.SavePosCounter(Me.DesktopLocation.X, Me.DesktopLocation.Y)
            End If
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "ShowCounter_MouseUp")
        End Try
    End Sub

    'same menu as the tray icon, which is not shown everywhere
    Private Sub PictureBoxSetup_Click(sender As Object, e As EventArgs) Handles PictureBoxSetup.Click
        Try
            SplashScreen.NotifyIconContextMenuStrip.Show(Control.MousePosition)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "PictureBoxSetup_Click")
        End Try
    End Sub

#End Region
End Class
