' Main window of a USB test tool for A/D devices: it searches for a device, completes the
' connection, streams samples and shows them as numbers, bar graphs and coloured channel labels,
' with optional heart-rate, tacho, sampling-rate and info panels. USBConnectionTimer searches
' while WasConnected is False and reads data once ConnectionComplete sets it. Its reading ticks,
' USB_Read_Period ticks and StopStreaming all go through ReadDataStream, which reads and parses
' via XPVn_Support and turns a failed read into the SysFail disconnect path. Shared variables such
' as Device, LastDevice, Run_Flag, CurIndex and ZeroValue carry state between methods, and user
' choices persist in My.Settings.
Imports System.IO

Public Class MainForm
    ''' <summary>
    ''' Three public integer constants holding 2, 8 and 10, readable by other code as MainForm.Vers,
    ''' MainForm.RevNum and MainForm.SubRevNum without a form instance.
    ''' </summary>
    Public Const Vers As Integer = 2
    Public Const RevNum As Integer = 8
    Public Const SubRevNum As Integer = 10

    ''' <summary>
    ''' Each tick hands control to ServiceUSBReadDelay on a newly created XPVn_Support. This form
    ''' neither starts nor stops the USB_Read_Delay timer, so the tick rate and enabling are decided
    ''' by the code that does.
    ''' </summary>
    Private Sub USB_Read_Delay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USB_Read_Delay.Tick
        Dim MyXPVn_Support As New XPVn_Support
        MyXPVn_Support.ServiceUSBReadDelay()
    End Sub

    ''' <summary>
    ''' timeGetTime returns milliseconds since the system started; StartRun and TotalRun are in those
    ''' units.
    ''' </summary>
    Public Shared Function timeGetTime() As Integer
        ' Environment.TickCount is a signed 32-bit count that wraps to a negative value after
        ' about 24.9 days of system uptime, so StartRun and the later reading in StopStreaming are
        ' raw tick values, not times of day.
        Return Environment.TickCount
    End Function

    Private Sub USB_Read_Period_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USB_Read_Period.Tick
        ' While streaming, each tick performs one read and parse. StopOnBufferFull is passed as
        ' the AutoStop argument that ReadDataStream forwards to ParseOnFly, whereas the connection
        ' timer always passes True.
        ReadDataStream(StopOnBufferFull)
    End Sub
    '**********************************************************************************************************
    ' USB Connections status check
    '**********************************************************************************************************
    Private Sub USBConnectionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBConnectionTimer.Tick
        ' The timer has two roles. After a connection has completed (WasConnected), each tick
        ' reads and parses data just as the streaming timer does; otherwise each tick makes one
        ' detection attempt and decides whether to start the device.
        Dim MyXPVn_Support As New XPVn_Support
        '-------------------------------------------------------------------------------------------------------------
        'SysFail flag is set in the Parse_TS_Packets if a bad packet is detected. In this case the SysFail flag is tested
        'to break up the connection until a device is available again and matches the code set by the XPV6+ option switch.
        'This means that the code is made to wait until hardware recovery if this happens. This removes the requirement to
        'reset the device every time a CRC error occurs.
        'RestartCounter is set by a reset command.
        '-------------------------------------------------------------------------------------------------------------
        If WasConnected Then
            ' NoDataThisTime is cleared first so that ReadDataStream goes on to ReadToBuffer
            ' instead of calling RecoverFromDataLoss and returning early.
            NoDataThisTime = False
            ' AutoStop is True here, unlike the streaming timer, which passes StopOnBufferFull.
            ReadDataStream(True)
            ' A ReadStatus above 1 counts as a failed read. By this point ReadDataStream has
            ' already set SysFail, stopped USB_Read_Period and changed the interval to
            ' DisconnectWaitPeriod. Clearing WasConnected makes the next tick search for a device
            ' instead of reading.
            If ReadStatus > 1 Then
                WasConnected = False
            End If
        Else
            ' The timer is stopped while an attempt runs, so no further tick arrives in the middle
            ' of it. The NotFound branch and the discard branch below turn it back on. On the
            ' StartingDevice path it stays off until other code, for example ConnectionComplete on
            ' SysFail or LookAgainForDevice, enables it again.
            USBConnectionTimer.Enabled = False
            ' GetUSBConnectionStatus yields a device code. NotFound keeps polling; any other code
            ' leads either to a start attempt or to the discard branch, depending on
            ' RestartCounter.
            Device = MyXPVn_Support.GetUSBConnectionStatus

            '-------------------------------------------------------------------------------------------------------
            'Reset zero values and LastTachoStatus if the device changes
            '-------------------------------------------------------------------------------------------------------
            ClearZeroValues()
            ' -5 means no device. The flags are cleared before the title is set, so the title
            ' reads NOT FOUND. Polling continues and the USB information menu stays disabled.
            If Device = NotFound Then MyXPVn_Support.ResetDeviceFlags()
            ' SetXPVTEXTFromDevice returns at once when the code equals LastDevice. Polling with
            ' no device therefore rewrites the title only on the first NotFound, not on every
            ' tick.
            SetXPVTEXTFromDevice(Device)
            If Device = NotFound Then
                ' Passing Force=True makes ShowRunning compute the label immediately. For any code
                ' below XPV6 it returns Blank.
                lRunStop.Text = ShowRunning(False, Device, True)
                USBConnectionTimer.Enabled = True
                USBToolStripMenuItem.Enabled = False
            Else
                ' RestartCounter decides what happens to a detected device. A nonzero value starts
                ' it at StartingBaudRate. A zero value discards this detection: the device is
                ' treated as NotFound, its flags are reset, polling resumes with the USB menu
                ' disabled, and RestartCounter is reloaded with RESTART before the next tick.
                If RestartCounter Then
                    ' StartingDevice receives the baud rate read from My.Settings at load.
                    ' ConnectionComplete later stores DeviceBaudRate back into
                    ' My.Settings.BaudRate, so the next program start begins from that rate.
                    MyXPVn_Support.StartingDevice(StartingBaudRate)
                Else
                    Device = NotFound
                    MyXPVn_Support.ResetDeviceFlags()
                    USBConnectionTimer.Enabled = True
                    USBToolStripMenuItem.Enabled = False
                    RestartCounter = RESTART
                End If
            End If
        End If
    End Sub
    '**********************************************************************************************************
    ' Reset Some Information
    '**********************************************************************************************************
    Public Sub ResetDisplayFeatures()
        ' Returns the window to its idle look. The info boxes are emptied only when Device is
        ' below Connected, so a connected device keeps its text. Start, zero and Live Update are
        ' disabled, and the run and packet labels are forced to their idle text.
        If Device < Connected Then tbSystemInformation.Text = ""
        If Device < Connected Then tbADSettings.Text = ""
        lRunStop.Text = ShowRunning(False, Device, True)
        lPackets.Text = ShowPacket(False, Device)
        buttonStartStop.Text = "Start Data Stream  "
        ViewSamples(False)
        cbLiveUpdate.Enabled = False
        buttonStartStop.Enabled = False
        buttonZero.Enabled = False
        ' When Device is below XPV6, DeviceType(NotFound) zeroes the bars and readings and unticks
        ' every channel box.
        If Device < XPV6 Then DeviceType(NotFound)
        cbChannelEnable1.ForeColor = Color.Peru
        cbChannelEnable2.ForeColor = Color.Peru
        cbChannelEnable3.ForeColor = Color.Peru
        cbChannelEnable4.ForeColor = Color.Peru
        cbChannelEnable5.ForeColor = Color.Peru
        ' Peru on cbDAChannel doubles as the D/A disabled marker. After this, the next
        ' BarChannelEnables call disables the D/A slider until SetDAEnable recolours the box
        ' ForestGreen.
        cbDAChannel.ForeColor = Color.Peru

        Dim cnt As Integer
        ' BarScale runs from 1 to Channels. The tbChannelData handlers divide 65536 by these
        ' entries, so a zero entry would break the bar calculation; ScaleBy1 is the neutral scale
        ' used when no device is present.
        For cnt = 1 To Channels Step 1
            BarScale(cnt) = ScaleBy1
        Next
    End Sub
    '**********************************************************************************************************
    ' Complete the connection
    '**********************************************************************************************************
    Public Sub ConnectionComplete()
        ' Finishes a connection attempt. It saves DeviceBaudRate, handles a SysFail result, and
        ' then either configures the whole window for the device when UpdateOptionList succeeds or
        ' requests a forced hardware reset when it does not.
        Dim MyXPVn_Support As New XPVn_Support
        My.Settings.BaudRate = DeviceBaudRate
        Me.Cursor = Cursors.Default
        ' A SysFail result puts the window back into searching: polling restarts, Device becomes
        ' NotFound and the USB information menu is disabled. The option-list step below still runs
        ' afterwards.
        If SysFail Then
            MyXPVn_Support.ResetDeviceFlags()
            USBConnectionTimer.Enabled = True
            USBDisconnection = False
            Device = NotFound
            USBToolStripMenuItem.Enabled = False
        End If

        ' UpdateOptionList decides the outcome. On success, Device is derived by OptionToDevice
        ' from XPV6Product, which is the product choice loaded from settings or picked in the XPV6
        ' menu. The device is set to its stopped state and every buffer is purged before the
        ' display is rebuilt.
        If MyXPVn_Support.UpdateOptionList Then
            Device = MyXPVn_Support.OptionToDevice(XPV6Product)
            MyXPVn_Support.DeviceToStartStop(Device)
            MyXPVn_Support.Purge(ALL)
            EnableXPVTESTControls()
            SetXPVTEXTFromDevice(Device)
            ' InitialiseTheDisplay needs Device already set, because it rebuilds the channel area
            ' through DeviceType(Device).
            InitialiseTheDisplay()
            lRunStop.Text = ShowRunning(False, Device, True)
            ' OptionList(7) selects the packet label. True gives "Short Packet" and False gives
            ' "Long Packet", and only devices above XPV6BMS show either.
            lPackets.Text = ShowPacket(OptionList(7), Device)    ' Display Packet 
            ' Setting WasConnected switches USBConnectionTimer from searching to reading.
            WasConnected = True
            USBToolStripMenuItem.Enabled = True
            ' SecurityWarningCheck and CrystalTest both act only when AccessLevel is above 1.
            SecurityWarningCheck()
            CrystalTest()
        Else
            MyXPVn_Support.XPVn(ForceHardwareReset, DeviceBaudRate)
        End If
    End Sub
    '**********************************************************************************************************
    ' Read the data stream from the device
    '**********************************************************************************************************
    Private Sub ReadDataStream(ByVal AutoStop As Boolean)
        ' Shared by both timers and StopStreaming. It refreshes the run label, resends the D/A
        ' value every DELAY120 calls, reads the device into the buffer, turns a failed read into
        ' the SysFail disconnect state, and then parses and displays the data unless DataReading
        ' is set.
        Dim MyXPVn_Support As New XPVn_Support
        ' Force is False here, so the blinking Running/Blank label changes only when its
        ' ShowRunning countdown runs out.
        lRunStop.Text = ShowRunning(Run_Flag, Device, False)
        ' DAUpdateCounter counts calls down and is reloaded with DELAY120 when it reaches zero. If
        ' DELAY120 were 3, the value would be resent on every third call. hsDAChannel_Scroll
        ' reloads the counter, so a fresh slider move is not repeated here at once.
        DAUpdateCounter = DAUpdateCounter - 1
        If DAUpdateCounter = 0 Then
            DAUpdateCounter = DELAY120
            ' No D/A write is attempted while SysFail is set.
            If Not SysFail Then MyXPVn_Support.DAoutput(DtoAValue)
        End If

        If Not SysFail Then
            ' When the previous pass found no data, this call only tries RecoverFromDataLoss and
            ' returns. It skips the failure check and the parse below, and it leaves ReadStatus
            ' unchanged.
            If NoDataThisTime Then
                MyXPVn_Support.RecoverFromDataLoss()
                Exit Sub
            End If
            ' ReadStatus is refreshed only while SysFail is clear. Under SysFail, the failure
            ' block below and the parse further down see the status from the last read that ran.
            ReadStatus = MyXPVn_Support.ReadToBuffer(Run_Flag)
        End If

        ' Any ReadStatus above 1, or an existing SysFail, starts disconnect handling: streaming
        ' reads stop, Device is recomputed and copied into LastDevice, and the connection timer
        ' restarts at DisconnectWaitPeriod. Because LastDevice now equals Device, a later
        ' SetXPVTEXTFromDevice with that same code does nothing.
        If (ReadStatus > 1) Or SysFail Then
            SysFail = True
            USB_Read_Period.Enabled = False
            Device = MyXPVn_Support.OptionToDevice(XPV6Product)
            LastDevice = Device
            USBConnectionTimer.Interval = DisconnectWaitPeriod
            USBConnectionTimer.Enabled = True
            ' The update flags are cleared so that UpdateDisplay and the heart-rate and tacho
            ' routines ignore this read. The parse block below sets UpdateChannels again when
            ' DataReading is False.
            UpdateChannels = False
            UpdateHeartRate = False
            UpdateTacho = False
        End If

        If Not DataReading Then
            UpdateChannels = True
            ' ChannelDisplayEnable follows Live Update, but ParseOnFly receives it only when the
            ' read returned 0. Any other status, including a failure above 1, is parsed with
            ' channel display off.
            ChannelDisplayEnable = cbLiveUpdate.Checked
            If ReadStatus = 0 Then
                MyXPVn_Support.ParseOnFly(Device, ChannelDisplayEnable, AutoStop, OptionList(7), FlowStoppedStatus)
            Else
                MyXPVn_Support.ParseOnFly(Device, False, AutoStop, OptionList(7), FlowStoppedStatus)
            End If
            ' ParseOnFly reports through FlowStoppedStatus, and a value of 5 ends the run.
            ' StopStreaming calls ReadDataStream once more; its AlreadyStopped guard stops the
            ' nested call from stopping the run twice.
            If FlowStoppedStatus = 5 Then StopStreaming(False)
            If Not SysFail Then
                ' CurIndex is 1 for a fresh run (see StartStreaming), so 1 is shown as 0 samples
                ' collected; any other index is shown as it is.
                If CurIndex <> 1 Then
                    tbSamplesCollected.Text = Convert.ToString(CurIndex)
                Else
                    tbSamplesCollected.Text = Convert.ToString(0)
                End If
                ' The rate is LastIndex samples over RelativeRun milliseconds. For example, 5000
                ' samples in 2500 ms gives 5000 * 1000 / 2500 = 2000.0 Samples/Sec. The request
                ' flag is then cleared, so the rate is shown once per request.
                If UpdateSampleRateDisplay Then
                    ShowMeasuredSampleRate((LastIndex * 1000) / RelativeRun)
                    UpdateSampleRateDisplay = False
                End If
            End If
        End If
    End Sub
    '**********************************************************************************************************
    ' Toggle the data stream
    '**********************************************************************************************************
    Public Sub DataStreaming()
        ' Used by the start/stop button. Run_Flag is read here to choose the direction but is not
        ' changed by this method.
        If Not Run_Flag Then
            StartStreaming(False)
        Else
            StopStreaming(False)
        End If
    End Sub
    '**********************************************************************************************************
    ' Start the data stream
    '**********************************************************************************************************
    Public Sub StartStreaming(ByVal State As Boolean)
        Dim MyXPVn_Support As New XPVn_Support
        ' Does nothing while a run is already flagged, so repeated starts are ignored.
        If Not Run_Flag Then
            InitialiseTheDisplay()
            ' Purge(LOGGING) empties the logging buffer before the new run. The logging window
            ' entry stays disabled until StopStreaming re-enables it.
            MyXPVn_Support.Purge(LOGGING)
            frmLoggingDisplay.Enabled = False
            ' LoggingPackets is the inverse of Live Update: packets are not logged while values
            ' are shown live, and they are logged in Test Sampling Rate mode.
            If cbLiveUpdate.Checked Then
                LoggingPackets = False
            Else
                LoggingPackets = True
            End If
            ' Before the first measured value arrives, the rate box shows the configured A/D
            ' sampling rate.
            ShowMeasuredSampleRate(Convert.ToDouble(MyXPVn_Support.GetADSamplingRate))
            MyXPVn_Support.AutoStopOnBadPacket(False, 1, False)
            MyXPVn_Support.AutoStopOnBadPacket(False, 1, False)
            ' FlowStoppedStatus is cleared so that a 5 left over from the previous run cannot stop
            ' this one at its first parse.
            FlowStoppedStatus = 0
            ' While connected, the connection timer reads the stream on its own ticks, so it is
            ' stopped for the run. StopStreaming, or a start that fails, turns it back on.
            USBConnectionTimer.Enabled = False
            ' Any result other than USBisOpen counts as a failed start. Polling is turned back on
            ' and none of the run counters change.
            FlowStatus = MyXPVn_Support.StartDataFlow
            If FlowStatus = USBisOpen Then
                ' CurIndex and LastIndex start at 1, which ReadDataStream displays as 0 collected.
                ' SampleCount starts at 1 and samples is set to DataArraySize.
                CurIndex = 1
                LastIndex = CurIndex
                SampleCount = 1
                UpdateSampleRateDisplay = False
                samples = DataArraySize
                SampleRate = MyXPVn_Support.GetADSamplingRate
                AlreadyStopped = False
                ProgressBarUpdateCounter = 4
                ' Force=True shows Running at once and starts the blink countdown from
                ' RunDisplayCount.
                lRunStop.Text = ShowRunning(True, Device, True)
                buttonStartStop.Text = "Stop Data Stream"
                ' Zeroing is offered only in live mode, where the values being zeroed are on
                ' screen. The Live Update box is locked for the whole run.
                If cbLiveUpdate.Checked Then buttonZero.Enabled = True
                cbLiveUpdate.Enabled = False
                ' StartRun is taken last, after StartDataFlow has succeeded, so TotalRun in
                ' StopStreaming measures from this point.
                StartRun = timeGetTime()
            Else
                USBConnectionTimer.Enabled = True
            End If
        End If
    End Sub
    '**********************************************************************************************************
    ' Stop the data stream
    '**********************************************************************************************************
    Public Sub StopStreaming(ByVal State As Boolean)
        ' Runs at most once per run. AlreadyStopped is set before anything else, so the nested
        ' ReadDataStream below, which can call StopStreaming again through FlowStoppedStatus 5,
        ' falls straight through.
        Dim MyXPVn_Support As New XPVn_Support
        If (Not AlreadyStopped) AndAlso Run_Flag Then
            AlreadyStopped = True
            ' TotalRun is in milliseconds. For example, StartRun 10000 and a stop at 14500 give
            ' 4500.
            TotalRun = timeGetTime() - StartRun
            buttonStartStop.Text = "Start Data Stream  "
            If AccessLevel > 0 Then cbLiveUpdate.Enabled = True
            buttonZero.Enabled = False
            ' Zero offsets and SampleLimit are discarded at the end of every run.
            ClearZeroValues()
            SampleLimit = 0
            lRunStop.Text = ShowRunning(False, Device, True)
            ' StopDataFlow is sent before the final ReadDataStream, so the last read picks up
            ' whatever arrived up to the stop.
            FlowStatus = MyXPVn_Support.StopDataFlow
            ReadDataStream(StopOnBufferFull)
            ' Polling resumes. With WasConnected still set, its ticks keep reading rather than
            ' searching.
            USBConnectionTimer.Enabled = True
            frmLoggingDisplay.Enabled = True
        End If
    End Sub
    '**********************************************************************************************************
    ' Exit the application
    '**********************************************************************************************************
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Stops any running stream, holds the device in reset at StartingBaudRate, stores
        ' AccessLevel, and closes the form.
        Dim MyXPVn_Support As New XPVn_Support
        If Run_Flag Then MyXPVn_Support.StopDataFlow()
        MyXPVn_Support.XPVn(ForceResetHold, StartingBaudRate)
        My.Settings.AccessLevel = AccessLevel
        ' Levels 0 and 1 are stored as 0, so a restart begins without access. XPVTEST_Load applies
        ' the same rule when it reads the level back.
        If AccessLevel < 2 Then My.Settings.AccessLevel = 0
        My.Settings.Save()
        Close()
    End Sub
    '**********************************************************************************************************
    ' Update the channel displays
    '**********************************************************************************************************
    Public Sub UpdateDisplay()
        ' Shows the sample at CurIndex minus each channel's zero offset. For example, a raw 33000
        ' with ZeroValue 32768 shows 232. UpdateChannels is a one-shot request: it is cleared once
        ' the values are written.
        If UpdateChannels Then
            ' Heart rate and tacho refresh only in live mode. With Live Update off, both flags are
            ' cleared before the two routines below run, so those routines do nothing.
            If cbLiveUpdate.Checked Then
                UpdateHeartRate = True
                UpdateTacho = True
            Else
                UpdateHeartRate = False
                UpdateTacho = False
            End If
            ' LocalCh1 is stored even when the channel is unticked, because
            ' tbChannelData1_TextChanged reads it to size the bar.
            LocalCh1 = Channel1(CurIndex)
            If cbChannelEnable1.Checked Then
                ' Both values are converted to Int32 before subtracting, so a reading below its
                ' zero shows as a negative number. Changing Text raises the matching TextChanged
                ' handler, which redraws the bar and recolours the label.
                tbChannelData1.Text = Convert.ToString(Convert.ToInt32(LocalCh1) - Convert.ToInt32(ZeroValue(1)), 10)
            Else
                tbChannelData1.Text = ""
            End If
            LocalCh2 = Channel2(CurIndex)
            If cbChannelEnable2.Checked Then
                tbChannelData2.Text = Convert.ToString(Convert.ToInt32(LocalCh2) - Convert.ToInt32(ZeroValue(2)), 10)
            Else
                tbChannelData2.Text = ""
            End If
            LocalCh3 = Channel3(CurIndex)
            If cbChannelEnable3.Checked Then
                tbChannelData3.Text = Convert.ToString(Convert.ToInt32(LocalCh3) - Convert.ToInt32(ZeroValue(3)), 10)
            Else
                tbChannelData3.Text = ""
            End If
            LocalCh4 = Channel4(CurIndex)
            If cbChannelEnable4.Checked Then
                tbChannelData4.Text = Convert.ToString(Convert.ToInt32(LocalCh4) - Convert.ToInt32(ZeroValue(4)), 10)
            Else
                tbChannelData4.Text = ""
            End If
            LocalCh5 = Channel5(CurIndex)
            If cbChannelEnable5.Checked Then
                tbChannelData5.Text = Convert.ToString(Convert.ToInt32(LocalCh5) - Convert.ToInt32(ZeroValue(5)), 10)
            Else
                tbChannelData5.Text = ""
            End If
            UpdateChannels = False
        End If
        ' Both routines are called every time, but each does work only when its own flag is set.
        UpdateHeartRateDisplay()
        UpdateTachoDisplay()
    End Sub
    '**********************************************************************************************************
    ' Update the tacho display
    '**********************************************************************************************************
    Private Sub UpdateTachoDisplay()
        Dim MyXPVn_Support As New XPVn_Support
        ' Does work only on request. The flag is cleared after one refresh, so the next refresh
        ' needs UpdateDisplay to set it again.
        If UpdateTacho Then
            LastTachoStatus = MyXPVn_Support.GetTachoStatus
            ' NODEVICE hides the tacho fields. DEVICEFAULT and DEVICEOK show them with different
            ' captions. DATAERROR matches an empty case, so the caption and visibility stay as
            ' they were.
            Select Case LastTachoStatus
                Case NODEVICE
                    lTacho.Visible = False
                    tbTachoCount.Visible = False
                Case DATAERROR
                Case DEVICEFAULT
                    lTacho.Text = "Tacho Fault:"
                    lTacho.Visible = True
                    tbTachoCount.Visible = True
                Case DEVICEOK
                    lTacho.Text = "Tacho Count:"
                    lTacho.Visible = True
                    tbTachoCount.Visible = True
            End Select
            ' Only DEVICEOK shows the count at CurIndex; every other status blanks the box.
            If LastTachoStatus = DEVICEOK Then
                tbTachoCount.Text = Convert.ToString(Tachosample(CurIndex))
            Else
                tbTachoCount.Text = ""
            End If
            UpdateTacho = False
        End If
    End Sub
    '**********************************************************************************************************
    ' Update the heart rate display
    '**********************************************************************************************************
    Private Sub UpdateHeartRateDisplay()
        Dim MyXPVn_Support As New XPVn_Support
        ' Runs only when UpdateDisplay has requested it in live mode. The flag is cleared at the
        ' end.
        If UpdateHeartRate Then
            LastHeartRateStatus = MyXPVn_Support.GetHeartRateStatus
            ' NODEVICE, NOSIGNAL and UNCODED get fixed texts, and DATAERROR matches an empty case
            ' that changes nothing. Any other status is shown as a transmitter code number.
            Select Case LastHeartRateStatus
                Case NODEVICE
                    tbHeartRateStatus.Text = "No Heart Rate Monitor"
                    tbHeartRate.Visible = False
                Case DATAERROR
                Case NOSIGNAL
                    tbHeartRate.Visible = True
                    tbHeartRateStatus.Text = "No Heart Rate Signal"
                Case UNCODED
                    tbHeartRate.Visible = True
                    tbHeartRateStatus.Text = "Uncoded Transmitter"
                Case Else
                    tbHeartRate.Visible = True
                    tbHeartRateStatus.Text = "Transmitter Code = " + Convert.ToString(LastHeartRateStatus)
            End Select
            ' A status of zero or more counts as a valid reading, and the rate from GetHeartRate
            ' is shown with BPM. A negative status shows " 0 BPM" and leaves visibility as the
            ' Select set it, so NODEVICE keeps the reading hidden.
            If LastHeartRateStatus >= 0 Then
                tbHeartRate.Text = Convert.ToString(MyXPVn_Support.GetHeartRate) + " BPM"
                tbHeartRate.Visible = True
            Else
                tbHeartRate.Text = " 0 BPM"
            End If
            UpdateHeartRate = False
        End If
    End Sub
#Region "Initialisation"
    ''' <summary>
    ''' Runs once as the form loads. It restores settings, applies the access level and layout,
    ''' loads the product and channel choices, and starts USBConnectionTimer so that searching
    ''' begins after load.
    ''' </summary>
    Private Sub XPVTEST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MyXPVn_Support As New XPVn_Support

        ' LastDevice starts as DeviceError. As long as that differs from NotFound, the
        ' SetXPVTEXTFromDevice call at the end of load does a full update.
        RestartCounter = RESTART
        Device = NotFound
        LastDevice = DeviceError
        ViewTreadmill(False)
        ViewSamples(False)
        ' The designed height is captured before any resize. UpdateTextBoxVisibility derives every
        ' later height from this value, so it must be set before UpdateMenuAccess below resizes
        ' the form.
        XPVTEXTHeight = Me.Height
        ' TreadmillOffset is 0 until a device code is known; UpdateMenuAccess below uses it when
        ' laying out the text boxes.
        TreadmillOffset = 0
        cbLiveUpdate.Checked = My.Settings.LiveUpdate
        LiveUpdateText()

        'Load settings
        Model(1) = My.Settings.ModNum1
        Model(2) = My.Settings.ModNum2
        Model(3) = My.Settings.ModNum3
        Model(4) = My.Settings.ModNum4
        Model(5) = My.Settings.ModNum5
        AccessLevel = My.Settings.AccessLevel
        ' Levels below 2 are read as 0, matching how they are saved on exit.
        If AccessLevel < 2 Then AccessLevel = 0
        ' UpdateMenuAccess sets TextBoxVisibility, resizes through SetTextBoxVisibility, reads the
        ' serial-number log at level 4, and saves AccessLevel if it changed. Levels 0 and 1 also
        ' store 0 in My.Settings.TextBoxVisibility, so the value read back below is 0 for them.
        UpdateMenuAccess(AccessLevel)

        ' Load the settings for the manufacturer and platform support version
        Manuf(1) = My.Settings.Manufact1
        Manuf(2) = My.Settings.Manufact2
        Manuf(3) = My.Settings.Manufact3
        Manuf(4) = My.Settings.Manufact4
        Manuf(5) = My.Settings.Manufact5
        PlatformVersionNumber(1) = My.Settings.PlatVers1
        PlatformVersionNumber(2) = My.Settings.PlatVers2
        PlatformVersionNumber(3) = My.Settings.PlatVers3
        PlatformVersionNumber(4) = My.Settings.PlatVers4
        PlatformVersionNumber(5) = My.Settings.PlatVers5
        TreadmillVersionNumber(1) = My.Settings.TreadVers1
        TreadmillVersionNumber(2) = My.Settings.TreadVers2
        TreadmillVersionNumber(3) = My.Settings.TreadVers3
        TreadmillVersionNumber(4) = My.Settings.TreadVers4
        TreadmillVersionNumber(5) = My.Settings.TreadVers5
        DefaultSerialNumber = My.Settings.DefaultSerialNumber
        LastSerialNumber = My.Settings.LastSerialNumber
        TextBoxVisibility = My.Settings.TextBoxVisibility
        ' XPV6Product is the product variant saved by UpdateXPV6Product. ConnectionComplete later
        ' turns it into Device through OptionToDevice.
        XPV6Product = My.Settings.XPV6Product
        ' The layout is redone with the mask as stored in settings, which may differ from what
        ' UpdateMenuAccess applied when the level was 2 or above.
        UpdateTextBoxVisibility(TextBoxVisibility, TreadmillOffset)

        'Set flags as data blank before first read
        NewSystemInformation = False
        ' The New flags mark info strings that have not been shown yet. SetXPVTEXTFromDevice
        ' copies a string into its box only when its flag is set, and then clears the flag.
        NewADSettings = False
        NewTxData = False

        ClearZeroValues()

        ' Polling starts here. Timer ticks are handled on the form's message loop, so the first
        ' search runs after Load has returned.
        USBConnectionTimer.Enabled = True
        StartingBaudRate = My.Settings.BaudRate
        ' DeviceBaudRate starts equal to StartingBaudRate, and ConnectionComplete saves it back to
        ' settings.
        DeviceBaudRate = StartingBaudRate
        XPV6ADChannelFlags = My.Settings.XPV6Channels

        'Initialise defaults for the entire settings block
        MyXPVn_Support.InitialiseDefaultData()

        '--------------------------------------------------------------------------------------------
        ' Pass defaults because the first thing will be monitor system information
        '--------------------------------------------------------------------------------------------
        ReadSystemInformation = XPVnReadSystemInfo
        ' Device is still NotFound here, so the identity text, model number and title all describe
        ' the no-device state. LookAgainForDevice repeats the same sequence.
        tbDeviceId.Text = MyXPVn_Support.GetDeviceName(Device)    'Retrieve device identity string
        HeadingMsg = "XPVTEST"
        ModelNumber = MyXPVn_Support.DeviceToModelNumber(Device)
        SerialNumber = DefaultSerialNumber
        SetXPVTEXTFromDevice(Device)

    End Sub
    '****************************************************************************************************
    ' Get a string for the packet type
    '****************************************************************************************************

    Private Function ShowPacket(ByVal Packet As Boolean, ByVal Dcode As Integer) As String

        ' Returns an empty string for devices up to XPV6BMS; above that, True maps to Short Packet
        ' and False to Long Packet.
        ShowPacket = ""
        If Dcode > XPV6BMS Then
            If Not Packet Then ShowPacket = "Long Packet"
            If Packet Then ShowPacket = "Short Packet"
        End If
    End Function
    '****************************************************************************************************
    ' Display the sample rate
    '****************************************************************************************************
    Public Sub ShowMeasuredSampleRate(ByVal SampRate As Double)
        ' The format "###0.0" always shows one decimal place and at least one whole digit. For
        ' example, 0.04 shows as 0.0 and 1234.56 as 1234.6.
        tbSampleMeasurement.Text = SampRate.ToString("###0.0") + " Samples/Sec"

        '----------------------------------------------------------------------------------------
        'Show the bad checksum count if the device is capable(at Psoc level five)
        '----------------------------------------------------------------------------------------
        If Device > XPV6BMS Then
            ' Checksum counts appear only above XPV6BMS, and packet counts from XPV6 upward. The
            ' format "#####0" prints whole numbers without separators.
            tbBadChecksumCount.Text = TotalBadChecksumCount.ToString("#####0")
        End If

        If Device >= XPV6 Then
            tbBadPacketCount.Text = TotalBadPacketCount.ToString("#####0")
        End If

    End Sub
    '****************************************************************************************************
    ' Clear the textboxes of configuration and packet data
    '****************************************************************************************************
    Private Sub ClearInfoTextboxes()
        ' Empties the info strings but raises every New flag. The next SetXPVTEXTFromDevice call
        ' that gets past its LastDevice check then writes the empty strings into the boxes.
        SystemInformationString = ""
        ADSettingsString = ""
        TxDataString = ""
        NewSystemInformation = True
        NewADSettings = True
        NewTxData = True
        PCB_Options = ""
    End Sub
    '****************************************************************************************************
    'Enable the XPVTEST common controls
    '****************************************************************************************************
    Private Sub EnableXPVTESTControls()
        ' Readies the common controls after a connection or when Live Update is switched on. The
        ' zero button stays off until a live run starts, and stored zeros are dropped.
        buttonStartStop.Enabled = True
        buttonZero.Enabled = False
        ClearZeroValues()
        If AccessLevel > 0 Then cbLiveUpdate.Enabled = True
        ' LastTachoStatus is set to DEVICEUPDATE so that no earlier tacho status carries over to
        ' the new device.
        LastTachoStatus = DEVICEUPDATE
        ' SetDAEnable runs before cbDAChannel is ticked. If the box was unticked, ticking it
        ' raises cbDAChannel_CheckedChanged, which calls SetDAEnable again with the new state.
        SetDAEnable()
        ' Setting Value in code does not raise Scroll, so the slider returns to 0 without sending
        ' anything to the device.
        hsDAChannel.Value = 0
        cbDAChannel.Checked = True

        ' The XPV6 menus are switched off first and turned on only when XPV6Found.
        ' UpdateXPV6ConfigMenu then resets the channel boxes, and each change can raise a
        ' CheckedChanged handler that updates XPV6ADChannelFlags.
        SetXPV6Type.Enabled = False
        XPV6ToolStripMenuItem.Enabled = False
        If XPV6Found Then
            SetXPV6Type.Enabled = True
            UpdateXPV6ConfigMenu(Device)
            XPV6ToolStripMenuItem.Enabled = True
        End If
    End Sub
    '****************************************************************************************************
    'Disable the XPVTEST common controls
    '****************************************************************************************************
    Private Sub DisableXPVTESTControls()
        'Disable xpvtest control settings so that only the device control settings are displayed
        buttonStartStop.Enabled = True
        ' Performs the same steps as EnableXPVTESTControls except that LastTachoStatus and
        ' SetDAEnable are not touched.
        buttonZero.Enabled = False
        ClearZeroValues()
        If AccessLevel > 0 Then cbLiveUpdate.Enabled = True
        hsDAChannel.Value = 0
        cbDAChannel.Checked = True
        SetXPV6Type.Enabled = False
        XPV6ToolStripMenuItem.Enabled = False
        If XPV6Found Then
            SetXPV6Type.Enabled = True
            UpdateXPV6ConfigMenu(Device)
            XPV6ToolStripMenuItem.Enabled = True
        End If

    End Sub
    '************************************************************************************************
    ' Take the present setting from the device to update the title bar
    '************************************************************************************************

    Public Sub SetXPVTEXTFromDevice(ByVal Dcode As Integer)
        ' Refreshes the title, identity, layout, channel area, menus, info boxes and bar scales
        ' for a device code. It does this only when the code differs from LastDevice, so repeated
        ' calls with the same code return immediately.
        Dim MyXPVn_Support As New XPVn_Support

        If LastDevice = Dcode Then Exit Sub
        LastDevice = Dcode
        ' DeviceFound is set for codes of XPV6 and above and is not cleared by this method. Once
        ' such a code has been seen, ShowXPVnStatus and hsDAChannel_Scroll keep treating a device
        ' as found.
        If Dcode >= XPV6 Then DeviceFound = True
        tbDeviceId.Text = MyXPVn_Support.GetDeviceName(Dcode)    'Retrieve device identity string
        ModelNumber = MyXPVn_Support.DeviceToModelNumber(Dcode)   ' Set the model number global parameter
        ManufacturerName = MyXPVn_Support.DeviceToManufacturer(Dcode) 'Set the manufacturer
        If Dcode > Connected Then      ' -4 is passive mode (listen) which means the PC will not drive any data or be in control if there is a device attached.
            Me.Text = MyXPVn_Support.ShowXPVnStatus(DeviceFound, Dcode, True)
        Else
            Me.Text = MyXPVn_Support.ShowXPVnStatus(DeviceFound, Dcode, False)
        End If
        ' SampleRateTestVisibility shows or hides the treadmill and samples panels and returns
        ' their extra height. That height feeds the text-box layout straight after.
        TreadmillOffset = SampleRateTestVisibility(Dcode, cbLiveUpdate.Checked)
        UpdateTextBoxVisibility(TextBoxVisibility, TreadmillOffset)
        ' This test reads the shared Device, not Dcode. While Device is below 1, the channel area
        ' is blanked through DeviceType(NotFound) whatever code was passed.
        If Device < 1 Then      ' if there is no device then force the bar display empty
            DeviceType(NotFound)
        Else
            DeviceType(Dcode)
        End If
        'Enable A/D Configuration Menu             
        If Dcode > XPV6BMS Then ADSettingsToolStripMenuItem.Enabled = True

        ' Editing can be enabled only for codes above Connected, and only with PasswordMatch. Any
        ' code at or below Connected disables both edit menus and closes the DeviceInformation and
        ' ADSettings forms.
        If Dcode > Connected Then   'No device or USB not processed
            'Enable device configuration edit if password set and matched
            If PasswordMatch Then
                EditToolStripMenuItem.Enabled = True
            End If
        Else
            EditToolStripMenuItem.Enabled = False
            ADSettingsToolStripMenuItem.Enabled = False
            DeviceInformation.Close()
            ADSettings.Close()
        End If

        '------------------------------------------------------------------------------------------------------
        'Update the system text box if new information received
        '------------------------------------------------------------------------------------------------------
        If NewSystemInformation Then
            tbSystemInformation.Text = SystemInformationString
            NewSystemInformation = False
        End If

        '------------------------------------------------------------------------------------------------------
        'Update the A/D settings if new information received
        '------------------------------------------------------------------------------------------------------
        If NewADSettings Then
            tbADSettings.Text = ADSettingsString
            NewADSettings = False
        End If

        '------------------------------------------------------------------------------------------------------
        'Achieved the same function as curscale in the Delphy version
        '------------------------------------------------------------------------------------------------------
        DeviceToBarScale(Dcode)
    End Sub

    Private Sub buttonStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonStartStop.Click
        DataStreaming()
    End Sub
#End Region
#Region "General Display"
    '****************************************************************************************************
    ' Configure the channel components based on connected device
    '****************************************************************************************************
    Public Sub DeviceType(ByVal Device As Integer)
        ' Rebuilds the channel area for a device code. Everything is first zeroed, unticked and
        ' disabled; then the Select ticks the channels that code uses. Inside this method the
        ' parameter hides the shared Device, but CheckedChannelEnables reads the shared Device,
        ' not this argument.
        Dim DisplacementCount, DtoACount, ForceCount As Integer
        Dim MyXPVn_Support As New XPVn_Support

        ' ForceCount is passed to CheckedChannelEnables as the Force code and DisplacementCount
        ' as Disp. A DtoACount above 0 ticks the D/A box.
        ForceCount = MyXPVn_Support.GetResource(FORCECHANNELNUMBER)
        DisplacementCount = MyXPVn_Support.GetResource(DISPLACEMENTCHANNELNUMBER)
        DtoACount = MyXPVn_Support.GetResource(DTOACHANNELNUMBER)
        ' Bars, cached readings and value boxes are cleared before any box changes, so no value
        ' from the previous device remains on screen.
        pbChannel1.Value = 0
        pbChannel2.Value = 0
        pbChannel3.Value = 0
        pbChannel4.Value = 0
        pbChannel5.Value = 0
        LocalCh1 = 0
        LocalCh2 = 0
        LocalCh3 = 0
        LocalCh4 = 0
        LocalCh5 = 0
        tbChannelData1.Text = ""
        tbChannelData2.Text = ""
        tbChannelData3.Text = ""
        tbChannelData4.Text = ""
        tbChannelData5.Text = ""
        pbChannel1.Enabled = False
        tbChannelData1.Enabled = False
        pbChannel2.Enabled = False
        tbChannelData2.Enabled = False
        pbChannel3.Enabled = False
        tbChannelData3.Enabled = False
        pbChannel4.Enabled = False
        tbChannelData4.Enabled = False
        pbChannel5.Enabled = False
        tbChannelData5.Enabled = False
        hsDAChannel.Enabled = False

        '--------------------------------------------------------------------------------------------
        ' Initialise all channel enable checkboxes
        '--------------------------------------------------------------------------------------------
        cbChannelEnable1.CheckState = CheckState.Unchecked
        cbChannelEnable2.CheckState = CheckState.Unchecked
        cbChannelEnable3.CheckState = CheckState.Unchecked
        cbChannelEnable4.CheckState = CheckState.Unchecked
        cbChannelEnable5.CheckState = CheckState.Unchecked
        cbDAChannel.CheckState = CheckState.Unchecked
        ' The D/A box is ticked whenever the device reports at least one D/A channel.
        If DtoACount > 0 Then cbDAChannel.CheckState = CheckState.Checked
        ' Colours are worked out once with every box unticked, which gives Peru throughout. Most
        ' cases below then recompute them after ticking.
        UpdateChannelEnableColours()

        '------------------------------------------------------------------------------------------------
        ' Configure display according to device type
        '------------------------------------------------------------------------------------------------
        Select Case Device
            ' NotFound, and any code not listed, leave every channel unticked with disabled bars.
            Case NotFound
                UpdateChannelEnableColours()
            ' Plain XPV6 enables boxes 1 to 4 and ticks them from the XPCHALL mask, then saves the
            ' mask. Each tick raises the matching CheckedChanged handler, which on an XPV6 may
            ' adjust XPV6ADChannelFlags before it is saved below.
            Case XPV6
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                XPV6ADChannelFlags = XPCHALL
                UpdateChannelEnableColours()
                cbChannelEnable1.Enabled = True
                If (XPV6ADChannelFlags And XPCH1) = XPCH1 Then
                    cbChannelEnable1.Checked = True
                Else
                    cbChannelEnable1.Checked = False
                End If
                cbChannelEnable2.Enabled = True
                If (XPV6ADChannelFlags And XPCH2) = XPCH2 Then
                    cbChannelEnable2.Checked = True
                Else
                    cbChannelEnable2.Checked = False
                End If
                cbChannelEnable3.Enabled = True
                If (XPV6ADChannelFlags And XPCH3) = XPCH3 Then
                    cbChannelEnable3.Checked = True
                Else
                    cbChannelEnable3.Checked = False
                End If
                cbChannelEnable4.Enabled = True
                If (XPV6ADChannelFlags And XPCH4) = XPCH4 Then
                    cbChannelEnable4.Checked = True
                Else
                    cbChannelEnable4.Checked = False
                End If
                BarChannelEnables()
                My.Settings.XPV6Channels = XPV6ADChannelFlags
                My.Settings.Save()
            ' KMS ticks box 1 before the colour pass. The XPCH1 mask then decides boxes 1 to 4,
            ' overriding anything CheckedChannelEnables set for them, and the mask is saved.
            Case XPV6KMS
                cbChannelEnable1.CheckState = CheckState.Checked
                UpdateChannelEnableColours()
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                XPV6ADChannelFlags = XPCH1
                If (XPV6ADChannelFlags And XPCH1) = XPCH1 Then
                    cbChannelEnable1.Checked = True
                Else
                    cbChannelEnable1.Checked = False
                End If
                If (XPV6ADChannelFlags And XPCH2) = XPCH2 Then
                    cbChannelEnable2.Checked = True
                Else
                    cbChannelEnable2.Checked = False
                End If
                If (XPV6ADChannelFlags And XPCH3) = XPCH3 Then
                    cbChannelEnable3.Checked = True
                Else
                    cbChannelEnable3.Checked = False
                End If
                If (XPV6ADChannelFlags And XPCH4) = XPCH4 Then
                    cbChannelEnable4.Checked = True
                Else
                    cbChannelEnable4.Checked = False
                End If
                BarChannelEnables()
                My.Settings.XPV6Channels = XPV6ADChannelFlags
                My.Settings.Save()
            Case XPV6BMS
                cbChannelEnable1.CheckState = CheckState.Checked
                UpdateChannelEnableColours()
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                ' BMS combines XPCH1 and XPCH2, and (XPCH1 Or XPCH2) And XPCH1 equals XPCH1, so
                ' boxes 1 and 2 always pass their bit tests. Boxes 3 and 4 follow their own bits,
                ' and the mask is saved.
                XPV6ADChannelFlags = XPCH1 Or XPCH2
                If (XPV6ADChannelFlags And XPCH1) = XPCH1 Then
                    cbChannelEnable1.Checked = True
                Else
                    cbChannelEnable1.Checked = False
                End If
                If (XPV6ADChannelFlags And XPCH2) = XPCH2 Then
                    cbChannelEnable2.Checked = True
                Else
                    cbChannelEnable2.Checked = False
                End If
                If (XPV6ADChannelFlags And XPCH3) = XPCH3 Then
                    cbChannelEnable3.Checked = True
                Else
                    cbChannelEnable3.Checked = False
                End If
                If (XPV6ADChannelFlags And XPCH4) = XPCH4 Then
                    cbChannelEnable4.Checked = True
                Else
                    cbChannelEnable4.Checked = False
                End If
                BarChannelEnables()
                My.Settings.XPV6Channels = XPV6ADChannelFlags
                My.Settings.Save()
            ' Force, Curve and P400S codes take their boxes only from the force and displacement
            ' counts. XPV6ADChannelFlags is left alone and nothing is saved.
            Case Force_2_200Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Force_2_1000Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            ' Force_2_1000Hz_XPV8 skips CheckedChannelEnables and ticks only channel 5.
            Case Force_2_1000Hz_XPV8
                cbChannelEnable5.CheckState = CheckState.Checked
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Force_3_200Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Force_3_1000Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Force_3_1000Hz_XPV8
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Curve_3_200Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Curve_3_1000Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case Curve_3_1000Hz_XPV8
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case P400S_200Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case P400S_600Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case P400S_1000Hz
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
            Case P400S_1000Hz_XPV8
                CheckedChannelEnables(ForceCount, DisplacementCount)           ' read default channel enable settings
                UpdateChannelEnableColours()
                BarChannelEnables()
        End Select

    End Sub
    '****************************************************************************************************
    ' Enable the bar graphs if the channel is selected
    '****************************************************************************************************
    Private Sub BarChannelEnables()
        ' Each bar follows its box. The D/A slider is enabled unless cbDAChannel is coloured Peru,
        ' so the colour set by SetDAEnable or ResetDisplayFeatures also acts as the D/A enable
        ' state.
        pbChannel1.Enabled = cbChannelEnable1.Checked
        pbChannel2.Enabled = cbChannelEnable2.Checked
        pbChannel3.Enabled = cbChannelEnable3.Checked
        pbChannel4.Enabled = cbChannelEnable4.Checked
        pbChannel5.Enabled = cbChannelEnable5.Checked
        If cbDAChannel.ForeColor = Color.Peru Then
            hsDAChannel.Enabled = False
        Else
            hsDAChannel.Enabled = True
        End If

    End Sub
#End Region
#Region "Start / Stop  Data Stream"
    '****************************************************************************************************
    ' Enable the channel selected
    '****************************************************************************************************
    Private Sub CheckedChannelEnables(ByVal Force As Integer, ByVal Disp As Integer)
        ' Force and Disp are the device's force and displacement counts. Force 1 ticks one
        ' channel, 4 ticks channels 1 to 4, 5 ticks all five, and any other value ticks none. The
        ' method only ticks boxes and never unticks them, so callers clear the boxes beforehand.
        Select Case Force
            Case 1      ' Force XPV6+ channel enable
                ' The shared Device picks the box. Above XPV6BMS force goes to channel 5;
                ' otherwise it goes to channel 2.
                If Device > XPV6BMS Then
                    cbChannelEnable5.CheckState = CheckState.Checked
                Else
                    cbChannelEnable2.CheckState = CheckState.Checked        ' xpv6 non treadmill
                End If

            Case 4      ' Force Medical
                cbChannelEnable1.CheckState = CheckState.Checked
                cbChannelEnable2.CheckState = CheckState.Checked
                cbChannelEnable3.CheckState = CheckState.Checked
                cbChannelEnable4.CheckState = CheckState.Checked

            Case 5      ' Force all channels checked
                cbChannelEnable1.CheckState = CheckState.Checked
                cbChannelEnable2.CheckState = CheckState.Checked
                cbChannelEnable3.CheckState = CheckState.Checked
                cbChannelEnable4.CheckState = CheckState.Checked
                cbChannelEnable5.CheckState = CheckState.Checked
        End Select

        ' Any displacement channel ticks box 5 above XPV6BMS and box 1 otherwise. For example,
        ' Force 1 and Disp 1 on a code above XPV6BMS both land on box 5.
        If Disp > 0 Then
            If Device > XPV6BMS Then
                cbChannelEnable5.CheckState = CheckState.Checked
            Else
                cbChannelEnable1.CheckState = CheckState.Checked
            End If

        End If
    End Sub
    '****************************************************************************************************
    ' Update the channel colour. Active is forestgreen but if not Peru
    '****************************************************************************************************
    Private Sub UpdateChannelEnableColours()
        ' A colour needs both the channel box and Live Update ticked. The reading at CurIndex only
        ' matters when XPV6Found is False, as GetColour shows.
        cbChannelEnable1.ForeColor = GetColour(Channel1(CurIndex), cbChannelEnable1.Checked And cbLiveUpdate.Checked, XPV6Found)
        cbChannelEnable2.ForeColor = GetColour(Channel2(CurIndex), cbChannelEnable2.Checked And cbLiveUpdate.Checked, XPV6Found)
        cbChannelEnable3.ForeColor = GetColour(Channel3(CurIndex), cbChannelEnable3.Checked And cbLiveUpdate.Checked, XPV6Found)
        cbChannelEnable4.ForeColor = GetColour(Channel4(CurIndex), cbChannelEnable4.Checked And cbLiveUpdate.Checked, XPV6Found)
        cbChannelEnable5.ForeColor = GetColour(Channel5(CurIndex), cbChannelEnable5.Checked And cbLiveUpdate.Checked, XPV6Found)
    End Sub
    '****************************************************************************************************
    ' Start/stop live update during data streaming
    '****************************************************************************************************
    Private Sub cbLiveUpdate_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLiveUpdate.CheckedChanged
        Dim MyXPVn_Support As New XPVn_Support
        ' Changes are ignored during a run, and StartStreaming also locks the box. Outside a run,
        ' SampleCount is reset on every change, whatever the access level.
        If Run_Flag Then Exit Sub
        SampleCount = 0
        ' Only users above level 0 can switch modes. At level 0 the tick changes, but nothing
        ' below runs and the choice is not saved.
        If AccessLevel > 0 Then   'must have full password
            LiveUpdateText()
            ' In live mode the channel area is rebuilt, the controls are enabled and packets are
            ' not logged. In test mode the current sample is cleared and shown once, the D/A text
            ' is refreshed and packets are logged.
            If cbLiveUpdate.Checked Then
                DeviceType(Device)
                EnableXPVTESTControls()
                LoggingPackets = False
            Else
                DeviceType(Device)
                MyXPVn_Support.ClearCurrentSample(CurIndex) 'Remove trace on start stop activity
                UpdateChannels = True
                UpdateDisplay()
                tbDAChannel.Text = hsDAChannel.Value.ToString & "%"
                LoggingPackets = True
            End If

            ' The treadmill and samples panels, and therefore the form height, depend on the mode.
            ' The layout is recomputed before the choice is saved.
            TreadmillOffset = SampleRateTestVisibility(Device, cbLiveUpdate.Checked)
            UpdateTextBoxVisibility(TextBoxVisibility, TreadmillOffset)
            My.Settings.LiveUpdate = cbLiveUpdate.Checked
            My.Settings.Save()
        End If
    End Sub
    '****************************************************************************************************
    ' Display the state of live update
    '****************************************************************************************************
    Private Sub LiveUpdateText()
        ' Test mode is labelled "Test Sampling Rate", the same mode in which
        ' SampleRateTestVisibility shows the samples panel.
        If cbLiveUpdate.Checked Then
            cbLiveUpdate.Text = "Live Update"
        Else
            cbLiveUpdate.Text = "Test Sampling Rate"
        End If
    End Sub
    '****************************************************************************************************
    ' Enable the channel if the checkbox is set
    '****************************************************************************************************
    Private Sub cbChannelEnable1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChannelEnable1.CheckedChanged
        ' On an XPV6, a set bit 0 in ChEnStart absorbs one change: the bit is cleared and the mask
        ' is left alone. Otherwise bit 0 of XPV6ADChannelFlags follows the box and is saved. For
        ' example, flags 6 become 7 when ticked and 7 becomes 6 when unticked. And &HE also clears
        ' every bit above 3.
        Dim LocalXPVn_Support As New XPVn_Support
        If LocalXPVn_Support.IsDeviceAnXPV6 Then
            If ChEnStart And (1 << 0) Then
                ChEnStart = ChEnStart And &HE
            Else
                If cbChannelEnable1.Checked Then
                    XPV6ADChannelFlags = XPV6ADChannelFlags Or (1 << 0)
                    pbChannel1.Enabled = True
                Else
                    XPV6ADChannelFlags = XPV6ADChannelFlags And &HE
                    pbChannel1.Enabled = False
                End If
                My.Settings.XPV6Channels = XPV6ADChannelFlags
                My.Settings.Save()
            End If
        End If
    End Sub
    '****************************************************************************************************
    ' Enable the channel if the checkbox is set 
    '****************************************************************************************************
    Private Sub cbChannelEnable2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChannelEnable2.CheckedChanged
        ' Same scheme for bit 1, using the mask &HD (binary 1101). For example, flags 7 with box 2
        ' unticked become 5.
        Dim LocalXPVn_Support As New XPVn_Support
        If LocalXPVn_Support.IsDeviceAnXPV6 Then

            If ChEnStart And (1 << 1) Then
                ChEnStart = ChEnStart And &HD
            Else
                If LocalXPVn_Support.IsDeviceAnXPV6 Then
                    If cbChannelEnable2.Checked Then
                        XPV6ADChannelFlags = XPV6ADChannelFlags Or (1 << 1)
                        pbChannel2.Enabled = True
                    Else
                        XPV6ADChannelFlags = XPV6ADChannelFlags And &HD
                        pbChannel2.Enabled = False
                    End If
                    My.Settings.XPV6Channels = XPV6ADChannelFlags
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub
    '****************************************************************************************************
    ' Enable the channel if the checkbox is set 
    '****************************************************************************************************
    Private Sub cbChannelEnable3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChannelEnable3.CheckedChanged
        ' Same scheme for bit 2, using the mask &HB (binary 1011). For example, flags 7 with box 3
        ' unticked become 3.
        Dim LocalXPVn_Support As New XPVn_Support
        If LocalXPVn_Support.IsDeviceAnXPV6 Then
            If ChEnStart And (1 << 2) Then
                ChEnStart = ChEnStart And &HB
            Else
                If LocalXPVn_Support.IsDeviceAnXPV6 Then
                    If cbChannelEnable3.Checked Then
                        XPV6ADChannelFlags = XPV6ADChannelFlags Or (1 << 2)
                        pbChannel3.Enabled = True
                    Else
                        XPV6ADChannelFlags = XPV6ADChannelFlags And &HB
                        pbChannel3.Enabled = False
                    End If
                    My.Settings.XPV6Channels = XPV6ADChannelFlags
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub
    '****************************************************************************************************
    ' Enable the channel if the checkbox is set 
    '****************************************************************************************************
    Private Sub cbChannelEnable4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChannelEnable4.CheckedChanged
        ' Same scheme for bit 3, using the mask &H7. For example, flags 15 with box 4 unticked
        ' become 7.
        Dim LocalXPVn_Support As New XPVn_Support
        If LocalXPVn_Support.IsDeviceAnXPV6 Then
            If LocalXPVn_Support.IsDeviceAnXPV6 Then
                If ChEnStart And (1 << 3) Then
                    ChEnStart = ChEnStart And &H7
                Else
                    If cbChannelEnable4.Checked Then
                        XPV6ADChannelFlags = XPV6ADChannelFlags Or (1 << 3)
                        pbChannel4.Enabled = True
                    Else
                        XPV6ADChannelFlags = XPV6ADChannelFlags And &H7
                        pbChannel4.Enabled = False
                    End If
                    My.Settings.XPV6Channels = XPV6ADChannelFlags
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub
    '****************************************************************************************************
    ' Enable the channel if the checkbox is set 
    '****************************************************************************************************
    Private Sub cbChannelEnable5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChannelEnable5.CheckedChanged
        ' Channel 5 has no bit in XPV6ADChannelFlags, so only its bar follows the box.
        If cbChannelEnable5.Checked Then
            pbChannel5.Enabled = True
        Else
            pbChannel5.Enabled = False
        End If
    End Sub
    '****************************************************************************************************
    ' Change in amplitude so update the progress bar
    '****************************************************************************************************
    Private Sub tbChannelData1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbChannelData1.TextChanged
        ' Sizes the bar on a 0 to 1000 scale. Range is the distance from the zero offset to full
        ' scale, 65536 / BarScale, and the input is the offset reading times BarGraphAdjustment.
        ' For example, with BarScale 1, zero 0, reading 32768 and adjustment 1, the bar value is
        ' 32768 * 1000 / 65536 = 500.
        Dim Range As Double
        Dim InputValue As Double
        Dim MyXPVn_Support As New XPVn_Support

        ' Range shrinks as the zero rises. For example, with zero 60000 the range is 5536, so a
        ' reading of 62768 (2768 above zero) already fills half the bar.
        Range = Math.Abs(CInt(65536 / BarScale(1)) - CInt(ZeroValue(1)))
        If cbChannelEnable1.Checked Then
            InputValue = Math.Abs(CInt(LocalCh1) - CInt(ZeroValue(1))) * BarGraphAdjustment
        Else
            InputValue = 0
        End If

        ' DataClamp is given 0 and 1000 as bounds, which keeps readings far above the range at the
        ' top of the bar.
        pbChannel1.Value = MyXPVn_Support.DataClamp(CInt(InputValue * 1000 / Range), 0, 1000)
        ' The label colour is recomputed on every text change, so it tracks the live reading
        ' rather than only device changes.
        cbChannelEnable1.ForeColor = GetColour(Channel1(CurIndex), cbChannelEnable1.Checked And cbLiveUpdate.Checked, XPV6Found)
    End Sub
    '****************************************************************************************************
    ' Change in amplitude so update the progress bar
    '****************************************************************************************************
    Private Sub tbChannelData2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbChannelData2.TextChanged
        ' Same calculation as channel 1, using BarScale(2), ZeroValue(2) and LocalCh2.
        Dim Range As Double
        Dim InputValue As Double
        Dim MyXPVn_Support As New XPVn_Support

        Range = Math.Abs(CInt(65536 / BarScale(2)) - CInt(ZeroValue(2)))
        If cbChannelEnable2.Checked Then
            InputValue = Math.Abs(CInt(LocalCh2) - CInt(ZeroValue(2))) * BarGraphAdjustment
        Else
            InputValue = 0
        End If

        pbChannel2.Value = MyXPVn_Support.DataClamp(CInt(InputValue * 1000 / Range), 0, 1000)
        cbChannelEnable2.ForeColor = GetColour(Channel2(CurIndex), cbChannelEnable2.Checked And cbLiveUpdate.Checked, XPV6Found)
    End Sub
    '****************************************************************************************************
    ' Change in amplitude so update the progress bar
    '****************************************************************************************************
    Private Sub tbChannelData3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbChannelData3.TextChanged
        ' Same calculation as channel 1, using BarScale(3), ZeroValue(3) and LocalCh3.
        Dim Range As Double
        Dim InputValue As Double
        Dim MyXPVn_Support As New XPVn_Support

        Range = Math.Abs(CInt(65536 / BarScale(3)) - CInt(ZeroValue(3)))
        If cbChannelEnable3.Checked Then
            InputValue = Math.Abs(CInt(LocalCh3) - CInt(ZeroValue(3))) * BarGraphAdjustment
        Else
            InputValue = 0
        End If

        pbChannel3.Value = MyXPVn_Support.DataClamp(CInt(InputValue * 1000 / Range), 0, 1000)
        cbChannelEnable3.ForeColor = GetColour(Channel3(CurIndex), cbChannelEnable3.Checked And cbLiveUpdate.Checked, XPV6Found)
    End Sub
    '****************************************************************************************************
    ' Change in amplitude so update the progress bar
    '****************************************************************************************************
    Private Sub tbChannelData4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbChannelData4.TextChanged
        ' Same calculation as channel 1, using BarScale(4), ZeroValue(4) and LocalCh4.
        Dim Range As Double
        Dim InputValue As Double
        Dim MyXPVn_Support As New XPVn_Support

        Range = Math.Abs(CInt(65536 / BarScale(4)) - CInt(ZeroValue(4)))
        If cbChannelEnable4.Checked Then
            InputValue = Math.Abs(CInt(LocalCh4) - CInt(ZeroValue(4))) * BarGraphAdjustment
        Else
            InputValue = 0
        End If

        pbChannel4.Value = MyXPVn_Support.DataClamp(CInt(InputValue * 1000 / Range), 0, 1000)
        cbChannelEnable4.ForeColor = GetColour(Channel4(CurIndex), cbChannelEnable4.Checked And cbLiveUpdate.Checked, XPV6Found)
    End Sub
    '****************************************************************************************************
    ' Change in amplitude so update the progress bar
    '****************************************************************************************************
    Private Sub tbChannelData5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbChannelData5.TextChanged
        ' Same calculation as channel 1, using BarScale(5), ZeroValue(5) and LocalCh5.
        Dim Range As Double
        Dim InputValue As Double
        Dim MyXPVn_Support As New XPVn_Support

        Range = Math.Abs(CInt(65536 / BarScale(5)) - CInt(ZeroValue(5)))
        If cbChannelEnable5.Checked Then
            InputValue = Math.Abs(CInt(LocalCh5) - CInt(ZeroValue(5))) * BarGraphAdjustment
        Else
            InputValue = 0
        End If


        pbChannel5.Value = MyXPVn_Support.DataClamp(CInt(InputValue * 1000 / Range), 0, 1000)
        cbChannelEnable5.ForeColor = GetColour(Channel5(CurIndex), cbChannelEnable5.Checked And cbLiveUpdate.Checked, XPV6Found)
    End Sub
    '****************************************************************************************************
    ' Update the channel colour
    '****************************************************************************************************
    Private Function GetChannelColour(ByVal State As System.Windows.Forms.CheckState) As Color

        ' Peru for unchecked, and ForestGreen for both checked and indeterminate states.
        GetChannelColour = Color.Peru
        If State <> CheckState.Unchecked Then
            GetChannelColour = Color.ForestGreen
        End If
    End Function
    '****************************************************************************************************
    ' Update the channel colour
    '****************************************************************************************************
    Private Function GetColour(ByVal InputData As UInt32, ByVal State As Boolean, ByVal IsXPV6 As Boolean) As Color

        ' Returns Peru whenever State is False. When IsXPV6 is False, readings of 0 or above 65534
        ' give Red, and every other reading gives ForestGreen. For example, a non-XPV6 reading of
        ' 65535 shows Red and 1000 shows ForestGreen, while on an XPV6 any reading shows
        ' ForestGreen.
        GetColour = Color.Peru
        If (State = False) Then
            Exit Function
        End If

        If (IsXPV6 = False) Then    'to properly name the parameter
            GetColour = Color.Red	' if there is no XPV6+ device then show the colours in a flat way. 
            If (InputData = 0) Or (InputData > 65534) Then
                Exit Function
            End If
        End If
        GetColour = Color.ForestGreen
    End Function
    '****************************************************************************************************
    ' Set the zero for the channels
    '****************************************************************************************************
    Private Sub buttonZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonZero.Click

        ' Takes the readings at CurIndex as each channel's zero. UpdateDisplay and the bar
        ' handlers subtract these values until ClearZeroValues, StopStreaming or a new connection
        ' clears them.
        ZeroValue(1) = Channel1(CurIndex)
        ZeroValue(2) = Channel2(CurIndex)
        ZeroValue(3) = Channel3(CurIndex)
        ZeroValue(4) = Channel4(CurIndex)
        ZeroValue(5) = Channel5(CurIndex)
        ' Clear Zero becomes available now that nonzero offsets may be stored.
        bClearZero.Enabled = True
    End Sub
    '****************************************************************************************************
    ' Define a string
    '****************************************************************************************************
    Private Function ShowRunning(ByVal RunStop As Boolean, ByVal Dcode As Integer, ByVal Force As Boolean) As String
        ' Builds the run label and makes Running blink. RunLabel starts as LastUpdate, so between
        ' updates the previous label is returned. While running, each call counts RunUpdateCounter
        ' down and updates once it drops below 0. For example, with RunDisplayCount 2, Running is
        ' returned for three calls (counter 2, 1, 0) and Blank appears when it reaches -1.
        Dim Update As Boolean = False
        Dim RunLabel As String = LastUpdate

        If RunStop Then
            RunUpdateCounter = RunUpdateCounter - 1
            If RunUpdateCounter < 0 Then Update = True
        End If

        If Force Then
            Update = True
        End If

        If Update Then
            If Dcode >= XPV6 Then
                ' A stop shows Stopped and clears RunDisplayBlank, so the first update after a
                ' restart shows Running rather than Blank.
                If Not RunStop Then
                    RunLabel = Stopped
                    RunUpdateCounter = RunDisplayCount
                    RunDisplayBlank = False
                Else
                    ' Running and Blank alternate, each holding for its own count, RunDisplayCount
                    ' or RunBlankCount.
                    If RunDisplayBlank Then
                        RunUpdateCounter = RunBlankCount
                        RunDisplayBlank = False
                        RunLabel = Blank
                    Else
                        RunUpdateCounter = RunDisplayCount
                        RunDisplayBlank = True
                        RunLabel = Running
                    End If
                End If
            Else
                ' Codes below XPV6 get Blank whenever an update happens.
                RunLabel = Blank
            End If
            LastUpdate = RunLabel
        End If
        ShowRunning = RunLabel

    End Function
    '****************************************************************************************************
    ' Menu Items
    '****************************************************************************************************
    Private Sub XPVTESTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPVTESTToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub USBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBToolStripMenuItem.Click
        frmUSBInformation.ShowDialog()
    End Sub

    Private Sub ADSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADSettingsToolStripMenuItem.Click
        ADSettings.ShowDialog()
    End Sub

    Private Sub XPV6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPV6ToolStripMenuItem.Click
        fXPV6.Show()
    End Sub

    Private Sub GeneralToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralToolStripMenuItem.Click
        ' The three product menu items store the chosen XPV6 variant through UpdateXPV6Product.
        UpdateXPV6Product(XPV6)
    End Sub

    Private Sub BMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BMSToolStripMenuItem.Click
        UpdateXPV6Product(XPV6BMS)
    End Sub

    Private Sub KMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KMSToolStripMenuItem.Click
        UpdateXPV6Product(XPV6KMS)
    End Sub
    '****************************************************************************************************
    ' Set the device to be displayed on screen
    '****************************************************************************************************
    Private Sub UpdateXPV6Product(ByVal XPV6Type As Integer)

        ' Applies a product choice. Device is recomputed by OptionToDevice, the choice is saved,
        ' the menu ticks and channel boxes are reset, and the channel area is rebuilt. The title
        ' call passes the saved product code rather than Device, and SetXPVTEXTFromDevice skips it
        ' when that code equals LastDevice.
        Dim LocalXPVn_Support As New XPVn_Support
        XPV6Product = XPV6Type
        Device = LocalXPVn_Support.OptionToDevice(XPV6Product)
        My.Settings.XPV6Product = XPV6Type
        My.Settings.Save()
        UpdateXPV6ConfigMenu(XPV6Type)
        DeviceType(Device)
        UpdateChannels = True
        SetXPVTEXTFromDevice(My.Settings.XPV6Product)
        ' BarChannelEnables runs last, so the bars match the boxes after both UpdateXPV6ConfigMenu
        ' and DeviceType have changed them.
        BarChannelEnables()
    End Sub
    '****************************************************************************************************
    ' Configure the XPV6+ menu
    '****************************************************************************************************
    Private Sub UpdateXPV6ConfigMenu(ByVal Dcode As Integer)

        ' Box 1 is ticked and boxes 2 to 5 cleared first. Each change raises its CheckedChanged
        ' handler, which on an XPV6 may update and save XPV6ADChannelFlags before the mask below
        ' is assigned.
        cbChannelEnable1.Checked = True
        cbChannelEnable2.Checked = False
        cbChannelEnable3.Checked = False
        cbChannelEnable4.Checked = False
        cbChannelEnable5.Checked = False

        ' Only the three XPV6 codes change the menu ticks and the mask. XPV6 ends with boxes 1 to
        ' 4 ticked, BMS with 1 and 2, and KMS with 1, and each clears the cached readings 1 to 4.
        ' Any other code only gets the box reset above.
        Select Case Dcode
            Case XPV6
                GeneralToolStripMenuItem.Checked = True
                BMSToolStripMenuItem.Checked = False
                KMSToolStripMenuItem.Checked = False
                cbChannelEnable2.Checked = True
                cbChannelEnable3.Checked = True
                cbChannelEnable4.Checked = True
                XPV6ADChannelFlags = XPCHALL
                LocalCh1 = 0
                LocalCh2 = 0
                LocalCh3 = 0
                LocalCh4 = 0
            Case XPV6BMS
                BMSToolStripMenuItem.Checked = True
                KMSToolStripMenuItem.Checked = False
                GeneralToolStripMenuItem.Checked = False
                XPV6ADChannelFlags = XPCH1 Or XPCH2
                cbChannelEnable2.Checked = True
                LocalCh1 = 0
                LocalCh2 = 0
                LocalCh3 = 0
                LocalCh4 = 0
            Case XPV6KMS
                KMSToolStripMenuItem.Checked = True
                BMSToolStripMenuItem.Checked = False
                GeneralToolStripMenuItem.Checked = False
                XPV6ADChannelFlags = XPCH1
                LocalCh1 = 0
                LocalCh2 = 0
                LocalCh3 = 0
                LocalCh4 = 0
        End Select

    End Sub
    '****************************************************************************************************
    ' Menu Items
    '****************************************************************************************************
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        DeviceInformation.ShowDialog()
    End Sub
    '****************************************************************************************************
    ' Menu Items
    '****************************************************************************************************
    Private Sub EditDeviceDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDeviceDefaults.Click
        SystemParameters.ShowDialog()
    End Sub
    '****************************************************************************************************
    ' Display the device code
    '****************************************************************************************************
    Private Sub ShowDeviceCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDeviceCodeToolStripMenuItem.Click
        ShowDevice.Show()
    End Sub
    '************************************************************************************************
    ' The password sentry menu item
    '************************************************************************************************
    Private Sub PasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordToolStripMenuItem.Click
        Password.Show()
    End Sub

    Private Sub AutoLogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoLogoutToolStripMenuItem.Click
        ' Toggles between level 2 (auto logout off) and level 3 (auto logout on) and saves the
        ' level when it changed. The menu states are not recomputed here, and both levels enable
        ' the same items.
        If AutoLogoutToolStripMenuItem.Enabled Then
            If AutoLogoutToolStripMenuItem.Checked Then
                AutoLogoutToolStripMenuItem.Checked = False
                AccessLevel = 2
            Else
                AutoLogoutToolStripMenuItem.Checked = True
                AccessLevel = 3
            End If
            If My.Settings.AccessLevel <> AccessLevel Then
                My.Settings.AccessLevel = AccessLevel
                My.Settings.Save()
            End If
        End If
    End Sub

    Private Sub frmLoggingDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmLoggingDisplay.Click
        frmLoggingWindow.Show()      'Load the logging window
    End Sub

    Private Sub SerialNumberDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialNumberDatabaseMenuItem.Click
        SerialNumberDatabase.Show()
    End Sub

    Private Sub AutoStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        Dim MyXPVn_Support As New XPVn_Support
        ' A running stream is stopped before the port is closed, and a hardware reset is then
        ' requested at StartingBaudRate.
        If Run_Flag Then StopStreaming(False)
        Close_USB_Port()
        MyXPVn_Support.XPVn(ForceHardwareReset, StartingBaudRate)
    End Sub

    Private Sub ShowDeviceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDeviceInfo.Click
        ' TextBoxVisibility is a 3-bit mask: bit 0 is device info, bit 1 A/D settings and bit 2 Tx
        ' data. Each handler clears its own bit and then sets it from the menu tick. For example,
        ' mask 6 with device info ticked becomes 6 And 6 = 6, then 6 Or 1 = 7.
        TextBoxVisibility = TextBoxVisibility And &H6
        If ShowDeviceInfo.Checked Then
            TextBoxVisibility = TextBoxVisibility Or &H1
        End If
        SetTextBoxVisibility()
    End Sub

    Private Sub ShowADSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowADSettings.Click
        ' Clears bit 1 and sets it again from the tick. For example, mask 7 with A/D settings
        ' unticked becomes 7 And 5 = 5.
        TextBoxVisibility = TextBoxVisibility And &H5
        If ShowADSettings.Checked Then
            TextBoxVisibility = TextBoxVisibility Or &H2
        End If
        SetTextBoxVisibility()
    End Sub

    Private Sub ShowTxData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTxData.Click
        ' Clears bit 2 and sets it again from the tick. For example, mask 7 with Tx data unticked
        ' becomes 7 And 3 = 3.
        TextBoxVisibility = TextBoxVisibility And &H3
        If ShowTxData.Checked Then
            TextBoxVisibility = TextBoxVisibility Or &H4
        End If
        SetTextBoxVisibility()
    End Sub
    '****************************************************************************************************
    ' Setup the textbox and invoke the geometry change
    '****************************************************************************************************
    Private Sub SetTextBoxVisibility()

        ' Saves the mask and lays the form out again with the current TreadmillOffset, which is
        ' needed for the height calculation.
        My.Settings.TextBoxVisibility = TextBoxVisibility
        My.Settings.Save()
        UpdateTextBoxVisibility(TextBoxVisibility, TreadmillOffset)
    End Sub
    '****************************************************************************************************
    ' Check the state of the textboxes
    '****************************************************************************************************
    Private Sub TextBoxChecks(ByVal TextBoxCode As Integer)

        ' Copies the mask onto the three menu ticks. UpdateMenuAccess calls it after changing the
        ' mask, so the ticks match what is shown.
        ShowDeviceInfo.Checked = False
        If (TextBoxCode And &H1) = &H1 Then
            ShowDeviceInfo.Checked = True
        End If
        ShowADSettings.Checked = False
        If (TextBoxCode And &H2) = &H2 Then
            ShowADSettings.Checked = True
        End If
        ShowTxData.Checked = False
        If (TextBoxCode And &H4) = &H4 Then
            ShowTxData.Checked = True
        End If
    End Sub
    '****************************************************************************************************
    ' set the location and height of the textboxes
    '****************************************************************************************************
    Private Sub UpdateTextBoxVisibility(ByVal SelectCode As Integer, ByVal Offset As Integer)
        Dim LocalHeight As Integer

        ' LocalHeight is the captured form height with all three label and box pairs removed; each
        ' case adds back the pairs it shows, plus Offset. For example, with XPVTEXTHeight 600 and
        ' each pair 64 pixels high, LocalHeight is 408, and case 1 with Offset 59 gives 408 + 64 +
        ' 59 = 531.
        LocalHeight = XPVTEXTHeight - lSystemInformation.Height - tbSystemInformation.Height - lADSettings.Height - tbADSettings.Height - lTxData.Height - tbTxData.Height
        ' Visible pairs are stacked from y = 313 + Offset in a fixed order: device info, A/D
        ' settings, Tx data. A code outside 0 to 7 changes no layout, but the menu captions below
        ' are still refreshed.
        Select Case SelectCode
            Case 0
                lSystemInformation.Visible = False
                tbSystemInformation.Visible = False
                lADSettings.Visible = False
                tbADSettings.Visible = False
                lTxData.Visible = False
                tbTxData.Visible = False
                Me.Height = (LocalHeight + Offset)

            Case 1
                lSystemInformation.Location = New System.Drawing.Point(12, (313 + Offset))
                lSystemInformation.Visible = True
                tbSystemInformation.Location = New System.Drawing.Point(12, (329 + Offset))
                tbSystemInformation.Visible = True
                lADSettings.Visible = False
                tbADSettings.Visible = False
                lTxData.Visible = False
                tbTxData.Visible = False
                Me.Height = LocalHeight + lSystemInformation.Height + tbSystemInformation.Height + Offset

            Case 2
                lSystemInformation.Visible = False
                tbSystemInformation.Visible = False
                lADSettings.Location = New System.Drawing.Point(12, (313 + Offset))
                lADSettings.Visible = True
                tbADSettings.Location = New System.Drawing.Point(12, (329 + Offset))
                tbADSettings.Visible = True
                lTxData.Visible = False
                tbTxData.Visible = False
                Me.Height = LocalHeight + lADSettings.Height + tbADSettings.Height + Offset

            Case 3
                lSystemInformation.Location = New System.Drawing.Point(12, (313 + Offset))
                lSystemInformation.Visible = True
                tbSystemInformation.Location = New System.Drawing.Point(12, (329 + Offset))
                tbSystemInformation.Visible = True
                lADSettings.Location = New System.Drawing.Point(12, (377 + Offset))
                lADSettings.Visible = True
                tbADSettings.Location = New System.Drawing.Point(12, (393 + Offset))
                tbADSettings.Visible = True
                lTxData.Visible = False
                tbTxData.Visible = False
                Me.Height = LocalHeight + lSystemInformation.Height + tbSystemInformation.Height + lADSettings.Height + tbADSettings.Height + Offset

            Case 4
                lSystemInformation.Visible = False
                tbSystemInformation.Visible = False
                lADSettings.Visible = False
                tbADSettings.Visible = False
                lTxData.Location = New System.Drawing.Point(12, (313 + Offset))
                lTxData.Visible = True
                tbTxData.Location = New System.Drawing.Point(12, (329 + Offset))
                tbTxData.Visible = True
                Me.Height = LocalHeight + lTxData.Height + tbTxData.Height + Offset

            Case 5
                lSystemInformation.Location = New System.Drawing.Point(12, (313 + Offset))
                lSystemInformation.Visible = True
                tbSystemInformation.Location = New System.Drawing.Point(12, (329 + Offset))
                tbSystemInformation.Visible = True
                lADSettings.Visible = False
                tbADSettings.Visible = False
                lTxData.Location = New System.Drawing.Point(12, (377 + Offset))
                lTxData.Visible = True
                tbTxData.Location = New System.Drawing.Point(12, (393 + Offset))
                tbTxData.Visible = True
                Me.Height = LocalHeight + lSystemInformation.Height + tbSystemInformation.Height + lTxData.Height + tbTxData.Height + Offset

            Case 6
                lSystemInformation.Visible = False
                tbSystemInformation.Visible = False
                lADSettings.Location = New System.Drawing.Point(12, (313 + Offset))
                lADSettings.Visible = True
                tbADSettings.Location = New System.Drawing.Point(12, (329 + Offset))
                tbADSettings.Visible = True
                lTxData.Location = New System.Drawing.Point(12, (352 + Offset))
                lTxData.Visible = True
                tbTxData.Location = New System.Drawing.Point(12, (368 + Offset))
                tbTxData.Visible = True
                Me.Height = LocalHeight + lADSettings.Height + tbADSettings.Height + lTxData.Height + tbTxData.Height + Offset

            Case 7
                lSystemInformation.Location = New System.Drawing.Point(12, (313 + Offset))
                lSystemInformation.Visible = True
                tbSystemInformation.Location = New System.Drawing.Point(12, (329 + Offset))
                tbSystemInformation.Visible = True
                lADSettings.Location = New System.Drawing.Point(12, (377 + Offset))
                lADSettings.Visible = True
                tbADSettings.Location = New System.Drawing.Point(12, (393 + Offset))
                tbADSettings.Visible = True
                lTxData.Location = New System.Drawing.Point(12, (416 + Offset))
                lTxData.Visible = True
                tbTxData.Location = New System.Drawing.Point(12, (432 + Offset))
                tbTxData.Visible = True
                ' With all three pairs shown, the form uses the captured height plus Offset, so no
                ' sum is needed.
                Me.Height = XPVTEXTHeight + Offset

        End Select
        ' The menu captions follow actual label visibility rather than the mask, so they switch
        ' between Show and Hide to match the screen.
        If lADSettings.Visible Then
            ShowADSettings.Text = "Hide A/D Settings"
        Else
            ShowADSettings.Text = "Show A/D Settings"
        End If
        If lSystemInformation.Visible Then
            ShowDeviceInfo.Text = "Hide Device Info"
        Else
            ShowDeviceInfo.Text = "Show Device Info"
        End If
        If lTxData.Visible Then
            ShowTxData.Text = "Hide Tx Data"
        Else
            ShowTxData.Text = "ShowTx Data"
        End If

    End Sub
    '****************************************************************************************************
    ' Condition the treadmill GUI display
    '****************************************************************************************************
    Public Function SampleRateTestVisibility(ByVal ProductCode As Integer, ByVal Update As Boolean) As Integer

        ' Returns the extra form height and shows at most one panel. For codes of 1 or more, live
        ' mode on a treadmill device gives 59 with the treadmill panel, live mode on any other
        ' device gives 0 with neither panel, and test mode gives 89 with the samples panel. Codes
        ' below 1 give 0 and hide both panels.
        SampleRateTestVisibility = 0

        If ProductCode >= 1 Then        'Unknown or newer devices will register
            If Update And DeviceMonitorsTreadMill(ProductCode) Then
                SampleRateTestVisibility = 59
                ViewTreadmill(True)
                ViewSamples(False)
            End If
            If Update And Not DeviceMonitorsTreadMill(ProductCode) Then
                SampleRateTestVisibility = 0
                ViewTreadmill(False)
                ViewSamples(False)
            End If
            If Not Update Then
                SampleRateTestVisibility = 89
                ViewTreadmill(False)
                ViewSamples(True)
            End If
        Else
            SampleRateTestVisibility = 0
            ViewTreadmill(False)
            ViewSamples(False)
        End If
    End Function
    '****************************************************************************************************
    ' Display data received data count
    '****************************************************************************************************
    Private Sub ViewSamples(ByVal State As Boolean)

        ' The counter fields depend on the shared Device: both counters above XPV6BMS, the packet
        ' counter alone from XPV6 to XPV6BMS, and neither below XPV6. The heading's visibility is
        ' finally set to State for every device, overriding the earlier settings.
        lSamplesCollected.Visible = State

        '-------------------------------------------------------------------------------------------
        'If the device is a later model then show the bad checksum count box
        '-------------------------------------------------------------------------------------------
        If Device > XPV6BMS Then
            lBadChecksumCount.Visible = State
            tbBadChecksumCount.Visible = State
            lBadPackets.Visible = State
            tbBadPacketCount.Visible = State
            If State = True Then tbBadChecksumCount.Text = Trim(Str(0))
            lTestSamplingRate.Visible = True
            lTestSamplingRate.Text = "Test Sampling Rate, Data Packets, and Checksums:"
        End If

        If (Device >= XPV6) And (Device <= XPV6BMS) Then
            tbBadPacketCount.Visible = State
            lBadPackets.Visible = State
            lBadChecksumCount.Visible = False
            tbBadChecksumCount.Visible = False
            lTestSamplingRate.Visible = True
            lTestSamplingRate.Text = "Test Sampling Rate and Data Packets:"
        End If

        If Device < XPV6 Then
            tbBadPacketCount.Visible = False
            lBadPackets.Visible = False
            lBadChecksumCount.Visible = False
            tbBadChecksumCount.Visible = False
            lTestSamplingRate.Visible = False
        End If

        tbSamplesCollected.Visible = State
        ' When State is True, the samples-collected and rate boxes are reset to 0 and 0.0
        ' Samples/Sec.
        If State = True Then tbSamplesCollected.Text = Trim(Str(0))
        lSamplesMeasured.Visible = State
        tbSampleMeasurement.Visible = State
        If State = True Then tbSampleMeasurement.Text = "0.0 Samples/Sec"
        lTestSamplingRate.Visible = State
    End Sub
    '****************************************************************************************************
    ' Display treadmill information subsystecm information
    '****************************************************************************************************
    Private Sub ViewTreadmill(ByVal State As Boolean)

        ' Shows or hides the whole heart-rate and tacho panel. UpdateHeartRateDisplay and
        ' UpdateTachoDisplay later change some of these controls again, depending on the status
        ' they read.
        lHeartRate_Tacho.Visible = State
        lHeartRateStatus.Visible = State
        tbHeartRateStatus.Visible = State
        LHeartRate.Visible = State
        tbHeartRate.Visible = State
        lTacho.Visible = State
        tbTachoCount.Visible = State
    End Sub
    '****************************************************************************************************
    ' Condidition for displaying tread mill information
    '****************************************************************************************************
    Public Function DeviceMonitorsTreadMill(ByVal DCode As Integer) As Boolean

        ' True for the nine Force and Curve codes at every rate; P400S codes, the XPV6 family and
        ' any other code give False.
        DeviceMonitorsTreadMill = False
        Select Case DCode
            Case Force_2_200Hz, Force_3_200Hz, Curve_3_200Hz
                DeviceMonitorsTreadMill = True
            Case Force_2_1000Hz, Force_3_1000Hz, Curve_3_1000Hz
                DeviceMonitorsTreadMill = True
            Case Force_2_1000Hz_XPV8, Force_3_1000Hz_XPV8, Curve_3_1000Hz_XPV8
                DeviceMonitorsTreadMill = True
        End Select
    End Function
    '****************************************************************************************************
    ' Update the access status. 
    '****************************************************************************************************
    Public Sub UpdateMenuAccess(ByVal Level As Integer)
        ' Levels map to menu sets. Level 0 locks almost everything and forces the mask to 0, level
        ' 1 also allows Live Update, levels 2 and 3 open hardware and editing with the saved mask,
        ' and level 4 adds the serial-number database. A level outside 0 to 4 leaves the menus as
        ' they were.
        Select Case Level
            Case 0  'Bad Password
                HardwareToolStripMenuItem.Enabled = False
                cbLiveUpdate.Enabled = False
                EditDeviceDefaults.Enabled = False
                ShowADSettings.Enabled = False
                ShowDeviceInfo.Enabled = True
                ShowTxData.Enabled = False
                TextBoxVisibility = 0
                LogoutToolStripMenuItem.Enabled = False
                AutoLogoutToolStripMenuItem.Enabled = False
                SerialNumberDatabaseMenuItem.Enabled = False
                USBToolStripMenuItem.Enabled = False
                My.Settings.TextBoxVisibility = 0
                lAccess.Text = ""
            Case 1
                HardwareToolStripMenuItem.Enabled = False
                cbLiveUpdate.Enabled = True
                EditDeviceDefaults.Enabled = False
                ShowADSettings.Enabled = False
                ShowDeviceInfo.Enabled = True
                ShowTxData.Enabled = False
                LogoutToolStripMenuItem.Enabled = False
                AutoLogoutToolStripMenuItem.Enabled = False
                SerialNumberDatabaseMenuItem.Enabled = False
                USBToolStripMenuItem.Enabled = False
                My.Settings.TextBoxVisibility = 0
                TextBoxVisibility = 0
                lAccess.Text = "S/N Access"
            Case 2  'Good Password - SystemData and ADData are partial textboxes
                HardwareToolStripMenuItem.Enabled = True
                cbLiveUpdate.Enabled = True
                EditDeviceDefaults.Enabled = True
                ShowADSettings.Enabled = True
                ShowDeviceInfo.Enabled = True
                ShowTxData.Enabled = True
                TextBoxVisibility = My.Settings.TextBoxVisibility
                LogoutToolStripMenuItem.Enabled = True
                AutoLogoutToolStripMenuItem.Enabled = True
                SerialNumberDatabaseMenuItem.Enabled = False
                USBToolStripMenuItem.Enabled = True
                lAccess.Text = "Full Access"
            Case 3  'Good Password with auto logout
                HardwareToolStripMenuItem.Enabled = True
                cbLiveUpdate.Enabled = True
                EditDeviceDefaults.Enabled = True
                ShowADSettings.Enabled = True
                ShowDeviceInfo.Enabled = True
                ShowTxData.Enabled = True
                TextBoxVisibility = My.Settings.TextBoxVisibility
                LogoutToolStripMenuItem.Enabled = True
                AutoLogoutToolStripMenuItem.Enabled = True
                SerialNumberDatabaseMenuItem.Enabled = False
                USBToolStripMenuItem.Enabled = True
                lAccess.Text = "Full Access"

            Case 4  'Warning pasword
                HardwareToolStripMenuItem.Enabled = True
                cbLiveUpdate.Enabled = True
                EditDeviceDefaults.Enabled = True
                ShowADSettings.Enabled = True
                ShowDeviceInfo.Enabled = True
                ShowTxData.Enabled = True
                TextBoxVisibility = My.Settings.TextBoxVisibility
                LogoutToolStripMenuItem.Enabled = True
                AutoLogoutToolStripMenuItem.Enabled = True
                SerialNumberDatabaseMenuItem.Enabled = True
                USBToolStripMenuItem.Enabled = True
                lAccess.Text = "Edit Device"
        End Select

        'Load in and read the serial number log file if access is enabled
        If SerialNumberDatabaseMenuItem.Enabled Then
            ' With the database enabled, the log path comes from settings. If the file is absent,
            ' an exclamation sound plays and SerialNumberLogIndex is left at 0.
            SERIALNUMBERLOGFILE = My.Settings.SerialNumberLogFile
            If Not ReadSerialNumberLogFile(SerialNumberLogIndex) Then
                System.Media.SystemSounds.Exclamation.Play()
            Else
                ' After a read, the index is one past the last record. For example, three records
                ' leave it at 4, so SerialNumberLogMax becomes 4 and SerialNumberLogIndex 3, which
                ' points at the newest record.
                SerialNumberLogMax = SerialNumberLogIndex
                SerialNumberLogIndex = SerialNumberLogMax - 1    'default to edit latest record
                HighSnIndex = GetHighestSerialNumber()
            End If
        End If

        'Update textbox visibility
        SetTextBoxVisibility()
        ' The mask is saved and the form resized before the menu ticks are synced with it.
        TextBoxChecks(TextBoxVisibility)
        ' AccessLevel is written only when it differs from the stored value, which avoids a
        ' settings save on every call.
        If My.Settings.AccessLevel <> AccessLevel Then
            My.Settings.AccessLevel = AccessLevel
            My.Settings.Save()
        End If
    End Sub
    '****************************************************************************************************
    ' Logout from the password access. This will close the password file and disable hardware menu
    '****************************************************************************************************
    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click
        ' Level 0 also sets the mask to 0 and saves it, through UpdateMenuAccess.
        AccessLevel = 0
        UpdateMenuAccess(AccessLevel)
    End Sub
    '****************************************************************************************************
    ' Define the display range
    '****************************************************************************************************
    Public Sub DeviceToBarScale(ByVal Dcode As Integer)

        ' XPV6 family: channels 1 to 4 use ScaleBy16 and channel 5 ScaleBy1. P400S codes: channels
        ' 1 to 4 use ScaleBy1 and channel 5 ScaleBy16. Force and Curve codes use ScaleBy1
        ' throughout. Any other code keeps its current scales, which ResetDisplayFeatures returns
        ' to ScaleBy1.
        Select Case Dcode
            Case XPV6
                BarScale(1) = ScaleBy16
                BarScale(2) = ScaleBy16
                BarScale(3) = ScaleBy16
                BarScale(4) = ScaleBy16
                BarScale(5) = ScaleBy1
            Case XPV6KMS
                BarScale(1) = ScaleBy16
                BarScale(2) = ScaleBy16
                BarScale(3) = ScaleBy16
                BarScale(4) = ScaleBy16
                BarScale(5) = ScaleBy1
            Case XPV6BMS
                BarScale(1) = ScaleBy16
                BarScale(2) = ScaleBy16
                BarScale(3) = ScaleBy16
                BarScale(4) = ScaleBy16
                BarScale(5) = ScaleBy1
            Case Force_2_200Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case Force_3_200Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case Curve_3_200Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case P400S_200Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy16
            Case P400S_600Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy16
            Case P400S_1000Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy16
            Case Force_2_1000Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case Force_3_1000Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case Curve_3_1000Hz
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case P400S_1000Hz_XPV8
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy16
            Case Force_2_1000Hz_XPV8
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case Force_3_1000Hz_XPV8
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
            Case Curve_3_1000Hz_XPV8
                BarScale(1) = ScaleBy1
                BarScale(2) = ScaleBy1
                BarScale(3) = ScaleBy1
                BarScale(4) = ScaleBy1
                BarScale(5) = ScaleBy1
        End Select
    End Sub
    '*********************************************************************************************
    ' Invoke to clear the zero value stores
    '*********************************************************************************************
    Private Sub bClearZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClearZero.Click
        ClearZeroValues()

    End Sub
    '*********************************************************************************************
    ' The zero values are cleared
    '*********************************************************************************************
    Private Sub ClearZeroValues()
        ' Zeroes offsets 1 to Channels and disables Clear Zero until buttonZero stores new ones.
        Dim Cnt As Integer

        For Cnt = 1 To Channels Step 1
            ZeroValue(Cnt) = 0
        Next

        bClearZero.Enabled = False
    End Sub
#End Region
#Region "D to A Setup"
    '********************************************************************************************
    'Enable the d to a output
    '********************************************************************************************
    Private Sub cbDAChannel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDAChannel.CheckedChanged
        ' SetDAEnable recolours the box first. In live mode the slider follows the box, and the
        ' percent text is refreshed either way; in test mode the slider is left alone.
        SetDAEnable()
        If cbLiveUpdate.Checked Then
            If cbDAChannel.Checked = False Then
                hsDAChannel.Enabled = False
                tbDAChannel.Text = hsDAChannel.Value.ToString & "%"
            Else
                hsDAChannel.Enabled = True
                tbDAChannel.Text = hsDAChannel.Value.ToString & "%"
            End If
        End If
    End Sub
    '********************************************************************************************
    'Set the Da channel enable text
    '********************************************************************************************
    Private Sub SetDAEnable()
        ' The colour is Peru when the device has no D/A channel or the box is unticked. With both
        ' present, it turns ForestGreen only in live mode; in test mode it keeps its previous
        ' colour.
        Dim LocalXPVn_Support As New XPVn_Support
        If (LocalXPVn_Support.GetResource(DTOACHANNELNUMBER) > 0) And cbDAChannel.Checked Then
            If cbLiveUpdate.Checked Then cbDAChannel.ForeColor = Color.ForestGreen
        Else
            cbDAChannel.ForeColor = Color.Peru
        End If
    End Sub
    '********************************************************************************************
    'Set the value and update the text / DA
    '********************************************************************************************
    Private Sub hsDAChannel_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsDAChannel.Scroll
        ' Each user scroll sends the value straight away when a device has been found and no run
        ' is flagged. During a run, ReadDataStream sends DtoAValue when its countdown expires, and
        ' reloading the counter here restarts that countdown.
        Dim LocalXPVn_Support As New XPVn_Support

        tbDAChannel.Text = hsDAChannel.Value.ToString & "%"
        DtoAValue = hsDAChannel.Value
        DAUpdateCounter = DELAY120
        If DeviceFound AndAlso (Run_Flag = False) Then LocalXPVn_Support.DAoutput(DtoAValue)
    End Sub
    '********************************************************************************************
    'Initialise the display
    '********************************************************************************************
    Public Sub InitialiseTheDisplay()
        ' Clears the current sample, rebuilds the channel area for Device, and forces one
        ' UpdateDisplay so the boxes and bars show the cleared sample.
        Dim LocalXPVn_Support As New XPVn_Support

        LocalXPVn_Support.ClearCurrentSample(CurIndex)
        DeviceType(Device)
        UpdateChannels = True
        tbSamplesCollected.Text = Convert.ToString(0)
        UpdateDisplay()
    End Sub
#End Region
#Region "Security Warning"
    '********************************************************************************************
    'Show the security warning
    '********************************************************************************************
    Private Sub SecurityWarningCheck()
        ' Only users above level 1 are checked. CloseVal is set to 1 whenever the check runs at
        ' that level, and OptionList(6) being False shows the alert.
        If AccessLevel > 1 Then
            CloseVal = 1
            If Not OptionList(6) Then    'Security
                MessageAlert = "Firmware not secure!"
                AlertMessage.Show()
            End If
        End If
    End Sub
#End Region
#Region "Sampling Rate Check"
    '********************************************************************************************
    'Check the sampling rate
    '********************************************************************************************
    Private Sub CrystalTest()
        ' Compares the expected A/D rate with ADClock, at access levels above 1 and only when
        ' GetVersion returns more than 2506. Expected is the sampling rate integer-divided by 10
        ' when Atod_Average(0) is 1, otherwise by 5; for example, 1000 gives 100 or 200. A
        ' NotInitialised device expects 100.
        Dim LocalXPVn_Support As New XPVn_Support
        If AccessLevel > 1 Then
            If LocalXPVn_Support.GetVersion(VersionNumber) > 2506 Then
                If Atod_Average(0) = 1 Then
                    ExpectedRate = LocalXPVn_Support.GetADSamplingRate \ 10
                Else
                    ExpectedRate = LocalXPVn_Support.GetADSamplingRate \ 5
                End If
                If Device = NotInitialised Then ExpectedRate = 100
                MeasuredRate = CShort(ADClock)
                ' The test passes when Expected lies strictly within 2 of Measured. For example,
                ' Measured 100 accepts 99, 100 and 101, and 98 raises the crystal alert.
                If (ExpectedRate > (MeasuredRate - 2)) And (ExpectedRate < (MeasuredRate + 2)) Then
                    Exit Sub
                End If
                MessageAlert = "Sampling Rate Error!...Check A/D crystal."
                CrystalAlert.Show()
            End If
        End If
    End Sub
#End Region
#Region "Serial Number Database"
    '*****************************************************************************************************
    ' Read the serial number file from disk
    '*****************************************************************************************************
    Public Function ReadSerialNumberLogFile(ByRef LocalIndex As Integer) As Boolean
        ' Reads records into the parallel arrays starting at index 1, in the field order
        ' WriteSerialNumberLogFile joins with commas: serial, version, model, date, device. Lines
        ' of two characters or fewer are skipped without using an index. LocalIndex ends one past
        ' the last record, or at 0 when the file is absent.
        Dim CsvLine As String              'used to process the input data
        Dim MyXPVn_Support As New XPVn_Support

        ReadSerialNumberLogFile = False
        LocalIndex = 1          'serial log record index
        Dim LocalFileExists As Boolean = False

        If File.Exists(SERIALNUMBERLOGFILE) Then
            Dim reader As New StreamReader(SERIALNUMBERLOGFILE)
            Do While reader.Peek <> -1          'until the serial number database is empty
                CsvLine = reader.ReadLine      'get the line of csv data
                If CsvLine.Length > 2 Then
                    ' Each length test applies to what is left of the line, not to the field. A
                    ' short remainder gives an empty field, but the text is still cut after the
                    ' next comma.
                    If CsvLine.Length > 10 Then
                        SerialStrings(LocalIndex) = MyXPVn_Support.StringToChar(CsvLine, ",")
                    Else
                        SerialStrings(LocalIndex) = ""
                    End If
                    CsvLine = MyXPVn_Support.StringAfterChar(CsvLine, ",")
                    If CsvLine.Length > 6 Then
                        VersionStrings(LocalIndex) = MyXPVn_Support.StringToChar(CsvLine, ",")
                    Else
                        VersionStrings(LocalIndex) = ""
                    End If
                    CsvLine = MyXPVn_Support.StringAfterChar(CsvLine, ",")
                    If CsvLine.Length > 4 Then
                        ModelStrings(LocalIndex) = MyXPVn_Support.StringToChar(CsvLine, ",")
                    Else
                        ModelStrings(LocalIndex) = ""
                    End If
                    CsvLine = MyXPVn_Support.StringAfterChar(CsvLine, ",")
                    If CsvLine.Length > 9 Then
                        DateStrings(LocalIndex) = MyXPVn_Support.StringToChar(CsvLine, ",")
                    Else
                        DateStrings(LocalIndex) = ""
                    End If
                    CsvLine = MyXPVn_Support.StringAfterChar(CsvLine, ",")
                    ' The device field is taken as the whole remainder, so it is the last item on
                    ' the line.
                    If CsvLine.Length > 0 Then
                        DeviceStrings(LocalIndex) = CsvLine   'last item on csv line
                    Else
                        DeviceStrings(LocalIndex) = ""
                    End If
                    LocalIndex = LocalIndex + 1
                End If
            Loop
            reader.Close()
            ReadSerialNumberLogFile = True
        Else
            ReadSerialNumberLogFile = False
            LocalIndex = 0
        End If
    End Function

    '**************************************************************************************************************	
    'Get the highest serial number in the list
    '**************************************************************************************************************	
    Public Function GetHighestSerialNumber() As Integer

        ' Scans every slot up to SerialArray and returns the index whose serial has the largest
        ' number at character positions 7 to 10. For example, 0042 in slot 3 and 0107 in slot 5
        ' give 5. Ties keep the earlier slot, and 0 is returned when no value exceeds 1.
        Dim sn As String
        Dim current As Integer = 1, cv As Integer
        Dim HighestIndex As Integer = 0           'serial number log index

        For cv = 1 To SerialArray
            If Not SerialStrings(cv) = "" Then
                ' Each non-empty serial must have at least 10 characters with digits in positions
                ' 7 to 10; otherwise Substring or Convert.ToInt32 throws.
                sn = SerialStrings(cv).Substring(6, 4)
                If Convert.ToInt32(sn) > current Then
                    HighestIndex = cv      'store the index of the highest serial number
                    current = Convert.ToInt32(sn)
                End If
            End If
        Next
        GetHighestSerialNumber = HighestIndex
    End Function

    '*****************************************************************************************************
    ' write the serial number file to disk
    '*****************************************************************************************************
    Public Sub WriteSerialNumberLogFile(ByVal MaxIndex As Integer)
        ' Rewrites the whole log. The old file is deleted and records 1 to MaxIndex inclusive are
        ' written as comma-joined lines, in the order ReadSerialNumberLogFile reads back.
        Dim LocalIndex As Integer = 1
        Dim writer As StreamWriter
        If File.Exists(SERIALNUMBERLOGFILE) Then
            File.Delete(SERIALNUMBERLOGFILE)
        End If
        writer = New StreamWriter(SERIALNUMBERLOGFILE)

        For LocalIndex = 1 To MaxIndex Step 1
            writer.WriteLine(SerialStrings(LocalIndex) + "," + VersionStrings(LocalIndex) + "," + ModelStrings(LocalIndex) + "," + DateStrings(LocalIndex) + "," + DeviceStrings(LocalIndex))
        Next
        writer.Close()
    End Sub
#End Region
#Region "USB Look"
    Public Sub LookAgainForDevice()
        ' Restarts searching and resets the identity fields, repeating the load-time sequence.
        ' Device is not changed here, so the title changes only if Device differs from LastDevice.
        Dim MyXPVn_Support As New XPVn_Support
        USBConnectionTimer.Enabled = True
        MyXPVn_Support.InitialiseDefaultData()
        ReadSystemInformation = XPVnReadSystemInfo
        tbDeviceId.Text = MyXPVn_Support.GetDeviceName(Device)    'Retrieve device identity string
        HeadingMsg = "XPVTEST"
        ModelNumber = MyXPVn_Support.DeviceToModelNumber(Device)
        SerialNumber = DefaultSerialNumber
        SetXPVTEXTFromDevice(Device)
    End Sub
#End Region

End Class
