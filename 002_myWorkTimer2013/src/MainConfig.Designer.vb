<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainConfig
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainConfig))
        Me.TabControlConfig = New System.Windows.Forms.TabControl()
        Me.TabPageConfigDefault = New System.Windows.Forms.TabPage()
        Me.CheckBoxAppAutoStart = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ComboBoxSetupiconDigitSize = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ComboBoxSetupiconStyle = New System.Windows.Forms.ComboBox()
        Me.ComboBoxLayout = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxGenericCounterC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxGenericCounterB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxGenericCounterA = New System.Windows.Forms.CheckBox()
        Me.CheckBoxGenericWorktimer = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxTaskIcon = New System.Windows.Forms.ComboBox()
        Me.TabPageWorkTimer = New System.Windows.Forms.TabPage()
        Me.ButtonShowDir = New System.Windows.Forms.Button()
        Me.TextBoxWTDBPath = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DateTimePickerPauseMax = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerPauseMin = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerPauseDefault = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NumericUpDownPauseMax = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NumericUpDownPauseDefault = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NumericUpDownPauseMin = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxWTShowLegend = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBoxWTNumberFormat = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDownWtEnd = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownWTStart = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBoxWTSymbol = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBoxWTStyle = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxWTColorMax = New System.Windows.Forms.ComboBox()
        Me.ComboBoxWTColorDefault = New System.Windows.Forms.ComboBox()
        Me.ComboBoxWTColorMin = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DateTimePickerWTMax = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerWTMin = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePickerWTDefault = New System.Windows.Forms.DateTimePicker()
        Me.ComboBoxWTDigitSize = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBoxWtTimer = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBoxWTEndTime = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxWTStartTime = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPageCounterA = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.DateTimePickerADest = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxAShowLegend = New System.Windows.Forms.CheckBox()
        Me.ComboBoxADigitSize = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBoxANumberFormat = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCounterASymbol = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBoxCounterAIconColor = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBoxCounterAStyle = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxCounterAName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPageCounterB = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.DateTimePickerBDest = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxBShowLegend = New System.Windows.Forms.CheckBox()
        Me.ComboBoxBDigitSize = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBoxBNumberFormat = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCounterBSymbol = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBoxCounterBIconColor = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBoxCounterBStyle = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxCounterBName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPageCounterC = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.DateTimePickerCDest = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxCShowLegend = New System.Windows.Forms.CheckBox()
        Me.ComboBoxCDigitSize = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBoxCNumberFormat = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCounterCSymbol = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBoxCounterCIconColor = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBoxCounterCStyle = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxCounterCName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_Apply = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControlConfig.SuspendLayout()
        Me.TabPageConfigDefault.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageWorkTimer.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDownPauseMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPauseDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPauseMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDownWtEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownWTStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabPageCounterA.SuspendLayout()
        Me.TabPageCounterB.SuspendLayout()
        Me.TabPageCounterC.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlConfig
        '
        resources.ApplyResources(Me.TabControlConfig, "TabControlConfig")
        Me.TabControlConfig.Controls.Add(Me.TabPageConfigDefault)
        Me.TabControlConfig.Controls.Add(Me.TabPageWorkTimer)
        Me.TabControlConfig.Controls.Add(Me.TabPageCounterA)
        Me.TabControlConfig.Controls.Add(Me.TabPageCounterB)
        Me.TabControlConfig.Controls.Add(Me.TabPageCounterC)
        Me.TabControlConfig.Name = "TabControlConfig"
        Me.TabControlConfig.SelectedIndex = 0
        '
        'TabPageConfigDefault
        '
        resources.ApplyResources(Me.TabPageConfigDefault, "TabPageConfigDefault")
        Me.TabPageConfigDefault.Controls.Add(Me.CheckBoxAppAutoStart)
        Me.TabPageConfigDefault.Controls.Add(Me.GroupBox5)
        Me.TabPageConfigDefault.Controls.Add(Me.ComboBoxLayout)
        Me.TabPageConfigDefault.Controls.Add(Me.Label39)
        Me.TabPageConfigDefault.Controls.Add(Me.GroupBox1)
        Me.TabPageConfigDefault.Controls.Add(Me.Label1)
        Me.TabPageConfigDefault.Controls.Add(Me.ComboBoxTaskIcon)
        Me.TabPageConfigDefault.Name = "TabPageConfigDefault"
        Me.TabPageConfigDefault.UseVisualStyleBackColor = True
        '
        'CheckBoxAppAutoStart
        '
        resources.ApplyResources(Me.CheckBoxAppAutoStart, "CheckBoxAppAutoStart")
        Me.CheckBoxAppAutoStart.Name = "CheckBoxAppAutoStart"
        Me.CheckBoxAppAutoStart.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.ComboBoxSetupiconDigitSize)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.ComboBoxSetupiconStyle)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'ComboBoxSetupiconDigitSize
        '
        resources.ApplyResources(Me.ComboBoxSetupiconDigitSize, "ComboBoxSetupiconDigitSize")
        Me.ComboBoxSetupiconDigitSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSetupiconDigitSize.FormattingEnabled = True
        Me.ComboBoxSetupiconDigitSize.Items.AddRange(New Object() {resources.GetString("ComboBoxSetupiconDigitSize.Items"), resources.GetString("ComboBoxSetupiconDigitSize.Items1"), resources.GetString("ComboBoxSetupiconDigitSize.Items2")})
        Me.ComboBoxSetupiconDigitSize.Name = "ComboBoxSetupiconDigitSize"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'ComboBoxSetupiconStyle
        '
        resources.ApplyResources(Me.ComboBoxSetupiconStyle, "ComboBoxSetupiconStyle")
        Me.ComboBoxSetupiconStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSetupiconStyle.FormattingEnabled = True
        Me.ComboBoxSetupiconStyle.Items.AddRange(New Object() {resources.GetString("ComboBoxSetupiconStyle.Items"), resources.GetString("ComboBoxSetupiconStyle.Items1")})
        Me.ComboBoxSetupiconStyle.Name = "ComboBoxSetupiconStyle"
        '
        'ComboBoxLayout
        '
        resources.ApplyResources(Me.ComboBoxLayout, "ComboBoxLayout")
        Me.ComboBoxLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLayout.FormattingEnabled = True
        Me.ComboBoxLayout.Items.AddRange(New Object() {resources.GetString("ComboBoxLayout.Items"), resources.GetString("ComboBoxLayout.Items1"), resources.GetString("ComboBoxLayout.Items2"), resources.GetString("ComboBoxLayout.Items3"), resources.GetString("ComboBoxLayout.Items4")})
        Me.ComboBoxLayout.Name = "ComboBoxLayout"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.CheckBoxGenericCounterC)
        Me.GroupBox1.Controls.Add(Me.CheckBoxGenericCounterB)
        Me.GroupBox1.Controls.Add(Me.CheckBoxGenericCounterA)
        Me.GroupBox1.Controls.Add(Me.CheckBoxGenericWorktimer)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CheckBoxGenericCounterC
        '
        resources.ApplyResources(Me.CheckBoxGenericCounterC, "CheckBoxGenericCounterC")
        Me.CheckBoxGenericCounterC.Name = "CheckBoxGenericCounterC"
        Me.CheckBoxGenericCounterC.UseVisualStyleBackColor = True
        '
        'CheckBoxGenericCounterB
        '
        resources.ApplyResources(Me.CheckBoxGenericCounterB, "CheckBoxGenericCounterB")
        Me.CheckBoxGenericCounterB.Name = "CheckBoxGenericCounterB"
        Me.CheckBoxGenericCounterB.UseVisualStyleBackColor = True
        '
        'CheckBoxGenericCounterA
        '
        resources.ApplyResources(Me.CheckBoxGenericCounterA, "CheckBoxGenericCounterA")
        Me.CheckBoxGenericCounterA.Name = "CheckBoxGenericCounterA"
        Me.CheckBoxGenericCounterA.UseVisualStyleBackColor = True
        '
        'CheckBoxGenericWorktimer
        '
        resources.ApplyResources(Me.CheckBoxGenericWorktimer, "CheckBoxGenericWorktimer")
        Me.CheckBoxGenericWorktimer.Name = "CheckBoxGenericWorktimer"
        Me.CheckBoxGenericWorktimer.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ComboBoxTaskIcon
        '
        resources.ApplyResources(Me.ComboBoxTaskIcon, "ComboBoxTaskIcon")
        Me.ComboBoxTaskIcon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTaskIcon.FormattingEnabled = True
        Me.ComboBoxTaskIcon.Items.AddRange(New Object() {resources.GetString("ComboBoxTaskIcon.Items"), resources.GetString("ComboBoxTaskIcon.Items1"), resources.GetString("ComboBoxTaskIcon.Items2")})
        Me.ComboBoxTaskIcon.Name = "ComboBoxTaskIcon"
        '
        'TabPageWorkTimer
        '
        resources.ApplyResources(Me.TabPageWorkTimer, "TabPageWorkTimer")
        Me.TabPageWorkTimer.Controls.Add(Me.ButtonShowDir)
        Me.TabPageWorkTimer.Controls.Add(Me.TextBoxWTDBPath)
        Me.TabPageWorkTimer.Controls.Add(Me.Label42)
        Me.TabPageWorkTimer.Controls.Add(Me.GroupBox4)
        Me.TabPageWorkTimer.Controls.Add(Me.CheckBoxWTShowLegend)
        Me.TabPageWorkTimer.Controls.Add(Me.Label26)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWTNumberFormat)
        Me.TabPageWorkTimer.Controls.Add(Me.GroupBox3)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWTSymbol)
        Me.TabPageWorkTimer.Controls.Add(Me.Label20)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWTStyle)
        Me.TabPageWorkTimer.Controls.Add(Me.Label2)
        Me.TabPageWorkTimer.Controls.Add(Me.GroupBox2)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWTDigitSize)
        Me.TabPageWorkTimer.Controls.Add(Me.Label10)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWtTimer)
        Me.TabPageWorkTimer.Controls.Add(Me.Label9)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWTEndTime)
        Me.TabPageWorkTimer.Controls.Add(Me.Label7)
        Me.TabPageWorkTimer.Controls.Add(Me.ComboBoxWTStartTime)
        Me.TabPageWorkTimer.Controls.Add(Me.Label6)
        Me.TabPageWorkTimer.Name = "TabPageWorkTimer"
        Me.TabPageWorkTimer.UseVisualStyleBackColor = True
        '
        'ButtonShowDir
        '
        resources.ApplyResources(Me.ButtonShowDir, "ButtonShowDir")
        Me.ButtonShowDir.Name = "ButtonShowDir"
        Me.ButtonShowDir.UseVisualStyleBackColor = True
        '
        'TextBoxWTDBPath
        '
        resources.ApplyResources(Me.TextBoxWTDBPath, "TextBoxWTDBPath")
        Me.TextBoxWTDBPath.Name = "TextBoxWTDBPath"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.DateTimePickerPauseMax)
        Me.GroupBox4.Controls.Add(Me.DateTimePickerPauseMin)
        Me.GroupBox4.Controls.Add(Me.DateTimePickerPauseDefault)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownPauseMax)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownPauseDefault)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownPauseMin)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'DateTimePickerPauseMax
        '
        resources.ApplyResources(Me.DateTimePickerPauseMax, "DateTimePickerPauseMax")
        Me.DateTimePickerPauseMax.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerPauseMax.Name = "DateTimePickerPauseMax"
        Me.DateTimePickerPauseMax.ShowUpDown = True
        Me.DateTimePickerPauseMax.Value = New Date(2013, 7, 18, 10, 0, 0, 0)
        '
        'DateTimePickerPauseMin
        '
        resources.ApplyResources(Me.DateTimePickerPauseMin, "DateTimePickerPauseMin")
        Me.DateTimePickerPauseMin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerPauseMin.Name = "DateTimePickerPauseMin"
        Me.DateTimePickerPauseMin.ShowUpDown = True
        Me.DateTimePickerPauseMin.Value = New Date(2013, 7, 18, 5, 30, 0, 0)
        '
        'DateTimePickerPauseDefault
        '
        resources.ApplyResources(Me.DateTimePickerPauseDefault, "DateTimePickerPauseDefault")
        Me.DateTimePickerPauseDefault.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerPauseDefault.Name = "DateTimePickerPauseDefault"
        Me.DateTimePickerPauseDefault.ShowUpDown = True
        Me.DateTimePickerPauseDefault.Value = New Date(2013, 7, 18, 8, 0, 0, 0)
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'NumericUpDownPauseMax
        '
        resources.ApplyResources(Me.NumericUpDownPauseMax, "NumericUpDownPauseMax")
        Me.NumericUpDownPauseMax.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownPauseMax.Name = "NumericUpDownPauseMax"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'NumericUpDownPauseDefault
        '
        resources.ApplyResources(Me.NumericUpDownPauseDefault, "NumericUpDownPauseDefault")
        Me.NumericUpDownPauseDefault.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownPauseDefault.Name = "NumericUpDownPauseDefault"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'NumericUpDownPauseMin
        '
        resources.ApplyResources(Me.NumericUpDownPauseMin, "NumericUpDownPauseMin")
        Me.NumericUpDownPauseMin.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownPauseMin.Name = "NumericUpDownPauseMin"
        '
        'CheckBoxWTShowLegend
        '
        resources.ApplyResources(Me.CheckBoxWTShowLegend, "CheckBoxWTShowLegend")
        Me.CheckBoxWTShowLegend.Name = "CheckBoxWTShowLegend"
        Me.CheckBoxWTShowLegend.UseVisualStyleBackColor = True
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'ComboBoxWTNumberFormat
        '
        resources.ApplyResources(Me.ComboBoxWTNumberFormat, "ComboBoxWTNumberFormat")
        Me.ComboBoxWTNumberFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTNumberFormat.FormattingEnabled = True
        Me.ComboBoxWTNumberFormat.Items.AddRange(New Object() {resources.GetString("ComboBoxWTNumberFormat.Items"), resources.GetString("ComboBoxWTNumberFormat.Items1")})
        Me.ComboBoxWTNumberFormat.Name = "ComboBoxWTNumberFormat"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.NumericUpDownWtEnd)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownWTStart)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'NumericUpDownWtEnd
        '
        resources.ApplyResources(Me.NumericUpDownWtEnd, "NumericUpDownWtEnd")
        Me.NumericUpDownWtEnd.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDownWtEnd.Name = "NumericUpDownWtEnd"
        '
        'NumericUpDownWTStart
        '
        resources.ApplyResources(Me.NumericUpDownWTStart, "NumericUpDownWTStart")
        Me.NumericUpDownWTStart.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDownWTStart.Name = "NumericUpDownWTStart"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'ComboBoxWTSymbol
        '
        resources.ApplyResources(Me.ComboBoxWTSymbol, "ComboBoxWTSymbol")
        Me.ComboBoxWTSymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTSymbol.FormattingEnabled = True
        Me.ComboBoxWTSymbol.Items.AddRange(New Object() {resources.GetString("ComboBoxWTSymbol.Items"), resources.GetString("ComboBoxWTSymbol.Items1"), resources.GetString("ComboBoxWTSymbol.Items2"), resources.GetString("ComboBoxWTSymbol.Items3"), resources.GetString("ComboBoxWTSymbol.Items4"), resources.GetString("ComboBoxWTSymbol.Items5"), resources.GetString("ComboBoxWTSymbol.Items6"), resources.GetString("ComboBoxWTSymbol.Items7"), resources.GetString("ComboBoxWTSymbol.Items8"), resources.GetString("ComboBoxWTSymbol.Items9"), resources.GetString("ComboBoxWTSymbol.Items10"), resources.GetString("ComboBoxWTSymbol.Items11"), resources.GetString("ComboBoxWTSymbol.Items12")})
        Me.ComboBoxWTSymbol.Name = "ComboBoxWTSymbol"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'ComboBoxWTStyle
        '
        resources.ApplyResources(Me.ComboBoxWTStyle, "ComboBoxWTStyle")
        Me.ComboBoxWTStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTStyle.FormattingEnabled = True
        Me.ComboBoxWTStyle.Items.AddRange(New Object() {resources.GetString("ComboBoxWTStyle.Items"), resources.GetString("ComboBoxWTStyle.Items1")})
        Me.ComboBoxWTStyle.Name = "ComboBoxWTStyle"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.ComboBoxWTColorMax)
        Me.GroupBox2.Controls.Add(Me.ComboBoxWTColorDefault)
        Me.GroupBox2.Controls.Add(Me.ComboBoxWTColorMin)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.DateTimePickerWTMax)
        Me.GroupBox2.Controls.Add(Me.DateTimePickerWTMin)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.DateTimePickerWTDefault)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ComboBoxWTColorMax
        '
        resources.ApplyResources(Me.ComboBoxWTColorMax, "ComboBoxWTColorMax")
        Me.ComboBoxWTColorMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTColorMax.FormattingEnabled = True
        Me.ComboBoxWTColorMax.Items.AddRange(New Object() {resources.GetString("ComboBoxWTColorMax.Items"), resources.GetString("ComboBoxWTColorMax.Items1"), resources.GetString("ComboBoxWTColorMax.Items2")})
        Me.ComboBoxWTColorMax.Name = "ComboBoxWTColorMax"
        '
        'ComboBoxWTColorDefault
        '
        resources.ApplyResources(Me.ComboBoxWTColorDefault, "ComboBoxWTColorDefault")
        Me.ComboBoxWTColorDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTColorDefault.FormattingEnabled = True
        Me.ComboBoxWTColorDefault.Items.AddRange(New Object() {resources.GetString("ComboBoxWTColorDefault.Items"), resources.GetString("ComboBoxWTColorDefault.Items1"), resources.GetString("ComboBoxWTColorDefault.Items2")})
        Me.ComboBoxWTColorDefault.Name = "ComboBoxWTColorDefault"
        '
        'ComboBoxWTColorMin
        '
        resources.ApplyResources(Me.ComboBoxWTColorMin, "ComboBoxWTColorMin")
        Me.ComboBoxWTColorMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTColorMin.FormattingEnabled = True
        Me.ComboBoxWTColorMin.Items.AddRange(New Object() {resources.GetString("ComboBoxWTColorMin.Items"), resources.GetString("ComboBoxWTColorMin.Items1"), resources.GetString("ComboBoxWTColorMin.Items2")})
        Me.ComboBoxWTColorMin.Name = "ComboBoxWTColorMin"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'DateTimePickerWTMax
        '
        resources.ApplyResources(Me.DateTimePickerWTMax, "DateTimePickerWTMax")
        Me.DateTimePickerWTMax.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerWTMax.Name = "DateTimePickerWTMax"
        Me.DateTimePickerWTMax.ShowUpDown = True
        Me.DateTimePickerWTMax.Value = New Date(2013, 7, 18, 10, 0, 0, 0)
        '
        'DateTimePickerWTMin
        '
        resources.ApplyResources(Me.DateTimePickerWTMin, "DateTimePickerWTMin")
        Me.DateTimePickerWTMin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerWTMin.Name = "DateTimePickerWTMin"
        Me.DateTimePickerWTMin.ShowUpDown = True
        Me.DateTimePickerWTMin.Value = New Date(2013, 7, 18, 5, 30, 0, 0)
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'DateTimePickerWTDefault
        '
        resources.ApplyResources(Me.DateTimePickerWTDefault, "DateTimePickerWTDefault")
        Me.DateTimePickerWTDefault.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerWTDefault.Name = "DateTimePickerWTDefault"
        Me.DateTimePickerWTDefault.ShowUpDown = True
        Me.DateTimePickerWTDefault.Value = New Date(2013, 7, 18, 8, 0, 0, 0)
        '
        'ComboBoxWTDigitSize
        '
        resources.ApplyResources(Me.ComboBoxWTDigitSize, "ComboBoxWTDigitSize")
        Me.ComboBoxWTDigitSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTDigitSize.FormattingEnabled = True
        Me.ComboBoxWTDigitSize.Items.AddRange(New Object() {resources.GetString("ComboBoxWTDigitSize.Items"), resources.GetString("ComboBoxWTDigitSize.Items1"), resources.GetString("ComboBoxWTDigitSize.Items2")})
        Me.ComboBoxWTDigitSize.Name = "ComboBoxWTDigitSize"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ComboBoxWtTimer
        '
        resources.ApplyResources(Me.ComboBoxWtTimer, "ComboBoxWtTimer")
        Me.ComboBoxWtTimer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWtTimer.FormattingEnabled = True
        Me.ComboBoxWtTimer.Items.AddRange(New Object() {resources.GetString("ComboBoxWtTimer.Items"), resources.GetString("ComboBoxWtTimer.Items1")})
        Me.ComboBoxWtTimer.Name = "ComboBoxWtTimer"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'ComboBoxWTEndTime
        '
        resources.ApplyResources(Me.ComboBoxWTEndTime, "ComboBoxWTEndTime")
        Me.ComboBoxWTEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTEndTime.FormattingEnabled = True
        Me.ComboBoxWTEndTime.Items.AddRange(New Object() {resources.GetString("ComboBoxWTEndTime.Items")})
        Me.ComboBoxWTEndTime.Name = "ComboBoxWTEndTime"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ComboBoxWTStartTime
        '
        resources.ApplyResources(Me.ComboBoxWTStartTime, "ComboBoxWTStartTime")
        Me.ComboBoxWTStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWTStartTime.FormattingEnabled = True
        Me.ComboBoxWTStartTime.Items.AddRange(New Object() {resources.GetString("ComboBoxWTStartTime.Items"), resources.GetString("ComboBoxWTStartTime.Items1"), resources.GetString("ComboBoxWTStartTime.Items2"), resources.GetString("ComboBoxWTStartTime.Items3"), resources.GetString("ComboBoxWTStartTime.Items4")})
        Me.ComboBoxWTStartTime.Name = "ComboBoxWTStartTime"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TabPageCounterA
        '
        resources.ApplyResources(Me.TabPageCounterA, "TabPageCounterA")
        Me.TabPageCounterA.Controls.Add(Me.Label33)
        Me.TabPageCounterA.Controls.Add(Me.DateTimePickerADest)
        Me.TabPageCounterA.Controls.Add(Me.CheckBoxAShowLegend)
        Me.TabPageCounterA.Controls.Add(Me.ComboBoxADigitSize)
        Me.TabPageCounterA.Controls.Add(Me.Label30)
        Me.TabPageCounterA.Controls.Add(Me.Label27)
        Me.TabPageCounterA.Controls.Add(Me.ComboBoxANumberFormat)
        Me.TabPageCounterA.Controls.Add(Me.ComboBoxCounterASymbol)
        Me.TabPageCounterA.Controls.Add(Me.Label21)
        Me.TabPageCounterA.Controls.Add(Me.ComboBoxCounterAIconColor)
        Me.TabPageCounterA.Controls.Add(Me.Label17)
        Me.TabPageCounterA.Controls.Add(Me.ComboBoxCounterAStyle)
        Me.TabPageCounterA.Controls.Add(Me.Label14)
        Me.TabPageCounterA.Controls.Add(Me.TextBoxCounterAName)
        Me.TabPageCounterA.Controls.Add(Me.Label3)
        Me.TabPageCounterA.Name = "TabPageCounterA"
        Me.TabPageCounterA.UseVisualStyleBackColor = True
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'DateTimePickerADest
        '
        resources.ApplyResources(Me.DateTimePickerADest, "DateTimePickerADest")
        Me.DateTimePickerADest.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerADest.Name = "DateTimePickerADest"
        '
        'CheckBoxAShowLegend
        '
        resources.ApplyResources(Me.CheckBoxAShowLegend, "CheckBoxAShowLegend")
        Me.CheckBoxAShowLegend.Name = "CheckBoxAShowLegend"
        Me.CheckBoxAShowLegend.UseVisualStyleBackColor = True
        '
        'ComboBoxADigitSize
        '
        resources.ApplyResources(Me.ComboBoxADigitSize, "ComboBoxADigitSize")
        Me.ComboBoxADigitSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxADigitSize.FormattingEnabled = True
        Me.ComboBoxADigitSize.Items.AddRange(New Object() {resources.GetString("ComboBoxADigitSize.Items"), resources.GetString("ComboBoxADigitSize.Items1"), resources.GetString("ComboBoxADigitSize.Items2")})
        Me.ComboBoxADigitSize.Name = "ComboBoxADigitSize"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'ComboBoxANumberFormat
        '
        resources.ApplyResources(Me.ComboBoxANumberFormat, "ComboBoxANumberFormat")
        Me.ComboBoxANumberFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxANumberFormat.FormattingEnabled = True
        Me.ComboBoxANumberFormat.Items.AddRange(New Object() {resources.GetString("ComboBoxANumberFormat.Items"), resources.GetString("ComboBoxANumberFormat.Items1"), resources.GetString("ComboBoxANumberFormat.Items2"), resources.GetString("ComboBoxANumberFormat.Items3"), resources.GetString("ComboBoxANumberFormat.Items4"), resources.GetString("ComboBoxANumberFormat.Items5")})
        Me.ComboBoxANumberFormat.Name = "ComboBoxANumberFormat"
        '
        'ComboBoxCounterASymbol
        '
        resources.ApplyResources(Me.ComboBoxCounterASymbol, "ComboBoxCounterASymbol")
        Me.ComboBoxCounterASymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterASymbol.FormattingEnabled = True
        Me.ComboBoxCounterASymbol.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterASymbol.Items"), resources.GetString("ComboBoxCounterASymbol.Items1"), resources.GetString("ComboBoxCounterASymbol.Items2"), resources.GetString("ComboBoxCounterASymbol.Items3"), resources.GetString("ComboBoxCounterASymbol.Items4"), resources.GetString("ComboBoxCounterASymbol.Items5"), resources.GetString("ComboBoxCounterASymbol.Items6"), resources.GetString("ComboBoxCounterASymbol.Items7"), resources.GetString("ComboBoxCounterASymbol.Items8"), resources.GetString("ComboBoxCounterASymbol.Items9"), resources.GetString("ComboBoxCounterASymbol.Items10"), resources.GetString("ComboBoxCounterASymbol.Items11"), resources.GetString("ComboBoxCounterASymbol.Items12")})
        Me.ComboBoxCounterASymbol.Name = "ComboBoxCounterASymbol"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'ComboBoxCounterAIconColor
        '
        resources.ApplyResources(Me.ComboBoxCounterAIconColor, "ComboBoxCounterAIconColor")
        Me.ComboBoxCounterAIconColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterAIconColor.FormattingEnabled = True
        Me.ComboBoxCounterAIconColor.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterAIconColor.Items"), resources.GetString("ComboBoxCounterAIconColor.Items1"), resources.GetString("ComboBoxCounterAIconColor.Items2")})
        Me.ComboBoxCounterAIconColor.Name = "ComboBoxCounterAIconColor"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'ComboBoxCounterAStyle
        '
        resources.ApplyResources(Me.ComboBoxCounterAStyle, "ComboBoxCounterAStyle")
        Me.ComboBoxCounterAStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterAStyle.FormattingEnabled = True
        Me.ComboBoxCounterAStyle.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterAStyle.Items"), resources.GetString("ComboBoxCounterAStyle.Items1")})
        Me.ComboBoxCounterAStyle.Name = "ComboBoxCounterAStyle"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'TextBoxCounterAName
        '
        resources.ApplyResources(Me.TextBoxCounterAName, "TextBoxCounterAName")
        Me.TextBoxCounterAName.Name = "TextBoxCounterAName"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TabPageCounterB
        '
        resources.ApplyResources(Me.TabPageCounterB, "TabPageCounterB")
        Me.TabPageCounterB.Controls.Add(Me.Label34)
        Me.TabPageCounterB.Controls.Add(Me.DateTimePickerBDest)
        Me.TabPageCounterB.Controls.Add(Me.CheckBoxBShowLegend)
        Me.TabPageCounterB.Controls.Add(Me.ComboBoxBDigitSize)
        Me.TabPageCounterB.Controls.Add(Me.Label31)
        Me.TabPageCounterB.Controls.Add(Me.Label28)
        Me.TabPageCounterB.Controls.Add(Me.ComboBoxBNumberFormat)
        Me.TabPageCounterB.Controls.Add(Me.ComboBoxCounterBSymbol)
        Me.TabPageCounterB.Controls.Add(Me.Label22)
        Me.TabPageCounterB.Controls.Add(Me.ComboBoxCounterBIconColor)
        Me.TabPageCounterB.Controls.Add(Me.Label18)
        Me.TabPageCounterB.Controls.Add(Me.ComboBoxCounterBStyle)
        Me.TabPageCounterB.Controls.Add(Me.Label15)
        Me.TabPageCounterB.Controls.Add(Me.TextBoxCounterBName)
        Me.TabPageCounterB.Controls.Add(Me.Label4)
        Me.TabPageCounterB.Name = "TabPageCounterB"
        Me.TabPageCounterB.UseVisualStyleBackColor = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'DateTimePickerBDest
        '
        resources.ApplyResources(Me.DateTimePickerBDest, "DateTimePickerBDest")
        Me.DateTimePickerBDest.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerBDest.Name = "DateTimePickerBDest"
        '
        'CheckBoxBShowLegend
        '
        resources.ApplyResources(Me.CheckBoxBShowLegend, "CheckBoxBShowLegend")
        Me.CheckBoxBShowLegend.Name = "CheckBoxBShowLegend"
        Me.CheckBoxBShowLegend.UseVisualStyleBackColor = True
        '
        'ComboBoxBDigitSize
        '
        resources.ApplyResources(Me.ComboBoxBDigitSize, "ComboBoxBDigitSize")
        Me.ComboBoxBDigitSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBDigitSize.FormattingEnabled = True
        Me.ComboBoxBDigitSize.Items.AddRange(New Object() {resources.GetString("ComboBoxBDigitSize.Items"), resources.GetString("ComboBoxBDigitSize.Items1"), resources.GetString("ComboBoxBDigitSize.Items2")})
        Me.ComboBoxBDigitSize.Name = "ComboBoxBDigitSize"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'ComboBoxBNumberFormat
        '
        resources.ApplyResources(Me.ComboBoxBNumberFormat, "ComboBoxBNumberFormat")
        Me.ComboBoxBNumberFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBNumberFormat.FormattingEnabled = True
        Me.ComboBoxBNumberFormat.Items.AddRange(New Object() {resources.GetString("ComboBoxBNumberFormat.Items"), resources.GetString("ComboBoxBNumberFormat.Items1"), resources.GetString("ComboBoxBNumberFormat.Items2"), resources.GetString("ComboBoxBNumberFormat.Items3"), resources.GetString("ComboBoxBNumberFormat.Items4"), resources.GetString("ComboBoxBNumberFormat.Items5")})
        Me.ComboBoxBNumberFormat.Name = "ComboBoxBNumberFormat"
        '
        'ComboBoxCounterBSymbol
        '
        resources.ApplyResources(Me.ComboBoxCounterBSymbol, "ComboBoxCounterBSymbol")
        Me.ComboBoxCounterBSymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterBSymbol.FormattingEnabled = True
        Me.ComboBoxCounterBSymbol.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterBSymbol.Items"), resources.GetString("ComboBoxCounterBSymbol.Items1"), resources.GetString("ComboBoxCounterBSymbol.Items2"), resources.GetString("ComboBoxCounterBSymbol.Items3"), resources.GetString("ComboBoxCounterBSymbol.Items4"), resources.GetString("ComboBoxCounterBSymbol.Items5"), resources.GetString("ComboBoxCounterBSymbol.Items6"), resources.GetString("ComboBoxCounterBSymbol.Items7"), resources.GetString("ComboBoxCounterBSymbol.Items8"), resources.GetString("ComboBoxCounterBSymbol.Items9"), resources.GetString("ComboBoxCounterBSymbol.Items10"), resources.GetString("ComboBoxCounterBSymbol.Items11"), resources.GetString("ComboBoxCounterBSymbol.Items12")})
        Me.ComboBoxCounterBSymbol.Name = "ComboBoxCounterBSymbol"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'ComboBoxCounterBIconColor
        '
        resources.ApplyResources(Me.ComboBoxCounterBIconColor, "ComboBoxCounterBIconColor")
        Me.ComboBoxCounterBIconColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterBIconColor.FormattingEnabled = True
        Me.ComboBoxCounterBIconColor.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterBIconColor.Items"), resources.GetString("ComboBoxCounterBIconColor.Items1"), resources.GetString("ComboBoxCounterBIconColor.Items2")})
        Me.ComboBoxCounterBIconColor.Name = "ComboBoxCounterBIconColor"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'ComboBoxCounterBStyle
        '
        resources.ApplyResources(Me.ComboBoxCounterBStyle, "ComboBoxCounterBStyle")
        Me.ComboBoxCounterBStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterBStyle.FormattingEnabled = True
        Me.ComboBoxCounterBStyle.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterBStyle.Items"), resources.GetString("ComboBoxCounterBStyle.Items1")})
        Me.ComboBoxCounterBStyle.Name = "ComboBoxCounterBStyle"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TextBoxCounterBName
        '
        resources.ApplyResources(Me.TextBoxCounterBName, "TextBoxCounterBName")
        Me.TextBoxCounterBName.Name = "TextBoxCounterBName"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TabPageCounterC
        '
        resources.ApplyResources(Me.TabPageCounterC, "TabPageCounterC")
        Me.TabPageCounterC.Controls.Add(Me.Label35)
        Me.TabPageCounterC.Controls.Add(Me.DateTimePickerCDest)
        Me.TabPageCounterC.Controls.Add(Me.CheckBoxCShowLegend)
        Me.TabPageCounterC.Controls.Add(Me.ComboBoxCDigitSize)
        Me.TabPageCounterC.Controls.Add(Me.Label32)
        Me.TabPageCounterC.Controls.Add(Me.Label29)
        Me.TabPageCounterC.Controls.Add(Me.ComboBoxCNumberFormat)
        Me.TabPageCounterC.Controls.Add(Me.ComboBoxCounterCSymbol)
        Me.TabPageCounterC.Controls.Add(Me.Label23)
        Me.TabPageCounterC.Controls.Add(Me.ComboBoxCounterCIconColor)
        Me.TabPageCounterC.Controls.Add(Me.Label19)
        Me.TabPageCounterC.Controls.Add(Me.ComboBoxCounterCStyle)
        Me.TabPageCounterC.Controls.Add(Me.Label16)
        Me.TabPageCounterC.Controls.Add(Me.TextBoxCounterCName)
        Me.TabPageCounterC.Controls.Add(Me.Label5)
        Me.TabPageCounterC.Name = "TabPageCounterC"
        Me.TabPageCounterC.UseVisualStyleBackColor = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'DateTimePickerCDest
        '
        resources.ApplyResources(Me.DateTimePickerCDest, "DateTimePickerCDest")
        Me.DateTimePickerCDest.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerCDest.Name = "DateTimePickerCDest"
        '
        'CheckBoxCShowLegend
        '
        resources.ApplyResources(Me.CheckBoxCShowLegend, "CheckBoxCShowLegend")
        Me.CheckBoxCShowLegend.Name = "CheckBoxCShowLegend"
        Me.CheckBoxCShowLegend.UseVisualStyleBackColor = True
        '
        'ComboBoxCDigitSize
        '
        resources.ApplyResources(Me.ComboBoxCDigitSize, "ComboBoxCDigitSize")
        Me.ComboBoxCDigitSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCDigitSize.FormattingEnabled = True
        Me.ComboBoxCDigitSize.Items.AddRange(New Object() {resources.GetString("ComboBoxCDigitSize.Items"), resources.GetString("ComboBoxCDigitSize.Items1"), resources.GetString("ComboBoxCDigitSize.Items2")})
        Me.ComboBoxCDigitSize.Name = "ComboBoxCDigitSize"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'ComboBoxCNumberFormat
        '
        resources.ApplyResources(Me.ComboBoxCNumberFormat, "ComboBoxCNumberFormat")
        Me.ComboBoxCNumberFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCNumberFormat.FormattingEnabled = True
        Me.ComboBoxCNumberFormat.Items.AddRange(New Object() {resources.GetString("ComboBoxCNumberFormat.Items"), resources.GetString("ComboBoxCNumberFormat.Items1"), resources.GetString("ComboBoxCNumberFormat.Items2"), resources.GetString("ComboBoxCNumberFormat.Items3"), resources.GetString("ComboBoxCNumberFormat.Items4"), resources.GetString("ComboBoxCNumberFormat.Items5")})
        Me.ComboBoxCNumberFormat.Name = "ComboBoxCNumberFormat"
        '
        'ComboBoxCounterCSymbol
        '
        resources.ApplyResources(Me.ComboBoxCounterCSymbol, "ComboBoxCounterCSymbol")
        Me.ComboBoxCounterCSymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterCSymbol.FormattingEnabled = True
        Me.ComboBoxCounterCSymbol.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterCSymbol.Items"), resources.GetString("ComboBoxCounterCSymbol.Items1"), resources.GetString("ComboBoxCounterCSymbol.Items2"), resources.GetString("ComboBoxCounterCSymbol.Items3"), resources.GetString("ComboBoxCounterCSymbol.Items4"), resources.GetString("ComboBoxCounterCSymbol.Items5"), resources.GetString("ComboBoxCounterCSymbol.Items6"), resources.GetString("ComboBoxCounterCSymbol.Items7"), resources.GetString("ComboBoxCounterCSymbol.Items8"), resources.GetString("ComboBoxCounterCSymbol.Items9"), resources.GetString("ComboBoxCounterCSymbol.Items10"), resources.GetString("ComboBoxCounterCSymbol.Items11"), resources.GetString("ComboBoxCounterCSymbol.Items12")})
        Me.ComboBoxCounterCSymbol.Name = "ComboBoxCounterCSymbol"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'ComboBoxCounterCIconColor
        '
        resources.ApplyResources(Me.ComboBoxCounterCIconColor, "ComboBoxCounterCIconColor")
        Me.ComboBoxCounterCIconColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterCIconColor.FormattingEnabled = True
        Me.ComboBoxCounterCIconColor.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterCIconColor.Items"), resources.GetString("ComboBoxCounterCIconColor.Items1"), resources.GetString("ComboBoxCounterCIconColor.Items2")})
        Me.ComboBoxCounterCIconColor.Name = "ComboBoxCounterCIconColor"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'ComboBoxCounterCStyle
        '
        resources.ApplyResources(Me.ComboBoxCounterCStyle, "ComboBoxCounterCStyle")
        Me.ComboBoxCounterCStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterCStyle.FormattingEnabled = True
        Me.ComboBoxCounterCStyle.Items.AddRange(New Object() {resources.GetString("ComboBoxCounterCStyle.Items"), resources.GetString("ComboBoxCounterCStyle.Items1")})
        Me.ComboBoxCounterCStyle.Name = "ComboBoxCounterCStyle"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TextBoxCounterCName
        '
        resources.ApplyResources(Me.TextBoxCounterCName, "TextBoxCounterCName")
        Me.TextBoxCounterCName.Name = "TextBoxCounterCName"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        resources.ApplyResources(Me.btn_Cancel, "btn_Cancel")
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Btn_Apply
        '
        resources.ApplyResources(Me.Btn_Apply, "Btn_Apply")
        Me.Btn_Apply.Name = "Btn_Apply"
        Me.Btn_Apply.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog
        '
        resources.ApplyResources(Me.FolderBrowserDialog, "FolderBrowserDialog")
        Me.FolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'MainConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_Apply)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.TabControlConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "MainConfig"
        Me.TabControlConfig.ResumeLayout(False)
        Me.TabPageConfigDefault.ResumeLayout(False)
        Me.TabPageConfigDefault.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageWorkTimer.ResumeLayout(False)
        Me.TabPageWorkTimer.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDownPauseMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPauseDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPauseMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDownWtEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownWTStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPageCounterA.ResumeLayout(False)
        Me.TabPageCounterA.PerformLayout()
        Me.TabPageCounterB.ResumeLayout(False)
        Me.TabPageCounterB.PerformLayout()
        Me.TabPageCounterC.ResumeLayout(False)
        Me.TabPageCounterC.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControlConfig As System.Windows.Forms.TabControl
    Friend WithEvents TabPageConfigDefault As System.Windows.Forms.TabPage
    Friend WithEvents TabPageWorkTimer As System.Windows.Forms.TabPage
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTaskIcon As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageCounterA As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxCounterAName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPageCounterB As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxCounterBName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPageCounterC As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxCounterCName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxWTStartTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxWTEndTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxWtTimer As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxWTDigitSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxGenericCounterC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxGenericCounterB As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxGenericCounterA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxGenericWorktimer As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerWTMin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerWTMax As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerWTDefault As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxWTColorMax As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxWTColorDefault As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxWTColorMin As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxWTStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterAStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterBStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterCStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterAIconColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterBIconColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterCIconColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxWTSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterASymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterBSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCounterCSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDownWtEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownWTStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxWTNumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxANumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBNumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCNumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxADigitSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBDigitSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCDigitSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxWTShowLegend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAShowLegend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBShowLegend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCShowLegend As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerADest As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerBDest As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerCDest As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPauseMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPauseDefault As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPauseMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePickerPauseMax As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerPauseMin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerPauseDefault As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Apply As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxLayout As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxSetupiconStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxSetupiconDigitSize As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAppAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonShowDir As System.Windows.Forms.Button
    Friend WithEvents TextBoxWTDBPath As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label41 As System.Windows.Forms.Label
End Class
