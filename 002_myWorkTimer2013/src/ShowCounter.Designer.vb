<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowCounter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelWorktimer = New System.Windows.Forms.Panel()
        Me.PictureBoxWTSymbol = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTNegative = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTNumber05 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTNumber04 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTNumber03 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTNumber02 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTNumber01 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxWTLegend = New System.Windows.Forms.PictureBox()
        Me.PanelCounterA = New System.Windows.Forms.Panel()
        Me.PictureBoxASymbol = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber08 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber07 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber06 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber05 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber04 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber03 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber02 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxANumber01 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxALegend = New System.Windows.Forms.PictureBox()
        Me.PanelCounterB = New System.Windows.Forms.Panel()
        Me.PictureBoxBSymbol = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber08 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber07 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber06 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber05 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber04 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber03 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber02 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBNumber01 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBLegend = New System.Windows.Forms.PictureBox()
        Me.PanelCounterC = New System.Windows.Forms.Panel()
        Me.PictureBoxCSymbol = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber08 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber07 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber06 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber05 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber04 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber03 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber02 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCNumber01 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCLegend = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSetup = New System.Windows.Forms.PictureBox()
        Me.PanelWorktimer.SuspendLayout()
        Me.PanelCounterA.SuspendLayout()
        Me.PanelCounterB.SuspendLayout()
        Me.PanelCounterC.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelWorktimer
        '
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTSymbol)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTNegative)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTNumber05)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTNumber04)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTNumber03)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTNumber02)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTNumber01)
        Me.PanelWorktimer.Controls.Add(Me.PictureBoxWTLegend)
        Me.PanelWorktimer.Name = "PanelWorktimer"
        Me.PictureBoxWTSymbol.Name = "PictureBoxWTSymbol"
        Me.PictureBoxWTNegative.Name = "PictureBoxWTNegative"
        Me.PictureBoxWTNumber05.Name = "PictureBoxWTNumber05"
        Me.PictureBoxWTNumber04.Name = "PictureBoxWTNumber04"
        Me.PictureBoxWTNumber03.Name = "PictureBoxWTNumber03"
        Me.PictureBoxWTNumber02.Name = "PictureBoxWTNumber02"
        Me.PictureBoxWTNumber01.Name = "PictureBoxWTNumber01"
        Me.PictureBoxWTLegend.Name = "PictureBoxWTLegend"
        '
        'PanelCounterA
        '
        Me.PanelCounterA.Controls.Add(Me.PictureBoxASymbol)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber08)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber07)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber06)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber05)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber04)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber03)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber02)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxANumber01)
        Me.PanelCounterA.Controls.Add(Me.PictureBoxALegend)
        Me.PanelCounterA.Name = "PanelCounterA"
        Me.PictureBoxASymbol.Name = "PictureBoxASymbol"
        Me.PictureBoxANumber08.Name = "PictureBoxANumber08"
        Me.PictureBoxANumber07.Name = "PictureBoxANumber07"
        Me.PictureBoxANumber06.Name = "PictureBoxANumber06"
        Me.PictureBoxANumber05.Name = "PictureBoxANumber05"
        Me.PictureBoxANumber04.Name = "PictureBoxANumber04"
        Me.PictureBoxANumber03.Name = "PictureBoxANumber03"
        Me.PictureBoxANumber02.Name = "PictureBoxANumber02"
        Me.PictureBoxANumber01.Name = "PictureBoxANumber01"
        Me.PictureBoxALegend.Name = "PictureBoxALegend"
        '
        'PanelCounterB
        '
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBSymbol)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber08)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber07)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber06)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber05)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber04)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber03)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber02)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBNumber01)
        Me.PanelCounterB.Controls.Add(Me.PictureBoxBLegend)
        Me.PanelCounterB.Name = "PanelCounterB"
        Me.PictureBoxBSymbol.Name = "PictureBoxBSymbol"
        Me.PictureBoxBNumber08.Name = "PictureBoxBNumber08"
        Me.PictureBoxBNumber07.Name = "PictureBoxBNumber07"
        Me.PictureBoxBNumber06.Name = "PictureBoxBNumber06"
        Me.PictureBoxBNumber05.Name = "PictureBoxBNumber05"
        Me.PictureBoxBNumber04.Name = "PictureBoxBNumber04"
        Me.PictureBoxBNumber03.Name = "PictureBoxBNumber03"
        Me.PictureBoxBNumber02.Name = "PictureBoxBNumber02"
        Me.PictureBoxBNumber01.Name = "PictureBoxBNumber01"
        Me.PictureBoxBLegend.Name = "PictureBoxBLegend"
        '
        'PanelCounterC
        '
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCSymbol)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber08)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber07)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber06)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber05)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber04)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber03)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber02)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCNumber01)
        Me.PanelCounterC.Controls.Add(Me.PictureBoxCLegend)
        Me.PanelCounterC.Name = "PanelCounterC"
        Me.PictureBoxCSymbol.Name = "PictureBoxCSymbol"
        Me.PictureBoxCNumber08.Name = "PictureBoxCNumber08"
        Me.PictureBoxCNumber07.Name = "PictureBoxCNumber07"
        Me.PictureBoxCNumber06.Name = "PictureBoxCNumber06"
        Me.PictureBoxCNumber05.Name = "PictureBoxCNumber05"
        Me.PictureBoxCNumber04.Name = "PictureBoxCNumber04"
        Me.PictureBoxCNumber03.Name = "PictureBoxCNumber03"
        Me.PictureBoxCNumber02.Name = "PictureBoxCNumber02"
        Me.PictureBoxCNumber01.Name = "PictureBoxCNumber01"
        Me.PictureBoxCLegend.Name = "PictureBoxCLegend"
        '
        'PictureBoxSetup
        '
        Me.PictureBoxSetup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxSetup.Name = "PictureBoxSetup"
        '
        'ShowCounter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 40)
        Me.Controls.Add(Me.PanelWorktimer)
        Me.Controls.Add(Me.PanelCounterA)
        Me.Controls.Add(Me.PanelCounterB)
        Me.Controls.Add(Me.PanelCounterC)
        Me.Controls.Add(Me.PictureBoxSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShowCounter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MyWorkTimer 2013"
        Me.PanelWorktimer.ResumeLayout(False)
        Me.PanelCounterA.ResumeLayout(False)
        Me.PanelCounterB.ResumeLayout(False)
        Me.PanelCounterC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelWorktimer As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxWTSymbol As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTNegative As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTNumber05 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTNumber04 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTNumber03 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTNumber02 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTNumber01 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxWTLegend As System.Windows.Forms.PictureBox
    Friend WithEvents PanelCounterA As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxASymbol As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber08 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber07 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber06 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber05 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber04 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber03 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber02 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxANumber01 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxALegend As System.Windows.Forms.PictureBox
    Friend WithEvents PanelCounterB As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxBSymbol As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber08 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber07 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber06 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber05 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber04 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber03 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber02 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBNumber01 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBLegend As System.Windows.Forms.PictureBox
    Friend WithEvents PanelCounterC As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxCSymbol As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber08 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber07 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber06 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber05 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber04 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber03 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber02 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCNumber01 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCLegend As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxSetup As System.Windows.Forms.PictureBox

End Class
