<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class SplashScreen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.SplashTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIconContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemResetDisplayPos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditStartTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWTDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerWT = New System.Windows.Forms.Timer(Me.components)
        Me.TimerA = New System.Windows.Forms.Timer(Me.components)
        Me.TimerB = New System.Windows.Forms.Timer(Me.components)
        Me.TimerC = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.WebUpdater = New WebUpdate.WebUpdater()
        Me.NotifyIconContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplashTimer
        '
        Me.SplashTimer.Interval = 4000
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenuStrip = Me.NotifyIconContextMenuStrip
        resources.ApplyResources(Me.NotifyIcon, "NotifyIcon")
        '
        'NotifyIconContextMenuStrip
        '
        Me.NotifyIconContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlwaysOnTopToolStripMenuItem, Me.ToolStripMenuItemResetDisplayPos, Me.ToolStripSeparator2, Me.ToolStripMenuItemConfig, Me.ToolStripSeparator1, Me.EditStartTimeToolStripMenuItem, Me.ToolStripMenuItemWTDetails, Me.ShowReportToolStripMenuItem, Me.ToolStripSeparator3, Me.CheckForUpdatesToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripMenuItemExit})
        Me.NotifyIconContextMenuStrip.Name = "NotifyIconContextMenuStrip"
        resources.ApplyResources(Me.NotifyIconContextMenuStrip, "NotifyIconContextMenuStrip")
        '
        'AlwaysOnTopToolStripMenuItem
        '
        Me.AlwaysOnTopToolStripMenuItem.CheckOnClick = True
        Me.AlwaysOnTopToolStripMenuItem.Name = "AlwaysOnTopToolStripMenuItem"
        resources.ApplyResources(Me.AlwaysOnTopToolStripMenuItem, "AlwaysOnTopToolStripMenuItem")
        '
        'ToolStripMenuItemResetDisplayPos
        '
        Me.ToolStripMenuItemResetDisplayPos.Name = "ToolStripMenuItemResetDisplayPos"
        resources.ApplyResources(Me.ToolStripMenuItemResetDisplayPos, "ToolStripMenuItemResetDisplayPos")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripMenuItemConfig
        '
        Me.ToolStripMenuItemConfig.Name = "ToolStripMenuItemConfig"
        resources.ApplyResources(Me.ToolStripMenuItemConfig, "ToolStripMenuItemConfig")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'EditStartTimeToolStripMenuItem
        '
        Me.EditStartTimeToolStripMenuItem.Name = "EditStartTimeToolStripMenuItem"
        resources.ApplyResources(Me.EditStartTimeToolStripMenuItem, "EditStartTimeToolStripMenuItem")
        '
        'ToolStripMenuItemWTDetails
        '
        Me.ToolStripMenuItemWTDetails.Name = "ToolStripMenuItemWTDetails"
        resources.ApplyResources(Me.ToolStripMenuItemWTDetails, "ToolStripMenuItemWTDetails")
        '
        'ShowReportToolStripMenuItem
        '
        Me.ShowReportToolStripMenuItem.Name = "ShowReportToolStripMenuItem"
        resources.ApplyResources(Me.ShowReportToolStripMenuItem, "ShowReportToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        resources.ApplyResources(Me.CheckForUpdatesToolStripMenuItem, "CheckForUpdatesToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'ToolStripMenuItemExit
        '
        Me.ToolStripMenuItemExit.Name = "ToolStripMenuItemExit"
        resources.ApplyResources(Me.ToolStripMenuItemExit, "ToolStripMenuItemExit")
        '
        'TimerWT
        '
        Me.TimerWT.Interval = 30000
        '
        'TimerA
        '
        Me.TimerA.Interval = 30000
        '
        'TimerB
        '
        Me.TimerB.Interval = 30000
        '
        'TimerC
        '
        Me.TimerC.Interval = 30000
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Enabled = True
        Me.TimerRefresh.Interval = 10000
        '
        'WebUpdater
        '
        Me.WebUpdater.AutoStart = False
        Me.WebUpdater.Homepage = "http://www.worktimer-vendor.example/german/MyWorkTimer/myWorkTimerVersion.html"
        Me.WebUpdater.Interval = WebUpdate.WebUpdater.UpdateInterval.Month
        Me.WebUpdater.Messages = CType(resources.GetObject("WebUpdater.Messages"), WebUpdate.UpdateMessages)
        Me.WebUpdater.ParentForm = Me
        Me.WebUpdater.ShowReleaseComment = True
        '
        'SplashScreen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.StartLogoTrans
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.White
        Me.NotifyIconContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplashTimer As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIconContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlwaysOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemResetDisplayPos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerA As System.Windows.Forms.Timer
    Friend WithEvents TimerB As System.Windows.Forms.Timer
    Friend WithEvents TimerC As System.Windows.Forms.Timer
    Friend WithEvents TimerWT As System.Windows.Forms.Timer
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItemWTDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditStartTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebUpdater As WebUpdate.WebUpdater
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
