<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbDAChannel = New System.Windows.Forms.CheckBox()
        Me.cbChannelEnable5 = New System.Windows.Forms.CheckBox()
        Me.cbChannelEnable4 = New System.Windows.Forms.CheckBox()
        Me.cbChannelEnable3 = New System.Windows.Forms.CheckBox()
        Me.cbChannelEnable2 = New System.Windows.Forms.CheckBox()
        Me.cbChannelEnable1 = New System.Windows.Forms.CheckBox()
        Me.bClearZero = New System.Windows.Forms.Button()
        Me.pTestSamplingRate = New System.Windows.Forms.Panel()
        Me.hsDAChannel = New System.Windows.Forms.HScrollBar()
        Me.tbDAChannel = New System.Windows.Forms.TextBox()
        Me.buttonZero = New System.Windows.Forms.Button()
        Me.cbLiveUpdate = New System.Windows.Forms.CheckBox()
        Me.buttonStartStop = New System.Windows.Forms.Button()
        Me.tbChannelData5 = New System.Windows.Forms.TextBox()
        Me.pbChannel5 = New System.Windows.Forms.ProgressBar()
        Me.tbChannelData4 = New System.Windows.Forms.TextBox()
        Me.pbChannel4 = New System.Windows.Forms.ProgressBar()
        Me.tbChannelData3 = New System.Windows.Forms.TextBox()
        Me.pbChannel3 = New System.Windows.Forms.ProgressBar()
        Me.tbChannelData2 = New System.Windows.Forms.TextBox()
        Me.pbChannel2 = New System.Windows.Forms.ProgressBar()
        Me.tbChannelData1 = New System.Windows.Forms.TextBox()
        Me.pbChannel1 = New System.Windows.Forms.ProgressBar()
        Me.tbDeviceId = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoLogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditDeviceDefaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetXPV6Type = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowADSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDeviceInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowTxData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HardwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.frmLoggingDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoteControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeartrateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactoryDiagnosticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XPV6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialNumberDatabaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDeviceCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XPVTESTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessIndicator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbTxData = New System.Windows.Forms.TextBox()
        Me.tbADSettings = New System.Windows.Forms.TextBox()
        Me.tbSystemInformation = New System.Windows.Forms.TextBox()
        Me.lSystemInformation = New System.Windows.Forms.Label()
        Me.lADSettings = New System.Windows.Forms.Label()
        Me.lTxData = New System.Windows.Forms.Label()
        Me.USB_Read_Delay = New System.Windows.Forms.Timer(Me.components)
        Me.USBConnectionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.USB_Read_Period = New System.Windows.Forms.Timer(Me.components)
        Me.lSamplesMeasured = New System.Windows.Forms.Label()
        Me.lSamplesCollected = New System.Windows.Forms.Label()
        Me.tbSamplesCollected = New System.Windows.Forms.TextBox()
        Me.tbSampleMeasurement = New System.Windows.Forms.TextBox()
        Me.lTestSamplingRate = New System.Windows.Forms.Label()
        Me.lHeartRate_Tacho = New System.Windows.Forms.Label()
        Me.lHeartRateStatus = New System.Windows.Forms.Label()
        Me.tbHeartRateStatus = New System.Windows.Forms.TextBox()
        Me.LHeartRate = New System.Windows.Forms.Label()
        Me.tbHeartRate = New System.Windows.Forms.TextBox()
        Me.lTacho = New System.Windows.Forms.Label()
        Me.tbTachoCount = New System.Windows.Forms.TextBox()
        Me.lBadChecksumCount = New System.Windows.Forms.Label()
        Me.tbBadChecksumCount = New System.Windows.Forms.TextBox()
        Me.lBadPackets = New System.Windows.Forms.Label()
        Me.tbBadPacketCount = New System.Windows.Forms.TextBox()
        Me.lAccess = New System.Windows.Forms.Label()
        Me.lRunStop = New System.Windows.Forms.Label()
        Me.lPackets = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbDAChannel)
        Me.GroupBox1.Controls.Add(Me.cbChannelEnable5)
        Me.GroupBox1.Controls.Add(Me.cbChannelEnable4)
        Me.GroupBox1.Controls.Add(Me.cbChannelEnable3)
        Me.GroupBox1.Controls.Add(Me.cbChannelEnable2)
        Me.GroupBox1.Controls.Add(Me.cbChannelEnable1)
        Me.GroupBox1.Controls.Add(Me.bClearZero)
        Me.GroupBox1.Controls.Add(Me.pTestSamplingRate)
        Me.GroupBox1.Controls.Add(Me.hsDAChannel)
        Me.GroupBox1.Controls.Add(Me.tbDAChannel)
        Me.GroupBox1.Controls.Add(Me.buttonZero)
        Me.GroupBox1.Controls.Add(Me.cbLiveUpdate)
        Me.GroupBox1.Controls.Add(Me.buttonStartStop)
        Me.GroupBox1.Controls.Add(Me.tbChannelData5)
        Me.GroupBox1.Controls.Add(Me.pbChannel5)
        Me.GroupBox1.Controls.Add(Me.tbChannelData4)
        Me.GroupBox1.Controls.Add(Me.pbChannel4)
        Me.GroupBox1.Controls.Add(Me.tbChannelData3)
        Me.GroupBox1.Controls.Add(Me.pbChannel3)
        Me.GroupBox1.Controls.Add(Me.tbChannelData2)
        Me.GroupBox1.Controls.Add(Me.pbChannel2)
        Me.GroupBox1.Controls.Add(Me.tbChannelData1)
        Me.GroupBox1.Controls.Add(Me.pbChannel1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(453, 228)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cbDAChannel
        '
        Me.cbDAChannel.AutoSize = True
        Me.cbDAChannel.BackColor = System.Drawing.SystemColors.Control
        Me.cbDAChannel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbDAChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDAChannel.ForeColor = System.Drawing.Color.Peru
        Me.cbDAChannel.Location = New System.Drawing.Point(18, 162)
        Me.cbDAChannel.Name = "cbDAChannel"
        Me.cbDAChannel.Size = New System.Drawing.Size(67, 17)
        Me.cbDAChannel.TabIndex = 28
        Me.cbDAChannel.Text = "CH D/A"
        Me.cbDAChannel.UseVisualStyleBackColor = False
        '
        'cbChannelEnable5
        '
        Me.cbChannelEnable5.AutoSize = True
        Me.cbChannelEnable5.BackColor = System.Drawing.SystemColors.Control
        Me.cbChannelEnable5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbChannelEnable5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChannelEnable5.ForeColor = System.Drawing.Color.Peru
        Me.cbChannelEnable5.Location = New System.Drawing.Point(18, 136)
        Me.cbChannelEnable5.Name = "cbChannelEnable5"
        Me.cbChannelEnable5.Size = New System.Drawing.Size(67, 17)
        Me.cbChannelEnable5.TabIndex = 27
        Me.cbChannelEnable5.Text = "CH #5  "
        Me.cbChannelEnable5.UseVisualStyleBackColor = False
        '
        'cbChannelEnable4
        '
        Me.cbChannelEnable4.AutoSize = True
        Me.cbChannelEnable4.BackColor = System.Drawing.SystemColors.Control
        Me.cbChannelEnable4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbChannelEnable4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChannelEnable4.ForeColor = System.Drawing.Color.Peru
        Me.cbChannelEnable4.Location = New System.Drawing.Point(18, 110)
        Me.cbChannelEnable4.Name = "cbChannelEnable4"
        Me.cbChannelEnable4.Size = New System.Drawing.Size(67, 17)
        Me.cbChannelEnable4.TabIndex = 26
        Me.cbChannelEnable4.Text = "CH #4  "
        Me.cbChannelEnable4.UseVisualStyleBackColor = False
        '
        'cbChannelEnable3
        '
        Me.cbChannelEnable3.AutoSize = True
        Me.cbChannelEnable3.BackColor = System.Drawing.SystemColors.Control
        Me.cbChannelEnable3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbChannelEnable3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChannelEnable3.ForeColor = System.Drawing.Color.Peru
        Me.cbChannelEnable3.Location = New System.Drawing.Point(18, 83)
        Me.cbChannelEnable3.Name = "cbChannelEnable3"
        Me.cbChannelEnable3.Size = New System.Drawing.Size(67, 17)
        Me.cbChannelEnable3.TabIndex = 25
        Me.cbChannelEnable3.Text = "CH #3  "
        Me.cbChannelEnable3.UseVisualStyleBackColor = False
        '
        'cbChannelEnable2
        '
        Me.cbChannelEnable2.AutoSize = True
        Me.cbChannelEnable2.BackColor = System.Drawing.SystemColors.Control
        Me.cbChannelEnable2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbChannelEnable2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChannelEnable2.ForeColor = System.Drawing.Color.Peru
        Me.cbChannelEnable2.Location = New System.Drawing.Point(18, 55)
        Me.cbChannelEnable2.Name = "cbChannelEnable2"
        Me.cbChannelEnable2.Size = New System.Drawing.Size(67, 17)
        Me.cbChannelEnable2.TabIndex = 24
        Me.cbChannelEnable2.Text = "CH #2  "
        Me.cbChannelEnable2.UseVisualStyleBackColor = False
        '
        'cbChannelEnable1
        '
        Me.cbChannelEnable1.AutoSize = True
        Me.cbChannelEnable1.BackColor = System.Drawing.SystemColors.Control
        Me.cbChannelEnable1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbChannelEnable1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChannelEnable1.ForeColor = System.Drawing.Color.Peru
        Me.cbChannelEnable1.Location = New System.Drawing.Point(18, 28)
        Me.cbChannelEnable1.Name = "cbChannelEnable1"
        Me.cbChannelEnable1.Size = New System.Drawing.Size(67, 17)
        Me.cbChannelEnable1.TabIndex = 23
        Me.cbChannelEnable1.Text = "CH #1  "
        Me.cbChannelEnable1.UseVisualStyleBackColor = False
        '
        'bClearZero
        '
        Me.bClearZero.Enabled = False
        Me.bClearZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bClearZero.Location = New System.Drawing.Point(270, 190)
        Me.bClearZero.Name = "bClearZero"
        Me.bClearZero.Size = New System.Drawing.Size(74, 23)
        Me.bClearZero.TabIndex = 22
        Me.bClearZero.Text = "Clear Zero"
        Me.bClearZero.UseVisualStyleBackColor = True
        '
        'pTestSamplingRate
        '
        Me.pTestSamplingRate.Location = New System.Drawing.Point(0, 235)
        Me.pTestSamplingRate.Name = "pTestSamplingRate"
        Me.pTestSamplingRate.Size = New System.Drawing.Size(453, 55)
        Me.pTestSamplingRate.TabIndex = 21
        Me.pTestSamplingRate.Tag = "TestSamplingRate"
        '
        'hsDAChannel
        '
        Me.hsDAChannel.Enabled = False
        Me.hsDAChannel.LargeChange = 1
        Me.hsDAChannel.Location = New System.Drawing.Point(96, 163)
        Me.hsDAChannel.Name = "hsDAChannel"
        Me.hsDAChannel.Size = New System.Drawing.Size(248, 17)
        Me.hsDAChannel.TabIndex = 20
        '
        'tbDAChannel
        '
        Me.tbDAChannel.Enabled = False
        Me.tbDAChannel.Location = New System.Drawing.Point(358, 160)
        Me.tbDAChannel.Name = "tbDAChannel"
        Me.tbDAChannel.Size = New System.Drawing.Size(72, 20)
        Me.tbDAChannel.TabIndex = 19
        Me.tbDAChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDAChannel.WordWrap = False
        '
        'buttonZero
        '
        Me.buttonZero.Enabled = False
        Me.buttonZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonZero.Location = New System.Drawing.Point(358, 190)
        Me.buttonZero.Name = "buttonZero"
        Me.buttonZero.Size = New System.Drawing.Size(74, 23)
        Me.buttonZero.TabIndex = 17
        Me.buttonZero.Text = "Zero"
        Me.buttonZero.UseVisualStyleBackColor = True
        '
        'cbLiveUpdate
        '
        Me.cbLiveUpdate.AutoSize = True
        Me.cbLiveUpdate.Checked = True
        Me.cbLiveUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLiveUpdate.Enabled = False
        Me.cbLiveUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbLiveUpdate.Location = New System.Drawing.Point(129, 194)
        Me.cbLiveUpdate.Name = "cbLiveUpdate"
        Me.cbLiveUpdate.Size = New System.Drawing.Size(81, 17)
        Me.cbLiveUpdate.TabIndex = 16
        Me.cbLiveUpdate.Text = "Live Update"
        Me.cbLiveUpdate.UseVisualStyleBackColor = True
        '
        'buttonStartStop
        '
        Me.buttonStartStop.Enabled = False
        Me.buttonStartStop.Location = New System.Drawing.Point(18, 190)
        Me.buttonStartStop.Name = "buttonStartStop"
        Me.buttonStartStop.Size = New System.Drawing.Size(105, 23)
        Me.buttonStartStop.TabIndex = 15
        Me.buttonStartStop.Text = "Start Data Stream"
        Me.buttonStartStop.UseVisualStyleBackColor = True
        '
        'tbChannelData5
        '
        Me.tbChannelData5.Enabled = False
        Me.tbChannelData5.Location = New System.Drawing.Point(358, 134)
        Me.tbChannelData5.MaxLength = 100
        Me.tbChannelData5.Name = "tbChannelData5"
        Me.tbChannelData5.Size = New System.Drawing.Size(72, 20)
        Me.tbChannelData5.TabIndex = 14
        Me.tbChannelData5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbChannelData5.WordWrap = False
        '
        'pbChannel5
        '
        Me.pbChannel5.Enabled = False
        Me.pbChannel5.Location = New System.Drawing.Point(96, 135)
        Me.pbChannel5.MarqueeAnimationSpeed = 1
        Me.pbChannel5.Maximum = 1000
        Me.pbChannel5.Name = "pbChannel5"
        Me.pbChannel5.Size = New System.Drawing.Size(248, 15)
        Me.pbChannel5.Step = 1
        Me.pbChannel5.TabIndex = 13
        '
        'tbChannelData4
        '
        Me.tbChannelData4.Enabled = False
        Me.tbChannelData4.Location = New System.Drawing.Point(358, 108)
        Me.tbChannelData4.MaxLength = 100
        Me.tbChannelData4.Name = "tbChannelData4"
        Me.tbChannelData4.Size = New System.Drawing.Size(72, 20)
        Me.tbChannelData4.TabIndex = 11
        Me.tbChannelData4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbChannelData4.WordWrap = False
        '
        'pbChannel4
        '
        Me.pbChannel4.Enabled = False
        Me.pbChannel4.Location = New System.Drawing.Point(96, 109)
        Me.pbChannel4.MarqueeAnimationSpeed = 1
        Me.pbChannel4.Maximum = 1000
        Me.pbChannel4.Name = "pbChannel4"
        Me.pbChannel4.Size = New System.Drawing.Size(248, 15)
        Me.pbChannel4.Step = 1
        Me.pbChannel4.TabIndex = 10
        '
        'tbChannelData3
        '
        Me.tbChannelData3.Enabled = False
        Me.tbChannelData3.Location = New System.Drawing.Point(358, 81)
        Me.tbChannelData3.MaxLength = 100
        Me.tbChannelData3.Name = "tbChannelData3"
        Me.tbChannelData3.Size = New System.Drawing.Size(72, 20)
        Me.tbChannelData3.TabIndex = 8
        Me.tbChannelData3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbChannelData3.WordWrap = False
        '
        'pbChannel3
        '
        Me.pbChannel3.Enabled = False
        Me.pbChannel3.Location = New System.Drawing.Point(96, 82)
        Me.pbChannel3.MarqueeAnimationSpeed = 1
        Me.pbChannel3.Maximum = 1000
        Me.pbChannel3.Name = "pbChannel3"
        Me.pbChannel3.Size = New System.Drawing.Size(248, 15)
        Me.pbChannel3.Step = 1
        Me.pbChannel3.TabIndex = 7
        '
        'tbChannelData2
        '
        Me.tbChannelData2.Enabled = False
        Me.tbChannelData2.Location = New System.Drawing.Point(358, 53)
        Me.tbChannelData2.MaxLength = 100
        Me.tbChannelData2.Name = "tbChannelData2"
        Me.tbChannelData2.Size = New System.Drawing.Size(72, 20)
        Me.tbChannelData2.TabIndex = 5
        Me.tbChannelData2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbChannelData2.WordWrap = False
        '
        'pbChannel2
        '
        Me.pbChannel2.Enabled = False
        Me.pbChannel2.Location = New System.Drawing.Point(96, 55)
        Me.pbChannel2.MarqueeAnimationSpeed = 1
        Me.pbChannel2.Maximum = 1000
        Me.pbChannel2.Name = "pbChannel2"
        Me.pbChannel2.Size = New System.Drawing.Size(248, 15)
        Me.pbChannel2.Step = 1
        Me.pbChannel2.TabIndex = 4
        '
        'tbChannelData1
        '
        Me.tbChannelData1.Enabled = False
        Me.tbChannelData1.Location = New System.Drawing.Point(358, 25)
        Me.tbChannelData1.MaxLength = 100
        Me.tbChannelData1.Name = "tbChannelData1"
        Me.tbChannelData1.Size = New System.Drawing.Size(72, 20)
        Me.tbChannelData1.TabIndex = 2
        Me.tbChannelData1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbChannelData1.WordWrap = False
        '
        'pbChannel1
        '
        Me.pbChannel1.Enabled = False
        Me.pbChannel1.Location = New System.Drawing.Point(96, 29)
        Me.pbChannel1.MarqueeAnimationSpeed = 1
        Me.pbChannel1.Maximum = 1000
        Me.pbChannel1.Name = "pbChannel1"
        Me.pbChannel1.Size = New System.Drawing.Size(248, 14)
        Me.pbChannel1.Step = 1
        Me.pbChannel1.TabIndex = 1
        '
        'tbDeviceId
        '
        Me.tbDeviceId.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.tbDeviceId.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDeviceId.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tbDeviceId.Location = New System.Drawing.Point(30, 37)
        Me.tbDeviceId.Name = "tbDeviceId"
        Me.tbDeviceId.Size = New System.Drawing.Size(416, 35)
        Me.tbDeviceId.TabIndex = 1
        Me.tbDeviceId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HardwareToolStripMenuItem, Me.AboutToolStripMenuItem, Me.AccessIndicator})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(480, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Enabled = False
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessMenuItem, Me.EditDeviceDefaults, Me.SetXPV6Type, Me.ShowADSettings, Me.ShowDeviceInfo, Me.ShowTxData})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'AccessMenuItem
        '
        Me.AccessMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasswordToolStripMenuItem, Me.LogoutToolStripMenuItem, Me.AutoLogoutToolStripMenuItem})
        Me.AccessMenuItem.Name = "AccessMenuItem"
        Me.AccessMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AccessMenuItem.Text = "Access"
        '
        'PasswordToolStripMenuItem
        '
        Me.PasswordToolStripMenuItem.Name = "PasswordToolStripMenuItem"
        Me.PasswordToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.PasswordToolStripMenuItem.Text = "Password"
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Enabled = False
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.LogoutToolStripMenuItem.Text = "Logout"
        '
        'AutoLogoutToolStripMenuItem
        '
        Me.AutoLogoutToolStripMenuItem.Enabled = False
        Me.AutoLogoutToolStripMenuItem.Name = "AutoLogoutToolStripMenuItem"
        Me.AutoLogoutToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.AutoLogoutToolStripMenuItem.Text = "Auto Logout"
        '
        'EditDeviceDefaults
        '
        Me.EditDeviceDefaults.Name = "EditDeviceDefaults"
        Me.EditDeviceDefaults.Size = New System.Drawing.Size(178, 22)
        Me.EditDeviceDefaults.Text = "Edit Device Defaults"
        '
        'SetXPV6Type
        '
        Me.SetXPV6Type.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralToolStripMenuItem, Me.BMSToolStripMenuItem, Me.KMSToolStripMenuItem})
        Me.SetXPV6Type.Enabled = False
        Me.SetXPV6Type.Name = "SetXPV6Type"
        Me.SetXPV6Type.Size = New System.Drawing.Size(178, 22)
        Me.SetXPV6Type.Text = "Set XPV6 Type"
        '
        'GeneralToolStripMenuItem
        '
        Me.GeneralToolStripMenuItem.Name = "GeneralToolStripMenuItem"
        Me.GeneralToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.GeneralToolStripMenuItem.Text = "General"
        '
        'BMSToolStripMenuItem
        '
        Me.BMSToolStripMenuItem.CheckOnClick = True
        Me.BMSToolStripMenuItem.Name = "BMSToolStripMenuItem"
        Me.BMSToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.BMSToolStripMenuItem.Text = "BMS"
        '
        'KMSToolStripMenuItem
        '
        Me.KMSToolStripMenuItem.Name = "KMSToolStripMenuItem"
        Me.KMSToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.KMSToolStripMenuItem.Text = "KMS"
        '
        'ShowADSettings
        '
        Me.ShowADSettings.CheckOnClick = True
        Me.ShowADSettings.Name = "ShowADSettings"
        Me.ShowADSettings.Size = New System.Drawing.Size(178, 22)
        Me.ShowADSettings.Text = "Show A/D Settings"
        '
        'ShowDeviceInfo
        '
        Me.ShowDeviceInfo.CheckOnClick = True
        Me.ShowDeviceInfo.Name = "ShowDeviceInfo"
        Me.ShowDeviceInfo.Size = New System.Drawing.Size(178, 22)
        Me.ShowDeviceInfo.Text = "Show Device Info"
        '
        'ShowTxData
        '
        Me.ShowTxData.CheckOnClick = True
        Me.ShowTxData.Name = "ShowTxData"
        Me.ShowTxData.Size = New System.Drawing.Size(178, 22)
        Me.ShowTxData.Text = "Show Tx Data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HardwareToolStripMenuItem
        '
        Me.HardwareToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.ADSettingsToolStripMenuItem, Me.frmLoggingDisplay, Me.RemoteControlToolStripMenuItem, Me.ResetToolStripMenuItem, Me.HeartrateToolStripMenuItem, Me.FactoryDiagnosticToolStripMenuItem, Me.XPV6ToolStripMenuItem, Me.SerialNumberDatabaseMenuItem, Me.ShowDeviceCodeToolStripMenuItem})
        Me.HardwareToolStripMenuItem.Name = "HardwareToolStripMenuItem"
        Me.HardwareToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.HardwareToolStripMenuItem.Text = "Hardware"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ADSettingsToolStripMenuItem
        '
        Me.ADSettingsToolStripMenuItem.Name = "ADSettingsToolStripMenuItem"
        Me.ADSettingsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ADSettingsToolStripMenuItem.Text = "A/D Settings"
        '
        'frmLoggingDisplay
        '
        Me.frmLoggingDisplay.Enabled = False
        Me.frmLoggingDisplay.Name = "frmLoggingDisplay"
        Me.frmLoggingDisplay.Size = New System.Drawing.Size(200, 22)
        Me.frmLoggingDisplay.Text = "Logged Samples"
        '
        'RemoteControlToolStripMenuItem
        '
        Me.RemoteControlToolStripMenuItem.Enabled = False
        Me.RemoteControlToolStripMenuItem.Name = "RemoteControlToolStripMenuItem"
        Me.RemoteControlToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RemoteControlToolStripMenuItem.Text = "Remote Control"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Enabled = False
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        '
        'HeartrateToolStripMenuItem
        '
        Me.HeartrateToolStripMenuItem.Enabled = False
        Me.HeartrateToolStripMenuItem.Name = "HeartrateToolStripMenuItem"
        Me.HeartrateToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.HeartrateToolStripMenuItem.Text = "Heartrate"
        '
        'FactoryDiagnosticToolStripMenuItem
        '
        Me.FactoryDiagnosticToolStripMenuItem.Enabled = False
        Me.FactoryDiagnosticToolStripMenuItem.Name = "FactoryDiagnosticToolStripMenuItem"
        Me.FactoryDiagnosticToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.FactoryDiagnosticToolStripMenuItem.Text = "Factory Diagnostic"
        '
        'XPV6ToolStripMenuItem
        '
        Me.XPV6ToolStripMenuItem.Enabled = False
        Me.XPV6ToolStripMenuItem.Name = "XPV6ToolStripMenuItem"
        Me.XPV6ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.XPV6ToolStripMenuItem.Text = "XPV6+"
        '
        'SerialNumberDatabaseMenuItem
        '
        Me.SerialNumberDatabaseMenuItem.Name = "SerialNumberDatabaseMenuItem"
        Me.SerialNumberDatabaseMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SerialNumberDatabaseMenuItem.Text = "Serial Number Database"
        '
        'ShowDeviceCodeToolStripMenuItem
        '
        Me.ShowDeviceCodeToolStripMenuItem.Name = "ShowDeviceCodeToolStripMenuItem"
        Me.ShowDeviceCodeToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ShowDeviceCodeToolStripMenuItem.Text = "Show Device Code"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XPVTESTToolStripMenuItem, Me.USBToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'XPVTESTToolStripMenuItem
        '
        Me.XPVTESTToolStripMenuItem.Name = "XPVTESTToolStripMenuItem"
        Me.XPVTESTToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.XPVTESTToolStripMenuItem.Text = "XPVTEST"
        '
        'USBToolStripMenuItem
        '
        Me.USBToolStripMenuItem.Enabled = False
        Me.USBToolStripMenuItem.Name = "USBToolStripMenuItem"
        Me.USBToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.USBToolStripMenuItem.Text = "USB"
        '
        'AccessIndicator
        '
        Me.AccessIndicator.Name = "AccessIndicator"
        Me.AccessIndicator.Size = New System.Drawing.Size(12, 20)
        '
        'tbTxData
        '
        Me.tbTxData.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTxData.Location = New System.Drawing.Point(12, 432)
        Me.tbTxData.Multiline = True
        Me.tbTxData.Name = "tbTxData"
        Me.tbTxData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbTxData.Size = New System.Drawing.Size(453, 69)
        Me.tbTxData.TabIndex = 0
        Me.tbTxData.Visible = False
        '
        'tbADSettings
        '
        Me.tbADSettings.Location = New System.Drawing.Point(12, 393)
        Me.tbADSettings.Name = "tbADSettings"
        Me.tbADSettings.Size = New System.Drawing.Size(453, 20)
        Me.tbADSettings.TabIndex = 7
        Me.tbADSettings.Visible = False
        '
        'tbSystemInformation
        '
        Me.tbSystemInformation.Location = New System.Drawing.Point(12, 329)
        Me.tbSystemInformation.Multiline = True
        Me.tbSystemInformation.Name = "tbSystemInformation"
        Me.tbSystemInformation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbSystemInformation.Size = New System.Drawing.Size(453, 45)
        Me.tbSystemInformation.TabIndex = 8
        Me.tbSystemInformation.Visible = False
        '
        'lSystemInformation
        '
        Me.lSystemInformation.AutoSize = True
        Me.lSystemInformation.Location = New System.Drawing.Point(12, 313)
        Me.lSystemInformation.Name = "lSystemInformation"
        Me.lSystemInformation.Size = New System.Drawing.Size(136, 13)
        Me.lSystemInformation.TabIndex = 9
        Me.lSystemInformation.Text = "Device System Information:"
        Me.lSystemInformation.Visible = False
        '
        'lADSettings
        '
        Me.lADSettings.AutoSize = True
        Me.lADSettings.Location = New System.Drawing.Point(12, 377)
        Me.lADSettings.Name = "lADSettings"
        Me.lADSettings.Size = New System.Drawing.Size(108, 13)
        Me.lADSettings.TabIndex = 10
        Me.lADSettings.Text = "Device A/D Settings:"
        Me.lADSettings.Visible = False
        '
        'lTxData
        '
        Me.lTxData.AutoSize = True
        Me.lTxData.Location = New System.Drawing.Point(12, 416)
        Me.lTxData.Name = "lTxData"
        Me.lTxData.Size = New System.Drawing.Size(48, 13)
        Me.lTxData.TabIndex = 11
        Me.lTxData.Text = "Tx Data:"
        Me.lTxData.Visible = False
        '
        'USB_Read_Period
        '
        Me.USB_Read_Period.Interval = 30
        '
        'lSamplesMeasured
        '
        Me.lSamplesMeasured.AutoSize = True
        Me.lSamplesMeasured.Location = New System.Drawing.Point(242, 344)
        Me.lSamplesMeasured.Name = "lSamplesMeasured"
        Me.lSamplesMeasured.Size = New System.Drawing.Size(79, 13)
        Me.lSamplesMeasured.TabIndex = 16
        Me.lSamplesMeasured.Text = "Sampling Rate:"
        '
        'lSamplesCollected
        '
        Me.lSamplesCollected.AutoSize = True
        Me.lSamplesCollected.Location = New System.Drawing.Point(27, 344)
        Me.lSamplesCollected.Name = "lSamplesCollected"
        Me.lSamplesCollected.Size = New System.Drawing.Size(97, 13)
        Me.lSamplesCollected.TabIndex = 15
        Me.lSamplesCollected.Text = "Samples Collected:"
        '
        'tbSamplesCollected
        '
        Me.tbSamplesCollected.Enabled = False
        Me.tbSamplesCollected.Location = New System.Drawing.Point(139, 341)
        Me.tbSamplesCollected.Name = "tbSamplesCollected"
        Me.tbSamplesCollected.Size = New System.Drawing.Size(74, 20)
        Me.tbSamplesCollected.TabIndex = 14
        Me.tbSamplesCollected.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSampleMeasurement
        '
        Me.tbSampleMeasurement.Enabled = False
        Me.tbSampleMeasurement.Location = New System.Drawing.Point(337, 341)
        Me.tbSampleMeasurement.Name = "tbSampleMeasurement"
        Me.tbSampleMeasurement.Size = New System.Drawing.Size(107, 20)
        Me.tbSampleMeasurement.TabIndex = 13
        Me.tbSampleMeasurement.Text = "0.0 Samples/Sec"
        Me.tbSampleMeasurement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lTestSamplingRate
        '
        Me.lTestSamplingRate.AutoSize = True
        Me.lTestSamplingRate.Location = New System.Drawing.Point(27, 313)
        Me.lTestSamplingRate.Name = "lTestSamplingRate"
        Me.lTestSamplingRate.Size = New System.Drawing.Size(256, 13)
        Me.lTestSamplingRate.TabIndex = 17
        Me.lTestSamplingRate.Text = "Test Sampling Rate, Data Packets, and Checksums:"
        '
        'lHeartRate_Tacho
        '
        Me.lHeartRate_Tacho.AutoSize = True
        Me.lHeartRate_Tacho.Location = New System.Drawing.Point(27, 313)
        Me.lHeartRate_Tacho.Name = "lHeartRate_Tacho"
        Me.lHeartRate_Tacho.Size = New System.Drawing.Size(104, 13)
        Me.lHeartRate_Tacho.TabIndex = 18
        Me.lHeartRate_Tacho.Text = "Heart Rate / Tacho:"
        '
        'lHeartRateStatus
        '
        Me.lHeartRateStatus.AutoSize = True
        Me.lHeartRateStatus.Location = New System.Drawing.Point(27, 344)
        Me.lHeartRateStatus.Name = "lHeartRateStatus"
        Me.lHeartRateStatus.Size = New System.Drawing.Size(59, 13)
        Me.lHeartRateStatus.TabIndex = 19
        Me.lHeartRateStatus.Text = "HR Status:"
        Me.lHeartRateStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbHeartRateStatus
        '
        Me.tbHeartRateStatus.Enabled = False
        Me.tbHeartRateStatus.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbHeartRateStatus.Location = New System.Drawing.Point(88, 341)
        Me.tbHeartRateStatus.Name = "tbHeartRateStatus"
        Me.tbHeartRateStatus.Size = New System.Drawing.Size(125, 20)
        Me.tbHeartRateStatus.TabIndex = 20
        Me.tbHeartRateStatus.Text = "No Heart Rate Signal"
        Me.tbHeartRateStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LHeartRate
        '
        Me.LHeartRate.AutoSize = True
        Me.LHeartRate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LHeartRate.Location = New System.Drawing.Point(219, 344)
        Me.LHeartRate.Name = "LHeartRate"
        Me.LHeartRate.Size = New System.Drawing.Size(62, 13)
        Me.LHeartRate.TabIndex = 21
        Me.LHeartRate.Text = "Heart Rate:"
        Me.LHeartRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbHeartRate
        '
        Me.tbHeartRate.Enabled = False
        Me.tbHeartRate.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbHeartRate.Location = New System.Drawing.Point(282, 341)
        Me.tbHeartRate.Name = "tbHeartRate"
        Me.tbHeartRate.Size = New System.Drawing.Size(61, 20)
        Me.tbHeartRate.TabIndex = 22
        Me.tbHeartRate.Text = "0 BPM"
        Me.tbHeartRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lTacho
        '
        Me.lTacho.AutoSize = True
        Me.lTacho.Location = New System.Drawing.Point(349, 344)
        Me.lTacho.Name = "lTacho"
        Me.lTacho.Size = New System.Drawing.Size(67, 13)
        Me.lTacho.TabIndex = 23
        Me.lTacho.Text = "Tacho Fault:"
        Me.lTacho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTachoCount
        '
        Me.tbTachoCount.Enabled = False
        Me.tbTachoCount.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbTachoCount.Location = New System.Drawing.Point(418, 341)
        Me.tbTachoCount.Name = "tbTachoCount"
        Me.tbTachoCount.Size = New System.Drawing.Size(26, 20)
        Me.tbTachoCount.TabIndex = 24
        Me.tbTachoCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lBadChecksumCount
        '
        Me.lBadChecksumCount.AutoSize = True
        Me.lBadChecksumCount.Location = New System.Drawing.Point(242, 377)
        Me.lBadChecksumCount.Name = "lBadChecksumCount"
        Me.lBadChecksumCount.Size = New System.Drawing.Size(87, 13)
        Me.lBadChecksumCount.TabIndex = 25
        Me.lBadChecksumCount.Text = "Bad Checksums:"
        Me.lBadChecksumCount.Visible = False
        '
        'tbBadChecksumCount
        '
        Me.tbBadChecksumCount.Enabled = False
        Me.tbBadChecksumCount.Location = New System.Drawing.Point(337, 372)
        Me.tbBadChecksumCount.Name = "tbBadChecksumCount"
        Me.tbBadChecksumCount.Size = New System.Drawing.Size(107, 20)
        Me.tbBadChecksumCount.TabIndex = 26
        Me.tbBadChecksumCount.Text = "0"
        Me.tbBadChecksumCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbBadChecksumCount.Visible = False
        '
        'lBadPackets
        '
        Me.lBadPackets.AutoSize = True
        Me.lBadPackets.Location = New System.Drawing.Point(27, 375)
        Me.lBadPackets.Name = "lBadPackets"
        Me.lBadPackets.Size = New System.Drawing.Size(71, 13)
        Me.lBadPackets.TabIndex = 27
        Me.lBadPackets.Text = "Bad Packets:"
        Me.lBadPackets.Visible = False
        '
        'tbBadPacketCount
        '
        Me.tbBadPacketCount.Enabled = False
        Me.tbBadPacketCount.Location = New System.Drawing.Point(139, 372)
        Me.tbBadPacketCount.Name = "tbBadPacketCount"
        Me.tbBadPacketCount.Size = New System.Drawing.Size(74, 20)
        Me.tbBadPacketCount.TabIndex = 28
        Me.tbBadPacketCount.Text = "0"
        Me.tbBadPacketCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbBadPacketCount.Visible = False
        '
        'lAccess
        '
        Me.lAccess.AutoSize = True
        Me.lAccess.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lAccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAccess.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lAccess.Location = New System.Drawing.Point(383, 6)
        Me.lAccess.Name = "lAccess"
        Me.lAccess.Size = New System.Drawing.Size(61, 13)
        Me.lAccess.TabIndex = 29
        Me.lAccess.Text = "Full Access"
        '
        'lRunStop
        '
        Me.lRunStop.AutoSize = True
        Me.lRunStop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lRunStop.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lRunStop.Location = New System.Drawing.Point(317, 6)
        Me.lRunStop.Name = "lRunStop"
        Me.lRunStop.Size = New System.Drawing.Size(0, 13)
        Me.lRunStop.TabIndex = 30
        '
        'lPackets
        '
        Me.lPackets.AutoSize = True
        Me.lPackets.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lPackets.Location = New System.Drawing.Point(242, 6)
        Me.lPackets.Name = "lPackets"
        Me.lPackets.Size = New System.Drawing.Size(0, 13)
        Me.lPackets.TabIndex = 31
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 519)
        Me.ControlBox = False
        Me.Controls.Add(Me.lPackets)
        Me.Controls.Add(Me.lRunStop)
        Me.Controls.Add(Me.lAccess)
        Me.Controls.Add(Me.tbBadPacketCount)
        Me.Controls.Add(Me.lBadPackets)
        Me.Controls.Add(Me.tbBadChecksumCount)
        Me.Controls.Add(Me.lBadChecksumCount)
        Me.Controls.Add(Me.tbTachoCount)
        Me.Controls.Add(Me.lTacho)
        Me.Controls.Add(Me.tbHeartRate)
        Me.Controls.Add(Me.LHeartRate)
        Me.Controls.Add(Me.tbHeartRateStatus)
        Me.Controls.Add(Me.lHeartRateStatus)
        Me.Controls.Add(Me.lHeartRate_Tacho)
        Me.Controls.Add(Me.lTestSamplingRate)
        Me.Controls.Add(Me.lSamplesMeasured)
        Me.Controls.Add(Me.lSamplesCollected)
        Me.Controls.Add(Me.tbSamplesCollected)
        Me.Controls.Add(Me.tbSampleMeasurement)
        Me.Controls.Add(Me.lTxData)
        Me.Controls.Add(Me.lADSettings)
        Me.Controls.Add(Me.lSystemInformation)
        Me.Controls.Add(Me.tbSystemInformation)
        Me.Controls.Add(Me.tbADSettings)
        Me.Controls.Add(Me.tbTxData)
        Me.Controls.Add(Me.tbDeviceId)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.Text = "XPVTEST"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbChannelData5 As System.Windows.Forms.TextBox
    Friend WithEvents pbChannel5 As System.Windows.Forms.ProgressBar
    Friend WithEvents tbChannelData4 As System.Windows.Forms.TextBox
    Friend WithEvents pbChannel4 As System.Windows.Forms.ProgressBar
    Friend WithEvents tbChannelData3 As System.Windows.Forms.TextBox
    Friend WithEvents pbChannel3 As System.Windows.Forms.ProgressBar
    Friend WithEvents tbChannelData2 As System.Windows.Forms.TextBox
    Friend WithEvents pbChannel2 As System.Windows.Forms.ProgressBar
    Friend WithEvents tbChannelData1 As System.Windows.Forms.TextBox
    Friend WithEvents pbChannel1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tbDeviceId As System.Windows.Forms.TextBox
    Friend WithEvents buttonZero As System.Windows.Forms.Button
    Friend WithEvents cbLiveUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents buttonStartStop As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HardwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoteControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeartrateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactoryDiagnosticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbTxData As System.Windows.Forms.TextBox
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowADSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDeviceInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowTxData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDeviceDefaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbADSettings As System.Windows.Forms.TextBox
    Friend WithEvents tbSystemInformation As System.Windows.Forms.TextBox
    Friend WithEvents lSystemInformation As System.Windows.Forms.Label
    Friend WithEvents lADSettings As System.Windows.Forms.Label
    Friend WithEvents lTxData As System.Windows.Forms.Label
    Friend WithEvents USB_Read_Delay As System.Windows.Forms.Timer
    Friend WithEvents hsDAChannel As System.Windows.Forms.HScrollBar
    Friend WithEvents tbDAChannel As System.Windows.Forms.TextBox
    Friend WithEvents USBConnectionTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents USB_Read_Period As System.Windows.Forms.Timer
    Friend WithEvents pTestSamplingRate As System.Windows.Forms.Panel
    Friend WithEvents lSamplesMeasured As System.Windows.Forms.Label
    Friend WithEvents lSamplesCollected As System.Windows.Forms.Label
    Friend WithEvents tbSamplesCollected As System.Windows.Forms.TextBox
    Friend WithEvents tbSampleMeasurement As System.Windows.Forms.TextBox
    Friend WithEvents lTestSamplingRate As System.Windows.Forms.Label
    Friend WithEvents lHeartRate_Tacho As System.Windows.Forms.Label
    Friend WithEvents lHeartRateStatus As System.Windows.Forms.Label
    Friend WithEvents tbHeartRateStatus As System.Windows.Forms.TextBox
    Friend WithEvents LHeartRate As System.Windows.Forms.Label
    Friend WithEvents tbHeartRate As System.Windows.Forms.TextBox
    Friend WithEvents lTacho As System.Windows.Forms.Label
    Friend WithEvents tbTachoCount As System.Windows.Forms.TextBox
    Friend WithEvents bClearZero As System.Windows.Forms.Button
    Friend WithEvents XPV6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lBadChecksumCount As System.Windows.Forms.Label
    Friend WithEvents tbBadChecksumCount As System.Windows.Forms.TextBox
    Friend WithEvents SetXPV6Type As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbDAChannel As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannelEnable5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannelEnable4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannelEnable3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannelEnable2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannelEnable1 As System.Windows.Forms.CheckBox
    Friend WithEvents lBadPackets As System.Windows.Forms.Label
    Friend WithEvents tbBadPacketCount As System.Windows.Forms.TextBox
    Friend WithEvents AccessMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessIndicator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lAccess As System.Windows.Forms.Label
    Friend WithEvents lRunStop As System.Windows.Forms.Label
    Friend WithEvents PasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoLogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents frmLoggingDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lPackets As System.Windows.Forms.Label
    Friend WithEvents ShowDeviceCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialNumberDatabaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XPVTESTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
