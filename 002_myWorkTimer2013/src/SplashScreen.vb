''' <summary>
''' Runs the tray application behind a splash form. On load it reads the configuration, builds the
''' digit image sets, opens the monthly XML database and starts one timer per enabled display, then
''' hides itself after SplashTimer's first tick. On each tick, a counter's target date or the work
''' timer's start time is turned into an eight-slot Display of digit codes by the Calc*Display
''' methods, and ShowCounter draws it. myConfiguration is the shared state that MainConfig,
''' ShowCounter and every handler here read and write. The work timer first fires on a short
''' interval to fix the day's start time, then refreshes on the long one, and closing the form
''' writes the session with its pause minutes from GetPause to the database.
''' </summary>
Public NotInheritable Class SplashScreen
#Region "Konstanten"
    ''' <summary>
    ''' Interval in milliseconds that TimerWT uses after its first tick: 30000 ms, so the work timer
    ''' redraws every 30 seconds.
    ''' </summary>
    Const TimerDefault As Integer = 30000
    ''' <summary>
    ''' First TimerWT interval, set on load; TimerWT_Tick recognises this value and runs the
    ''' one-time start-time setup.
    ''' </summary>
    Const TimerShort As Integer = 3000
    Const TaskIconDefaultText As String = "MyWorkTimer 2013"
#End Region
#Region "Types"

    ''' <summary>
    ''' Everything kept between ticks: the work timer, three countdown counters and general options,
    ''' filled by MainConfig and held in myConfiguration.
    ''' </summary>
    Public Structure WorkTimerConfig
        Public TaskIconID As Integer
        Public AppStart As DateTime
        Public Worktimer As myWorkTimer
        Public CounterA As myCounter
        Public CounterB As myCounter
        Public CounterC As myCounter
        Public Layout As Integer
        Public SetupiconStyle As Integer
        Public SetupiconDigit As Integer
        Public AutoStart As Boolean
        Public Language As Integer
        Public UpdateUrl As String
        Public LastUpdateDate As Date
    End Structure


    ''' <summary>
    ''' Result of ConvertToYMD; the fields hold counts of years, months and days, not calendar
    ''' values.
    ''' </summary>
    Public Structure TimeYMD
        Public Year As Integer
        Public Month As Integer
        Public Day As Integer
    End Structure

    Public Structure LastFormSize
        Public Height As Integer
        Public Width As Integer
    End Structure

    ''' <summary>
    ''' Countdown to DestinationDate. NumberFormat picks the layout in UpdateCounter (0 to 5),
    ''' NumberStyle indexes myIconSets, and Display and DisplayOld hold the current and last drawn
    ''' digit codes.
    ''' </summary>
    Public Structure myCounter
        Public Name As String
        Public Enable As Boolean
        Public NumberStyle As Integer
        Public IconColor As Integer
        Public Symbol As Integer
        Public NumberFormat As Integer
        Public DigitSize As Integer
        Public ShowLegend As Boolean

        Public DestinationDate As DateTime
        Public Display As Display
        Public DisplayOld As Display
    End Structure
    ''' <summary>
    ''' Work timer settings and state. TimeMin, TimeDefault and Timemax are read only for their Hour
    ''' and Minute parts, as durations added to the start time. Timer selects counting up from the
    ''' start (0) or down to the planned end (any other value).
    ''' </summary>
    Public Structure myWorkTimer
        Public StartTime As Integer
        Public EndTime As Integer
        Public Timer As Integer
        Public DigitSize As Integer
        Public Enable As Boolean
        Public NumberStyle As Integer

        Public TimeMin As DateTime
        Public TimeDefault As DateTime
        Public Timemax As DateTime
        Public TimeColorMin As Integer
        Public TimeColorDefault As Integer
        Public TimeColorMax As Integer
        Public Symbol As Integer
        Public TimeAddStart As Integer
        Public TimeAddEnd As Integer

        Public StartDateSystemBoot As Date
        Public StartDateUserLogin As Date
        Public StartDateAppStart As Date
        Public StartDateManual As Date

        Public NumberFormat As Integer
        Public ShowLegend As Boolean

        Public Display As Display
        Public DisplayOld As Display

        ''' <summary>
        ''' PauseTimeMin and PauseTimeDefault are read as hours and minutes after the start to form
        ''' thresholds. PauseIntMin, PauseIntDefault and PauseIntMax are pause lengths in minutes
        ''' chosen by CalcPause and GetPause.
        ''' </summary>
        Public PauseTimeMin As DateTime
        Public PauseTimeDefault As DateTime
        Public PauseTimeMax As DateTime
        Public PauseIntMin As Integer
        Public PauseIntDefault As Integer
        Public PauseIntMax As Integer

        ''' <summary>
        ''' Start of today's session, set by GetStartTime or the edit menu; the CurrentPlanned*
        ''' fields are recomputed from it on every UpdateWorkTimer call.
        ''' </summary>
        Public CurrentStartTime As DateTime
        Public CurrentPlannedTimeMin As DateTime
        Public CurrentPlannedTimeDef As DateTime
        Public CurrentPlannedTimeMax As DateTime
        ''' <summary>
        ''' Index into myTaskicon, copied from one of the TimeColor* settings, so those settings
        ''' must stay within 0 to 2.
        ''' </summary>
        Public IconColor As Integer
        ''' <summary>
        ''' Initialised on load as Timer &lt;&gt; 0; UpdateWorkTimer clears it in countdown mode
        ''' once the default end has passed.
        ''' </summary>
        Public Negative As Boolean

        Public DBpath As String

    End Structure

    ''' <summary>
    ''' Eight digit slots, Number01 the rightmost and Number08 the leftmost. A slot holds 0 to 9 for
    ''' a digit or -1 for a suppressed leading zero. It holds -99 after ResetDisplay and in the
    ''' slots between groups of the three-part layout, while the two-part layout writes -90 and -92
    ''' into its two in-between slots.
    ''' </summary>
    Public Structure Display
        Public Number01 As Integer
        Public Number02 As Integer
        Public Number03 As Integer
        Public Number04 As Integer
        Public Number05 As Integer
        Public Number06 As Integer
        Public Number07 As Integer
        Public Number08 As Integer
    End Structure

    ''' <summary>
    ''' Order matches the three icons UpdateTaskIcon puts into myTaskicon.
    ''' </summary>
    Public Enum DigitColor
        Yellow = 0
        Green = 1
        Red = 2
    End Enum

    ''' <summary>
    ''' One visual style of digits: the same glyph positions cut from a yellow, a green and a red
    ''' sheet, plus three target sizes, twelve symbols and legend images, all built by
    ''' CreateIconSet.
    ''' </summary>
    Public Structure IconNumberSet
        Public Name As String

        Public Yellow As IconNumberSetDetails
        Public Green As IconNumberSetDetails
        Public Red As IconNumberSetDetails

        Public SetupButton As Image

        Public IconSizeLarge As IconSize
        Public IconSizeMedium As IconSize
        Public IconSizeSmall As IconSize

        Public IconSymbol As System.Collections.Generic.List(Of Image)

        Public Legend As Legend
    End Structure

    ''' <summary>
    ''' Fifteen glyphs of one colour, cut in CreateIconSet from positions 0 to 14 of the _ImagePos
    ''' resource in field order.
    ''' </summary>
    Public Structure IconNumberSetDetails
        Public Empty As Image
        Public Number0 As Image
        Public Number1 As Image
        Public Number2 As Image
        Public Number3 As Image
        Public Number4 As Image
        Public Number5 As Image
        Public Number6 As Image
        Public Number7 As Image
        Public Number8 As Image
        Public Number9 As Image
        Public Minus As Image
        Public Dot As Image
        Public DDot As Image
        Public Plus As Image
    End Structure
    ''' <summary>
    ''' Legend images cut in CreateIconSet; of these, CheckLegend uses only Days and Minutes.
    ''' </summary>
    Public Structure Legend
        Public Empty As Image
        Public Minutes As Image
        Public Hours As Image
        Public HoursMinutes As Image
        Public Days As Image
        Public DayMinHour As Image
        Public YearDay As Image
    End Structure

    ''' <summary>
    ''' Pixel sizes read from the _ImageSize* resources, one integer per field in comma-separated
    ''' order.
    ''' </summary>
    Public Structure IconSize
        Public Height As Integer
        Public WidthNumber As Integer
        Public WidthMinus As Integer
        Public WidthDot As Integer
        Public WidthDDot As Integer
        Public WidthSetup As Integer
        Public WidthLegend As Integer
        Public WidthPlus As Integer
    End Structure


#End Region
#Region "Variable declarations"

    ''' <summary>
    ''' Monthly work database; loaded or created on load and written in FormClosing.
    ''' </summary>
    Public MyDB As New XMLDB
    Dim myDBExist As Boolean
    Dim myUpdateManual As Boolean = False
    ''' <summary>
    ''' Shared state, passed ByRef to MainConfig and the update routines, which write into it
    ''' directly.
    ''' </summary>
    Public myConfiguration As WorkTimerConfig
    ''' <summary>
    ''' Index 0 is the "Digit" set and index 1 the "Round" set, in the order they are added on load;
    ''' CheckLegend indexes this list with a counter's NumberStyle.
    ''' </summary>
    Public myIconSets As New List(Of IconNumberSet)
    ''' <summary>
    ''' Three icons ordered yellow, green, red; rebuilt by UpdateTaskIcon and indexed by the work
    ''' timer's IconColor.
    ''' </summary>
    Public myTaskicon() As Icon
    ''' <summary>
    ''' Created with the YYYYMMDD date encoding and the general date format; Load sets saving and
    ''' the column widths before first use.
    ''' </summary>
    Public log As New ApplicationLogFile(ApplicationLogFile.DateEncodingType.YYYYMMDD, True, DateFormat.GeneralDate)

    ''' <summary>
    ''' Passed to ShowCounter.setFormSize when the counter window is first shown.
    ''' </summary>
    Public mylastFormSize As LastFormSize
#End Region
    ''' <summary>
    ''' Stores the session as one database row: start time, end time shifted by TimeAddEnd minutes,
    ''' the pause in minutes from GetPause, the planned duration and a fixed comment text. Any
    ''' failure is swallowed, so closing always continues.
    ''' </summary>
    Private Sub SplashScreen_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' GetPause gets the same start and TimeAddEnd-shifted end as the row, so the pause it
            ' books is computed for the stored span.
            MyDB.Add(myConfiguration.Worktimer.CurrentStartTime, Now.AddMinutes(myConfiguration.Worktimer.TimeAddEnd), Me.GetPause(myConfiguration.Worktimer.CurrentStartTime, Now.AddMinutes(myConfiguration.Worktimer.TimeAddEnd)), myConfiguration.Worktimer.TimeDefault, "--- no comment --")
            MyDB.Save()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Startup order matters. The configuration must be read before the task icon, icon sets and
    ''' ShowCounter layout that depend on it, and the icon sets must exist before any counter is
    ''' refreshed. Each stage has its own Try, so a failure is logged and the later stages still
    ''' run.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myTimerStarted As Boolean = False

        ' Log output goes to file, with fixed column widths for the category and date fields.
        log.Saveit = True
        log.CategoryWidth = 23
        log.DateWidth = 20

        '*** Read Config & Save Config to Registry
        Try
            myConfiguration.AppStart = Now
            ' ReadConfig fills myConfiguration; LoadConfigDialog and getUpdateFromReg then
            ' complete it before anything else reads it.
            MainConfig.ReadConfig(myConfiguration)
            MainConfig.LoadConfigDialog(myConfiguration)
            MainConfig.getUpdateFromReg(myConfiguration)

            ' Must run before the next line, which indexes myTaskicon; index 0 is the yellow icon.
            Call Me.UpdateTaskIcon()

            NotifyIcon.Icon = myTaskicon(0)
            ' Reads the stored work timer start dates and then saves them back, in this order.
            MainConfig.ReadWtTimer(myConfiguration)
            MainConfig.SaveWTStartTimer(myConfiguration)
        Catch ex As Exception
            log.WriteToLog(ex, "SplashScreen1_Load")
        End Try

        Try
            '*** Prepare Digit Sets & Symbol Sets for Showing Counters
            myIconSets.Add(Me.CreateIconSet("Digit"))
            ' Order fixes the indexes: Digit becomes 0 and Round 1, matching the NumberStyle
            ' values used to pick a set.
            myIconSets.Add(Me.CreateIconSet("Round"))


            '*** Draw the Show Counter Form
            ShowCounter.DrawShowCounter(myConfiguration)
            ' ShowCounter is set borderless after drawing and again just before it is shown below.
            ShowCounter.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Catch ex As Exception
            log.WriteToLog(ex, "SplashScreen1_Load")
        End Try

        ' All eight slots of every display start at -99 before any refresh writes digits.
        Me.ResetDisplay(myConfiguration.Worktimer.Display)
        Me.ResetDisplay(myConfiguration.CounterA.Display)
        Me.ResetDisplay(myConfiguration.CounterB.Display)
        Me.ResetDisplay(myConfiguration.CounterC.Display)

        ' DisplayOld starts with the same -99 values, so both copies agree before the first
        ' refresh.
        Me.ResetDisplay(myConfiguration.Worktimer.DisplayOld)
        Me.ResetDisplay(myConfiguration.CounterA.DisplayOld)
        Me.ResetDisplay(myConfiguration.CounterB.DisplayOld)
        Me.ResetDisplay(myConfiguration.CounterC.DisplayOld)

        ' Countdown mode (Timer other than 0) starts with Negative set.
        myConfiguration.Worktimer.Negative = myConfiguration.Worktimer.Timer <> 0
        '*** Start Timers & Show Forms
        Try
            If myConfiguration.Worktimer.Enable Then
                ShowCounter.PanelWorktimer.Visible = True

                myTimerStarted = True
                ' The work timer is not refreshed here. Its start time is fixed only on the first
                ' tick, 3 seconds later, when TimerWT_Tick switches to the long interval.
                TimerWT.Interval = SplashScreen.TimerShort
                TimerWT.Enabled = True
            End If
            ' Each enabled counter is refreshed once before its timer starts, so its digits appear
            ' at once instead of after the first interval.
            If myConfiguration.CounterA.Enable Then
                Me.RefreshTimerA()
                TimerA.Enabled = True
                myTimerStarted = True
            End If
            If myConfiguration.CounterB.Enable Then
                Me.RefreshTimerB()
                TimerB.Enabled = True
                myTimerStarted = True
            End If
            If myConfiguration.CounterC.Enable Then
                Me.RefreshTimerC()
                TimerC.Enabled = True
                myTimerStarted = True
            End If
            ' The counter window is shown only when at least one display is enabled; TopMost is
            ' set either way.
            If myTimerStarted Then
                ShowCounter.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                ShowCounter.Show()
                ShowCounter.setFormSize(mylastFormSize)
                MainConfig.SetPosCounter()
            End If
            ' TopMost comes from the saved setting, and the menu check mirrors it.
            ShowCounter.TopMost = MainConfig.getAlwaysOnTop
            AlwaysOnTopToolStripMenuItem.Checked = ShowCounter.TopMost

            myDBExist = False

            If System.IO.Directory.Exists(myConfiguration.Worktimer.DBpath) Then
                ' The file name is DBpath followed by the four-digit year, the two-digit month and
                ' the extension .WT1, so each month has its own file. An existing file is loaded,
                ' otherwise a new one is created, and myDBExist turns true only when that call
                ' succeeds.
                Dim dbname As String = myConfiguration.Worktimer.DBpath & "\" & Now.Year.ToString & Now.Month.ToString("00") & ".WT1"
                If My.Computer.FileSystem.FileExists(dbname) Then
                    If MyDB.LoadDB(dbname) Then
                        myDBExist = True
                    End If
                Else
                    If MyDB.CreateDB(dbname) Then
                        myDBExist = True
                    End If
                End If
            Else
                ' A missing directory only shows a message; startup continues without a loaded
                ' database.
                MsgBox(My.Resources.ResourcePublic.ResourceManager.GetString("NoDirFound"))
            End If

            ' Update URL and last update date come from the configuration read above.
            Me.WebUpdater.UpdateURL = myConfiguration.UpdateUrl
            Me.WebUpdater.LastUpdate = myConfiguration.LastUpdateDate
            ' The search runs asynchronously; its result arrives in WebUpdater_SearchCompleted.
            Me.WebUpdater.SearchAsync()
            ' Starts the timer whose first tick hides the splash form.
            Me.SplashTimer.Enabled = True
        Catch ex As Exception
            log.WriteToLog(ex, "SplashScreen1_Load")
        End Try
    End Sub

    Private Sub MainLayoutPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Runs once: hides the splash form and disables its own timer so it does not fire again.
    ''' </summary>
    Private Sub SplashTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplashTimer.Tick
        Me.Hide()
        SplashTimer.Enabled = False
    End Sub

#Region "Pop-Menu"

    Private Sub ToolStripMenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItemConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemConfig.Click
        Try
            ' The dialog is refilled from myConfiguration each time before it opens.
            MainConfig.LoadConfigDialog(myConfiguration)
            MainConfig.ShowDialog()
        Catch ex As Exception
            log.WriteToLog(ex, "ToolStripMenuItemConfig_Click")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' TaskIconID 0 selects the bell icons, 1 the status icons, and 2 or any other value the LED
    ''' icons. Every case builds three icons in yellow, green, red order, matching DigitColor, so
    ''' IconColor can index the array directly.
    ''' </summary>
    Public Sub UpdateTaskIcon()
        Select Case myConfiguration.TaskIconID
            Case 1
                myTaskicon = {My.Resources.IcoStatus_yellow, My.Resources.IcoStatus_green, My.Resources.IcoStatus_red}
            Case 0
                myTaskicon = {My.Resources.IcoStatusBell_yellow, My.Resources.IcoStatusBell_green, My.Resources.IcoStatusBell_red}
            Case 2
                myTaskicon = {My.Resources.IcoStatusLED_yellow, My.Resources.IcoStatusLED_green, My.Resources.IcoStatusLED_red}
            Case Else
                myTaskicon = {My.Resources.IcoStatusLED_yellow, My.Resources.IcoStatusLED_green, My.Resources.IcoStatusLED_red}
        End Select
    End Sub

    ''' <summary>
    ''' Reads the item's Checked state and applies it to ShowCounter: on top also hides the window
    ''' from the taskbar, while off shows it there. The choice is saved through MainConfig.
    ''' </summary>
    Private Sub AlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        Try
            If AlwaysOnTopToolStripMenuItem.Checked Then
                ShowCounter.TopMost = True
                ShowCounter.ShowInTaskbar = False
                MainConfig.SaveAlwaysOntop(True)
            Else
                ShowCounter.TopMost = False
                ShowCounter.ShowInTaskbar = True
                MainConfig.SaveAlwaysOntop(False)
            End If
        Catch ex As Exception
            log.WriteToLog(ex, "AlwaysOnTopToolStripMenuItem_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Builds a digit set from resources named after MyName. Comma-separated strings give glyph
    ''' positions and sizes, and CopyImagePart cuts each glyph from the matching sheet (MyName plus
    ''' Yellow, Green, Red, Symbol or Legend). Any error is logged and the partly filled set is
    ''' still returned, so each call adds one entry to the caller's list.
    ''' </summary>
    Public Function CreateIconSet(ByVal MyName As String) As IconNumberSet
        Dim myIconNumberSet As New IconNumberSet
        Try
            ' Expected lengths: _ImagePos at least 15 entries, _ImageImportSize at least 7, each
            ' _ImageSize* string at least 8. A shorter list throws an index error, and filling
            ' stops at that point.
            Dim ImageParts As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_ImagePos")), ",")
            Dim ImageImportSize As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_ImageImportSize")), ",")
            Dim ImageSizeLarge As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_ImageSizeLarge")), ",")
            Dim ImageSizeMedium As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_ImageSizeMedium")), ",")
            Dim ImageSizeSmall As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_ImageSizeSmall")), ",")
            Dim myLegendSplitSize As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_LegendSplitSize")), ",")


            myIconNumberSet.Name = MyName
            myIconNumberSet.SetupButton = CType(My.Resources.ResourceManager.GetObject(MyName & "Button"), Image)
            ' Entry 0 is passed as the last CopyImagePart argument for every glyph. Entry 1 is the
            ' other size for the empty and digit glyphs, and entries 2, 3, 4 and 6 are the other
            ' size for minus, dot, DDot and plus.
            Dim myHeightNumber As Integer = CInt(ImageImportSize(0))
            Dim myHeightMinus As Integer = CInt(ImageImportSize(1))
            Dim myWidthMinus As Integer = CInt(ImageImportSize(2))
            Dim myWidthDot As Integer = CInt(ImageImportSize(3))
            Dim myWidthDDot As Integer = CInt(ImageImportSize(4))
            Dim myWidthPlus As Integer = CInt(ImageImportSize(6))


            '***== Yellow Digits ==***
            myIconNumberSet.Yellow.Empty = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(0), myHeightMinus, myHeightNumber)
            ' Position index 0 is the empty glyph and 1 to 10 the digits 0 to 9, followed by 11
            ' minus, 12 dot, 13 DDot and 14 plus.
            myIconNumberSet.Yellow.Number0 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(1), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number1 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(2), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number2 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(3), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number3 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(4), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number4 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(5), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number5 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(6), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number6 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(7), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number7 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(8), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number8 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(9), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Number9 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(10), myHeightMinus, myHeightNumber)
            myIconNumberSet.Yellow.Minus = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(11), myWidthMinus, myHeightNumber)
            myIconNumberSet.Yellow.Dot = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(12), myWidthDot, myHeightNumber)
            myIconNumberSet.Yellow.DDot = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(13), myWidthDDot, myHeightNumber)
            myIconNumberSet.Yellow.Plus = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Yellow"), ImageParts(14), myWidthPlus, myHeightNumber)

            '***== Green Digits ==***
            myIconNumberSet.Green.Empty = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(0), myHeightMinus, myHeightNumber)
            ' Green and red reuse the positions and sizes used for yellow, so all three sheets
            ' must share one layout.
            myIconNumberSet.Green.Number0 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(1), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number1 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(2), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number2 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(3), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number3 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(4), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number4 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(5), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number5 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(6), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number6 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(7), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number7 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(8), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number8 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(9), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Number9 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(10), myHeightMinus, myHeightNumber)
            myIconNumberSet.Green.Minus = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(11), myWidthMinus, myHeightNumber)
            myIconNumberSet.Green.Dot = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(12), myWidthDot, myHeightNumber)
            myIconNumberSet.Green.DDot = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(13), myWidthDDot, myHeightNumber)
            myIconNumberSet.Green.Plus = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Green"), ImageParts(14), myWidthPlus, myHeightNumber)

            '***== Read Red Digits ==***
            myIconNumberSet.Red.Empty = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(0), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number0 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(1), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number1 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(2), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number2 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(3), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number3 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(4), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number4 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(5), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number5 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(6), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number6 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(7), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number7 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(8), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number8 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(9), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Number9 = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(10), myHeightMinus, myHeightNumber)
            myIconNumberSet.Red.Minus = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(11), myWidthMinus, myHeightNumber)
            myIconNumberSet.Red.Dot = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(12), myWidthDot, myHeightNumber)
            myIconNumberSet.Red.DDot = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(13), myWidthDDot, myHeightNumber)
            myIconNumberSet.Red.Plus = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Red"), ImageParts(14), myWidthPlus, myHeightNumber)

            '***== Read Dimensions ==***
            myIconNumberSet.IconSizeLarge.Height = CInt(ImageSizeLarge(0))
            ' Index order in each size string: height, then number, minus, dot, DDot, setup,
            ' legend and plus widths.
            myIconNumberSet.IconSizeLarge.WidthNumber = CInt(ImageSizeLarge(1))
            myIconNumberSet.IconSizeLarge.WidthMinus = CInt(ImageSizeLarge(2))
            myIconNumberSet.IconSizeLarge.WidthDot = CInt(ImageSizeLarge(3))
            myIconNumberSet.IconSizeLarge.WidthDDot = CInt(ImageSizeLarge(4))
            myIconNumberSet.IconSizeLarge.WidthSetup = CInt(ImageSizeLarge(5))
            myIconNumberSet.IconSizeLarge.WidthLegend = CInt(ImageSizeLarge(6))
            myIconNumberSet.IconSizeLarge.WidthPlus = CInt(ImageSizeLarge(7))

            myIconNumberSet.IconSizeMedium.Height = CInt(ImageSizeMedium(0))
            myIconNumberSet.IconSizeMedium.WidthNumber = CInt(ImageSizeMedium(1))
            myIconNumberSet.IconSizeMedium.WidthMinus = CInt(ImageSizeMedium(2))
            myIconNumberSet.IconSizeMedium.WidthDot = CInt(ImageSizeMedium(3))
            myIconNumberSet.IconSizeMedium.WidthDDot = CInt(ImageSizeMedium(4))
            myIconNumberSet.IconSizeMedium.WidthSetup = CInt(ImageSizeMedium(5))
            myIconNumberSet.IconSizeMedium.WidthLegend = CInt(ImageSizeMedium(6))
            myIconNumberSet.IconSizeMedium.WidthPlus = CInt(ImageSizeMedium(7))

            myIconNumberSet.IconSizeSmall.Height = CInt(ImageSizeSmall(0))
            myIconNumberSet.IconSizeSmall.WidthNumber = CInt(ImageSizeSmall(1))
            myIconNumberSet.IconSizeSmall.WidthMinus = CInt(ImageSizeSmall(2))
            myIconNumberSet.IconSizeSmall.WidthDot = CInt(ImageSizeSmall(3))
            myIconNumberSet.IconSizeSmall.WidthDDot = CInt(ImageSizeSmall(4))
            myIconNumberSet.IconSizeSmall.WidthSetup = CInt(ImageSizeSmall(5))
            myIconNumberSet.IconSizeSmall.WidthLegend = CInt(ImageSizeSmall(6))
            myIconNumberSet.IconSizeSmall.WidthPlus = CInt(ImageSizeSmall(7))
            '***== Read Symbols ==***
            Dim ImageSymbolParts As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_SymbolPos")), ",")
            Dim myImageSymbolImportSize As String() = Split(CStr(My.Resources.ResourceManager.GetObject(MyName & "_SymbolimportSize")), ",")


            ' Twelve symbols, each cut with myHeightNumber for both size arguments; _SymbolPos
            ' needs at least 12 entries.
            myIconNumberSet.IconSymbol = New List(Of Image)
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(0), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(1), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(2), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(3), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(4), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(5), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(6), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(7), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(8), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(9), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(10), myHeightNumber, myHeightNumber))
            myIconNumberSet.IconSymbol.Add(CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Symbol"), ImageSymbolParts(11), myHeightNumber, myHeightNumber))
            ' Legends have their own Try, so a missing or short legend resource leaves only the
            ' legend images empty and keeps the digits and symbols already built.
            Try
                ' _LegendSplitSize entry 0 is the size shared by all legends. Entries 1 to 7 are
                ' the positions of Empty, Hours, Minutes, HoursMinutes, Days, DayMinHour and
                ' YearDay.
                myIconNumberSet.Legend.Empty = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(1), CInt(myLegendSplitSize(0)), myHeightNumber)
                myIconNumberSet.Legend.Hours = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(2), CInt(myLegendSplitSize(0)), myHeightNumber)
                myIconNumberSet.Legend.Minutes = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(3), CInt(myLegendSplitSize(0)), myHeightNumber)
                myIconNumberSet.Legend.HoursMinutes = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(4), CInt(myLegendSplitSize(0)), myHeightNumber)
                myIconNumberSet.Legend.Days = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(5), CInt(myLegendSplitSize(0)), myHeightNumber)
                myIconNumberSet.Legend.DayMinHour = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(6), CInt(myLegendSplitSize(0)), myHeightNumber)
                myIconNumberSet.Legend.YearDay = CopyImagePart(My.Resources.ResourceManager.GetObject(MyName & "Legend"), myLegendSplitSize(7), CInt(myLegendSplitSize(0)), myHeightNumber)

            Catch ex As Exception
                log.WriteToLog(ex, "CreateIconSet Legend")
            End Try
        Catch ex As Exception
            log.WriteToLog(ex, "CreateIconSet")
        End Try
        CreateIconSet = myIconNumberSet
    End Function

    Private Sub NotifyIcon_Click(sender As Object, e As EventArgs) Handles NotifyIcon.Click
    End Sub

    Private Sub ToolStripMenuItemResetDisplayPos_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemResetDisplayPos.Click
        Try
            ' Centres the counter window on the primary screen: a 1920-pixel-wide screen and a
            ' 400-pixel-wide window give x = 960 - 200 = 760.
            ShowCounter.SetDesktopLocation(CInt(Screen.PrimaryScreen.Bounds.Width / 2 - ShowCounter.Width / 2), CInt(Screen.PrimaryScreen.Bounds.Height / 2 - ShowCounter.Height / 2))
        Catch ex As Exception
            log.WriteToLog(ex, "ToolStripMenuItemResetDisplayPos")
        End Try
    End Sub

    ''' <summary>
    ''' Puts -99 into all eight slots. Used at startup, when a counter's target has passed, and when
    ''' a Calc*Display call fails.
    ''' </summary>
    Public Sub ResetDisplay(ByRef Mydisplay As Display)
        Mydisplay.Number01 = -99
        Mydisplay.Number02 = -99
        Mydisplay.Number03 = -99
        Mydisplay.Number04 = -99
        Mydisplay.Number05 = -99
        Mydisplay.Number06 = -99
        Mydisplay.Number07 = -99
        Mydisplay.Number08 = -99
    End Sub
    ''' <summary>
    ''' Turns the time left until DestinationDate into display codes according to NumberFormat.
    ''' Format 0 shows minutes, 1 hours, 2 days, 3 days/hours/minutes, 4 years/months/days, and 5
    ''' minutes below one day and days from one day on. A NumberFormat outside 0 to 5 leaves the
    ''' display unchanged.
    ''' </summary>
    Public Sub UpdateCounter(ByRef myCounter As myCounter)
        Try
            Dim myTimeSpan As TimeSpan = myCounter.DestinationDate - Now
            ' A target at or before now blanks the display with -99 instead of showing zero.
            If myTimeSpan.Ticks > 0 Then
                Select Case myCounter.NumberFormat
                    Case 0
                        ' The span is positive here, so Int just drops the fraction: 90.5 minutes
                        ' shows as 90.
                        CalcIntDisplay(myCounter.Display, Int(myTimeSpan.TotalMinutes))
                    Case 1
                        CalcIntDisplay(myCounter.Display, Int(myTimeSpan.TotalHours))
                    Case 2
                        CalcIntDisplay(myCounter.Display, Int(myTimeSpan.TotalDays))
                    Case 3
                        ' Uses the span's components, not totals: 2 days 5 h 7 min gives left 2,
                        ' middle 5, right 7.
                        Call Me.Calc3partsDisplay(myCounter.Display, myTimeSpan.Days, myTimeSpan.Hours, myTimeSpan.Minutes)
                    Case 4
                        Dim TimeYMD As TimeYMD = ConvertToYMD(myTimeSpan)
                        Call Me.Calc3partsDisplay(myCounter.Display, TimeYMD.Year, TimeYMD.Month, TimeYMD.Day)
                    ' 23 h 59 min left has Days 0 and shows 1439 minutes; 1 day 2 h left shows 1
                    ' day. CheckLegend applies the same one-day threshold to the legend image.
                    Case 5
                        If myTimeSpan.Days < 1 Then
                            Call CalcIntDisplay(myCounter.Display, Int(myTimeSpan.TotalMinutes))
                        Else
                            Call CalcIntDisplay(myCounter.Display, Int(myTimeSpan.TotalDays))
                        End If
                End Select
            Else
                Call Me.ResetDisplay(myCounter.Display)
            End If
        Catch ex As Exception
            log.WriteToLog(ex, "UpdateCounter")
        End Try
    End Sub
    ''' <summary>
    ''' Writes IntValue as eight digits, leftmost first, and turns leading zeros into -1 until the
    ''' first non-zero digit; later zeros stay 0 and Number01 is always a digit. Example: 305
    ''' becomes "00000305", so Number08 to Number04 are -1, Number03 is 3, Number02 is 0 and
    ''' Number01 is 5. A value of 0 shows a single 0 in Number01.
    ''' </summary>
    Public Sub CalcIntDisplay(ByRef Mydisplay As Display, ByVal IntValue As Integer)

        Dim myNumber As String
        Dim ZeroSupress As Boolean
        Try
            ZeroSupress = False
            ' Clamps to the range eight digits can show, so D8 below always yields exactly eight
            ' characters.
            If IntValue < 0 Then IntValue = 0
            If IntValue > 99999999 Then IntValue = 99999999
            myNumber = IntValue.ToString("D8")
            Mydisplay.Number08 = Int(myNumber.Substring(0, 1))
            If Mydisplay.Number08 = 0 Then
                Mydisplay.Number08 = -1
            Else
                ZeroSupress = True
            End If
            ' Each later slot is suppressed only while ZeroSupress is still False, that is, while
            ' no earlier slot has held a non-zero digit.
            Mydisplay.Number07 = Int(myNumber.Substring(1, 1))
            If Mydisplay.Number07 = 0 And ZeroSupress = False Then
                Mydisplay.Number07 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number06 = Int(myNumber.Substring(2, 1))
            If Mydisplay.Number06 = 0 And ZeroSupress = False Then
                Mydisplay.Number06 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number05 = Int(myNumber.Substring(3, 1))
            If Mydisplay.Number05 = 0 And ZeroSupress = False Then
                Mydisplay.Number05 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number04 = Int(myNumber.Substring(4, 1))
            If Mydisplay.Number04 = 0 And ZeroSupress = False Then
                Mydisplay.Number04 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number03 = Int(myNumber.Substring(5, 1))
            If Mydisplay.Number03 = 0 And ZeroSupress = False Then
                Mydisplay.Number03 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number02 = Int(myNumber.Substring(6, 1))
            If Mydisplay.Number02 = 0 And ZeroSupress = False Then
                Mydisplay.Number02 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number01 = Int(myNumber.Substring(7, 1))
        Catch ex As Exception
            log.WriteToLog(ex, "CalcIntDisplay")
            ' On failure the whole display is blanked rather than left half written.
            Call Me.ResetDisplay(Mydisplay)

        End Try
    End Sub

    ''' <summary>
    ''' Lays out three two-digit groups: left in Number08-07, middle in Number05-04 and right in
    ''' Number02-01, with -99 in Number06 and Number03. Leading-zero suppression carries across the
    ''' groups. Example: 0, 5, 7 gives Number08 to Number01 as -1, -1, -99, -1, 5, -99, 0, 7.
    ''' </summary>
    Public Sub Calc3partsDisplay(ByRef Mydisplay As Display, ByVal myLeft As Integer, ByVal myMiddle As Integer, ByVal myRight As Integer)
        Dim myNumber As String
        Dim ZeroSupress As Boolean
        Try
            ' A left value over 99 cannot fit in two digits, so all three groups show 99 instead.
            If myLeft > 99 Then
                myLeft = 99
                myMiddle = 99
                myRight = 99
            End If
            ZeroSupress = False
            myNumber = myLeft.ToString("D2")
            Mydisplay.Number08 = Int(myNumber.Substring(0, 1))
            If Mydisplay.Number08 = 0 Then
                Mydisplay.Number08 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number07 = Int(myNumber.Substring(1, 1))
            If Mydisplay.Number07 = 0 And ZeroSupress = False Then
                Mydisplay.Number07 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number06 = -99
            myNumber = myMiddle.ToString("D2")
            Mydisplay.Number05 = Int(myNumber.Substring(0, 1))
            If Mydisplay.Number05 = 0 And ZeroSupress = False Then
                Mydisplay.Number05 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number04 = Int(myNumber.Substring(1, 1))
            If Mydisplay.Number04 = 0 And ZeroSupress = False Then
                Mydisplay.Number04 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number03 = -99
            myNumber = myRight.ToString("D2")
            Mydisplay.Number02 = Int(myNumber.Substring(0, 1))
            If Mydisplay.Number02 = 0 And ZeroSupress = False Then
                Mydisplay.Number02 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number01 = Int(myNumber.Substring(1, 1))
        Catch ex As Exception
            log.WriteToLog(ex, "Calc3partsDisplay")
            Call Me.ResetDisplay(Mydisplay)

        End Try
    End Sub

    Private Sub TimerA_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerA.Tick
        RefreshTimerA()
    End Sub

    Private Sub TimerB_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerB.Tick
        RefreshTimerB()
    End Sub

    Private Sub TimerC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerC.Tick
        RefreshTimerC()
    End Sub

    Private Sub TimerWT_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWT.Tick
        ' The first tick is the one still on TimerShort: it switches to TimerDefault and fixes the
        ' day's start time before the first refresh. The timer is off while GetStartTime runs
        ' because the Manual setting opens a modal dialog, and ticks would otherwise keep arriving
        ' while it is open. Later ticks go straight to RefreshTimerWT.
        If TimerWT.Interval = TimerShort Then
            TimerWT.Enabled = False
            TimerWT.Interval = SplashScreen.TimerDefault
            GetStartTime(myConfiguration.Worktimer)
            TimerWT.Enabled = True
        End If
        RefreshTimerWT()
    End Sub

    ''' <summary>
    ''' Refresh order for counter A: compute the display, draw it into the eight A picture boxes,
    ''' set the legend, then keep a copy of what was drawn in DisplayOld. RefreshTimerB and
    ''' RefreshTimerC follow the same steps with their own controls.
    ''' </summary>
    Public Sub RefreshTimerA()
        Call Me.UpdateCounter(myConfiguration.CounterA)
        ShowCounter.UpdateImagesCounterABC(myConfiguration.CounterA, ShowCounter.PictureBoxANumber01, ShowCounter.PictureBoxANumber02, ShowCounter.PictureBoxANumber03, ShowCounter.PictureBoxANumber04, ShowCounter.PictureBoxANumber05, ShowCounter.PictureBoxANumber06, ShowCounter.PictureBoxANumber07, ShowCounter.PictureBoxANumber08)
        Call CheckLegend(myConfiguration.CounterA, ShowCounter.PictureBoxALegend)
        ' Display is a structure, so this assignment copies the eight values rather than sharing
        ' them.
        myConfiguration.CounterA.DisplayOld = myConfiguration.CounterA.Display
    End Sub
    Public Sub RefreshTimerB()
        Call Me.UpdateCounter(myConfiguration.CounterB)
        ShowCounter.UpdateImagesCounterABC(myConfiguration.CounterB, ShowCounter.PictureBoxBNumber01, ShowCounter.PictureBoxBNumber02, ShowCounter.PictureBoxBNumber03, ShowCounter.PictureBoxBNumber04, ShowCounter.PictureBoxBNumber05, ShowCounter.PictureBoxBNumber06, ShowCounter.PictureBoxBNumber07, ShowCounter.PictureBoxBNumber08)
        Call CheckLegend(myConfiguration.CounterB, ShowCounter.PictureBoxBLegend)
        myConfiguration.CounterB.DisplayOld = myConfiguration.CounterB.Display
    End Sub
    Public Sub RefreshTimerC()
        Try
            Call Me.UpdateCounter(myConfiguration.CounterC)
            ShowCounter.UpdateImagesCounterABC(myConfiguration.CounterC, ShowCounter.PictureBoxCNumber01, ShowCounter.PictureBoxCNumber02, ShowCounter.PictureBoxCNumber03, ShowCounter.PictureBoxCNumber04, ShowCounter.PictureBoxCNumber05, ShowCounter.PictureBoxCNumber06, ShowCounter.PictureBoxCNumber07, ShowCounter.PictureBoxCNumber08)
            Call CheckLegend(myConfiguration.CounterC, ShowCounter.PictureBoxCLegend)
            myConfiguration.CounterC.DisplayOld = myConfiguration.CounterC.Display
        Catch ex As Exception
            log.WriteToLog(ex, "RefreshTimerC")
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the work timer display and the tray icon. The colour from before the update is
    ''' kept so the icon is rebuilt and swapped only when UpdateWorkTimer changes IconColor.
    ''' </summary>
    Public Sub RefreshTimerWT()
        Dim myOldColor As Integer = 0
        Try
            myOldColor = myConfiguration.Worktimer.IconColor
            Call Me.UpdateWorkTimer(myConfiguration.Worktimer)
            ShowCounter.UpdateImagesWorkTimer(myConfiguration.Worktimer, ShowCounter.PictureBoxWTNegative, ShowCounter.PictureBoxWTNumber01, ShowCounter.PictureBoxWTNumber02, ShowCounter.PictureBoxWTNumber03, ShowCounter.PictureBoxWTNumber04, ShowCounter.PictureBoxWTNumber05)
            myConfiguration.Worktimer.DisplayOld = myConfiguration.Worktimer.Display
            If myConfiguration.Worktimer.Timer = 1 And myConfiguration.Worktimer.Negative Then
                ShowCounter.PictureBoxWTNegative.Visible = True
            ElseIf myConfiguration.Worktimer.Timer = 1 And Not myConfiguration.Worktimer.Negative Then
                ShowCounter.PictureBoxWTNegative.Visible = True
            Else
                ShowCounter.PictureBoxWTNegative.Visible = False
            End If
            If myConfiguration.Worktimer.IconColor <> myOldColor Then
                UpdateTaskIcon()
                ' IconColor indexes the yellow, green, red array; a value outside 0 to 2 throws
                ' and is logged by the Catch below.
                NotifyIcon.Icon = myTaskicon(myConfiguration.Worktimer.IconColor)
            End If

        Catch ex As Exception
            log.WriteToLog(ex, "RefreshTimerWT")
        End Try
    End Sub
    ''' <summary>
    ''' Splits the span's whole days into years of 365 days and months of 30 days, without calendar
    ''' month lengths. Example: 400 days gives 1 year with 35 days left, then 1 month and 5 days.
    ''' Hours and minutes are dropped, and zero or negative days give 0, 0, 0.
    ''' </summary>
    Public Function ConvertToYMD(ByVal myTimeSpan As TimeSpan) As TimeYMD
        Dim myYMD As TimeYMD
        Dim myDays As Integer
        Dim myYear, myMonth As Integer
        myYear = 0
        myMonth = 0
        myDays = myTimeSpan.Days
        Try
            If myDays > 0 Then
                ' Fix truncates toward zero: 729 days give 1 year with 364 left, then 12 months
                ' and 4 days.
                myYear = Fix(myDays / 365)
                myDays = myDays - myYear * 365
                myMonth = Fix(myDays / 30)
                myDays = myDays - myMonth * 30
                myYMD.Year = myYear
                myYMD.Month = myMonth
                myYMD.Day = myDays
            Else
                myYMD.Year = 0
                myYMD.Month = 0
                myYMD.Day = 0
            End If
        Catch ex As Exception
            log.WriteToLog(ex, "ConvertToYMD")
        End Try
        ConvertToYMD = myYMD
    End Function
    ''' <summary>
    ''' Only counters with NumberFormat 5 and ShowLegend get a legend here; the legend images of
    ''' other counters are left unchanged. The image comes from the icon set chosen by the counter's
    ''' NumberStyle: Days from one whole day remaining, Minutes below that.
    ''' </summary>
    Public Sub CheckLegend(ByRef myCounter As myCounter, ByRef mylegend As PictureBox)
        Try
            If myCounter.NumberFormat = 5 And myCounter.ShowLegend Then
                Dim myIconNumberSet As New IconNumberSet
                ' NumberStyle must be 0 or 1 to index myIconSets; any other value throws and is
                ' logged.
                myIconNumberSet = myIconSets(myCounter.NumberStyle)
                Dim myTimeSpan As TimeSpan = myCounter.DestinationDate - Now

                If myTimeSpan.Days >= 1 Then
                    mylegend.Image = myIconNumberSet.Legend.Days
                Else
                    mylegend.Image = myIconNumberSet.Legend.Minutes
                End If
            End If
        Catch ex As Exception
            log.WriteToLog(ex, "CheckLegend")
        End Try
    End Sub
    ''' <summary>
    ''' Computes the three planned end times for the current start, the display value and the icon
    ''' colour. With Timer 0 it shows the time elapsed since the start. Otherwise it shows the time
    ''' left until the default planned end, which becomes the time past that end once it has gone
    ''' by. Absolute values are displayed, so the sign is carried only by the Negative flag.
    ''' </summary>
    Public Sub UpdateWorkTimer(ByRef myWT As myWorkTimer)
        Dim myStartDate As DateTime
        Try
            Dim myTimeSpan As TimeSpan
            Dim myCurrentPlannedTime As DateTime

            myStartDate = myWT.CurrentStartTime
            ' Planned end = start + TimeDefault's hours and minutes + the pause chosen by
            ' CalcPause; the Max and Min planned ends are derived the same way.
            myCurrentPlannedTime = CalcPause(myStartDate, myWT.TimeDefault.Hour, myWT.TimeDefault.Minute)
            myConfiguration.Worktimer.CurrentPlannedTimeDef = myCurrentPlannedTime
            myConfiguration.Worktimer.CurrentPlannedTimeMax = CalcPause(myStartDate, myWT.Timemax.Hour, myWT.Timemax.Minute)
            myConfiguration.Worktimer.CurrentPlannedTimeMin = CalcPause(myStartDate, myWT.TimeMin.Hour, myWT.TimeMin.Minute)

            If myWT.Timer = 0 Then
                myTimeSpan = Now - myStartDate
            Else
                myTimeSpan = myCurrentPlannedTime - Now
            End If

            Select Case myWT.NumberFormat
                Case 0
                    ' Format 0 shows the span's Hours and Minutes components. Hours runs 0 to 23,
                    ' so whole days are not shown. Format 1 shows total minutes, so 8 h 15 min
                    ' becomes 495.
                    Call Calc2partsDisplay(myWT.Display, Math.Abs(myTimeSpan.Hours), Math.Abs(myTimeSpan.Minutes))
                Case 1
                    Call CalcIntDisplay(myWT.Display, CInt(Math.Abs(Int(myTimeSpan.TotalMinutes))))
            End Select

            ' Colour thresholds: the Min colour up to start + TimeMin (no pause added), the
            ' Default colour up to start + TimeDefault + PauseIntDefault, and the Max colour after
            ' that. Example: start 08:00, TimeMin 6:00, TimeDefault 8:00 and PauseIntDefault 30
            ' give Min until 14:00, Default until 16:30, then Max.
            Dim myTime As DateTime = myStartDate.AddHours(myWT.TimeMin.Hour)
            myTime = myTime.AddMinutes(myWT.TimeMin.Minute)
            If Now <= myTime Then
                myWT.IconColor = myConfiguration.Worktimer.TimeColorMin
            Else
                myTime = myStartDate.AddHours(myWT.TimeDefault.Hour)
                myTime = myTime.AddMinutes(myWT.TimeDefault.Minute)
                myTime = myTime.AddMinutes(myWT.PauseIntDefault)
                If Now <= myTime Then
                    myWT.IconColor = myConfiguration.Worktimer.TimeColorDefault
                Else
                    myWT.IconColor = myConfiguration.Worktimer.TimeColorMax
                    ' In countdown mode, passing the default end clears Negative.
                    If myConfiguration.Worktimer.Timer = 1 Then myConfiguration.Worktimer.Negative = False
                End If
            End If
        Catch ex As Exception
            log.WriteToLog(ex, "UpdateCounter")
        End Try
    End Sub


    ''' <summary>
    ''' Chooses today's start time from the StartTime setting. SystemBoot falls back to the login
    ''' time, then the app start time, then Now; UserLogin starts that chain at the login time, and
    ''' AppStart at the app start time. Each step moves on when GetDateOnly(Now) minus GetDateOnly
    ''' of the stored date is more than zero days. For these three settings and Now, the result is
    ''' moved back by TimeAddStart minutes, while Manual asks the user and applies no offset.
    ''' </summary>
    Public Sub GetStartTime(ByRef myWT As myWorkTimer)
        Dim myTimeSpan As TimeSpan
        Dim StartTime As DateTime
        Dim myAskTime As AskTime
        Try

            myAskTime = New AskTime(My.Resources.ResourcePublic.ResourceManager.GetString("AskStartTimeTitle"), My.Resources.ResourcePublic.ResourceManager.GetString("AskStartTimeText"))
            Select Case myWT.StartTime 'Einstellung "Start um"
                Case DigitStartTime.SystemBoot
                    myTimeSpan = GetDateOnly(Now) - GetDateOnly(myWT.StartDateSystemBoot)
                    If myTimeSpan.TotalDays > 0 Then
                        myTimeSpan = GetDateOnly(Now) - GetDateOnly(myWT.StartDateUserLogin)
                        If myTimeSpan.TotalDays > 0 Then
                            myTimeSpan = GetDateOnly(Now) - GetDateOnly(myWT.StartDateAppStart)
                            If myTimeSpan.TotalDays > 0 Then
                                StartTime = Now
                            Else
                                StartTime = myWT.StartDateAppStart
                            End If
                        Else
                            StartTime = myWT.StartDateUserLogin
                        End If
                    Else
                        StartTime = myWT.StartDateSystemBoot
                    End If
                    ' Boot at 07:45 today with TimeAddStart 15 gives a start of 07:30.
                    StartTime = StartTime.Subtract(New TimeSpan(0, myWT.TimeAddStart, 0))
                Case DigitStartTime.UserLogin
                    myTimeSpan = GetDateOnly(Now) - GetDateOnly(myWT.StartDateUserLogin)
                    If myTimeSpan.TotalDays > 0 Then
                        myTimeSpan = GetDateOnly(Now) - GetDateOnly(myWT.StartDateAppStart)
                        If myTimeSpan.TotalDays > 0 Then
                            StartTime = Now
                        Else
                            StartTime = myWT.StartDateAppStart
                        End If
                    Else
                        StartTime = myWT.StartDateUserLogin
                    End If
                    StartTime = StartTime.Subtract(New TimeSpan(0, myWT.TimeAddStart, 0))
                Case DigitStartTime.AppStart
                    myTimeSpan = GetDateOnly(Now) - GetDateOnly(myWT.StartDateAppStart)
                    If myTimeSpan.TotalDays > 0 Then
                        StartTime = Now
                    Else
                        StartTime = myWT.StartDateAppStart
                    End If
                    StartTime = StartTime.Subtract(New TimeSpan(0, myWT.TimeAddStart, 0))
                Case DigitStartTime.Now
                    StartTime = Now
                    StartTime = StartTime.Subtract(New TimeSpan(0, myWT.TimeAddStart, 0))
                ' The dialog opens prefilled with the current time, and whatever it returns
                ' becomes the start time.
                Case DigitStartTime.Manual
                    myAskTime.Time = FixDateTimeReg(Now)
                    myAskTime.ShowDialog()
                    StartTime = myAskTime.Time
            End Select
            ' Every chosen start passes through FixDateTimeReg before it is stored.
            myWT.CurrentStartTime = FixDateTimeReg(StartTime)
        Catch ex As Exception
            log.WriteToLog(ex, "GetStartTime")
        End Try
    End Sub

    ''' <summary>
    ''' Lays out two two-digit groups in Number05-04 and Number02-01. It blanks Number08-07 with -99
    ''' and writes the fixed codes -90 into Number06 and -92 into Number03. Leading zeros become -1
    ''' until the first non-zero digit: 8 h 5 min gives -1, 8, 0, 5 in the four digit slots, and 0 h
    ''' 7 min gives -1, -1, -1, 7.
    ''' </summary>
    Public Sub Calc2partsDisplay(ByRef Mydisplay As Display, ByVal myMiddle As Integer, ByVal myRight As Integer)
        Dim myNumber As String
        Dim ZeroSupress As Boolean
        Try
            Mydisplay.Number08 = -99
            Mydisplay.Number07 = -99
            ZeroSupress = False
            Mydisplay.Number06 = -90
            myNumber = myMiddle.ToString("D2")
            Mydisplay.Number05 = Int(myNumber.Substring(0, 1))
            If Mydisplay.Number05 = 0 And ZeroSupress = False Then
                Mydisplay.Number05 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number04 = Int(myNumber.Substring(1, 1))
            If Mydisplay.Number04 = 0 And ZeroSupress = False Then
                Mydisplay.Number04 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number03 = -92
            myNumber = myRight.ToString("D2")
            Mydisplay.Number02 = Int(myNumber.Substring(0, 1))
            If Mydisplay.Number02 = 0 And ZeroSupress = False Then
                Mydisplay.Number02 = -1
            Else
                ZeroSupress = True
            End If
            Mydisplay.Number01 = Int(myNumber.Substring(1, 1))

        Catch ex As Exception
            log.WriteToLog(ex, "Calc3partsDisplay")
            Call Me.ResetDisplay(Mydisplay)
        End Try
    End Sub

    ''' <summary>
    ''' Re-applies TopMost on every tick while the menu option is checked, so the setting is
    ''' reasserted at each interval.
    ''' </summary>
    Private Sub TimerRefresh_Tick(sender As Object, e As EventArgs) Handles TimerRefresh.Tick
        Try
            If AlwaysOnTopToolStripMenuItem.Checked Then ShowCounter.TopMost = True
        Catch ex As Exception
            log.WriteToLog(ex, "TimerRefresh_Tick")
        End Try
    End Sub

    Private Sub ToolStripMenuItemWTDetails_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemWTDetails.Click
        Try
            ShowWTCalcDetails.ShowDialog()
        Catch ex As Exception
            log.WriteToLog(ex, "ToolStripMenuItemWTDetails_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Returns start + myHours:myMinutes plus a pause chosen by where that end falls. The pause is
    ''' PauseIntMin at or before start + PauseTimeMin, PauseIntDefault at or before start +
    ''' PauseTimeDefault, and PauseIntMax otherwise. Example with PauseTimeMin 6:00,
    ''' PauseTimeDefault 9:00, pauses of 0/30/45 min and a start of 08:00: 6 h ends 14:00 (+0), 8 h
    ''' ends 16:30 (+30), 10 h ends 18:45 (+45). On error the start date is returned unchanged.
    ''' </summary>
    Public Function CalcPause(ByVal myStartDate As DateTime, ByVal myHours As Integer, ByVal myMinutes As Integer) As DateTime

        Dim myEndTime As DateTime
        Dim myPauseStart As DateTime
        Dim myPauseEnd As DateTime
        Try
            myEndTime = myStartDate.AddHours(myHours)
            myEndTime = myEndTime.AddMinutes(myMinutes)
            myPauseStart = myStartDate.AddHours(myConfiguration.Worktimer.PauseTimeMin.Hour)
            myPauseStart = myPauseStart.AddMinutes(myConfiguration.Worktimer.PauseTimeMin.Minute)
            myPauseEnd = myStartDate.AddHours(myConfiguration.Worktimer.PauseTimeDefault.Hour)
            myPauseEnd = myPauseEnd.AddMinutes(myConfiguration.Worktimer.PauseTimeDefault.Minute)

            ' The comparisons use >=, so an end exactly on a threshold gets the smaller pause.
            If myPauseStart >= myEndTime Then
                myEndTime = myEndTime.AddMinutes(myConfiguration.Worktimer.PauseIntMin)
            ElseIf myPauseEnd >= myEndTime Then
                myEndTime = myEndTime.AddMinutes(myConfiguration.Worktimer.PauseIntDefault)
            Else
                myEndTime = myEndTime.AddMinutes(myConfiguration.Worktimer.PauseIntMax)
            End If
        Catch ex As Exception
            log.WriteToLog(ex, "CalcPause")
            Return myStartDate

        End Try
        CalcPause = myEndTime
    End Function

    ''' <summary>
    ''' Given an actual start and end, returns the pause minutes to book. Each threshold is moved
    ''' later by the pause length it stands for, so an end that already includes that pause falls in
    ''' the same band CalcPause used. With the settings above and a start of 08:00, an end of 16:30
    ''' is past 14:00 + 0 but not past 17:00 + 30, giving 30, while an end of 13:00 gives 0. Returns
    ''' 0 on error.
    ''' </summary>
    Public Function GetPause(ByVal MyStartDate As DateTime, ByVal MyEndDate As DateTime) As Integer
        Dim myTimeSpan As TimeSpan
        Dim myCurrentPlannedTime As DateTime
        Dim myPauseStart As DateTime
        Dim myPauseEnd As DateTime
        Try
            myTimeSpan = MyEndDate - MyStartDate
            ' The span's Hours and Minutes components are added back onto the start to form the
            ' end that is compared.
            myCurrentPlannedTime = MyStartDate.AddHours(myTimeSpan.Hours)
            myCurrentPlannedTime = myCurrentPlannedTime.AddMinutes(myTimeSpan.Minutes)
            myPauseStart = MyStartDate.AddHours(myConfiguration.Worktimer.PauseTimeMin.Hour)
            myPauseStart = myPauseStart.AddMinutes(myConfiguration.Worktimer.PauseTimeMin.Minute)
            myPauseEnd = MyStartDate.AddHours(myConfiguration.Worktimer.PauseTimeDefault.Hour)
            myPauseEnd = myPauseEnd.AddMinutes(myConfiguration.Worktimer.PauseTimeDefault.Minute)


            myPauseStart = myPauseStart.AddMinutes(myConfiguration.Worktimer.PauseIntMin)
            myPauseEnd = myPauseEnd.AddMinutes(myConfiguration.Worktimer.PauseIntDefault)


            If myPauseStart >= myCurrentPlannedTime Then
                Return myConfiguration.Worktimer.PauseIntMin
            ElseIf myPauseEnd >= myCurrentPlannedTime Then
                Return myConfiguration.Worktimer.PauseIntDefault
            Else
                Return myConfiguration.Worktimer.PauseIntMax
            End If

        Catch ex As Exception
            log.WriteToLog(ex, "CalcPause")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Lets the user change today's start time. The dialog opens on the current start, and the
    ''' answer is stored both as the running start time and as StartDateManual, each through
    ''' FixDateTimeReg.
    ''' </summary>
    Private Sub EditStartTimeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditStartTimeToolStripMenuItem.Click
        Dim myAskTime As AskTime
        Try
            myAskTime = New AskTime(My.Resources.ResourcePublic.ResourceManager.GetString("AskStartPersonalTitle"), My.Resources.ResourcePublic.ResourceManager.GetString("AskStartPersonalText"))
            myAskTime.Time = FixDateTimeReg(myConfiguration.Worktimer.CurrentStartTime)
            myAskTime.ShowDialog()
            myConfiguration.Worktimer.CurrentStartTime = FixDateTimeReg(myAskTime.Time)
            myConfiguration.Worktimer.StartDateManual = FixDateTimeReg(myAskTime.Time)
            myAskTime.Dispose()
        Catch ex As Exception
            log.WriteToLog(ex, "EditStartTimeToolStripMenuItem_Click")
        End Try
    End Sub

    Private Sub ShowReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowReportToolStripMenuItem.Click
        Report.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only SearchResult Yes is recorded through MainConfig.SetUpdatetoReg.
    ''' </summary>
    Private Sub WebUpdater_SearchCompleted(ByVal sender As Object, ByVal e As WebUpdate.UpdateEventArgs) Handles WebUpdater.SearchCompleted
        If e.SearchResult = WebUpdate.UpdateSearchResult.Yes Then MainConfig.SetUpdatetoReg()
    End Sub
    Private Sub WebUpdater_SearchStarted(ByVal sender As Object, ByVal e As WebUpdate.UpdateEventArgs) Handles WebUpdater.SearchStarted

    End Sub
    ''' <summary>
    ''' Starts a search on request; results arrive through WebUpdater_SearchCompleted like those of
    ''' the automatic search.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        myUpdateManual = True
        WebUpdater.SearchManually()
    End Sub
    ''' <summary>
    ''' Opens the help file named in the resources from the help folder under the program directory.
    ''' Process.Start hands it to the program associated with it, and any failure is ignored.
    ''' </summary>
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Try
            Dim myHelpName As String

            myHelpName = My.Resources.ResourcePublic.ResourceManager.GetString("HelpFile")
            myHelpName = My.Application.Info.DirectoryPath & "\help\" & myHelpName
            Process.Start(myHelpName)
        Catch ex As Exception
        End Try
    End Sub

End Class
