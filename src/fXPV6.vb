''' <summary>
''' A form that sends buzzer, timer, sample-period and A/D channel commands when its controls are
''' used, and turns typed comma-separated numbers into a character block. Each command handler
''' builds a new XPVn_Support and makes one call on it, so handlers share no connection object. The
''' form's fields carry state only between the channel and data-processing handlers. Processing
''' empties the input box as it reads it, and then shows the text that follows the ADC data header
''' character.
''' </summary>
Public Class fXPV6

    ''' <summary>
    ''' Sum of the XPCH flags for the ticked boxes, rebuilt from zero on each Set Channels click.
    ''' </summary>
    Dim LocalChannels As Integer = 0
    ''' <summary>
    ''' Holds the value returned by SetADChannelFlags, which decides whether the A/D configuration
    ''' is written.
    ''' </summary>
    Dim TempData As Integer
    ''' <summary>
    ''' Characters built from the input numbers; emptied by Clear Input and at the start of each
    ''' processing run.
    ''' </summary>
    Dim DataBlock As String = ""
    Dim TempBlock As String = ""

    Private Sub hsBuzzerDuration_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsBuzzerDuration.Scroll

        ' The slider counts tenths of a second. Str puts a leading space on positive numbers and
        ' drops the zero before the point: value 5 gives " .5", which Trim and the "0" turn into
        ' "0.5S", while 25 gives " 2.5S".
        If hsBuzzerDuration.Value < 10 Then
            lBuzzerDuration.Text = "0" & Trim(Str(Convert.ToSingle(hsBuzzerDuration.Value) / 10)) & "S"
        Else
            lBuzzerDuration.Text = Str(Convert.ToSingle(hsBuzzerDuration.Value) / 10) & "S"
        End If

    End Sub

    Private Sub bBuzzerAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuzzerAuto.Click

        Dim MyXPVn_Support As New XPVn_Support()
        ' Sent in seconds as a Single, so slider value 15 becomes 1.5.
        MyXPVn_Support.SetBuzzerDuration(Convert.ToSingle(hsBuzzerDuration.Value) / 10)

    End Sub

    Private Sub bBuzzerOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuzzerOn.Click

        Dim MyXPVn_Support As New XPVn_Support()
        MyXPVn_Support.SetBuzzerState(True)

    End Sub

    Private Sub bBuzzerOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuzzerOff.Click

        Dim MyXPVn_Support As New XPVn_Support()
        MyXPVn_Support.SetBuzzerState(False)

    End Sub

    Private Sub bButtonBeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bButtonBeep.Click

        Dim MyXPVn_Support As New XPVn_Support()
        MyXPVn_Support.SetBuzzerOnAutoOff()

    End Sub

    Private Sub fXPV6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If hsBuzzerDuration.Value < 10 Then
            lBuzzerDuration.Text = "0" & Trim(Str(Convert.ToSingle(hsBuzzerDuration.Value) / 10)) & "S"
        Else
            lBuzzerDuration.Text = Str(Convert.ToSingle(hsBuzzerDuration.Value) / 10) & "S"
        End If
        ' Shows the raw slider value as milliseconds; Str adds a leading space.
        lSamplePeriod.Text = Str(Convert.ToSingle(hsSamplePeriod.Value)) & "mS"

        PCB_Options = "12578ACEHIKMORSU"

    End Sub

    Private Sub lCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lCancel.Click
        Me.Close()
    End Sub

    Private Sub bGetSwAndTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGetSwAndTime.Click

        Dim MyXPVn_Support As New XPVn_Support()

        MyXPVn_Support.RequestSwAndTime()

    End Sub

    Private Sub bStartTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bStartTimer.Click

        Dim MyXPVn_Support As New XPVn_Support()

        MyXPVn_Support.StartTimer()

    End Sub

    Private Sub bStopTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bStopTimer.Click

        Dim MyXPVn_Support As New XPVn_Support()

        MyXPVn_Support.StopTimer()

    End Sub

    Private Sub bSamplePeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSamplePeriod.Click
        Dim MyXPVn_Support As New XPVn_Support()

        ' Sends the raw slider value; the 1 to 255 bounds used in the Scroll handler are not
        ' applied here.
        MyXPVn_Support.SetSamplePeriod(hsSamplePeriod.Value)


    End Sub

    Private Sub hsSamplePeriod_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsSamplePeriod.Scroll

        Dim MyXPVn_Support As New XPVn_Support()

        lSamplePeriod.Text = Str(Convert.ToSingle(hsSamplePeriod.Value)) & "mS"

        ' Bounds 1 and 255 are passed to DataClamp before the division. Integer division
        ' truncates, so a period of 3 gives 1000 \ 3 = 333 samples per second.
        Dim FreqAsPeriod As Integer = MyXPVn_Support.DataClamp(hsSamplePeriod.Value, 1, 255)
        Dim Frequency As Integer = 1000 \ FreqAsPeriod

        tbmS.Text = Convert.ToString(FreqAsPeriod)
        tbSps.Text = Convert.ToString(Frequency)


    End Sub

    Private Sub btnSetChannels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetChannels.Click

        Dim MyXPVn_Support As New XPVn_Support()

        ' Reset so that unticked channels from an earlier click are dropped.
        LocalChannels = 0

        If cbChannel1.Checked Then
            LocalChannels += XPCH1
        End If
        If cbChannel2.Checked Then
            LocalChannels += XPCH2
        End If
        If cbChannel3.Checked Then
            LocalChannels += XPCH3
        End If
        If cbChannel4.Checked Then
            LocalChannels += XPCH4
        End If

        'Take the incoming channels from user and set the valid flags.
        TempData = MyXPVn_Support.SetADChannelFlags(LocalChannels)

        'Determine if no channels selected. If so, stop A/D operation,
        'otherwise update the A/D configuration.
        If (TempData And &HF0) = 0 Then
            ' Runs only when all four bits in &HF0 of the returned value are clear.
            MyXPVn_Support.XPVn(XPADControlBits, TempData)
        End If

    End Sub

    Private Sub btnClearInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearInput.Click

        tbBinaryInput.Text = ""
        DataBlock = ""

    End Sub

    Private Sub btnProcessData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessData.Click

        Dim MyXPVn_Support As New XPVn_Support()

        'If empty error.
        If tbBinaryInput.Text = "" Then
            System.Media.SystemSounds.Exclamation.Play()
            Exit Sub
        End If

        ' Each pass takes the text before the first comma, converts it with Val and Chr, and
        ' removes it from the box. For example, "65,66" adds "A", leaves "66", then adds "B".
        DataBlock = ""
        While tbBinaryInput.Text.Length <> 0
            TempBlock = MyXPVn_Support.StringToChar(tbBinaryInput.Text, ",")

            If MyXPVn_Support.StringAfterChar(tbBinaryInput.Text, ",").Length <> 0 Then
                DataBlock += Chr(CInt(Val(TempBlock)))
                tbBinaryInput.Text = MyXPVn_Support.StringAfterChar(tbBinaryInput.Text, ",")
            Else
                ' No value follows a comma here, so the whole remaining text is converted. Val stops
                ' at a trailing comma and reads an empty or non-numeric value as 0.
                DataBlock += Chr(CInt(Val(tbBinaryInput.Text)))
                tbBinaryInput.Text = ""
            End If

        End While

        ' Keeps only the text after the first XPADCDataHeader character; the next line repeats the
        ' search to show its length.
        TempBlock = MyXPVn_Support.StringAfterChar(DataBlock, Chr(XPADCDataHeader))
        lblLength.Text = Convert.ToString(MyXPVn_Support.StringAfterChar(DataBlock, Chr(XPADCDataHeader)).Length)
        ' ShowTransmittedData formats the post-header block for display.
        tbDataOutput.Text = MyXPVn_Support.ShowTransmittedData(TempBlock)


    End Sub
End Class
