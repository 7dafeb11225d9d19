<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxSelectReport = New System.Windows.Forms.ComboBox
        Me.ButtonSelectMonth = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.DataGridViewReport = New myWorkTimer2013.DGVFooter
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ComboBoxSelectReport
        '
        Me.ComboBoxSelectReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSelectReport.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxSelectReport, "ComboBoxSelectReport")
        Me.ComboBoxSelectReport.Name = "ComboBoxSelectReport"
        '
        'ButtonSelectMonth
        '
        resources.ApplyResources(Me.ButtonSelectMonth, "ButtonSelectMonth")
        Me.ButtonSelectMonth.Name = "ButtonSelectMonth"
        Me.ButtonSelectMonth.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        resources.ApplyResources(Me.ButtonSave, "ButtonSave")
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DataGridViewReport
        '
        resources.ApplyResources(Me.DataGridViewReport, "DataGridViewReport")
        Me.DataGridViewReport.CalcHeaderInt = New String(-1) {}
        Me.DataGridViewReport.CalcHeaderStringHourMinutes = New String() {"CalcTime", "AddTime"}
        Me.DataGridViewReport.CalcHeaderStringHourMinutesDec = New String() {"CalcTimeDec", "AddTimeDec"}
        Me.DataGridViewReport.CalcOnlyAllowed = True
        Me.DataGridViewReport.Name = "DataGridViewReport"
        Me.DataGridViewReport.Summary = "Sum"
        '
        'Report
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewReport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonSelectMonth)
        Me.Controls.Add(Me.ComboBoxSelectReport)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSelectReport As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonSelectMonth As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewReport As myWorkTimer2013.DGVFooter
End Class
