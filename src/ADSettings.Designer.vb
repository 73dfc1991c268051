<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADSettings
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
        Me.tcADCMAX1402 = New System.Windows.Forms.TabControl()
        Me.tcpMAX1402Offset = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbLockMAX1402OffsetSettings = New System.Windows.Forms.CheckBox()
        Me.tbOffsetMax1402Ch5 = New System.Windows.Forms.TextBox()
        Me.lOffsetMax1402Ch5 = New System.Windows.Forms.Label()
        Me.trbOffsetMax1402Ch5 = New System.Windows.Forms.TrackBar()
        Me.tbOffsetMax1402Ch4 = New System.Windows.Forms.TextBox()
        Me.lOffsetMax1402Ch4 = New System.Windows.Forms.Label()
        Me.trbOffsetMax1402Ch4 = New System.Windows.Forms.TrackBar()
        Me.tbOffsetMax1402Ch3 = New System.Windows.Forms.TextBox()
        Me.lOffsetMax1402Ch3 = New System.Windows.Forms.Label()
        Me.trbOffsetMax1402Ch3 = New System.Windows.Forms.TrackBar()
        Me.tbOffsetMax1402Ch2 = New System.Windows.Forms.TextBox()
        Me.lOffsetMax1402Ch2 = New System.Windows.Forms.Label()
        Me.trbOffsetMax1402Ch2 = New System.Windows.Forms.TrackBar()
        Me.tbOffsetMax1402Ch1 = New System.Windows.Forms.TextBox()
        Me.lOffsetMax1402Ch1 = New System.Windows.Forms.Label()
        Me.trbOffsetMax1402Ch1 = New System.Windows.Forms.TrackBar()
        Me.tcpMAX1402Gain = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbLockMAX1402GainSettings = New System.Windows.Forms.CheckBox()
        Me.tbGainMax1402Ch5 = New System.Windows.Forms.TextBox()
        Me.lGainMax1402Ch5 = New System.Windows.Forms.Label()
        Me.trbGainMax1402Ch5 = New System.Windows.Forms.TrackBar()
        Me.tbGainMax1402Ch4 = New System.Windows.Forms.TextBox()
        Me.lGainMax1402Ch4 = New System.Windows.Forms.Label()
        Me.trbGainMax1402Ch4 = New System.Windows.Forms.TrackBar()
        Me.tbGainMax1402Ch3 = New System.Windows.Forms.TextBox()
        Me.lGainMax1402Ch3 = New System.Windows.Forms.Label()
        Me.trbGainMax1402Ch3 = New System.Windows.Forms.TrackBar()
        Me.tbGainMax1402Ch2 = New System.Windows.Forms.TextBox()
        Me.lGainMax1402Ch2 = New System.Windows.Forms.Label()
        Me.trbGainMax1402Ch2 = New System.Windows.Forms.TrackBar()
        Me.tbGainMax1402Ch1 = New System.Windows.Forms.TextBox()
        Me.lGainMax1402Ch1 = New System.Windows.Forms.Label()
        Me.trbGainMax1402Ch1 = New System.Windows.Forms.TrackBar()
        Me.tcpMAX1402SampleRate = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cbAverageMax1402 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbSamplesMAX1402 = New System.Windows.Forms.TextBox()
        Me.trbSamplesMAX1402 = New System.Windows.Forms.TrackBar()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bOk = New System.Windows.Forms.Button()
        Me.tcADCMAX1402.SuspendLayout()
        Me.tcpMAX1402Offset.SuspendLayout()
        CType(Me.trbOffsetMax1402Ch5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbOffsetMax1402Ch4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbOffsetMax1402Ch3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbOffsetMax1402Ch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbOffsetMax1402Ch1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcpMAX1402Gain.SuspendLayout()
        CType(Me.trbGainMax1402Ch5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbGainMax1402Ch4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbGainMax1402Ch3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbGainMax1402Ch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbGainMax1402Ch1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcpMAX1402SampleRate.SuspendLayout()
        CType(Me.trbSamplesMAX1402, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcADCMAX1402
        '
        Me.tcADCMAX1402.Controls.Add(Me.tcpMAX1402Offset)
        Me.tcADCMAX1402.Controls.Add(Me.tcpMAX1402Gain)
        Me.tcADCMAX1402.Controls.Add(Me.tcpMAX1402SampleRate)
        Me.tcADCMAX1402.Location = New System.Drawing.Point(12, 12)
        Me.tcADCMAX1402.Name = "tcADCMAX1402"
        Me.tcADCMAX1402.SelectedIndex = 0
        Me.tcADCMAX1402.Size = New System.Drawing.Size(562, 344)
        Me.tcADCMAX1402.TabIndex = 1
        '
        'tcpMAX1402Offset
        '
        Me.tcpMAX1402Offset.Controls.Add(Me.Label4)
        Me.tcpMAX1402Offset.Controls.Add(Me.cbLockMAX1402OffsetSettings)
        Me.tcpMAX1402Offset.Controls.Add(Me.tbOffsetMax1402Ch5)
        Me.tcpMAX1402Offset.Controls.Add(Me.lOffsetMax1402Ch5)
        Me.tcpMAX1402Offset.Controls.Add(Me.trbOffsetMax1402Ch5)
        Me.tcpMAX1402Offset.Controls.Add(Me.tbOffsetMax1402Ch4)
        Me.tcpMAX1402Offset.Controls.Add(Me.lOffsetMax1402Ch4)
        Me.tcpMAX1402Offset.Controls.Add(Me.trbOffsetMax1402Ch4)
        Me.tcpMAX1402Offset.Controls.Add(Me.tbOffsetMax1402Ch3)
        Me.tcpMAX1402Offset.Controls.Add(Me.lOffsetMax1402Ch3)
        Me.tcpMAX1402Offset.Controls.Add(Me.trbOffsetMax1402Ch3)
        Me.tcpMAX1402Offset.Controls.Add(Me.tbOffsetMax1402Ch2)
        Me.tcpMAX1402Offset.Controls.Add(Me.lOffsetMax1402Ch2)
        Me.tcpMAX1402Offset.Controls.Add(Me.trbOffsetMax1402Ch2)
        Me.tcpMAX1402Offset.Controls.Add(Me.tbOffsetMax1402Ch1)
        Me.tcpMAX1402Offset.Controls.Add(Me.lOffsetMax1402Ch1)
        Me.tcpMAX1402Offset.Controls.Add(Me.trbOffsetMax1402Ch1)
        Me.tcpMAX1402Offset.Location = New System.Drawing.Point(4, 22)
        Me.tcpMAX1402Offset.Name = "tcpMAX1402Offset"
        Me.tcpMAX1402Offset.Padding = New System.Windows.Forms.Padding(3)
        Me.tcpMAX1402Offset.Size = New System.Drawing.Size(554, 318)
        Me.tcpMAX1402Offset.TabIndex = 0
        Me.tcpMAX1402Offset.Text = "Offset"
        Me.tcpMAX1402Offset.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 289)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Lock Settings:"
        '
        'cbLockMAX1402OffsetSettings
        '
        Me.cbLockMAX1402OffsetSettings.AutoSize = True
        Me.cbLockMAX1402OffsetSettings.Location = New System.Drawing.Point(100, 288)
        Me.cbLockMAX1402OffsetSettings.Name = "cbLockMAX1402OffsetSettings"
        Me.cbLockMAX1402OffsetSettings.Size = New System.Drawing.Size(72, 17)
        Me.cbLockMAX1402OffsetSettings.TabIndex = 33
        Me.cbLockMAX1402OffsetSettings.Text = "Unlocked"
        Me.cbLockMAX1402OffsetSettings.UseVisualStyleBackColor = True
        '
        'tbOffsetMax1402Ch5
        '
        Me.tbOffsetMax1402Ch5.Location = New System.Drawing.Point(464, 232)
        Me.tbOffsetMax1402Ch5.Name = "tbOffsetMax1402Ch5"
        Me.tbOffsetMax1402Ch5.Size = New System.Drawing.Size(62, 20)
        Me.tbOffsetMax1402Ch5.TabIndex = 14
        '
        'lOffsetMax1402Ch5
        '
        Me.lOffsetMax1402Ch5.AutoSize = True
        Me.lOffsetMax1402Ch5.Location = New System.Drawing.Point(18, 239)
        Me.lOffsetMax1402Ch5.Name = "lOffsetMax1402Ch5"
        Me.lOffsetMax1402Ch5.Size = New System.Drawing.Size(58, 13)
        Me.lOffsetMax1402Ch5.TabIndex = 13
        Me.lOffsetMax1402Ch5.Text = "Channel 5:"
        '
        'trbOffsetMax1402Ch5
        '
        Me.trbOffsetMax1402Ch5.Location = New System.Drawing.Point(100, 220)
        Me.trbOffsetMax1402Ch5.Maximum = 16
        Me.trbOffsetMax1402Ch5.Minimum = 1
        Me.trbOffsetMax1402Ch5.Name = "trbOffsetMax1402Ch5"
        Me.trbOffsetMax1402Ch5.Size = New System.Drawing.Size(336, 45)
        Me.trbOffsetMax1402Ch5.TabIndex = 12
        Me.trbOffsetMax1402Ch5.Value = 1
        '
        'tbOffsetMax1402Ch4
        '
        Me.tbOffsetMax1402Ch4.Location = New System.Drawing.Point(464, 182)
        Me.tbOffsetMax1402Ch4.Name = "tbOffsetMax1402Ch4"
        Me.tbOffsetMax1402Ch4.Size = New System.Drawing.Size(62, 20)
        Me.tbOffsetMax1402Ch4.TabIndex = 11
        '
        'lOffsetMax1402Ch4
        '
        Me.lOffsetMax1402Ch4.AutoSize = True
        Me.lOffsetMax1402Ch4.Location = New System.Drawing.Point(18, 189)
        Me.lOffsetMax1402Ch4.Name = "lOffsetMax1402Ch4"
        Me.lOffsetMax1402Ch4.Size = New System.Drawing.Size(58, 13)
        Me.lOffsetMax1402Ch4.TabIndex = 10
        Me.lOffsetMax1402Ch4.Text = "Channel 4:"
        '
        'trbOffsetMax1402Ch4
        '
        Me.trbOffsetMax1402Ch4.Location = New System.Drawing.Point(100, 170)
        Me.trbOffsetMax1402Ch4.Maximum = 16
        Me.trbOffsetMax1402Ch4.Minimum = 1
        Me.trbOffsetMax1402Ch4.Name = "trbOffsetMax1402Ch4"
        Me.trbOffsetMax1402Ch4.Size = New System.Drawing.Size(336, 45)
        Me.trbOffsetMax1402Ch4.TabIndex = 9
        Me.trbOffsetMax1402Ch4.Value = 1
        '
        'tbOffsetMax1402Ch3
        '
        Me.tbOffsetMax1402Ch3.Location = New System.Drawing.Point(464, 134)
        Me.tbOffsetMax1402Ch3.Name = "tbOffsetMax1402Ch3"
        Me.tbOffsetMax1402Ch3.Size = New System.Drawing.Size(62, 20)
        Me.tbOffsetMax1402Ch3.TabIndex = 8
        '
        'lOffsetMax1402Ch3
        '
        Me.lOffsetMax1402Ch3.AutoSize = True
        Me.lOffsetMax1402Ch3.Location = New System.Drawing.Point(18, 141)
        Me.lOffsetMax1402Ch3.Name = "lOffsetMax1402Ch3"
        Me.lOffsetMax1402Ch3.Size = New System.Drawing.Size(58, 13)
        Me.lOffsetMax1402Ch3.TabIndex = 7
        Me.lOffsetMax1402Ch3.Text = "Channel 3:"
        '
        'trbOffsetMax1402Ch3
        '
        Me.trbOffsetMax1402Ch3.Location = New System.Drawing.Point(100, 120)
        Me.trbOffsetMax1402Ch3.Maximum = 16
        Me.trbOffsetMax1402Ch3.Minimum = 1
        Me.trbOffsetMax1402Ch3.Name = "trbOffsetMax1402Ch3"
        Me.trbOffsetMax1402Ch3.Size = New System.Drawing.Size(336, 45)
        Me.trbOffsetMax1402Ch3.TabIndex = 6
        Me.trbOffsetMax1402Ch3.Value = 1
        '
        'tbOffsetMax1402Ch2
        '
        Me.tbOffsetMax1402Ch2.Location = New System.Drawing.Point(464, 82)
        Me.tbOffsetMax1402Ch2.Name = "tbOffsetMax1402Ch2"
        Me.tbOffsetMax1402Ch2.Size = New System.Drawing.Size(62, 20)
        Me.tbOffsetMax1402Ch2.TabIndex = 5
        '
        'lOffsetMax1402Ch2
        '
        Me.lOffsetMax1402Ch2.AutoSize = True
        Me.lOffsetMax1402Ch2.Location = New System.Drawing.Point(18, 89)
        Me.lOffsetMax1402Ch2.Name = "lOffsetMax1402Ch2"
        Me.lOffsetMax1402Ch2.Size = New System.Drawing.Size(58, 13)
        Me.lOffsetMax1402Ch2.TabIndex = 4
        Me.lOffsetMax1402Ch2.Text = "Channel 2:"
        '
        'trbOffsetMax1402Ch2
        '
        Me.trbOffsetMax1402Ch2.Location = New System.Drawing.Point(100, 70)
        Me.trbOffsetMax1402Ch2.Maximum = 16
        Me.trbOffsetMax1402Ch2.Minimum = 1
        Me.trbOffsetMax1402Ch2.Name = "trbOffsetMax1402Ch2"
        Me.trbOffsetMax1402Ch2.Size = New System.Drawing.Size(336, 45)
        Me.trbOffsetMax1402Ch2.TabIndex = 3
        Me.trbOffsetMax1402Ch2.Value = 1
        '
        'tbOffsetMax1402Ch1
        '
        Me.tbOffsetMax1402Ch1.Location = New System.Drawing.Point(464, 32)
        Me.tbOffsetMax1402Ch1.Name = "tbOffsetMax1402Ch1"
        Me.tbOffsetMax1402Ch1.Size = New System.Drawing.Size(62, 20)
        Me.tbOffsetMax1402Ch1.TabIndex = 2
        '
        'lOffsetMax1402Ch1
        '
        Me.lOffsetMax1402Ch1.AutoSize = True
        Me.lOffsetMax1402Ch1.Location = New System.Drawing.Point(18, 39)
        Me.lOffsetMax1402Ch1.Name = "lOffsetMax1402Ch1"
        Me.lOffsetMax1402Ch1.Size = New System.Drawing.Size(58, 13)
        Me.lOffsetMax1402Ch1.TabIndex = 1
        Me.lOffsetMax1402Ch1.Text = "Channel 1:"
        '
        'trbOffsetMax1402Ch1
        '
        Me.trbOffsetMax1402Ch1.Location = New System.Drawing.Point(100, 20)
        Me.trbOffsetMax1402Ch1.Maximum = 16
        Me.trbOffsetMax1402Ch1.Minimum = 1
        Me.trbOffsetMax1402Ch1.Name = "trbOffsetMax1402Ch1"
        Me.trbOffsetMax1402Ch1.Size = New System.Drawing.Size(336, 45)
        Me.trbOffsetMax1402Ch1.TabIndex = 0
        Me.trbOffsetMax1402Ch1.Value = 1
        '
        'tcpMAX1402Gain
        '
        Me.tcpMAX1402Gain.Controls.Add(Me.Label3)
        Me.tcpMAX1402Gain.Controls.Add(Me.cbLockMAX1402GainSettings)
        Me.tcpMAX1402Gain.Controls.Add(Me.tbGainMax1402Ch5)
        Me.tcpMAX1402Gain.Controls.Add(Me.lGainMax1402Ch5)
        Me.tcpMAX1402Gain.Controls.Add(Me.trbGainMax1402Ch5)
        Me.tcpMAX1402Gain.Controls.Add(Me.tbGainMax1402Ch4)
        Me.tcpMAX1402Gain.Controls.Add(Me.lGainMax1402Ch4)
        Me.tcpMAX1402Gain.Controls.Add(Me.trbGainMax1402Ch4)
        Me.tcpMAX1402Gain.Controls.Add(Me.tbGainMax1402Ch3)
        Me.tcpMAX1402Gain.Controls.Add(Me.lGainMax1402Ch3)
        Me.tcpMAX1402Gain.Controls.Add(Me.trbGainMax1402Ch3)
        Me.tcpMAX1402Gain.Controls.Add(Me.tbGainMax1402Ch2)
        Me.tcpMAX1402Gain.Controls.Add(Me.lGainMax1402Ch2)
        Me.tcpMAX1402Gain.Controls.Add(Me.trbGainMax1402Ch2)
        Me.tcpMAX1402Gain.Controls.Add(Me.tbGainMax1402Ch1)
        Me.tcpMAX1402Gain.Controls.Add(Me.lGainMax1402Ch1)
        Me.tcpMAX1402Gain.Controls.Add(Me.trbGainMax1402Ch1)
        Me.tcpMAX1402Gain.Location = New System.Drawing.Point(4, 22)
        Me.tcpMAX1402Gain.Name = "tcpMAX1402Gain"
        Me.tcpMAX1402Gain.Padding = New System.Windows.Forms.Padding(3)
        Me.tcpMAX1402Gain.Size = New System.Drawing.Size(554, 318)
        Me.tcpMAX1402Gain.TabIndex = 1
        Me.tcpMAX1402Gain.Text = "Gain"
        Me.tcpMAX1402Gain.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 289)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Lock Settings:"
        '
        'cbLockMAX1402GainSettings
        '
        Me.cbLockMAX1402GainSettings.AutoSize = True
        Me.cbLockMAX1402GainSettings.Location = New System.Drawing.Point(100, 288)
        Me.cbLockMAX1402GainSettings.Name = "cbLockMAX1402GainSettings"
        Me.cbLockMAX1402GainSettings.Size = New System.Drawing.Size(72, 17)
        Me.cbLockMAX1402GainSettings.TabIndex = 30
        Me.cbLockMAX1402GainSettings.Text = "Unlocked"
        Me.cbLockMAX1402GainSettings.UseVisualStyleBackColor = True
        '
        'tbGainMax1402Ch5
        '
        Me.tbGainMax1402Ch5.Location = New System.Drawing.Point(461, 232)
        Me.tbGainMax1402Ch5.Name = "tbGainMax1402Ch5"
        Me.tbGainMax1402Ch5.Size = New System.Drawing.Size(62, 20)
        Me.tbGainMax1402Ch5.TabIndex = 29
        '
        'lGainMax1402Ch5
        '
        Me.lGainMax1402Ch5.AutoSize = True
        Me.lGainMax1402Ch5.Location = New System.Drawing.Point(18, 239)
        Me.lGainMax1402Ch5.Name = "lGainMax1402Ch5"
        Me.lGainMax1402Ch5.Size = New System.Drawing.Size(58, 13)
        Me.lGainMax1402Ch5.TabIndex = 28
        Me.lGainMax1402Ch5.Text = "Channel 5:"
        '
        'trbGainMax1402Ch5
        '
        Me.trbGainMax1402Ch5.Location = New System.Drawing.Point(100, 220)
        Me.trbGainMax1402Ch5.Maximum = 8
        Me.trbGainMax1402Ch5.Minimum = 1
        Me.trbGainMax1402Ch5.Name = "trbGainMax1402Ch5"
        Me.trbGainMax1402Ch5.Size = New System.Drawing.Size(336, 45)
        Me.trbGainMax1402Ch5.TabIndex = 27
        Me.trbGainMax1402Ch5.Value = 1
        '
        'tbGainMax1402Ch4
        '
        Me.tbGainMax1402Ch4.Location = New System.Drawing.Point(461, 182)
        Me.tbGainMax1402Ch4.Name = "tbGainMax1402Ch4"
        Me.tbGainMax1402Ch4.Size = New System.Drawing.Size(62, 20)
        Me.tbGainMax1402Ch4.TabIndex = 26
        '
        'lGainMax1402Ch4
        '
        Me.lGainMax1402Ch4.AutoSize = True
        Me.lGainMax1402Ch4.Location = New System.Drawing.Point(18, 189)
        Me.lGainMax1402Ch4.Name = "lGainMax1402Ch4"
        Me.lGainMax1402Ch4.Size = New System.Drawing.Size(58, 13)
        Me.lGainMax1402Ch4.TabIndex = 25
        Me.lGainMax1402Ch4.Text = "Channel 4:"
        '
        'trbGainMax1402Ch4
        '
        Me.trbGainMax1402Ch4.Location = New System.Drawing.Point(100, 170)
        Me.trbGainMax1402Ch4.Maximum = 8
        Me.trbGainMax1402Ch4.Minimum = 1
        Me.trbGainMax1402Ch4.Name = "trbGainMax1402Ch4"
        Me.trbGainMax1402Ch4.Size = New System.Drawing.Size(336, 45)
        Me.trbGainMax1402Ch4.TabIndex = 24
        Me.trbGainMax1402Ch4.Value = 1
        '
        'tbGainMax1402Ch3
        '
        Me.tbGainMax1402Ch3.Location = New System.Drawing.Point(461, 132)
        Me.tbGainMax1402Ch3.Name = "tbGainMax1402Ch3"
        Me.tbGainMax1402Ch3.Size = New System.Drawing.Size(62, 20)
        Me.tbGainMax1402Ch3.TabIndex = 23
        '
        'lGainMax1402Ch3
        '
        Me.lGainMax1402Ch3.AutoSize = True
        Me.lGainMax1402Ch3.Location = New System.Drawing.Point(19, 139)
        Me.lGainMax1402Ch3.Name = "lGainMax1402Ch3"
        Me.lGainMax1402Ch3.Size = New System.Drawing.Size(58, 13)
        Me.lGainMax1402Ch3.TabIndex = 22
        Me.lGainMax1402Ch3.Text = "Channel 3:"
        '
        'trbGainMax1402Ch3
        '
        Me.trbGainMax1402Ch3.Location = New System.Drawing.Point(100, 120)
        Me.trbGainMax1402Ch3.Maximum = 8
        Me.trbGainMax1402Ch3.Minimum = 1
        Me.trbGainMax1402Ch3.Name = "trbGainMax1402Ch3"
        Me.trbGainMax1402Ch3.Size = New System.Drawing.Size(336, 45)
        Me.trbGainMax1402Ch3.TabIndex = 21
        Me.trbGainMax1402Ch3.Value = 1
        '
        'tbGainMax1402Ch2
        '
        Me.tbGainMax1402Ch2.Location = New System.Drawing.Point(461, 82)
        Me.tbGainMax1402Ch2.Name = "tbGainMax1402Ch2"
        Me.tbGainMax1402Ch2.Size = New System.Drawing.Size(62, 20)
        Me.tbGainMax1402Ch2.TabIndex = 20
        '
        'lGainMax1402Ch2
        '
        Me.lGainMax1402Ch2.AutoSize = True
        Me.lGainMax1402Ch2.Location = New System.Drawing.Point(18, 89)
        Me.lGainMax1402Ch2.Name = "lGainMax1402Ch2"
        Me.lGainMax1402Ch2.Size = New System.Drawing.Size(58, 13)
        Me.lGainMax1402Ch2.TabIndex = 19
        Me.lGainMax1402Ch2.Text = "Channel 2:"
        '
        'trbGainMax1402Ch2
        '
        Me.trbGainMax1402Ch2.Location = New System.Drawing.Point(100, 70)
        Me.trbGainMax1402Ch2.Maximum = 8
        Me.trbGainMax1402Ch2.Minimum = 1
        Me.trbGainMax1402Ch2.Name = "trbGainMax1402Ch2"
        Me.trbGainMax1402Ch2.Size = New System.Drawing.Size(336, 45)
        Me.trbGainMax1402Ch2.TabIndex = 18
        Me.trbGainMax1402Ch2.Value = 1
        '
        'tbGainMax1402Ch1
        '
        Me.tbGainMax1402Ch1.Location = New System.Drawing.Point(461, 32)
        Me.tbGainMax1402Ch1.Name = "tbGainMax1402Ch1"
        Me.tbGainMax1402Ch1.Size = New System.Drawing.Size(62, 20)
        Me.tbGainMax1402Ch1.TabIndex = 17
        '
        'lGainMax1402Ch1
        '
        Me.lGainMax1402Ch1.AutoSize = True
        Me.lGainMax1402Ch1.Location = New System.Drawing.Point(18, 39)
        Me.lGainMax1402Ch1.Name = "lGainMax1402Ch1"
        Me.lGainMax1402Ch1.Size = New System.Drawing.Size(58, 13)
        Me.lGainMax1402Ch1.TabIndex = 16
        Me.lGainMax1402Ch1.Text = "Channel 1:"
        '
        'trbGainMax1402Ch1
        '
        Me.trbGainMax1402Ch1.Location = New System.Drawing.Point(100, 20)
        Me.trbGainMax1402Ch1.Maximum = 8
        Me.trbGainMax1402Ch1.Minimum = 1
        Me.trbGainMax1402Ch1.Name = "trbGainMax1402Ch1"
        Me.trbGainMax1402Ch1.Size = New System.Drawing.Size(336, 45)
        Me.trbGainMax1402Ch1.TabIndex = 15
        Me.trbGainMax1402Ch1.Value = 1
        '
        'tcpMAX1402SampleRate
        '
        Me.tcpMAX1402SampleRate.Controls.Add(Me.TextBox1)
        Me.tcpMAX1402SampleRate.Controls.Add(Me.cbAverageMax1402)
        Me.tcpMAX1402SampleRate.Controls.Add(Me.Label2)
        Me.tcpMAX1402SampleRate.Controls.Add(Me.Label1)
        Me.tcpMAX1402SampleRate.Controls.Add(Me.tbSamplesMAX1402)
        Me.tcpMAX1402SampleRate.Controls.Add(Me.trbSamplesMAX1402)
        Me.tcpMAX1402SampleRate.Location = New System.Drawing.Point(4, 22)
        Me.tcpMAX1402SampleRate.Name = "tcpMAX1402SampleRate"
        Me.tcpMAX1402SampleRate.Size = New System.Drawing.Size(554, 318)
        Me.tcpMAX1402SampleRate.TabIndex = 2
        Me.tcpMAX1402SampleRate.Text = "Sample Rate"
        Me.tcpMAX1402SampleRate.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(109, 149)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(326, 49)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = "NOTES: For sampling rates 600Hz and below a 4.9152MHz crystal is fitted to the XP" & _
            "V7. Where 1000Hz sampling is required, 1200Hz must be selected and a 4.096MHz cr" & _
            "ystal is fitted."
        '
        'cbAverageMax1402
        '
        Me.cbAverageMax1402.AutoSize = True
        Me.cbAverageMax1402.Enabled = False
        Me.cbAverageMax1402.Location = New System.Drawing.Point(109, 95)
        Me.cbAverageMax1402.Name = "cbAverageMax1402"
        Me.cbAverageMax1402.Size = New System.Drawing.Size(40, 17)
        Me.cbAverageMax1402.TabIndex = 4
        Me.cbAverageMax1402.Text = "No"
        Me.cbAverageMax1402.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Average by 2:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "All Channels:"
        '
        'tbSamplesMAX1402
        '
        Me.tbSamplesMAX1402.Location = New System.Drawing.Point(461, 32)
        Me.tbSamplesMAX1402.Name = "tbSamplesMAX1402"
        Me.tbSamplesMAX1402.Size = New System.Drawing.Size(62, 20)
        Me.tbSamplesMAX1402.TabIndex = 1
        '
        'trbSamplesMAX1402
        '
        Me.trbSamplesMAX1402.Location = New System.Drawing.Point(100, 20)
        Me.trbSamplesMAX1402.Maximum = 11
        Me.trbSamplesMAX1402.Minimum = 1
        Me.trbSamplesMAX1402.Name = "trbSamplesMAX1402"
        Me.trbSamplesMAX1402.Size = New System.Drawing.Size(336, 45)
        Me.trbSamplesMAX1402.TabIndex = 0
        Me.trbSamplesMAX1402.Value = 1
        '
        'bCancel
        '
        Me.bCancel.Location = New System.Drawing.Point(481, 366)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(90, 25)
        Me.bCancel.TabIndex = 2
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOk
        '
        Me.bOk.Location = New System.Drawing.Point(370, 367)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(90, 25)
        Me.bOk.TabIndex = 3
        Me.bOk.Text = "Ok"
        Me.bOk.UseVisualStyleBackColor = True
        '
        'ADSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 403)
        Me.ControlBox = False
        Me.Controls.Add(Me.bOk)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.tcADCMAX1402)
        Me.Name = "ADSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "A/D Converter Settings"
        Me.tcADCMAX1402.ResumeLayout(False)
        Me.tcpMAX1402Offset.ResumeLayout(False)
        Me.tcpMAX1402Offset.PerformLayout()
        CType(Me.trbOffsetMax1402Ch5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbOffsetMax1402Ch4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbOffsetMax1402Ch3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbOffsetMax1402Ch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbOffsetMax1402Ch1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcpMAX1402Gain.ResumeLayout(False)
        Me.tcpMAX1402Gain.PerformLayout()
        CType(Me.trbGainMax1402Ch5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbGainMax1402Ch4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbGainMax1402Ch3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbGainMax1402Ch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbGainMax1402Ch1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcpMAX1402SampleRate.ResumeLayout(False)
        Me.tcpMAX1402SampleRate.PerformLayout()
        CType(Me.trbSamplesMAX1402, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcADCMAX1402 As System.Windows.Forms.TabControl
    Friend WithEvents tcpMAX1402Offset As System.Windows.Forms.TabPage
    Friend WithEvents tbOffsetMax1402Ch5 As System.Windows.Forms.TextBox
    Friend WithEvents lOffsetMax1402Ch5 As System.Windows.Forms.Label
    Friend WithEvents trbOffsetMax1402Ch5 As System.Windows.Forms.TrackBar
    Friend WithEvents tbOffsetMax1402Ch4 As System.Windows.Forms.TextBox
    Friend WithEvents lOffsetMax1402Ch4 As System.Windows.Forms.Label
    Friend WithEvents trbOffsetMax1402Ch4 As System.Windows.Forms.TrackBar
    Friend WithEvents tbOffsetMax1402Ch3 As System.Windows.Forms.TextBox
    Friend WithEvents lOffsetMax1402Ch3 As System.Windows.Forms.Label
    Friend WithEvents trbOffsetMax1402Ch3 As System.Windows.Forms.TrackBar
    Friend WithEvents tbOffsetMax1402Ch2 As System.Windows.Forms.TextBox
    Friend WithEvents lOffsetMax1402Ch2 As System.Windows.Forms.Label
    Friend WithEvents trbOffsetMax1402Ch2 As System.Windows.Forms.TrackBar
    Friend WithEvents tbOffsetMax1402Ch1 As System.Windows.Forms.TextBox
    Friend WithEvents lOffsetMax1402Ch1 As System.Windows.Forms.Label
    Friend WithEvents trbOffsetMax1402Ch1 As System.Windows.Forms.TrackBar
    Friend WithEvents tcpMAX1402Gain As System.Windows.Forms.TabPage
    Friend WithEvents tcpMAX1402SampleRate As System.Windows.Forms.TabPage
    Friend WithEvents tbGainMax1402Ch5 As System.Windows.Forms.TextBox
    Friend WithEvents lGainMax1402Ch5 As System.Windows.Forms.Label
    Friend WithEvents trbGainMax1402Ch5 As System.Windows.Forms.TrackBar
    Friend WithEvents tbGainMax1402Ch4 As System.Windows.Forms.TextBox
    Friend WithEvents lGainMax1402Ch4 As System.Windows.Forms.Label
    Friend WithEvents trbGainMax1402Ch4 As System.Windows.Forms.TrackBar
    Friend WithEvents tbGainMax1402Ch3 As System.Windows.Forms.TextBox
    Friend WithEvents lGainMax1402Ch3 As System.Windows.Forms.Label
    Friend WithEvents trbGainMax1402Ch3 As System.Windows.Forms.TrackBar
    Friend WithEvents tbGainMax1402Ch2 As System.Windows.Forms.TextBox
    Friend WithEvents lGainMax1402Ch2 As System.Windows.Forms.Label
    Friend WithEvents trbGainMax1402Ch2 As System.Windows.Forms.TrackBar
    Friend WithEvents tbGainMax1402Ch1 As System.Windows.Forms.TextBox
    Friend WithEvents lGainMax1402Ch1 As System.Windows.Forms.Label
    Friend WithEvents trbGainMax1402Ch1 As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cbAverageMax1402 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbSamplesMAX1402 As System.Windows.Forms.TextBox
    Friend WithEvents trbSamplesMAX1402 As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbLockMAX1402OffsetSettings As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbLockMAX1402GainSettings As System.Windows.Forms.CheckBox
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bOk As System.Windows.Forms.Button

End Class
