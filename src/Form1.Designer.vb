Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button7A = New System.Windows.Forms.Button()
        Me.Button6A = New System.Windows.Forms.Button()
        Me.Button5A = New System.Windows.Forms.Button()
        Me.Button4A = New System.Windows.Forms.Button()
        Me.Button3A = New System.Windows.Forms.Button()
        Me.Button2A = New System.Windows.Forms.Button()
        Me.Button1A = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KeyPadProgramButtonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateMouseJigglerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitKeyPadManagerAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizeToSystemTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupRestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupSettingsFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreSettingsFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupSettingsFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreSettingsFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupButtonBehaviorFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreButtonBehaviorFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSystemTrayActionTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllowSynchronouslyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMouseJigglerTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupressSaveJobMessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiveProgrammingModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestButtonModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DJScratchingRadomEntryPointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DJScratchingMappedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USBDeviceModelDetectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        Me.SerialPort1.PortName = "COM15"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Button7A)
        Me.GroupBox1.Controls.Add(Me.Button6A)
        Me.GroupBox1.Controls.Add(Me.Button5A)
        Me.GroupBox1.Controls.Add(Me.Button4A)
        Me.GroupBox1.Controls.Add(Me.Button3A)
        Me.GroupBox1.Controls.Add(Me.Button2A)
        Me.GroupBox1.Controls.Add(Me.Button1A)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(429, 174)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Profile 1 - Toggle Switch Up"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(9, 44)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 16
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Knob Settings - Click here to change the physical knob behavior")
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(9, 44)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 15
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Knob Settings - Click here to change the physical knob behavior")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(417, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Click Buttons above and Toggle Switch to Program"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseMnemonic = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(289, 30)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(61, 84)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = APPCOMMAND_VOLUME_UP
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Currently you are on the down toggle - Profile 2. Click physical, or on-screen t" &
        "oggle switch to change to profile 1 or to program buttons")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(289, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(61, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Currently you are on the up toggle - Profile 1. Click physical, or on-screen togg" &
        "le switch to change to profile 2 or to program buttons")
        '
        'Button7A
        '
        Me.Button7A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button7A.FlatAppearance.BorderSize = 0
        Me.Button7A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7A.Location = New System.Drawing.Point(289, 119)
        Me.Button7A.Name = "Button7A"
        Me.Button7A.Size = New System.Drawing.Size(67, 29)
        Me.Button7A.TabIndex = 8
        Me.Button7A.TabStop = False
        Me.Button7A.Text = "Button 7"
        Me.ToolTip1.SetToolTip(Me.Button7A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button7A.UseMnemonic = False
        Me.Button7A.UseVisualStyleBackColor = False
        '
        'Button6A
        '
        Me.Button6A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button6A.FlatAppearance.BorderSize = 0
        Me.Button6A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6A.Location = New System.Drawing.Point(216, 119)
        Me.Button6A.Name = "Button6A"
        Me.Button6A.Size = New System.Drawing.Size(67, 29)
        Me.Button6A.TabIndex = 7
        Me.Button6A.TabStop = False
        Me.Button6A.Text = "Button 6"
        Me.ToolTip1.SetToolTip(Me.Button6A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button6A.UseMnemonic = False
        Me.Button6A.UseVisualStyleBackColor = False
        '
        'Button5A
        '
        Me.Button5A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5A.FlatAppearance.BorderSize = 0
        Me.Button5A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5A.Location = New System.Drawing.Point(143, 119)
        Me.Button5A.Name = "Button5A"
        Me.Button5A.Size = New System.Drawing.Size(67, 29)
        Me.Button5A.TabIndex = 6
        Me.Button5A.TabStop = False
        Me.Button5A.Text = "Button 5"
        Me.ToolTip1.SetToolTip(Me.Button5A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button5A.UseMnemonic = False
        Me.Button5A.UseVisualStyleBackColor = False
        '
        'Button4A
        '
        Me.Button4A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4A.FlatAppearance.BorderSize = 0
        Me.Button4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4A.Location = New System.Drawing.Point(70, 119)
        Me.Button4A.Name = "Button4A"
        Me.Button4A.Size = New System.Drawing.Size(67, 29)
        Me.Button4A.TabIndex = 5
        Me.Button4A.TabStop = False
        Me.Button4A.Text = "Button 4"
        Me.ToolTip1.SetToolTip(Me.Button4A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button4A.UseMnemonic = False
        Me.Button4A.UseVisualStyleBackColor = False
        '
        'Button3A
        '
        Me.Button3A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3A.FlatAppearance.BorderSize = 0
        Me.Button3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3A.Location = New System.Drawing.Point(216, 44)
        Me.Button3A.Name = "Button3A"
        Me.Button3A.Size = New System.Drawing.Size(67, 29)
        Me.Button3A.TabIndex = 2
        Me.Button3A.TabStop = False
        Me.Button3A.Text = "Button 3"
        Me.ToolTip1.SetToolTip(Me.Button3A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button3A.UseMnemonic = False
        Me.Button3A.UseVisualStyleBackColor = False
        '
        'Button2A
        '
        Me.Button2A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2A.FlatAppearance.BorderSize = 0
        Me.Button2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2A.Location = New System.Drawing.Point(143, 44)
        Me.Button2A.Name = "Button2A"
        Me.Button2A.Size = New System.Drawing.Size(67, 29)
        Me.Button2A.TabIndex = 1
        Me.Button2A.TabStop = False
        Me.Button2A.Text = "Button 2"
        Me.ToolTip1.SetToolTip(Me.Button2A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button2A.UseMnemonic = False
        Me.Button2A.UseVisualStyleBackColor = False
        '
        'Button1A
        '
        Me.Button1A.BackColor = System.Drawing.Color.Gainsboro
        Me.Button1A.FlatAppearance.BorderSize = 0
        Me.Button1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1A.Location = New System.Drawing.Point(70, 44)
        Me.Button1A.Name = "Button1A"
        Me.Button1A.Size = New System.Drawing.Size(67, 29)
        Me.Button1A.TabIndex = 0
        Me.Button1A.TabStop = False
        Me.Button1A.Text = "Button 1"
        Me.ToolTip1.SetToolTip(Me.Button1A, "Click here to program what this button does on the physical usb keypad. notice th" &
        "e position of the toggle switch and the current Mode must be set to Live USB.")
        Me.Button1A.UseMnemonic = False
        Me.Button1A.UseVisualStyleBackColor = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "KeyPad Macro Manager"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyPadProgramButtonsToolStripMenuItem, Me.ActivateMouseJigglerToolStripMenuItem, Me.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem, Me.ExitKeyPadManagerAppToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(357, 92)
        '
        'KeyPadProgramButtonsToolStripMenuItem
        '
        Me.KeyPadProgramButtonsToolStripMenuItem.Image = CType(resources.GetObject("KeyPadProgramButtonsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KeyPadProgramButtonsToolStripMenuItem.Name = "KeyPadProgramButtonsToolStripMenuItem"
        Me.KeyPadProgramButtonsToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.KeyPadProgramButtonsToolStripMenuItem.Text = "Key Pad Manager - Program Buttons"
        '
        'ActivateMouseJigglerToolStripMenuItem
        '
        Me.ActivateMouseJigglerToolStripMenuItem.Name = "ActivateMouseJigglerToolStripMenuItem"
        Me.ActivateMouseJigglerToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ActivateMouseJigglerToolStripMenuItem.Text = "Activate Mouse Jiggler - 20 Second Timer"
        '
        'ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem
        '
        Me.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Name = "ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem"
        Me.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Text = "Activate Mouse Jiggler - Random 10-30 Second Timer"
        '
        'ExitKeyPadManagerAppToolStripMenuItem
        '
        Me.ExitKeyPadManagerAppToolStripMenuItem.Image = CType(resources.GetObject("ExitKeyPadManagerAppToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitKeyPadManagerAppToolStripMenuItem.Name = "ExitKeyPadManagerAppToolStripMenuItem"
        Me.ExitKeyPadManagerAppToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ExitKeyPadManagerAppToolStripMenuItem.Text = "Exit Key Pad Manager App"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(446, 39)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Serial Text from USB Device"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Serial Data From KeyPad")
        Me.Label1.UseMnemonic = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ModeToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(446, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizeToSystemTrayToolStripMenuItem, Me.BackupRestoreToolStripMenuItem, Me.ShowSystemTrayActionTextToolStripMenuItem, Me.AllowSynchronouslyToolStripMenuItem, Me.EditMouseJigglerTimeToolStripMenuItem, Me.SupressSaveJobMessagesToolStripMenuItem, Me.ExitAppToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'MinimizeToSystemTrayToolStripMenuItem
        '
        Me.MinimizeToSystemTrayToolStripMenuItem.Name = "MinimizeToSystemTrayToolStripMenuItem"
        Me.MinimizeToSystemTrayToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.MinimizeToSystemTrayToolStripMenuItem.Text = "Minimize to system tray"
        Me.MinimizeToSystemTrayToolStripMenuItem.ToolTipText = "Minimize this app to the system tray by the clock in the bottom right of your scr" &
    "een. Click the icon to show again."
        '
        'BackupRestoreToolStripMenuItem
        '
        Me.BackupRestoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupSettingsFileToolStripMenuItem1, Me.RestoreSettingsFileToolStripMenuItem1, Me.ToolStripMenuItem1, Me.BackupSettingsFileToolStripMenuItem, Me.RestoreSettingsFileToolStripMenuItem, Me.ToolStripMenuItem2, Me.BackupButtonBehaviorFileToolStripMenuItem, Me.RestoreButtonBehaviorFileToolStripMenuItem})
        Me.BackupRestoreToolStripMenuItem.Name = "BackupRestoreToolStripMenuItem"
        Me.BackupRestoreToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.BackupRestoreToolStripMenuItem.Text = "Backup/Restore"
        '
        'BackupSettingsFileToolStripMenuItem1
        '
        Me.BackupSettingsFileToolStripMenuItem1.Name = "BackupSettingsFileToolStripMenuItem1"
        Me.BackupSettingsFileToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.BackupSettingsFileToolStripMenuItem1.Text = "Backup Actions File"
        '
        'RestoreSettingsFileToolStripMenuItem1
        '
        Me.RestoreSettingsFileToolStripMenuItem1.Name = "RestoreSettingsFileToolStripMenuItem1"
        Me.RestoreSettingsFileToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.RestoreSettingsFileToolStripMenuItem1.Text = "Restore Actions File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(219, 6)
        '
        'BackupSettingsFileToolStripMenuItem
        '
        Me.BackupSettingsFileToolStripMenuItem.Name = "BackupSettingsFileToolStripMenuItem"
        Me.BackupSettingsFileToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.BackupSettingsFileToolStripMenuItem.Text = "Backup Settings File"
        '
        'RestoreSettingsFileToolStripMenuItem
        '
        Me.RestoreSettingsFileToolStripMenuItem.Name = "RestoreSettingsFileToolStripMenuItem"
        Me.RestoreSettingsFileToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RestoreSettingsFileToolStripMenuItem.Text = "Restore Settings File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(219, 6)
        '
        'BackupButtonBehaviorFileToolStripMenuItem
        '
        Me.BackupButtonBehaviorFileToolStripMenuItem.Name = "BackupButtonBehaviorFileToolStripMenuItem"
        Me.BackupButtonBehaviorFileToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.BackupButtonBehaviorFileToolStripMenuItem.Text = "Backup Button Behavior File"
        '
        'RestoreButtonBehaviorFileToolStripMenuItem
        '
        Me.RestoreButtonBehaviorFileToolStripMenuItem.Name = "RestoreButtonBehaviorFileToolStripMenuItem"
        Me.RestoreButtonBehaviorFileToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RestoreButtonBehaviorFileToolStripMenuItem.Text = "Restore Button Behavior File"
        '
        'ShowSystemTrayActionTextToolStripMenuItem
        '
        Me.ShowSystemTrayActionTextToolStripMenuItem.Name = "ShowSystemTrayActionTextToolStripMenuItem"
        Me.ShowSystemTrayActionTextToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ShowSystemTrayActionTextToolStripMenuItem.Text = "Show System Tray Action Text"
        Me.ShowSystemTrayActionTextToolStripMenuItem.ToolTipText = "This will allow/disallow sytem tray popup balloon text"
        '
        'AllowSynchronouslyToolStripMenuItem
        '
        Me.AllowSynchronouslyToolStripMenuItem.Name = "AllowSynchronouslyToolStripMenuItem"
        Me.AllowSynchronouslyToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.AllowSynchronouslyToolStripMenuItem.Text = "Allow Synchronous Sound - MP3 && Wav"
        Me.AllowSynchronouslyToolStripMenuItem.ToolTipText = resources.GetString("AllowSynchronouslyToolStripMenuItem.ToolTipText")
        '
        'EditMouseJigglerTimeToolStripMenuItem
        '
        Me.EditMouseJigglerTimeToolStripMenuItem.Name = "EditMouseJigglerTimeToolStripMenuItem"
        Me.EditMouseJigglerTimeToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.EditMouseJigglerTimeToolStripMenuItem.Text = "Edit Mouse Jiggler Timer"
        Me.EditMouseJigglerTimeToolStripMenuItem.ToolTipText = "Here you can change the number of seconds that your mouse jiggler timer runs at."
        '
        'SupressSaveJobMessagesToolStripMenuItem
        '
        Me.SupressSaveJobMessagesToolStripMenuItem.Name = "SupressSaveJobMessagesToolStripMenuItem"
        Me.SupressSaveJobMessagesToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.SupressSaveJobMessagesToolStripMenuItem.Text = "Suppress Save Job Messages"
        '
        'ExitAppToolStripMenuItem
        '
        Me.ExitAppToolStripMenuItem.Name = "ExitAppToolStripMenuItem"
        Me.ExitAppToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ExitAppToolStripMenuItem.Text = "Exit App"
        Me.ExitAppToolStripMenuItem.ToolTipText = "Click here to close this app and unload from the system tray"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LiveProgrammingModeToolStripMenuItem, Me.TestButtonModeToolStripMenuItem, Me.ToolStripMenuItem3, Me.DJScratchingRadomEntryPointsToolStripMenuItem, Me.DJScratchingMappedToolStripMenuItem})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ModeToolStripMenuItem.Text = "Mode"
        '
        'LiveProgrammingModeToolStripMenuItem
        '
        Me.LiveProgrammingModeToolStripMenuItem.Checked = True
        Me.LiveProgrammingModeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LiveProgrammingModeToolStripMenuItem.Name = "LiveProgrammingModeToolStripMenuItem"
        Me.LiveProgrammingModeToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.LiveProgrammingModeToolStripMenuItem.Text = "Live USB/Programming Button Mode"
        Me.LiveProgrammingModeToolStripMenuItem.ToolTipText = "This default mode allows you to click the buttons below to program"
        '
        'TestButtonModeToolStripMenuItem
        '
        Me.TestButtonModeToolStripMenuItem.Name = "TestButtonModeToolStripMenuItem"
        Me.TestButtonModeToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.TestButtonModeToolStripMenuItem.Text = "Live USB/Test On-Screen Button Mode"
        Me.TestButtonModeToolStripMenuItem.ToolTipText = "This mode allows you to click the buttons below to test run button jobs just like " &
    "the physical USB KeyPad buttons do"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(350, 6)
        '
        'DJScratchingRadomEntryPointsToolStripMenuItem
        '
        Me.DJScratchingRadomEntryPointsToolStripMenuItem.Name = "DJScratchingRadomEntryPointsToolStripMenuItem"
        Me.DJScratchingRadomEntryPointsToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.DJScratchingRadomEntryPointsToolStripMenuItem.Text = "DJ Scratching - Radom Entry Points"
        Me.DJScratchingRadomEntryPointsToolStripMenuItem.ToolTipText = "The app will start both the forward and reverse file in random starting points"
        '
        'DJScratchingMappedToolStripMenuItem
        '
        Me.DJScratchingMappedToolStripMenuItem.Name = "DJScratchingMappedToolStripMenuItem"
        Me.DJScratchingMappedToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.DJScratchingMappedToolStripMenuItem.Text = "DJ Scratching -  Mapped to Sound/Knob Entry Points"
        Me.DJScratchingMappedToolStripMenuItem.ToolTipText = "The app will start both the forward and reverse file in mapped positions relative" &
    " to the knobs position"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineSupportToolStripMenuItem, Me.AboutToolStripMenuItem, Me.USBDeviceModelDetectedToolStripMenuItem, Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.HelpToolStripMenuItem.Text = "About"
        '
        'OnlineSupportToolStripMenuItem
        '
        Me.OnlineSupportToolStripMenuItem.Name = "OnlineSupportToolStripMenuItem"
        Me.OnlineSupportToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.OnlineSupportToolStripMenuItem.Text = "Contact Us"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.AboutToolStripMenuItem.Text = "Settings Info"
        Me.AboutToolStripMenuItem.ToolTipText = "Click here to see where your settings files are located"
        '
        'USBDeviceModelDetectedToolStripMenuItem
        '
        Me.USBDeviceModelDetectedToolStripMenuItem.Name = "USBDeviceModelDetectedToolStripMenuItem"
        Me.USBDeviceModelDetectedToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.USBDeviceModelDetectedToolStripMenuItem.Text = "Info: USB Device Model Detected: None"
        Me.USBDeviceModelDetectedToolStripMenuItem.ToolTipText = "Your USB hardware info if connected"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(282, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        Me.AboutToolStripMenuItem1.ToolTipText = "Some info about your USB keypad and this application"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(208, 314)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 12
        Me.TextBox1.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 20000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(446, 272)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KeyPad Macro Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
