' Moves the timer program's settings between the current user's registry, a shared
' SplashScreen.WorkTimerConfig record and the controls of this settings dialog. ReadConfig fills
' the record from the registry, LoadConfigDialog copies the record into the controls,
' SaveConfigDialog copies the controls back into the record, and SaveConfig writes the record to
' the registry. OK and Apply both run SaveApplyDialog, which chains SaveConfigDialog and
' SaveConfig and then pushes the new values into SplashScreen's timers, tray icon and displays and
' into the ShowCounter form, while Cancel reloads the controls from the record. Smaller helpers
' store the counter position, the always-on-top flag, the work timer start timestamps and the
' update data under the same key, and the registry and apply methods log their own exceptions
' through SplashScreen.log.
Imports Microsoft.Win32

Public Class MainConfig
    ''' <summary>
    ''' Subkey under HKEY_CURRENT_USER that holds every value this class reads or writes, all as
    ''' flat names prefixed WT, A, B or C per section; changing it redirects every load and save at
    ''' once.
    ''' </summary>
    Public MyRegpath As String = "SOFTWARE\Pelnotor\MyWorkTimer"


    Private Sub MainConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Cancel discards edits: it sets DialogResult, which closes the form when it was opened with
    ''' ShowDialog, and writes nothing to the registry.
    ''' </summary>
    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        ' Refills the controls from the shared record so that the next time the dialog is shown it
        ' displays the stored settings and not the abandoned edits.
        LoadConfigDialog(SplashScreen.myConfiguration)

    End Sub

    ''' <summary>
    ''' OK saves and applies exactly as Apply does, then closes the dialog.
    ''' </summary>
    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click
        Try
            SaveApplyDialog()
            ' Set only after SaveApplyDialog returns; because that method logs its own exceptions,
            ' the dialog still closes with OK even when part of the apply failed.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "Btn_OK_Click")
        End Try
    End Sub

    'Liest Konfiguration aus der Registry in Parameter Myconfig ein
    Sub ReadConfig(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        ' Every value is fetched with a default, so a missing key yields that default instead of
        ' an error; the returned text is assigned straight to the typed fields, so a stored value
        ' that cannot convert throws and ends the reading at that point.
        Try
            ' Combo box positions are stored as index text, and "0" selects the first entry when
            ' the key is absent.
            MyConfig.TaskIconID = GetRegistryValue(Registry.CurrentUser, MyRegpath, "Taskicon", "0")
            MyConfig.Layout = GetRegistryValue(Registry.CurrentUser, MyRegpath, "Layout", "0")
            MyConfig.SetupiconStyle = GetRegistryValue(Registry.CurrentUser, MyRegpath, "SetupiconStyle", "0")
            MyConfig.SetupiconDigit = GetRegistryValue(Registry.CurrentUser, MyRegpath, "SetupiconDigitStyle", "0")

            ' Boolean settings are stored as "True" or "False", the same text Boolean.ToString
            ' produces in SaveConfig, so the defaults here match what a save would write.
            MyConfig.AutoStart = GetRegistryValue(Registry.CurrentUser, MyRegpath, "AutoStart", "True")
            MyConfig.Worktimer.StartTime = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTime", "0")
            MyConfig.Worktimer.EndTime = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTEndTime", "0")
            MyConfig.Worktimer.Timer = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimer", "0")
            MyConfig.Worktimer.DigitSize = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTDigitSize", "0")
            MyConfig.Worktimer.Enable = GetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableWorkTimer", "True")
            MyConfig.Worktimer.NumberStyle = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTNumberStyle", "0")
            ' Time-of-day limits go through FixDateTimeReg before being stored in the record;
            ' SaveConfig writes them back with ToShortTimeString, so only the time of day is kept
            ' in the registry.
            MyConfig.Worktimer.TimeMin = FixDateTimeReg(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeMin", "05:30"))
            MyConfig.Worktimer.TimeDefault = FixDateTimeReg(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeDefault", "08:00"))
            MyConfig.Worktimer.Timemax = FixDateTimeReg(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeMax", "10:00"))
            MyConfig.Worktimer.TimeColorMin = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeColorMin", "0")
            MyConfig.Worktimer.TimeColorDefault = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeColorDefault", "0")
            MyConfig.Worktimer.TimeColorMax = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeColorMax", "0")
            MyConfig.Worktimer.Symbol = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTSymbol", "0")
            MyConfig.Worktimer.TimeAddStart = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeAddStart", "0")
            MyConfig.Worktimer.TimeAddEnd = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeAddEnd", "0")
            MyConfig.Worktimer.NumberFormat = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTNumberFormat", "0")
            MyConfig.Worktimer.ShowLegend = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTShowLegend", "True")
            ' The pause limits fall back to the same 05:30, 08:00 and 10:00 defaults as the work
            ' time limits above.
            MyConfig.Worktimer.PauseTimeMin = FixDateTimeReg(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseTimeMin", "05:30"))
            MyConfig.Worktimer.PauseTimeDefault = FixDateTimeReg(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseTimeDefault", "08:00"))
            MyConfig.Worktimer.PauseTimeMax = FixDateTimeReg(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseTimeMax", "10:00"))
            MyConfig.Worktimer.PauseIntMin = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseIntMin", "0")
            MyConfig.Worktimer.PauseIntDefault = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseIntDefault", "0")
            MyConfig.Worktimer.PauseIntMax = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseIntMax", "0")
            ' An empty default leaves the database path blank until the user picks a folder
            ' through ButtonShowDir.
            MyConfig.Worktimer.DBpath = GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTDBPath", "")

            ' Each counter's name defaults to a generic label; LoadConfigDialog shows it as the
            ' tab caption, the check box caption and the name text box.
            MyConfig.CounterA.Name = GetRegistryValue(Registry.CurrentUser, MyRegpath, "ANameCounter", "Name of Counter A")
            MyConfig.CounterA.Enable = GetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableCounterA", "False")
            MyConfig.CounterA.NumberStyle = GetRegistryValue(Registry.CurrentUser, MyRegpath, "ANumberStyle", "0")
            MyConfig.CounterA.IconColor = GetRegistryValue(Registry.CurrentUser, MyRegpath, "AIconColor", "0")
            MyConfig.CounterA.Symbol = GetRegistryValue(Registry.CurrentUser, MyRegpath, "ASymbol", "0")
            MyConfig.CounterA.NumberFormat = GetRegistryValue(Registry.CurrentUser, MyRegpath, "ANumberFormat", "0")
            MyConfig.CounterA.DigitSize = GetRegistryValue(Registry.CurrentUser, MyRegpath, "ADigitSize", "0")
            MyConfig.CounterA.ShowLegend = GetRegistryValue(Registry.CurrentUser, MyRegpath, "AShowLegend", "True")
            ' With no stored date, the destination date of the counter is the moment this method
            ' runs.
            MyConfig.CounterA.DestinationDate = GetRegistryValue(Registry.CurrentUser, MyRegpath, "ADestDate", Now())

            MyConfig.CounterB.Name = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BNameCounter", "Name of Counter B")
            MyConfig.CounterB.Enable = GetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableCounterB", "False")
            MyConfig.CounterB.NumberStyle = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BNumberStyle", "0")
            MyConfig.CounterB.IconColor = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BIconColor", "0")
            MyConfig.CounterB.Symbol = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BSymbol", "0")
            MyConfig.CounterB.NumberFormat = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BNumberFormat", "0")
            MyConfig.CounterB.DigitSize = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BDigitSize", "0")
            MyConfig.CounterB.ShowLegend = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BShowLegend", "True")
            MyConfig.CounterB.DestinationDate = GetRegistryValue(Registry.CurrentUser, MyRegpath, "BDestDate", Now())

            MyConfig.CounterC.Name = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CNameCounter", "Name of Counter C")
            MyConfig.CounterC.Enable = GetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableCounterC", "False")
            MyConfig.CounterC.NumberStyle = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CNumberStyle", "0")
            MyConfig.CounterC.IconColor = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CIconColor", "0")
            MyConfig.CounterC.Symbol = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CSymbol", "0")
            MyConfig.CounterC.NumberFormat = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CNumberFormat", "0")
            MyConfig.CounterC.DigitSize = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CDigitSize", "0")
            MyConfig.CounterC.ShowLegend = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CShowLegend", "True")
            MyConfig.CounterC.DestinationDate = GetRegistryValue(Registry.CurrentUser, MyRegpath, "CDestDate", Now())

        Catch ex As Exception
            ' A failure leaves the fields assigned before it with registry values and the rest
            ' with whatever the record held before the call.
            SplashScreen.log.WriteToLog(ex, "ReadConfig")
        End Try
    End Sub

    'Schreibt Konfiguration aus Parameter Myconfig in Config-Dialog
    Sub LoadConfigDialog(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        ' Copies the record into the controls. A SelectedIndex outside the items of its combo box,
        ' a NumericUpDown value outside its Minimum and Maximum, or a DateTimePicker value outside
        ' its MinDate and MaxDate throws ArgumentOutOfRangeException, which ends the method and
        ' leaves the remaining controls untouched.
        Try


            'Default
            ComboBoxTaskIcon.SelectedIndex = MyConfig.TaskIconID

            ' The counter names are written into the check box captions here and again in each
            ' counter section below.
            CheckBoxGenericCounterA.Text = MyConfig.CounterA.Name
            CheckBoxGenericCounterB.Text = MyConfig.CounterB.Name
            CheckBoxGenericCounterC.Text = MyConfig.CounterC.Name
            ComboBoxLayout.SelectedIndex = MyConfig.Layout
            ComboBoxSetupiconStyle.SelectedIndex = MyConfig.SetupiconStyle
            ComboBoxSetupiconDigitSize.SelectedIndex = MyConfig.SetupiconDigit
            ' The record's AutoStart is a Boolean, so it goes to Checked directly.
            CheckBoxAppAutoStart.Checked = MyConfig.AutoStart

            'Worktimer
            ComboBoxWTStartTime.SelectedIndex = MyConfig.Worktimer.StartTime
            ComboBoxWTEndTime.SelectedIndex = MyConfig.Worktimer.EndTime
            ComboBoxWtTimer.SelectedIndex = MyConfig.Worktimer.Timer
            ComboBoxWTDigitSize.SelectedIndex = MyConfig.Worktimer.DigitSize
            CheckBoxGenericWorktimer.Checked = MyConfig.Worktimer.Enable
            ComboBoxWTStyle.SelectedIndex = MyConfig.Worktimer.NumberStyle
            ' The pickers receive the DateTime produced by FixDateTimeReg in ReadConfig or the
            ' picker's own value from a previous SaveConfigDialog.
            DateTimePickerWTMin.Value = MyConfig.Worktimer.TimeMin
            DateTimePickerWTDefault.Value = MyConfig.Worktimer.TimeDefault
            DateTimePickerWTMax.Value = MyConfig.Worktimer.Timemax
            ComboBoxWTColorMin.SelectedIndex = MyConfig.Worktimer.TimeColorMin
            ComboBoxWTColorDefault.SelectedIndex = MyConfig.Worktimer.TimeColorDefault
            ComboBoxWTColorMax.SelectedIndex = MyConfig.Worktimer.TimeColorMax
            ComboBoxWTSymbol.SelectedIndex = MyConfig.Worktimer.Symbol
            ' NumericUpDown.Value is Decimal, so the stored whole numbers widen without loss.
            NumericUpDownWTStart.Value = MyConfig.Worktimer.TimeAddStart
            NumericUpDownWtEnd.Value = MyConfig.Worktimer.TimeAddEnd
            ComboBoxWTNumberFormat.SelectedIndex = MyConfig.Worktimer.NumberFormat
            CheckBoxWTShowLegend.Checked = MyConfig.Worktimer.ShowLegend
            DateTimePickerPauseMin.Value = MyConfig.Worktimer.PauseTimeMin
            DateTimePickerPauseDefault.Value = MyConfig.Worktimer.PauseTimeDefault
            DateTimePickerPauseMax.Value = MyConfig.Worktimer.PauseTimeMax
            NumericUpDownPauseMin.Value = MyConfig.Worktimer.PauseIntMin
            NumericUpDownPauseDefault.Value = MyConfig.Worktimer.PauseIntDefault
            NumericUpDownPauseMax.Value = MyConfig.Worktimer.PauseIntMax
            TextBoxWTDBPath.Text = MyConfig.Worktimer.DBpath

            'CounterA
            TabPageCounterA.Text = MyConfig.CounterA.Name
            ' The name is shown in three controls, but SaveConfigDialog reads it back only from
            ' the text box, which is the control whose edit takes effect.
            CheckBoxGenericCounterA.Text = MyConfig.CounterA.Name
            TextBoxCounterAName.Text = MyConfig.CounterA.Name
            CheckBoxGenericCounterA.Checked = MyConfig.CounterA.Enable
            ComboBoxCounterAStyle.SelectedIndex = MyConfig.CounterA.NumberStyle
            ComboBoxCounterAIconColor.SelectedIndex = MyConfig.CounterA.IconColor
            ComboBoxCounterASymbol.SelectedIndex = MyConfig.CounterA.Symbol
            ComboBoxANumberFormat.SelectedIndex = MyConfig.CounterA.NumberFormat
            ComboBoxADigitSize.SelectedIndex = MyConfig.CounterA.DigitSize
            CheckBoxAShowLegend.Checked = MyConfig.CounterA.ShowLegend
            ' The destination date of each counter must lie within the DateTimePicker range,
            ' otherwise the assignment throws and the rest of the counters are skipped.
            DateTimePickerADest.Value = MyConfig.CounterA.DestinationDate

            'CounterB
            TabPageCounterB.Text = MyConfig.CounterB.Name
            CheckBoxGenericCounterB.Text = MyConfig.CounterB.Name
            TextBoxCounterBName.Text = MyConfig.CounterB.Name
            CheckBoxGenericCounterB.Checked = MyConfig.CounterB.Enable
            ComboBoxCounterBStyle.SelectedIndex = MyConfig.CounterB.NumberStyle
            ComboBoxCounterBIconColor.SelectedIndex = MyConfig.CounterB.IconColor
            ComboBoxCounterBSymbol.SelectedIndex = MyConfig.CounterB.Symbol
            ComboBoxBNumberFormat.SelectedIndex = MyConfig.CounterB.NumberFormat
            ComboBoxBDigitSize.SelectedIndex = MyConfig.CounterB.DigitSize
            CheckBoxBShowLegend.Checked = MyConfig.CounterB.ShowLegend
            DateTimePickerBDest.Value = MyConfig.CounterB.DestinationDate

            'CounterC
            TabPageCounterC.Text = MyConfig.CounterC.Name
            CheckBoxGenericCounterC.Text = MyConfig.CounterC.Name
            TextBoxCounterCName.Text = MyConfig.CounterC.Name
            CheckBoxGenericCounterC.Checked = MyConfig.CounterC.Enable
            ComboBoxCounterCStyle.SelectedIndex = MyConfig.CounterC.NumberStyle
            ComboBoxCounterCIconColor.SelectedIndex = MyConfig.CounterC.IconColor
            ComboBoxCounterCSymbol.SelectedIndex = MyConfig.CounterC.Symbol
            ComboBoxCNumberFormat.SelectedIndex = MyConfig.CounterC.NumberFormat
            ComboBoxCDigitSize.SelectedIndex = MyConfig.CounterC.DigitSize
            CheckBoxCShowLegend.Checked = MyConfig.CounterC.ShowLegend
            DateTimePickerCDest.Value = MyConfig.CounterC.DestinationDate

        Catch ex As Exception
            ' Logged under the method name so failures from loading and saving can be told apart
            ' in the log.
            SplashScreen.log.WriteToLog(ex, "LoadConfigDialog")
        End Try

    End Sub

    'Liest Config-Dialog in Parameter Myconfig ein
    Sub SaveConfigDialog(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        ' Reverse of LoadConfigDialog: copies every control into the record, and the record is
        ' written to the registry only when SaveConfig runs afterwards. The record is passed
        ' ByRef, so the assignments reach the caller's variable whether the type is a class or a
        ' structure.
        Try

            'Default
            MyConfig.TaskIconID = ComboBoxTaskIcon.SelectedIndex
            ' SelectedIndex is -1 when a combo box has no selection, and that -1 is copied into
            ' the record and later saved as "-1".
            MyConfig.Layout = ComboBoxLayout.SelectedIndex
            MyConfig.SetupiconStyle = ComboBoxSetupiconStyle.SelectedIndex
            MyConfig.SetupiconDigit = ComboBoxSetupiconDigitSize.SelectedIndex
            MyConfig.AutoStart = CheckBoxAppAutoStart.Checked

            'Worktimer
            MyConfig.Worktimer.StartTime = ComboBoxWTStartTime.SelectedIndex
            MyConfig.Worktimer.EndTime = ComboBoxWTEndTime.SelectedIndex
            MyConfig.Worktimer.Timer = ComboBoxWtTimer.SelectedIndex
            MyConfig.Worktimer.DigitSize = ComboBoxWTDigitSize.SelectedIndex
            MyConfig.Worktimer.Enable = CheckBoxGenericWorktimer.Checked
            MyConfig.Worktimer.NumberStyle = ComboBoxWTStyle.SelectedIndex
            ' The picker holds a full DateTime; the date part is lost only when SaveConfig writes
            ' it with ToShortTimeString.
            MyConfig.Worktimer.TimeMin = DateTimePickerWTMin.Value
            MyConfig.Worktimer.TimeDefault = DateTimePickerWTDefault.Value
            MyConfig.Worktimer.Timemax = DateTimePickerWTMax.Value
            MyConfig.Worktimer.TimeColorMin = ComboBoxWTColorMin.SelectedIndex
            MyConfig.Worktimer.TimeColorDefault = ComboBoxWTColorDefault.SelectedIndex
            MyConfig.Worktimer.TimeColorMax = ComboBoxWTColorMax.SelectedIndex
            MyConfig.Worktimer.Symbol = ComboBoxWTSymbol.SelectedIndex
            ' The Decimal value of the up-down control is narrowed to the field type on
            ' assignment.
            MyConfig.Worktimer.TimeAddStart = NumericUpDownWTStart.Value
            MyConfig.Worktimer.TimeAddEnd = NumericUpDownWtEnd.Value
            MyConfig.Worktimer.NumberFormat = ComboBoxWTNumberFormat.SelectedIndex
            MyConfig.Worktimer.ShowLegend = CheckBoxWTShowLegend.Checked
            MyConfig.Worktimer.PauseTimeMin = DateTimePickerPauseMin.Value
            MyConfig.Worktimer.PauseTimeDefault = DateTimePickerPauseDefault.Value
            MyConfig.Worktimer.PauseTimeMax = DateTimePickerPauseMax.Value
            MyConfig.Worktimer.PauseIntMin = NumericUpDownPauseMin.Value
            MyConfig.Worktimer.PauseIntDefault = NumericUpDownPauseDefault.Value
            MyConfig.Worktimer.PauseIntMax = NumericUpDownPauseMax.Value
            MyConfig.Worktimer.DBpath = TextBoxWTDBPath.Text

            'CounterA
            MyConfig.CounterA.Name = TabPageCounterA.Text
            ' Three assignments in a row to the same field: only the last one, from
            ' TextBoxCounterAName, survives, so a renamed counter takes its name from the text
            ' box.
            MyConfig.CounterA.Name = CheckBoxGenericCounterA.Text
            MyConfig.CounterA.Name = TextBoxCounterAName.Text
            ' Enabling a counter is read from the same check box whose caption carries the counter
            ' name.
            MyConfig.CounterA.Enable = CheckBoxGenericCounterA.Checked
            MyConfig.CounterA.NumberStyle = ComboBoxCounterAStyle.SelectedIndex
            MyConfig.CounterA.IconColor = ComboBoxCounterAIconColor.SelectedIndex
            MyConfig.CounterA.Symbol = ComboBoxCounterASymbol.SelectedIndex
            MyConfig.CounterA.NumberFormat = ComboBoxANumberFormat.SelectedIndex
            MyConfig.CounterA.DigitSize = ComboBoxADigitSize.SelectedIndex
            MyConfig.CounterA.ShowLegend = CheckBoxAShowLegend.Checked
            MyConfig.CounterA.DestinationDate = DateTimePickerADest.Value


            'CounterB
            MyConfig.CounterB.Name = TabPageCounterB.Text
            MyConfig.CounterB.Name = CheckBoxGenericCounterB.Text
            MyConfig.CounterB.Name = TextBoxCounterBName.Text
            MyConfig.CounterB.Enable = CheckBoxGenericCounterB.Checked
            MyConfig.CounterB.NumberStyle = ComboBoxCounterBStyle.SelectedIndex
            MyConfig.CounterB.IconColor = ComboBoxCounterBIconColor.SelectedIndex
            MyConfig.CounterB.Symbol = ComboBoxCounterBSymbol.SelectedIndex
            MyConfig.CounterB.NumberFormat = ComboBoxBNumberFormat.SelectedIndex
            MyConfig.CounterB.DigitSize = ComboBoxBDigitSize.SelectedIndex
            MyConfig.CounterB.ShowLegend = CheckBoxBShowLegend.Checked
            MyConfig.CounterB.DestinationDate = DateTimePickerBDest.Value


            'CounterC
            MyConfig.CounterC.Name = TabPageCounterC.Text
            MyConfig.CounterC.Name = CheckBoxGenericCounterC.Text
            MyConfig.CounterC.Name = TextBoxCounterCName.Text
            MyConfig.CounterC.Enable = CheckBoxGenericCounterC.Checked
            MyConfig.CounterC.NumberStyle = ComboBoxCounterCStyle.SelectedIndex
            MyConfig.CounterC.IconColor = ComboBoxCounterCIconColor.SelectedIndex
            MyConfig.CounterC.Symbol = ComboBoxCounterCSymbol.SelectedIndex
            MyConfig.CounterC.NumberFormat = ComboBoxCNumberFormat.SelectedIndex
            MyConfig.CounterC.DigitSize = ComboBoxCDigitSize.SelectedIndex
            MyConfig.CounterC.ShowLegend = CheckBoxCShowLegend.Checked
            MyConfig.CounterC.DestinationDate = DateTimePickerCDest.Value

        Catch ex As Exception
            ' An exception here leaves the record half updated; SaveConfig may still run
            ' afterwards and write that mixed state.
            SplashScreen.log.WriteToLog(ex, "SaveConfigDialog")
        End Try
    End Sub

    'Schreibt Konfiguration aus Parameter Myconfig in die Registry
    Sub SaveConfig(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        ' Writes every key that ReadConfig reads, plus the auto start setting through Autostart at
        ' the end. Integers and Booleans are written with ToString, so they come back as the index
        ' text and the "True" or "False" text that ReadConfig expects.
        Try

            'Default
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "Taskicon", MyConfig.TaskIconID.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "Layout", MyConfig.Layout.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "SetupiconStyle", MyConfig.SetupiconStyle.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "SetupiconDigitStyle", MyConfig.SetupiconDigit.ToString)

            'Worktimer
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableWorkTimer", MyConfig.Worktimer.Enable.ToString)

            'CounterA
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableCounterA", MyConfig.CounterA.Enable.ToString)

            'CounterB
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableCounterB", MyConfig.CounterB.Enable.ToString)

            'CounterC
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "EnableCounterC", MyConfig.CounterC.Enable.ToString)

            'Default
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "AutoStart", MyConfig.AutoStart.ToString)

            'Worktimer
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTime", MyConfig.Worktimer.StartTime.ToString)
            ' Work timer combo box positions are written as index text, matching the "0" defaults
            ' in ReadConfig.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTEndTime", MyConfig.Worktimer.EndTime.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimer", MyConfig.Worktimer.Timer.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTDigitSize", MyConfig.Worktimer.DigitSize.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTNumberStyle", MyConfig.Worktimer.NumberStyle.ToString)
            ' ToShortTimeString keeps only hours and minutes in the current culture's short time
            ' format, so seconds and the date of the picker value are dropped.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeMin", MyConfig.Worktimer.TimeMin.ToShortTimeString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeDefault", MyConfig.Worktimer.TimeDefault.ToShortTimeString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeMax", MyConfig.Worktimer.Timemax.ToShortTimeString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeColorMin", MyConfig.Worktimer.TimeColorMin.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeColorDefault", MyConfig.Worktimer.TimeColorDefault.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeColorMax", MyConfig.Worktimer.TimeColorMax.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTSymbol", MyConfig.Worktimer.Symbol.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeAddStart", MyConfig.Worktimer.TimeAddStart.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTTimeAddEnd", MyConfig.Worktimer.TimeAddEnd.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTNumberFormat", MyConfig.Worktimer.NumberFormat.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTShowLegend", MyConfig.Worktimer.ShowLegend.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseTimeMin", MyConfig.Worktimer.PauseTimeMin.ToShortTimeString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseTimeDefault", MyConfig.Worktimer.PauseTimeDefault.ToShortTimeString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseTimeMax", MyConfig.Worktimer.PauseTimeMax.ToShortTimeString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseIntMin", MyConfig.Worktimer.PauseIntMin.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseIntDefault", MyConfig.Worktimer.PauseIntDefault.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTPauseIntMax", MyConfig.Worktimer.PauseIntMax.ToString)
            ' The database path is already a String; ToString on Nothing would throw and skip
            ' every later write and the Autostart call.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTDBPath", MyConfig.Worktimer.DBpath.ToString)

            'CounterA
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "ANameCounter", MyConfig.CounterA.Name)
            ' Counter names are written as plain text; the name itself comes from the text box via
            ' SaveConfigDialog.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "ANumberStyle", MyConfig.CounterA.NumberStyle.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "AIconColor", MyConfig.CounterA.IconColor.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "ASymbol", MyConfig.CounterA.Symbol.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "ANumberFormat", MyConfig.CounterA.NumberFormat.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "ADigitSize", MyConfig.CounterA.DigitSize.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "AShowLegend", MyConfig.CounterA.ShowLegend.ToString)
            ' Destination dates are written with the full DateTime.ToString of the current
            ' culture, unlike the time-only work timer limits.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "ADestDate", MyConfig.CounterA.DestinationDate.ToString)

            'CounterB
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BNameCounter", MyConfig.CounterB.Name)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BNumberStyle", MyConfig.CounterB.NumberStyle.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BIconColor", MyConfig.CounterB.IconColor.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BSymbol", MyConfig.CounterB.Symbol.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BNumberFormat", MyConfig.CounterB.NumberFormat.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BDigitSize", MyConfig.CounterB.DigitSize.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BShowLegend", MyConfig.CounterB.ShowLegend.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "BDestDate", MyConfig.CounterB.DestinationDate.ToString)

            'CounterC
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CNameCounter", MyConfig.CounterC.Name)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CNumberStyle", MyConfig.CounterC.NumberStyle.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CIconColor", MyConfig.CounterC.IconColor.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CSymbol", MyConfig.CounterC.Symbol.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CNumberFormat", MyConfig.CounterC.NumberFormat.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CDigitSize", MyConfig.CounterC.DigitSize.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CShowLegend", MyConfig.CounterC.ShowLegend.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CDestDate", MyConfig.CounterC.DestinationDate.ToString)

            ' Runs only after all registry writes succeed, because an exception from any write
            ' jumps to the Catch and skips it.
            Autostart(MyConfig.AutoStart)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "SaveConfig")
        End Try
    End Sub

    'Schreibt Worktimer-Startzeiten in die Registry
    Sub SaveWTStartTimer(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        ' Stores the four work timer start timestamps that ReadWtTimer reads back, under keys it
        ' reads with matching names.
        Try
            ' DateTime.ToString uses the current culture, and ReadWtTimer parses the text with
            ' Convert.ToDateTime, so a culture change between save and read can make the parse
            ' fail.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeSystem", MyConfig.Worktimer.StartDateSystemBoot.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeUser", MyConfig.Worktimer.StartDateUserLogin.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeApp", MyConfig.Worktimer.StartDateAppStart.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeManual", MyConfig.Worktimer.StartDateManual.ToString)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "SaveWTStartTimer")
        End Try
    End Sub

    'Liest Worktimer-Startzeiten aus der Registry
    Sub ReadWtTimer(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        ' Rebuilds the four work timer start timestamps from the registry, keeping a stored
        ' timestamp only while it belongs to the same calendar day as the current boot, login or
        ' application start, so values from a previous day are replaced.
        Try

            Dim MyAppStart As DateTime
            Dim MySystemStart As DateTime
            Dim MyLoginStart As DateTime
            Dim MyManual As DateTime

            ' Live system boot and user login times against which the stored values are compared.
            Dim timestampSystemboot As DateTime = GetSystemBootTime()
            Dim timestampLogintime As DateTime = GetUserLoginTime()


            ' Defaults: the boot time for the system key and Now for the others, so on a first run
            ' the comparisons below see values from today. Convert.ToDateTime throws
            ' FormatException on unreadable text, which ends the method with none of the start
            ' fields set.
            MySystemStart = Convert.ToDateTime(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeSystem",
                                                               timestampSystemboot.ToString))
            MyLoginStart = Convert.ToDateTime(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeUser",
                                                               Now.ToString))
            MyAppStart = Convert.ToDateTime(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeApp",
                                                             Now.ToString))
            MyManual = Convert.ToDateTime(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeManual",
                                                             Now.ToString))

            'Prüfen ob Systemstart nach Reboot passiert ist
            If GetDateOnly(timestampSystemboot) = GetDateOnly(MySystemStart) Then
                ' Example: boot today at 07:50 and a stored value of yesterday 08:10 gives
                ' different dates, so the else branch takes 07:50; a stored value of today 08:05
                ' gives equal dates and 08:05 is kept.
                MyConfig.Worktimer.StartDateSystemBoot = MySystemStart
            Else
                ' A stored value from a different day than the current boot is discarded in favour
                ' of the live boot time.
                MyConfig.Worktimer.StartDateSystemBoot = timestampSystemboot
            End If

            'Prüfen ob Login nach Logon passiert ist
            If GetDateOnly(timestampLogintime) = GetDateOnly(MyLoginStart) Then
                ' Same rule for the login; with no stored value and a login today, the default Now
                ' shares the login's date, so Now is kept rather than the login time.
                MyConfig.Worktimer.StartDateUserLogin = MyLoginStart
            Else
                MyConfig.Worktimer.StartDateUserLogin = timestampLogintime
            End If

            'Prüfen ob Applicationsstart am selben Tag ist
            If GetDateOnly(MyConfig.AppStart) = GetDateOnly(MyAppStart) Then
                ' MyConfig.AppStart must already be set by the caller; a stored application start
                ' from the same day wins over it.
                MyConfig.Worktimer.StartDateAppStart = MyAppStart
            Else
                ' On a new day the current application start replaces the stored one.
                MyConfig.Worktimer.StartDateAppStart = MyConfig.AppStart
            End If

            ' The manual start is read again and always taken from the registry, with no same-day
            ' check, after passing through FixDateTimeReg.
            MyConfig.Worktimer.StartDateManual =
                FixDateTimeReg(Convert.ToDateTime(GetRegistryValue(Registry.CurrentUser, MyRegpath, "WTStartTimeManual",
                                                                   Now.ToString)))

        Catch ex As Exception
            ' Fields assigned before the failure keep their new values; the later ones keep their
            ' previous ones.
            SplashScreen.log.WriteToLog(ex, "ReadWtTimer")

        End Try
    End Sub

    'schreibt die aktuelle X-/Y-Position des Counters in die Registry
    Sub SavePosCounter(ByVal MyX As Integer, ByVal MyY As Integer)
        ' Stores the counter window position as integer text; SetPosCounter reads it back.
        Try

            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CounterPosX", MyX.ToString)
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "CounterPosY", MyY.ToString)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "SavePosCounter")

        End Try
    End Sub

    'liest die aktuelle X-/Y-Position des Counters aus der Registry
    Sub SetPosCounter()
        Try

            ' Both coordinates default to 50 and are converted to Integer for SetDesktopLocation;
            ' a stored value that is not a number throws and leaves the window where it is.
            ShowCounter.SetDesktopLocation(GetRegistryValue(Registry.CurrentUser, MyRegpath, "CounterPosX", "50"),
                                           GetRegistryValue(Registry.CurrentUser, MyRegpath, "CounterPosY", "50"))
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "SetPosCounter")

        End Try
    End Sub

    'Schreibt ob Form immer im Vordergrund angezeigt wird in Registry
    Sub SaveAlwaysOntop(ByVal myOntop As Boolean)
        Try

            ' Written as "True" or "False", which Convert.ToBoolean in getAlwaysOnTop parses back.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "AlwaysOnTop", myOntop.ToString)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "SaveAlwaysOntop")

        End Try
    End Sub

    'Holt aus Registry ob Form im Vordergrund angezeigt wird
    Function getAlwaysOnTop() As Boolean
        ' Assigning the function name sets the return value, so False is returned unless the
        ' registry read below succeeds.
        getAlwaysOnTop = False

        Try

            ' A missing or unparsable value gives False.
            getAlwaysOnTop = Convert.ToBoolean(GetRegistryValue(Registry.CurrentUser, MyRegpath, "AlwaysOnTop", "False"))
        Catch ex As Exception
            ' Resets the result on failure, since the earlier assignment may not have run before
            ' the exception.
            getAlwaysOnTop = False
            SplashScreen.log.WriteToLog(ex, "setAlwaysOnTop")
        End Try
    End Function

    ''' <summary>
    ''' Saves and applies like OK but leaves the dialog open, then refreshes the captions that show
    ''' counter names.
    ''' </summary>
    Private Sub Btn_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Apply.Click
        Try
            SaveApplyDialog()
            ' Captions are taken from the record just saved, where the names come from the name
            ' text boxes, so a renamed counter shows its new name immediately.
            CheckBoxGenericCounterA.Text = SplashScreen.myConfiguration.CounterA.Name
            CheckBoxGenericCounterB.Text = SplashScreen.myConfiguration.CounterB.Name
            CheckBoxGenericCounterC.Text = SplashScreen.myConfiguration.CounterC.Name

            TabPageCounterA.Text = SplashScreen.myConfiguration.CounterA.Name
            TabPageCounterB.Text = SplashScreen.myConfiguration.CounterB.Name
            TabPageCounterC.Text = SplashScreen.myConfiguration.CounterC.Name


        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "Btn_Apply_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Shared apply step for OK and Apply. The order matters: the controls are copied into the
    ''' record first, then the record is persisted, and only then are the timers, icons and displays
    ''' rebuilt from it, so they see the new values; an exception at any step skips everything after
    ''' it.
    ''' </summary>
    Private Sub SaveApplyDialog()
        Try

            ' Both calls act on the same shared record, so the registry receives exactly what
            ' SaveConfigDialog just collected.
            SaveConfigDialog(SplashScreen.myConfiguration)
            SaveConfig(SplashScreen.myConfiguration)
            ' Timers follow the check boxes directly, which hold the same values just copied into
            ' the record.
            SplashScreen.TimerA.Enabled = CheckBoxGenericCounterA.Checked
            SplashScreen.TimerB.Enabled = CheckBoxGenericCounterB.Checked
            SplashScreen.TimerC.Enabled = CheckBoxGenericCounterC.Checked
            SplashScreen.TimerWT.Enabled = CheckBoxGenericWorktimer.Checked
            ' The tray icon is first set to entry 0 of myTaskicon and is replaced at the end of
            ' this method by the entry chosen by Worktimer.IconColor.
            SplashScreen.UpdateTaskIcon()
            SplashScreen.NotifyIcon.Icon = SplashScreen.myTaskicon(0)
            ' Redraws the counter window from the updated record before the displays are reset and
            ' refreshed.
            ShowCounter.DrawShowCounter(SplashScreen.myConfiguration)
            ' Each of the four displays is reset before its timer is refreshed below.
            SplashScreen.ResetDisplay(SplashScreen.myConfiguration.Worktimer.Display)
            SplashScreen.ResetDisplay(SplashScreen.myConfiguration.CounterA.Display)
            SplashScreen.ResetDisplay(SplashScreen.myConfiguration.CounterB.Display)
            SplashScreen.ResetDisplay(SplashScreen.myConfiguration.CounterC.Display)

            ' Refreshes run after the resets, so the displays are rebuilt from the new settings.
            SplashScreen.RefreshTimerA()
            SplashScreen.RefreshTimerB()
            SplashScreen.RefreshTimerC()
            SplashScreen.RefreshTimerWT()
            ' Negative follows the timer combo box: index 0 gives False, any other index,
            ' including -1 for no selection, gives True.
            SplashScreen.myConfiguration.Worktimer.Negative = SplashScreen.myConfiguration.Worktimer.Timer <> 0
            ' Centres the counter window on the primary screen; for a 1920 pixel wide screen and a
            ' 201 pixel wide window, 960 - 100.5 = 859.5 and CInt rounds half to even, giving 860.
            ShowCounter.SetDesktopLocation(CInt(Screen.PrimaryScreen.Bounds.Width / 2 - ShowCounter.Width / 2),
                                           CInt(Screen.PrimaryScreen.Bounds.Height / 2 - ShowCounter.Height / 2))
            ' Final tray icon, overriding the index 0 icon set above; an index outside myTaskicon
            ' throws and is logged.
            SplashScreen.NotifyIcon.Icon = SplashScreen.myTaskicon(SplashScreen.myConfiguration.Worktimer.IconColor)

        Catch ex As Exception
            ' Errors end the apply at the failing step, and the OK path still closes the dialog
            ' afterwards.
            SplashScreen.log.WriteToLog(ex, "SaveApplyDialog")
        End Try

    End Sub

    'Dialog zur auswahl des DB-Pfades
    Private Sub ButtonShowDir_Click(sender As Object, e As EventArgs) Handles ButtonShowDir.Click
        ' The chosen folder only goes into the text box; it reaches the record and the registry
        ' when OK or Apply runs SaveApplyDialog.
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            TextBoxWTDBPath.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The controls exist only after InitializeComponent, so none of the dialog methods may touch
    ''' them before construction has finished.
    ''' </summary>
    Public Sub New()
        ' The Try block is empty, so nothing can be logged here.
        Try
            'New-Sub bei Konfgurationsdialog aktuell nicht benötigt

        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "Configuration_New")
        End Try

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub ComboBoxLanguage_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    'liest updatedaten aus der Registry
    Sub getUpdateFromReg(ByRef MyConfig As SplashScreen.WorkTimerConfig)
        Try

            ' "-" is the value kept when no update address is stored.
            MyConfig.UpdateUrl = GetRegistryValue(Registry.CurrentUser, MyRegpath, "UpdateUrl", "-")
            ' With no stored date, the last update counts as the moment of reading; SetUpdatetoReg
            ' writes the key in the DateTime.ToString format that this read converts back.
            MyConfig.LastUpdateDate = GetRegistryValue(Registry.CurrentUser, MyRegpath, "UpdateLastDate", Now())
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "getUpdateFromReg")
        End Try
    End Sub

    'setzt letzten updatedurchführungszeitpunkt
    Sub SetUpdatetoReg()
        Try
            ' Records the current moment as the last update time, the value that getUpdateFromReg
            ' reads.
            SetRegistryValue(Registry.CurrentUser, MyRegpath, "UpdateLastDate", Now.ToString)
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "SetUpdatetoReg")
        End Try

    End Sub
End Class
