<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AVRAG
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AVRAG))
        Me.AudioTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Notify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Context = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AVRAUDIOGUARDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Donate_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.About_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserGuide_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.website_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToStartup_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFromStartup_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.output_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mode_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.modeSingle = New System.Windows.Forms.ToolStripMenuItem()
        Me.modeLooping = New System.Windows.Forms.ToolStripMenuItem()
        Me.Icons_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModernIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassicIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.TroubleshootingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReInit_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartService_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunAsAdmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunAsUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Pause_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Resume_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stop_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Exit_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Context.SuspendLayout()
        Me.SuspendLayout()
        '
        'AudioTimer
        '
        Me.AudioTimer.Interval = 500
        '
        'Notify
        '
        Me.Notify.ContextMenuStrip = Me.Context
        Me.Notify.Text = "AVR Audio Guard"
        Me.Notify.Visible = True
        '
        'Context
        '
        Me.Context.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Context.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AVRAUDIOGUARDToolStripMenuItem, Me.ToolStripMenuItem2, Me.Donate_menu, Me.ToolStripSeparator1, Me.InformationToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.TroubleshootingToolStripMenuItem, Me.ToolStripMenuItem1, Me.Pause_menu, Me.Resume_menu, Me.Stop_menu, Me.Exit_menu})
        Me.Context.Name = "Context"
        Me.Context.Size = New System.Drawing.Size(236, 364)
        '
        'AVRAUDIOGUARDToolStripMenuItem
        '
        Me.AVRAUDIOGUARDToolStripMenuItem.BackColor = System.Drawing.Color.Black
        Me.AVRAUDIOGUARDToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVRAUDIOGUARDToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.AVRAUDIOGUARDToolStripMenuItem.Image = My.Resources.Resources.modern_logo
        Me.AVRAUDIOGUARDToolStripMenuItem.Name = "AVRAUDIOGUARDToolStripMenuItem"
        Me.AVRAUDIOGUARDToolStripMenuItem.Size = New System.Drawing.Size(235, 38)
        Me.AVRAUDIOGUARDToolStripMenuItem.Text = "AVR AUDIO GUARD"
        Me.AVRAUDIOGUARDToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(232, 6)
        '
        'Donate_menu
        '
        Me.Donate_menu.Image = CType(resources.GetObject("Donate_menu.Image"), System.Drawing.Image)
        Me.Donate_menu.Name = "Donate_menu"
        Me.Donate_menu.Size = New System.Drawing.Size(235, 38)
        Me.Donate_menu.Text = "Make a Donation"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(232, 6)
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.InformationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.About_menu, Me.UserGuide_menu, Me.website_menu})
        Me.InformationToolStripMenuItem.Image = My.Resources.Resources.Info
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        Me.InformationToolStripMenuItem.Size = New System.Drawing.Size(235, 38)
        Me.InformationToolStripMenuItem.Text = "Information"
        '
        'About_menu
        '
        Me.About_menu.Image = My.Resources.Resources.about
        Me.About_menu.Name = "About_menu"
        Me.About_menu.Size = New System.Drawing.Size(255, 38)
        Me.About_menu.Text = "About AVR Audio Guard"
        '
        'UserGuide_menu
        '
        Me.UserGuide_menu.Image = My.Resources.Resources.guide
        Me.UserGuide_menu.Name = "UserGuide_menu"
        Me.UserGuide_menu.Size = New System.Drawing.Size(255, 38)
        Me.UserGuide_menu.Text = "User Guide"
        '
        'website_menu
        '
        Me.website_menu.Image = My.Resources.Resources.internet
        Me.website_menu.Name = "website_menu"
        Me.website_menu.Size = New System.Drawing.Size(255, 38)
        Me.website_menu.Text = "Bradatro's Apps Website"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToStartup_menu, Me.RemoveFromStartup_menu, Me.output_menu, Me.mode_menu, Me.Icons_menu})
        Me.ConfigurationToolStripMenuItem.Image = My.Resources.Resources.config
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(235, 38)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'AddToStartup_menu
        '
        Me.AddToStartup_menu.Image = My.Resources.Resources.RegAdd
        Me.AddToStartup_menu.Name = "AddToStartup_menu"
        Me.AddToStartup_menu.Size = New System.Drawing.Size(226, 24)
        Me.AddToStartup_menu.Text = "Add to Startup"
        '
        'RemoveFromStartup_menu
        '
        Me.RemoveFromStartup_menu.Image = My.Resources.Resources.RegRemove
        Me.RemoveFromStartup_menu.Name = "RemoveFromStartup_menu"
        Me.RemoveFromStartup_menu.Size = New System.Drawing.Size(226, 24)
        Me.RemoveFromStartup_menu.Text = "Remove from Startup"
        '
        'output_menu
        '
        Me.output_menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefDevice})
        Me.output_menu.Image = CType(resources.GetObject("output_menu.Image"), System.Drawing.Image)
        Me.output_menu.Name = "output_menu"
        Me.output_menu.Size = New System.Drawing.Size(226, 24)
        Me.output_menu.Text = "Choose Output Device"
        '
        'DefDevice
        '
        Me.DefDevice.Name = "DefDevice"
        Me.DefDevice.Size = New System.Drawing.Size(226, 24)
        Me.DefDevice.Text = "Default Output Device"
        '
        'mode_menu
        '
        Me.mode_menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.modeSingle, Me.modeLooping})
        Me.mode_menu.Image = My.Resources.Resources.stream
        Me.mode_menu.Name = "mode_menu"
        Me.mode_menu.Size = New System.Drawing.Size(226, 24)
        Me.mode_menu.Text = "Stream Mode"
        '
        'modeSingle
        '
        Me.modeSingle.Image = My.Resources.Resources.SingleMode
        Me.modeSingle.Name = "modeSingle"
        Me.modeSingle.Size = New System.Drawing.Size(180, 24)
        Me.modeSingle.Text = "Single [default]"
        '
        'modeLooping
        '
        Me.modeLooping.Image = My.Resources.Resources.LoopingMode
        Me.modeLooping.Name = "modeLooping"
        Me.modeLooping.Size = New System.Drawing.Size(180, 24)
        Me.modeLooping.Text = "Looping"
        '
        'Icons_menu
        '
        Me.Icons_menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModernIcons, Me.ClassicIcons})
        Me.Icons_menu.Image = My.Resources.Resources.GreenModern
        Me.Icons_menu.Name = "Icons_menu"
        Me.Icons_menu.Size = New System.Drawing.Size(226, 24)
        Me.Icons_menu.Text = "Icons"
        '
        'ModernIcons
        '
        Me.ModernIcons.Image = My.Resources.Resources.GreenModern
        Me.ModernIcons.Name = "ModernIcons"
        Me.ModernIcons.Size = New System.Drawing.Size(130, 24)
        Me.ModernIcons.Text = "Modern"
        '
        'ClassicIcons
        '
        Me.ClassicIcons.Image = My.Resources.Resources.GreenClassic
        Me.ClassicIcons.Name = "ClassicIcons"
        Me.ClassicIcons.Size = New System.Drawing.Size(130, 24)
        Me.ClassicIcons.Text = "Classic"
        '
        'TroubleshootingToolStripMenuItem
        '
        Me.TroubleshootingToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.TroubleshootingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReInit_menu, Me.RestartService_menu, Me.RunAsAdmin, Me.RunAsUser})
        Me.TroubleshootingToolStripMenuItem.Image = My.Resources.Resources.troubleshooting
        Me.TroubleshootingToolStripMenuItem.Name = "TroubleshootingToolStripMenuItem"
        Me.TroubleshootingToolStripMenuItem.Size = New System.Drawing.Size(235, 38)
        Me.TroubleshootingToolStripMenuItem.Text = "Troubleshooting"
        '
        'ReInit_menu
        '
        Me.ReInit_menu.Image = My.Resources.Resources.reinit
        Me.ReInit_menu.Name = "ReInit_menu"
        Me.ReInit_menu.ShortcutKeyDisplayString = ""
        Me.ReInit_menu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ReInit_menu.Size = New System.Drawing.Size(297, 24)
        Me.ReInit_menu.Text = "Reinitialize Device"
        '
        'RestartService_menu
        '
        Me.RestartService_menu.Image = My.Resources.Resources.Services
        Me.RestartService_menu.Name = "RestartService_menu"
        Me.RestartService_menu.Size = New System.Drawing.Size(297, 24)
        Me.RestartService_menu.Text = "Restart Windows Audio Service"
        '
        'RunAsAdmin
        '
        Me.RunAsAdmin.Image = My.Resources.Resources.admin
        Me.RunAsAdmin.Name = "RunAsAdmin"
        Me.RunAsAdmin.Size = New System.Drawing.Size(297, 24)
        Me.RunAsAdmin.Text = "Run with Administrator Privileges"
        '
        'RunAsUser
        '
        Me.RunAsUser.Image = My.Resources.Resources.user
        Me.RunAsUser.Name = "RunAsUser"
        Me.RunAsUser.Size = New System.Drawing.Size(297, 24)
        Me.RunAsUser.Text = "Run with Current User Privileges"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(232, 6)
        '
        'Pause_menu
        '
        Me.Pause_menu.Image = My.Resources.Resources.PauseButton
        Me.Pause_menu.Name = "Pause_menu"
        Me.Pause_menu.Size = New System.Drawing.Size(235, 38)
        Me.Pause_menu.Text = "Pause"
        '
        'Resume_menu
        '
        Me.Resume_menu.Image = My.Resources.Resources.Playbutton
        Me.Resume_menu.Name = "Resume_menu"
        Me.Resume_menu.Size = New System.Drawing.Size(235, 38)
        Me.Resume_menu.Text = "Resume"
        '
        'Stop_menu
        '
        Me.Stop_menu.Image = My.Resources.Resources.StopButton
        Me.Stop_menu.Name = "Stop_menu"
        Me.Stop_menu.Size = New System.Drawing.Size(235, 38)
        Me.Stop_menu.Text = "Stop"
        '
        'Exit_menu
        '
        Me.Exit_menu.Image = My.Resources.Resources.ExitButton
        Me.Exit_menu.Name = "Exit_menu"
        Me.Exit_menu.Size = New System.Drawing.Size(235, 38)
        Me.Exit_menu.Text = "Exit"
        '
        'AVRAG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 67)
        Me.Enabled = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "AVRAG"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AVR Audio Guard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.Context.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AudioTimer As System.Windows.Forms.Timer
    Friend WithEvents Notify As System.Windows.Forms.NotifyIcon
    Friend WithEvents Context As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Exit_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pause_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Resume_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Stop_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Donate_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToStartup_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromStartup_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TroubleshootingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents About_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserGuide_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents website_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReInit_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents output_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mode_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents modeSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents modeLooping As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestartService_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunAsAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunAsUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Icons_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassicIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModernIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AVRAUDIOGUARDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
End Class
