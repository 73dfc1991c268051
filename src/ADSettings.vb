''' <summary>
''' Edits the A/D converter's five-channel gain and offset settings and its shared sample rate, and
''' handles the averaging indicator and the channel locks. On load the global arrays Atod_Offset,
''' Atod_Gain and Atod_Sample_Rate are copied into trackbars, and each trackbar is paired with a
''' text box that shows the value as converted by XPVn_Support. Scroll handlers keep each text box
''' in step with its slider. When a lock checkbox is set, channel 1 drives channels 2–4, and also
''' channel 5 when channel 5 is disabled. Values return to the global arrays only when OK is
''' clicked, and OK is enabled only for an AccessLevel above 3.
''' </summary>
Public Class ADSettings
    Private Sub ADSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each handler in this form creates its own XPVn_Support instance and only uses its
        ' conversion methods, so no helper state is shared between events.
        Dim MyXPVn_Support As New XPVn_Support


        'Offset
        trbOffsetMax1402Ch1.Value = Atod_Offset(1)
        trbOffsetMax1402Ch2.Value = Atod_Offset(2)
        trbOffsetMax1402Ch3.Value = Atod_Offset(3)
        trbOffsetMax1402Ch4.Value = Atod_Offset(4)
        trbOffsetMax1402Ch5.Value = Atod_Offset(5)

        ' The trackbar keeps the raw stored number, and the text box only shows its converted
        ' form. bOk_Click writes back the trackbar values, never the text.
        tbOffsetMax1402Ch1.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch1.Value)
        tbOffsetMax1402Ch2.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch2.Value)
        tbOffsetMax1402Ch3.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch3.Value)
        tbOffsetMax1402Ch4.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch4.Value)
        tbOffsetMax1402Ch5.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch5.Value)


        'Gain
        trbGainMax1402Ch1.Value = Atod_Gain(1)
        trbGainMax1402Ch2.Value = Atod_Gain(2)
        trbGainMax1402Ch3.Value = Atod_Gain(3)
        trbGainMax1402Ch4.Value = Atod_Gain(4)
        trbGainMax1402Ch5.Value = Atod_Gain(5)

        tbGainMax1402Ch1.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch1.Value)
        tbGainMax1402Ch2.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch2.Value)
        tbGainMax1402Ch3.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch3.Value)
        tbGainMax1402Ch4.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch4.Value)
        tbGainMax1402Ch5.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch5.Value)


        'Sample
        trbSamplesMAX1402.Value = Atod_Sample_Rate(1)
        tbSamplesMAX1402.Text = MyXPVn_Support.Sample_to_XPV7(trbSamplesMAX1402.Value)
        ' This runs after the slider is set, so the averaging checkbox reflects the loaded rate
        ' before the form is shown.
        AverageUpdate()

        ' At level 3 or below the settings can still be viewed and moved, but OK stays disabled,
        ' so they can only be discarded through Cancel.
        If AccessLevel > 3 Then
            bOk.Enabled = True
        Else
            bOk.Enabled = False
        End If

    End Sub


    'A/D Converter
    Private Sub trbSamplesMAX1402_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbSamplesMAX1402.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        ' Scroll fires only on user movement, so the text and averaging state are refreshed here
        ' and not from code that sets Value.
        tbSamplesMAX1402.Text = MyXPVn_Support.Sample_to_XPV7(trbSamplesMAX1402.Value)
        AverageUpdate()
    End Sub


    Private Sub cbAverageMax1402_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAverageMax1402.CheckedChanged
        ' The checkbox is slaved to the sample rate, so a user click is reverted at once. Setting
        ' Checked inside AverageUpdate raises this event once more, but the second pass finds the
        ' state already matching, so the recursion stops.
        AverageUpdate()
    End Sub


    Private Sub AverageUpdate()
        ' Averaging shows "Yes" only when the slider equals S7_400Hz exactly. Every other rate
        ' shows "No".
        If trbSamplesMAX1402.Value = S7_400Hz Then
            cbAverageMax1402.Checked = True
            cbAverageMax1402.Text = "Yes"
        Else
            cbAverageMax1402.Checked = False
            cbAverageMax1402.Text = "No"
        End If
    End Sub


    'Gain
    Private Sub trbGainMax1402Ch1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbGainMax1402Ch1.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbGainMax1402Ch1.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch1.Value)

        ' When locked, channel 1 is the master: its value is copied into channels 2–4 and their
        ' text boxes are reconverted, because setting Value raises no Scroll for those sliders.
        If cbLockMAX1402GainSettings.Checked Then
            trbGainMax1402Ch2.Value = trbGainMax1402Ch1.Value
            tbGainMax1402Ch2.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch2.Value)

            trbGainMax1402Ch3.Value = trbGainMax1402Ch1.Value
            tbGainMax1402Ch3.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch3.Value)

            trbGainMax1402Ch4.Value = trbGainMax1402Ch1.Value
            tbGainMax1402Ch4.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch4.Value)

            ' Channel 5 follows only while it is disabled. If the option check in the lock handler
            ' left it enabled, it keeps its own value.
            If trbGainMax1402Ch5.Enabled = False Then
                trbGainMax1402Ch5.Value = trbGainMax1402Ch1.Value
                tbGainMax1402Ch5.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch5.Value)
            End If
        End If

    End Sub

    Private Sub trbGainMax1402Ch2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbGainMax1402Ch2.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbGainMax1402Ch2.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch2.Value)
    End Sub

    Private Sub trbGainMax1402Ch3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbGainMax1402Ch3.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbGainMax1402Ch3.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch3.Value)
    End Sub

    Private Sub trbGainMax1402Ch4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbGainMax1402Ch4.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbGainMax1402Ch4.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch4.Value)
    End Sub

    Private Sub trbGainMax1402Ch5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbGainMax1402Ch5.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbGainMax1402Ch5.Text = MyXPVn_Support.GainToXPVn(trbGainMax1402Ch5.Value)
    End Sub


    Private Sub cbLockMAX1402GainSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLockMAX1402GainSettings.CheckedChanged
        ' Toggling the lock changes only Enabled states and the label and copies no values.
        ' Channels 2–5 keep their old values until channel 1 is next scrolled.
        If cbLockMAX1402GainSettings.Checked = False Then

            trbGainMax1402Ch1.Enabled = True
            trbGainMax1402Ch2.Enabled = True
            trbGainMax1402Ch3.Enabled = True
            trbGainMax1402Ch4.Enabled = True
            trbGainMax1402Ch5.Enabled = True

            cbLockMAX1402GainSettings.Text = "Unlocked"

        Else

            trbGainMax1402Ch1.Enabled = True
            trbGainMax1402Ch2.Enabled = False
            trbGainMax1402Ch3.Enabled = False
            trbGainMax1402Ch4.Enabled = False

            cbLockMAX1402GainSettings.Text = "Locked"

            ' For example, with OptionList(3) True and OptionList(8) and (9) both False, channel 5
            ' stays enabled and independent under the lock. If either 8 or 9 is True, channel 5 is
            ' disabled and mirrors channel 1.
            If OptionList(3) = True And OptionList(8) <> True And OptionList(9) <> True Then
                trbGainMax1402Ch5.Enabled = True
            Else
                trbGainMax1402Ch5.Enabled = False
            End If

        End If
    End Sub

    'Offset
    Private Sub cbLockMAX1402OffsetSettings_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbLockMAX1402OffsetSettings.CheckedChanged
        If cbLockMAX1402OffsetSettings.Checked = False Then
            trbOffsetMax1402Ch1.Enabled = True
            trbOffsetMax1402Ch2.Enabled = True
            trbOffsetMax1402Ch3.Enabled = True
            trbOffsetMax1402Ch4.Enabled = True
            trbOffsetMax1402Ch5.Enabled = True
            cbLockMAX1402OffsetSettings.Text = "Unlocked"

        Else
            trbOffsetMax1402Ch1.Enabled = True
            trbOffsetMax1402Ch2.Enabled = False
            trbOffsetMax1402Ch3.Enabled = False
            trbOffsetMax1402Ch4.Enabled = False
            ' Channel 5 is disabled here but re-decided just below, so under the lock it ends up
            ' with the same option rule as the gain lock.
            trbOffsetMax1402Ch5.Enabled = False
            cbLockMAX1402OffsetSettings.Text = "Locked"

            If OptionList(3) = True And OptionList(8) <> True And OptionList(9) <> True Then
                trbOffsetMax1402Ch5.Enabled = True
            Else
                trbOffsetMax1402Ch5.Enabled = False
            End If

        End If
    End Sub

    'Buttons
    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        ' Nothing is written back here. Edits exist only in the trackbars, so closing discards
        ' them.
        Me.Close()
    End Sub

    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOk.Click

        ' Trackbar values are committed only here. Until OK is pressed, the global arrays still
        ' hold the values read at load.
        Atod_Gain(1) = trbGainMax1402Ch1.Value
        Atod_Gain(2) = trbGainMax1402Ch2.Value
        Atod_Gain(3) = trbGainMax1402Ch3.Value
        Atod_Gain(4) = trbGainMax1402Ch4.Value
        Atod_Gain(5) = trbGainMax1402Ch5.Value

        Atod_Offset(1) = trbOffsetMax1402Ch1.Value
        Atod_Offset(2) = trbOffsetMax1402Ch2.Value
        Atod_Offset(3) = trbOffsetMax1402Ch3.Value
        Atod_Offset(4) = trbOffsetMax1402Ch4.Value
        Atod_Offset(5) = trbOffsetMax1402Ch5.Value

        ' A single slider serves all channels, so every channel receives the same sample rate.
        Atod_Sample_Rate(1) = trbSamplesMAX1402.Value
        Atod_Sample_Rate(2) = trbSamplesMAX1402.Value
        Atod_Sample_Rate(3) = trbSamplesMAX1402.Value
        Atod_Sample_Rate(4) = trbSamplesMAX1402.Value
        Atod_Sample_Rate(5) = trbSamplesMAX1402.Value


        Me.Close()
    End Sub


    Private Sub trbOffsetMax1402Ch1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbOffsetMax1402Ch1.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbOffsetMax1402Ch1.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch1.Value)

        If cbLockMAX1402OffsetSettings.Checked Then
            trbOffsetMax1402Ch2.Value = trbOffsetMax1402Ch1.Value
            tbOffsetMax1402Ch2.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch2.Value)

            trbOffsetMax1402Ch3.Value = trbOffsetMax1402Ch1.Value
            tbOffsetMax1402Ch3.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch3.Value)

            trbOffsetMax1402Ch4.Value = trbOffsetMax1402Ch1.Value
            tbOffsetMax1402Ch4.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch4.Value)

            ' As with gain, channel 5 is overwritten only when the lock disabled it. An enabled
            ' channel 5 keeps its own offset.
            If trbOffsetMax1402Ch5.Enabled = False Then
                trbOffsetMax1402Ch5.Value = trbOffsetMax1402Ch1.Value
                tbOffsetMax1402Ch5.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch5.Value)
            End If
        End If
    End Sub

    Private Sub trbOffsetMax1402Ch2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbOffsetMax1402Ch2.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbOffsetMax1402Ch2.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch2.Value)
    End Sub

    Private Sub trbOffsetMax1402Ch3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbOffsetMax1402Ch3.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbOffsetMax1402Ch3.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch3.Value)
    End Sub

    Private Sub trbOffsetMax1402Ch4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbOffsetMax1402Ch4.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbOffsetMax1402Ch4.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch4.Value)
    End Sub

    Private Sub trbOffsetMax1402Ch5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbOffsetMax1402Ch5.Scroll
        Dim MyXPVn_Support As New XPVn_Support
        tbOffsetMax1402Ch5.Text = MyXPVn_Support.OffsetToXPV7(trbOffsetMax1402Ch5.Value)
    End Sub
End Class
