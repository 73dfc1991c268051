<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fXPV6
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
        Me.hsBuzzerDuration = New System.Windows.Forms.HScrollBar()
        Me.bBuzzerAuto = New System.Windows.Forms.Button()
        Me.bBuzzerOn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lBuzzerDuration = New System.Windows.Forms.Label()
        Me.bBuzzerOff = New System.Windows.Forms.Button()
        Me.bButtonBeep = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lCancel = New System.Windows.Forms.Button()
        Me.bGetSwAndTime = New System.Windows.Forms.Button()
        Me.bStartTimer = New System.Windows.Forms.Button()
        Me.bStopTimer = New System.Windows.Forms.Button()
        Me.hsSamplePeriod = New System.Windows.Forms.HScrollBar()
        Me.bSamplePeriod = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lSamplePeriod = New System.Windows.Forms.Label()
        Me.tbmS = New System.Windows.Forms.TextBox()
        Me.tbSps = New System.Windows.Forms.TextBox()
        Me.cbChannel1 = New System.Windows.Forms.CheckBox()
        Me.cbChannel2 = New System.Windows.Forms.CheckBox()
        Me.cbChannel3 = New System.Windows.Forms.CheckBox()
        Me.cbChannel4 = New System.Windows.Forms.CheckBox()
        Me.btnSetChannels = New System.Windows.Forms.Button()
        Me.tbBinaryInput = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbDataOutput = New System.Windows.Forms.TextBox()
        Me.btnProcessData = New System.Windows.Forms.Button()
        Me.btnClearInput = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'hsBuzzerDuration
        '
        Me.hsBuzzerDuration.Location = New System.Drawing.Point(116, 39)
        Me.hsBuzzerDuration.Maximum = 255
        Me.hsBuzzerDuration.Name = "hsBuzzerDuration"
        Me.hsBuzzerDuration.Size = New System.Drawing.Size(135, 17)
        Me.hsBuzzerDuration.TabIndex = 0
        Me.hsBuzzerDuration.Value = 1
        '
        'bBuzzerAuto
        '
        Me.bBuzzerAuto.Location = New System.Drawing.Point(321, 38)
        Me.bBuzzerAuto.Name = "bBuzzerAuto"
        Me.bBuzzerAuto.Size = New System.Drawing.Size(75, 23)
        Me.bBuzzerAuto.TabIndex = 1
        Me.bBuzzerAuto.Text = "Set Duration"
        Me.bBuzzerAuto.UseVisualStyleBackColor = True
        '
        'bBuzzerOn
        '
        Me.bBuzzerOn.Location = New System.Drawing.Point(116, 67)
        Me.bBuzzerOn.Name = "bBuzzerOn"
        Me.bBuzzerOn.Size = New System.Drawing.Size(75, 23)
        Me.bBuzzerOn.TabIndex = 2
        Me.bBuzzerOn.Text = "ON"
        Me.bBuzzerOn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Buzzer Duration:"
        '
        'lBuzzerDuration
        '
        Me.lBuzzerDuration.AutoSize = True
        Me.lBuzzerDuration.Location = New System.Drawing.Point(269, 43)
        Me.lBuzzerDuration.Name = "lBuzzerDuration"
        Me.lBuzzerDuration.Size = New System.Drawing.Size(29, 13)
        Me.lBuzzerDuration.TabIndex = 4
        Me.lBuzzerDuration.Text = "0.0S"
        '
        'bBuzzerOff
        '
        Me.bBuzzerOff.Location = New System.Drawing.Point(208, 67)
        Me.bBuzzerOff.Name = "bBuzzerOff"
        Me.bBuzzerOff.Size = New System.Drawing.Size(75, 23)
        Me.bBuzzerOff.TabIndex = 5
        Me.bBuzzerOff.Text = "OFF"
        Me.bBuzzerOff.UseVisualStyleBackColor = True
        '
        'bButtonBeep
        '
        Me.bButtonBeep.Location = New System.Drawing.Point(321, 67)
        Me.bButtonBeep.Name = "bButtonBeep"
        Me.bButtonBeep.Size = New System.Drawing.Size(75, 23)
        Me.bButtonBeep.TabIndex = 6
        Me.bButtonBeep.Text = "BEEP"
        Me.bButtonBeep.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Buzzer Controls:"
        '
        'lCancel
        '
        Me.lCancel.Location = New System.Drawing.Point(321, 182)
        Me.lCancel.Name = "lCancel"
        Me.lCancel.Size = New System.Drawing.Size(75, 23)
        Me.lCancel.TabIndex = 8
        Me.lCancel.Text = "Cancel"
        Me.lCancel.UseVisualStyleBackColor = True
        '
        'bGetSwAndTime
        '
        Me.bGetSwAndTime.Location = New System.Drawing.Point(321, 96)
        Me.bGetSwAndTime.Name = "bGetSwAndTime"
        Me.bGetSwAndTime.Size = New System.Drawing.Size(75, 23)
        Me.bGetSwAndTime.TabIndex = 9
        Me.bGetSwAndTime.Text = "Swich/Time"
        Me.bGetSwAndTime.UseVisualStyleBackColor = True
        '
        'bStartTimer
        '
        Me.bStartTimer.Location = New System.Drawing.Point(116, 152)
        Me.bStartTimer.Name = "bStartTimer"
        Me.bStartTimer.Size = New System.Drawing.Size(75, 23)
        Me.bStartTimer.TabIndex = 10
        Me.bStartTimer.Text = "Start"
        Me.bStartTimer.UseVisualStyleBackColor = True
        '
        'bStopTimer
        '
        Me.bStopTimer.Location = New System.Drawing.Point(208, 152)
        Me.bStopTimer.Name = "bStopTimer"
        Me.bStopTimer.Size = New System.Drawing.Size(75, 23)
        Me.bStopTimer.TabIndex = 11
        Me.bStopTimer.Text = "Stop"
        Me.bStopTimer.UseVisualStyleBackColor = True
        '
        'hsSamplePeriod
        '
        Me.hsSamplePeriod.Location = New System.Drawing.Point(116, 123)
        Me.hsSamplePeriod.Maximum = 255
        Me.hsSamplePeriod.Minimum = 1
        Me.hsSamplePeriod.Name = "hsSamplePeriod"
        Me.hsSamplePeriod.Size = New System.Drawing.Size(167, 17)
        Me.hsSamplePeriod.TabIndex = 12
        Me.hsSamplePeriod.Value = 1
        '
        'bSamplePeriod
        '
        Me.bSamplePeriod.Location = New System.Drawing.Point(321, 125)
        Me.bSamplePeriod.Name = "bSamplePeriod"
        Me.bSamplePeriod.Size = New System.Drawing.Size(75, 23)
        Me.bSamplePeriod.TabIndex = 13
        Me.bSamplePeriod.Text = "Set Period"
        Me.bSamplePeriod.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Sampling Period:"
        '
        'lSamplePeriod
        '
        Me.lSamplePeriod.AutoSize = True
        Me.lSamplePeriod.Location = New System.Drawing.Point(286, 130)
        Me.lSamplePeriod.Name = "lSamplePeriod"
        Me.lSamplePeriod.Size = New System.Drawing.Size(28, 13)
        Me.lSamplePeriod.TabIndex = 15
        Me.lSamplePeriod.Text = "0mS"
        '
        'tbmS
        '
        Me.tbmS.Enabled = False
        Me.tbmS.Location = New System.Drawing.Point(39, 184)
        Me.tbmS.Name = "tbmS"
        Me.tbmS.Size = New System.Drawing.Size(77, 20)
        Me.tbmS.TabIndex = 33
        Me.tbmS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSps
        '
        Me.tbSps.Enabled = False
        Me.tbSps.Location = New System.Drawing.Point(138, 184)
        Me.tbSps.Name = "tbSps"
        Me.tbSps.Size = New System.Drawing.Size(74, 20)
        Me.tbSps.TabIndex = 34
        '
        'cbChannel1
        '
        Me.cbChannel1.AutoSize = True
        Me.cbChannel1.Location = New System.Drawing.Point(41, 223)
        Me.cbChannel1.Name = "cbChannel1"
        Me.cbChannel1.Size = New System.Drawing.Size(81, 17)
        Me.cbChannel1.TabIndex = 35
        Me.cbChannel1.Text = "Channel #1"
        Me.cbChannel1.UseVisualStyleBackColor = True
        '
        'cbChannel2
        '
        Me.cbChannel2.AutoSize = True
        Me.cbChannel2.Location = New System.Drawing.Point(40, 256)
        Me.cbChannel2.Name = "cbChannel2"
        Me.cbChannel2.Size = New System.Drawing.Size(81, 17)
        Me.cbChannel2.TabIndex = 36
        Me.cbChannel2.Text = "Channel #2"
        Me.cbChannel2.UseVisualStyleBackColor = True
        '
        'cbChannel3
        '
        Me.cbChannel3.AutoSize = True
        Me.cbChannel3.Location = New System.Drawing.Point(138, 223)
        Me.cbChannel3.Name = "cbChannel3"
        Me.cbChannel3.Size = New System.Drawing.Size(81, 17)
        Me.cbChannel3.TabIndex = 37
        Me.cbChannel3.Text = "Channel #3"
        Me.cbChannel3.UseVisualStyleBackColor = True
        '
        'cbChannel4
        '
        Me.cbChannel4.AutoSize = True
        Me.cbChannel4.Location = New System.Drawing.Point(138, 256)
        Me.cbChannel4.Name = "cbChannel4"
        Me.cbChannel4.Size = New System.Drawing.Size(81, 17)
        Me.cbChannel4.TabIndex = 38
        Me.cbChannel4.Text = "Channel #4"
        Me.cbChannel4.UseVisualStyleBackColor = True
        '
        'btnSetChannels
        '
        Me.btnSetChannels.Location = New System.Drawing.Point(320, 220)
        Me.btnSetChannels.Name = "btnSetChannels"
        Me.btnSetChannels.Size = New System.Drawing.Size(76, 21)
        Me.btnSetChannels.TabIndex = 39
        Me.btnSetChannels.Text = "Set Ch"
        Me.btnSetChannels.UseVisualStyleBackColor = True
        '
        'tbBinaryInput
        '
        Me.tbBinaryInput.Location = New System.Drawing.Point(95, 293)
        Me.tbBinaryInput.Name = "tbBinaryInput"
        Me.tbBinaryInput.Size = New System.Drawing.Size(301, 20)
        Me.tbBinaryInput.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Enter Binary #:"
        '
        'tbDataOutput
        '
        Me.tbDataOutput.Location = New System.Drawing.Point(95, 328)
        Me.tbDataOutput.Multiline = True
        Me.tbDataOutput.Name = "tbDataOutput"
        Me.tbDataOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbDataOutput.Size = New System.Drawing.Size(298, 41)
        Me.tbDataOutput.TabIndex = 42
        '
        'btnProcessData
        '
        Me.btnProcessData.Location = New System.Drawing.Point(253, 411)
        Me.btnProcessData.Name = "btnProcessData"
        Me.btnProcessData.Size = New System.Drawing.Size(141, 31)
        Me.btnProcessData.TabIndex = 43
        Me.btnProcessData.Text = "Process Data"
        Me.btnProcessData.UseVisualStyleBackColor = True
        '
        'btnClearInput
        '
        Me.btnClearInput.Location = New System.Drawing.Point(97, 411)
        Me.btnClearInput.Name = "btnClearInput"
        Me.btnClearInput.Size = New System.Drawing.Size(134, 30)
        Me.btnClearInput.TabIndex = 44
        Me.btnClearInput.Text = "Clear Input"
        Me.btnClearInput.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 380)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Characters Past Header:"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(152, 380)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(13, 13)
        Me.lblLength.TabIndex = 46
        Me.lblLength.Text = "0"
        '
        'fXPV6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnClearInput)
        Me.Controls.Add(Me.btnProcessData)
        Me.Controls.Add(Me.tbDataOutput)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbBinaryInput)
        Me.Controls.Add(Me.btnSetChannels)
        Me.Controls.Add(Me.cbChannel4)
        Me.Controls.Add(Me.cbChannel3)
        Me.Controls.Add(Me.cbChannel2)
        Me.Controls.Add(Me.cbChannel1)
        Me.Controls.Add(Me.tbSps)
        Me.Controls.Add(Me.tbmS)
        Me.Controls.Add(Me.lSamplePeriod)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bSamplePeriod)
        Me.Controls.Add(Me.hsSamplePeriod)
        Me.Controls.Add(Me.bStopTimer)
        Me.Controls.Add(Me.bStartTimer)
        Me.Controls.Add(Me.bGetSwAndTime)
        Me.Controls.Add(Me.lCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.bButtonBeep)
        Me.Controls.Add(Me.bBuzzerOff)
        Me.Controls.Add(Me.lBuzzerDuration)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bBuzzerOn)
        Me.Controls.Add(Me.bBuzzerAuto)
        Me.Controls.Add(Me.hsBuzzerDuration)
        Me.Name = "fXPV6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "XPV6+ "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents hsBuzzerDuration As System.Windows.Forms.HScrollBar
    Friend WithEvents bBuzzerAuto As System.Windows.Forms.Button
    Friend WithEvents bBuzzerOn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lBuzzerDuration As System.Windows.Forms.Label
    Friend WithEvents bBuzzerOff As System.Windows.Forms.Button
    Friend WithEvents bButtonBeep As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lCancel As System.Windows.Forms.Button
    Friend WithEvents bGetSwAndTime As System.Windows.Forms.Button
    Friend WithEvents bStartTimer As System.Windows.Forms.Button
    Friend WithEvents bStopTimer As System.Windows.Forms.Button
    Friend WithEvents hsSamplePeriod As System.Windows.Forms.HScrollBar
    Friend WithEvents bSamplePeriod As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lSamplePeriod As System.Windows.Forms.Label
    Friend WithEvents tbmS As System.Windows.Forms.TextBox
    Friend WithEvents tbSps As System.Windows.Forms.TextBox
    Friend WithEvents cbChannel1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel4 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetChannels As System.Windows.Forms.Button
    Friend WithEvents tbBinaryInput As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbDataOutput As System.Windows.Forms.TextBox
    Friend WithEvents btnProcessData As System.Windows.Forms.Button
    Friend WithEvents btnClearInput As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
End Class
