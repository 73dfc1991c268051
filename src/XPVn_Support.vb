Public Class XPVn_Support
    Dim USBReadStatus As Integer
    Dim USBReadFailCount As Integer


    Public Function GetADSamplingRate() As Integer
        GetADSamplingRate = -1
        ' Option 14 wins over option 12: neither gives 200, only 12 gives 600, and 14 gives 1000.
        ' Anything not XPV7, XPV8 or XPV6 gives -1.
        If IsDeviceAnXPV7() Or IsDeviceAnXPV8() Then
            If Not OptionList(12) And Not OptionList(14) Then
                GetADSamplingRate = 200
            ElseIf OptionList(12) And Not OptionList(14) Then
                GetADSamplingRate = 600
            ElseIf OptionList(14) Then
                GetADSamplingRate = 1000
            End If
        End If
        ' An XPV6 reports the last rate passed to SetADSamplingRate, not a rate read back from the
        ' device.
        If IsDeviceAnXPV6() Then GetADSamplingRate = XPV6SampleRate
    End Function


    ''' <summary>
    ''' '"α≅SX" command sets A/D conversion number of samples per second (Samples between 500 and 2).
    ''' </summary>
    ''' <param name="Samples"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetADSamplingRate(ByVal Samples As Integer) As Boolean
        SetADSamplingRate = True : If GetResource(DISPLACEMENTCHANNELS) < 1 Then SetADSamplingRate = False
        '\\Displacement channels are used to determine if it is an EDFd device.

        SetADSamplingRate = SetADSamplingRate And IsXPV6Function() 'This is only applicable for the XPV6

        If Not SetADSamplingRate Then Exit Function
        'The control code has to be converted from samples per second to an equivalent XPV6 period byte.

        If Samples = 0 Then
            USB_write(Chr(XPADSamplingRate) & Chr(0))
        Else
            ' Samples per second become a millisecond period clamped to 2 to 255. 1000 gives 1 and
            ' is sent as 2, 200 gives 5, and 3 gives 333 and is sent as 255. XPV6SampleRate keeps
            ' the requested rate, not the clamped one.
            Dim PeriodValue As Integer = 1000 \ Samples

            If PeriodValue < 2 Then PeriodValue = 2
            If PeriodValue > 255 Then PeriodValue = 255
            USB_write(Chr(XPADSamplingRate) & Chr(PeriodValue))
        End If
        XPV6SampleRate = Samples
    End Function


    ''' <summary>
    ''' 'Set channel Enable Flags
    ''' Applicable to the XPV6 only
    ''' </summary>
    ''' <param name="EnableFlags">Parameter EnableFlags: uses the first four bits of this parameter which set the A/D channel enable flags. A '1' will enable the channel.
    ''' <para>XXXX1000 XPV6</para>
    ''' </param>
    ''' <returns>240 = Error message if function fails</returns>
    ''' <remarks></remarks>
    Public Function SetADChannelFlags(ByVal EnableFlags As Integer) As Integer
        ' Only bits 0 to 3 are kept, so 1Fh becomes 15. The function returns 240 when no XPV6 is
        ' open.
        EnableFlags = EnableFlags And XPADControlBitsMask
        SetADChannelFlags = 240 : If Not IsXPV6Function() Then Exit Function
        SetADChannelFlags = EnableFlags : XPV6ADChannelFlags = EnableFlags
    End Function


    Public Function GetBuzzerState() As Boolean
        GetBuzzerState = XPV6LastBuzzerState
    End Function


    ''' <summary>
    ''' '"α" command buzzer on (Command # 1100 0100)
    ''' '"ε" command buzzer off (Command # 1100 0101)
    ''' </summary>
    ''' <param name="State"></param>
    ''' <remarks></remarks>
    Public Function SetBuzzerState(ByVal State As Boolean) As Boolean
        SetBuzzerState = True : If GetResource(BUZZER) < 1 Then SetBuzzerState = False

        SetBuzzerState = SetBuzzerState And IsXPV6Function() 'This is only applicable for the XPV6

        If Not SetBuzzerState Then Exit Function
        If State Then XPVn(XPBuzzerOn, 0) Else XPVn(XPBuzzerOff, 0)
        XPV6LastBuzzerState = State
    End Function


    ''' <summary>
    ''' Set Buzzer to permanently "on"
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetBuzzerOnAutoOff() As Boolean
        SetBuzzerOnAutoOff = True : If GetResource(BUZZER) < 1 Then SetBuzzerOnAutoOff = False
        '" η " Turn on buzzer with permanent on state (Command # 1100 0110)

        SetBuzzerOnAutoOff = SetBuzzerOnAutoOff And IsXPV6Function() 'This is only applicable for the XPV6

        If Not SetBuzzerOnAutoOff Then Exit Function
        ' The last state is recorded as off, so GetBuzzerState does not report this permanent-on
        ' mode.
        XPVn(XPBuzzerOnAutoOff, 0) : XPV6LastBuzzerState = False
    End Function


    ''' <summary>
    ''' " θ " Turn on buzzer with duration specified by the following byte
    ''' The buzzer duration is clamped between 0.1 and 25.5 seconds. If zero is provided or the value
    ''' is less than 0.1 then the period is set to the minimum value of 0.1 seconds.
    ''' The byte value used has the range of 1 to 255 (to represent 0.1 to 25.5 seconds).
    ''' </summary>
    ''' <param name="Duration"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetBuzzerDuration(ByVal Duration As Single) As Boolean
        If Duration < 0.1 Then Duration = 0.1
        If Duration > 25.5 Then Duration = 25.5
        SetBuzzerDuration = True : If GetResource(BUZZER) < 1 Then SetBuzzerDuration = False

        SetBuzzerDuration = SetBuzzerDuration And IsXPV6Function() 'This is only applicable for the XPV6

        If Not SetBuzzerDuration Then Exit Function
        ' 0.1 to 25.5 s becomes a data byte of 1 to 255. Because of the clamps above, 0 and
        ' negative durations send 1.
        XPVn(XPBuzzerDuration, CInt(Duration * 10))
    End Function
    Public Sub InitialiseDefaultData()
        Dim Index As Integer

        ' Clears options 1 to 31, the full range used when option 16 is on.
        For Index = 1 To MaxOption
            OptionList(Index) = False
        Next
        OptionList(16) = False 'Stops bug fixes on XPV7 - internal flag
        '////////////////////////////////////////////////////////
        'Initialise the product strings on startup. Also used by any other bit that needs these values.
        'Labels will correspond with Device code values.
        ProductName(1) = "Custom Selection" '1
        ' ProductName is indexed by device code, so GetDeviceName and GetProductCode rely on this
        ' numbering.
        ProductName(2) = Model(1) & ", 500Hz" '2
        ProductName(3) = Model(1) & "  KMS, 500Hz" '3
        ProductName(4) = Model(1) & "  BMS, 500Hz" '4
        ProductName(5) = "Force 2, 200Hz" '5
        ProductName(6) = "Force 3, 200Hz"
        ProductName(7) = "Curve 3, 200Hz"
        ProductName(8) = "400S, 200Hz"
        ProductName(9) = "400S, 600Hz"
        ProductName(10) = "400S+, 1000Hz"
        ProductName(11) = "Force 2, 1000Hz"
        ProductName(12) = "Force 3, 1000Hz"
        ProductName(13) = "Curve 3, 1000Hz"
        ProductName(14) = "400S XPV8, 1000Hz"
        ProductName(15) = "Force 2 XPV8, 1000Hz"
        ProductName(16) = "Force 3 XPV8, 1000Hz"
        ProductName(17) = "Curve 3 XPV8, 1000Hz"

        '////////////////////////////////////////////////////////////////////////////////////////
        'Fill String Arrays
        '-------------------------------------------------------------------------------------
        GainString(0) = "UNDEF" : GainString(1) = "1" : GainString(2) = "2" : GainString(3) = "4"
        GainString(4) = "8" : GainString(5) = "16" : GainString(6) = "32" : GainString(7) = "64"
        GainString(8) = "128"
        'XPV7 Sample rate string holds the new sample rates
        SampleRateXPV7String(0) = "UNDEF" 'String offsets start from one so 0 is not used

        SampleRateXPV7String(1) = "50" : SampleRateXPV7String(2) = "60" : SampleRateXPV7String(3) = "100"
        SampleRateXPV7String(4) = "120" : SampleRateXPV7String(5) = "200" : SampleRateXPV7String(6) = "240"
        SampleRateXPV7String(7) = "300" : SampleRateXPV7String(8) = "400" : SampleRateXPV7String(9) = "480"
        SampleRateXPV7String(10) = "600" : SampleRateXPV7String(11) = "1200"
        'XPV7 offset string holds the new offsets
        OffsetXPV7String(0) = "UNDEF" 'String offsets start from one so 0 is not used

        OffsetXPV7String(1) = "-58" : OffsetXPV7String(2) = "-50" : OffsetXPV7String(3) = "-42"
        OffsetXPV7String(4) = "-33" : OffsetXPV7String(5) = "-25" : OffsetXPV7String(6) = "-17"
        OffsetXPV7String(7) = "-8" : OffsetXPV7String(8) = "-1" : OffsetXPV7String(9) = "0"
        OffsetXPV7String(10) = "8" : OffsetXPV7String(11) = "17" : OffsetXPV7String(12) = "25"
        OffsetXPV7String(13) = "33" : OffsetXPV7String(14) = "42" : OffsetXPV7String(15) = "50"
        OffsetXPV7String(16) = "58"
        'XPV8 Sample rates not used
        SampleRateXPV8String(0) = "UNDEF"

        'XPV8 Offsets
        OffsetXPV8String(0) = "UNDEF"
    End Sub

    ''' <summary>
    ''' Checks to see if the XPV6 has identified itself. This returns true if it
    ''' identifies itself during initialisation.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsDeviceAnXPV6() As Boolean
        IsDeviceAnXPV6 = XPV6Found
    End Function


    ''' <summary>
    ''' : Function that checks if the connected device is an XPV7 or XPV8
    ''' </summary>
    ''' <returns>TRUE if connected device is an XVP7 or XPV8</returns>
    ''' <remarks></remarks>
    Public Function IsDeviceAnXPV78() As Boolean
        IsDeviceAnXPV78 = PreProg
    End Function
    Public Function IsDeviceAnXPV7() As Boolean
        IsDeviceAnXPV7 = False
        If PreProg And Not OptionList(15) Then IsDeviceAnXPV7 = True
    End Function


    Public Function IsDeviceAnXPV8() As Boolean
        IsDeviceAnXPV8 = False
        If PreProg And OptionList(15) Then IsDeviceAnXPV8 = True
    End Function


    Public Function IsAnyKnownDeviceConnected() As Boolean
        ' XPVnFound also counts an XPV7 or XPV8 that is not configured yet or was tampered with.
        IsAnyKnownDeviceConnected = IsDeviceAnXPV6() Or IsDeviceAnXPV7() Or IsDeviceAnXPV8() Or XPVnFound
    End Function


    ''' <summary>
    ''' Check if its ok to send data to the XPV6 (no chips found, open failed means don't access the XPV6!)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsXPV6Function() As Boolean
        IsXPV6Function = True

        ' Each call reopens the device at DeviceBaudRate. It succeeds only when the reply matches
        ' USBisOpen.
        If Not IsDeviceAnXPV6() Then
            IsXPV6Function = False
        ElseIf USBisOpen <> Open_USB_Device(DeviceBaudRate) Then
            IsXPV6Function = False
        End If

    End Function
    Public Function IsXPV78Function() As Boolean
        IsXPV78Function = True

        If Not IsDeviceAnXPV7() And Not IsDeviceAnXPV8() Then
            IsXPV78Function = False
        ElseIf USBisOpen <> Open_USB_Device(DeviceBaudRate) Then
            IsXPV78Function = False
        End If

    End Function


    ''' <summary>
    ''' decides if it is worth trying to start the device and if so sets corresponding
    ''' start and stop commands.
    ''' </summary>
    ''' <param name="Dcode">Dcode</param>
    ''' <returns>TRUE if a device needs to be started up or stopped</returns>
    ''' <remarks></remarks>
    Public Function DeviceToStartStop(ByVal Dcode As Integer) As Boolean
        DeviceToStartStop = False

        ' Codes 0, 1 and negative status codes start nothing.
        If Dcode >= XPV6 Then 'Must be a recognised device code
            DeviceToStartStop = True

            If Dcode >= XPV6 And Dcode <= XPV6BMS Then
                UpdateOptionList()
            End If

            ' Option 4 is set only for device codes 2 to 4 in SelectSystem. All four channel flags
            ' on (15) give 8 bytes per packet, matching XPV6BlockLength.
            If OptionList(4) Then
                XPV6BlockLength = FourChannels
                StartCommand = Chr(XPADControlBits) & Chr(XPCHALL) 'Channel enable flags all on
                StopCommand = Chr(XPADControlBits) & Chr(XPCHNONE) 'Channel enable flags all off

                DeviceToStartStop = True
            ElseIf Not OptionList(7) Then
                StartCommand = XPVnStartLong
                StopCommand = XPVnStop
                DeviceToStartStop = True
            Else
                StartCommand = XPVnStartShort
                StopCommand = XPVnStop
                DeviceToStartStop = True
            End If
        End If

    End Function


    ''' <summary>
    ''' Change STOP command following start of dataflow. Also checks if XPV6 and returns TRUE.
    ''' </summary>
    ''' <param name="Flag">False set operating mode to "Internal" otherwise "External"</param>
    ''' <returns>Device found response</returns>
    ''' <remarks></remarks>
    Public Function OnStartDataFlow(ByVal Flag As Boolean) As Boolean
        OnStartDataFlow = IsDeviceAnXPV6()

        If OnStartDataFlow Then

            If Flag Then StopCommand = Chr(XPResetAndStartTimer)
            If Not Flag Then StopCommand = Chr(XPStart)

        End If

        StartCommand = Chr(XPResetAndStartTimer)
    End Function
    Public Function OnStopDataFlow(ByVal Flag As Boolean) As Boolean
        OnStopDataFlow = IsDeviceAnXPV6()

        If OnStopDataFlow Then
            If Flag Then StopCommand = Chr(XPStop)
            If Not Flag Then StopCommand = Chr(XPStopWithoutTimerReset)
        End If

    End Function


    ''' <summary>
    ''' Routine to start transferring samples to the serial port.
    ''' </summary>
    ''' <returns>fail status</returns>
    ''' <remarks></remarks>
    Public Function StartDataFlow() As String
        StartDataFlow = ""

        If IsAnyKnownDeviceConnected() Then

            StartDataFlow = Open_USB_Device(DeviceBaudRate)

            ' Streaming starts only on the exact reply "USB open."; any other reply is returned to
            ' the caller.
            If StartDataFlow = "USB open." Then

                Purge(USBandPACKET)
                If Device >= XPV6 And Device <= XPV6BMS Then
                    ' 1000 samples per second is a 1 ms period and is sent clamped to 2.
                    SetADSamplingRate(XPDefaultSampleRate)
                End If
                UsbWriteFlag = True

                ' Stale text would be parsed as the first packets of the new run, so it is cleared
                ' before the start command.
                RxData = "" 'Erase any data still hanging around

                USB_write(StartCommand) 'Start device transfer
                USBReadFailCount = NoDataCount

                ' The read timer is enabled only after the start command has been sent.
                MainForm.USB_Read_Period.Enabled = True : NoDataThisTime = False : Run_Flag = True
            End If
        End If
    End Function


    ''' <summary>
    ''' Routine to stop transferring samples to the serial port.
    ''' </summary>
    ''' <returns>fail status</returns>
    ''' <remarks></remarks>
    Public Function StopDataFlow() As String
        StopDataFlow = ""
        If IsAnyKnownDeviceConnected() Then
            UsbWriteFlag = True
            USB_write(StopCommand) 'Stop device transfer
        End If

        'Set global flags
        MainForm.USB_Read_Period.Enabled = False : Run_Flag = False

    End Function


    ''' <summary>
    ''' No Data seems to be coming from XPVn device.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RecoverFromDataLoss()
        ' Emptying the USB channel before the stop and the input buffer after it drops any half
        ' packet on either side of the restart. Both purges also zero the bad-packet counts.
        Purge(USB)
        UsbWriteFlag = True
        USB_write(StopCommand)
        Purge(PACKET) 'clear buffer of leftover half samples etc.
        UsbWriteFlag = True 'Switch LEDs to "R" Status
        RxData = "" 'Erase any data still hanging around
        USB_write(StartCommand) 'IA start command
        NoDataThisTime = False

    End Sub

    ''' <summary>
    ''' Read XPVn input buffer.
    ''' </summary>
    ''' <param name="EnableNoDataTest">False disables a No Data reporting</param>
    ''' <returns>USB read status, or 0 when new data was added to the buffer.</returns>
    ''' <remarks></remarks>
    Public Function ReadToBuffer(ByVal EnableNoDataTest As Boolean) As Integer
        NewBlock = USB_read(USBReadStatus)
        NewBufferLength = NewBlock.Length
        OldBufferLength = ReadBlock.Length
        ReadToBuffer = USBReadStatus

        If EnableNoDataTest Then
            NoDataThisTime = True 'Can be set true in double buffered streaming data test
        Else
            NoDataThisTime = False 'Can be set true in double buffered streaming data test
        End If

        NoDataThisTime = True 'Original case
        If NewBufferLength > 0 Then
            ReadToBuffer = 0
            ReadBlock = ReadBlock & NewBlock : NoDataThisTime = False
        End If
    End Function


    ''' <summary>
    ''' Function to purge USB channel and initialise variables
    ''' </summary>
    ''' <param name="PurgeType">0=Purge USBdata
    ''' <para>1=Purge input buffer
    ''' </para><para>2=Purge both channels
    ''' </para><para>3=Purge no-falling-edge-data from sample buffer
    ''' </para><para>4=Purge both channels AND no-falling-edge-data from sample buffer
    ''' </para><para>5=Initialise Bad Packet Variables()
    ''' </para></param>
    ''' <remarks></remarks>
    Public Sub Purge(ByVal PurgeType As Integer)
        'PurgeType:{
        '0`Purge USBdata
        '1`Purge input buffer
        '2`Purge both channels
        '3`Purge no-falling-edge-data from sample buffer
        '4`Purge both channels AND no-falling-edge-data from sample buffer
        '5`Initialise Bad Packet Variables()
        '}

        BadPacketCount = 0 : BadChecksumCount = 0
        ' Every purge type zeroes these counters. Any XPVn call but a D/A value sent while
        ' streaming, and any XPV6Command call, therefore resets the auto-stop counts.
        TotalBadPacketCount = 0 : TotalBadChecksumCount = 0
        Select Case PurgeType
            Case USB 'Empty the USB data channel
                USB_Purge()

            Case PACKET 'Empty the serial input buffer
                ReadBlock = ""

            Case USBandPACKET 'empty both channels
                USB_Purge()
                ReadBlock = ""

            Case DATACHANNELS 'Words that have no-falling-edges and therefore are corrupt
                Dim PurgeIndex As Integer

                For PurgeIndex = 1 To DataArraySize
                    ClearCurrentSample(PurgeIndex)
                Next

            Case ALL 'Everything
                USB_Purge()
                ReadBlock = ""

                Dim PurgeIndex As Integer

                For PurgeIndex = 1 To DataArraySize
                    ClearCurrentSample(PurgeIndex)
                Next

            Case LOGGING 'Purge bad packet replacement variables
                ' Slots 1 to 11 are cleared: the ten-slot ring plus slot 11, which holds the
                ' current packet tail.
                For i = 1 To LogArray

                    'Clear Buffer Overshoots
                    BadSample(i) = 0 : BadPackets(i) = 0
                    RecvdChecksum(i) = 0 : CalcdChecksum(i) = 0
                    PacketData(i) = ""
                Next

                BadIndex = 1
                UnknownErrors = 0

        End Select
    End Sub


    ''' <summary>
    ''' Converts BAUD code to readable string
    ''' </summary>
    ''' <returns>String to show USB baud rate</returns>
    ''' <remarks></remarks>
    Public Function GetBaudRate() As String

        GetBaudRate = ""
        ' Before identification (Device -5) no rate is shown.
        If Device = NotFound Then
            GetBaudRate = USBBitRateString(0)
        Else
            GetBaudRate = USBBitRateString(DeviceBaudRate)
        End If

    End Function


    ''' <summary>
    ''' Returns BRAKE input status
    ''' </summary>
    ''' <returns>-3 NO BUTTON FEATURE on the device
    ''' <para>-2 No data yet
    ''' </para><para>0 BRAKE button NOT pressed
    ''' </para><para>1 BRAKE button pressed
    ''' </para></returns>
    ''' <remarks></remarks>
    Public Function GetBrakeStatus() As Integer

        GetBrakeStatus = NODEVICE : If GetResource(DTOACHANNELNUMBER) = 0 Then Exit Function
        GetBrakeStatus = DATAERROR 'Default status when no data yet

        ' HeartCodeData is only ever 0 or a word with top nibble 5, so this test means a valid
        ' code word has been received.
        If (HeartCodeData And HEARTCODEID) = HEARTCODEID Then 'AND BRAKE - CLOSED/grounded = pressed
            GetBrakeStatus = 1
            If IsDeviceAnXPV6() Then Exit Function
            ' With bit 11 clear the brake reads as pressed. An XPV6 reports pressed without
            ' testing that bit.
            If (HeartCodeData And BrakeFault) = HEARTCODEID Then 'AND BRAKE 1
                'HeartCodeData and &H5800 = Switch mask
                GetBrakeStatus = 1
            Else
                GetBrakeStatus = 0
            End If
        End If

    End Function


    ''' <summary>
    ''' Returns heart rate input status
    ''' </summary>
    ''' <returns>-1 NOT PRESENT
    ''' <para>-2 No data yet
    ''' </para><para>-3 NO HEART RATE FEATURE on the device
    ''' </para><para>0 - 255 HEART RATE
    ''' </para></returns>
    ''' <remarks></remarks>
    Public Function GetHeartRate() As Integer
        ' Get the TACHO status which SHOULD be tied in with the heart beat.
        Dim HeartReading As Integer = GetHeartRateStatus()
        'HeartCodeData holds the information from the port direct - only valid for the XPV7 and XPV8

        GetHeartRate = HeartReading
        ' The heart rate is the high byte of channel 6. For example 4B12h gives 75. \ binds
        ' tighter than And, so the shift happens before the mask.
        If HeartReading >= 0 Then GetHeartRate = CInt(Channel6(CurIndex) \ 256 And BYTEMASK)
    End Function


    ''' <summary>
    ''' Returns HEART RATE status.
    ''' </summary>
    ''' <returns>-1 NOT PRESENT
    ''' <para>-2 No data yet
    ''' </para><para>-3 NO HEART RATE FEATURE on the device
    ''' </para></returns>
    ''' <remarks></remarks>
    Public Function GetHeartRateStatus() As Integer
        'Return the heart rate status of the connected device

        GetHeartRateStatus = NODEVICE : If GetResource(HEARTRATE) = 0 Then Exit Function
        GetHeartRateStatus = DATAERROR 'Default status when no data yet

        If (HeartCodeData And HEARTCODEID) = HEARTCODEID Then 'AND HEART RATE
            GetHeartRateStatus = NOSIGNAL 'NOT PRESENT
            If HeartCodeData And HEARTRATESIGNALMASK Then 'HEART RATE available
                GetHeartRateStatus = UNCODED 'Units of Heart Rate
                If HeartCodeData And HEARTRATECODEMASK Then 'heart value available
                    ' Bit 8 means a heart signal is present and bit 9 means a value is ready. The
                    ' value is the low five bits, so 531Ah gives 26.
                    GetHeartRateStatus = HeartCodeData And TXCODEMASK 'Units of Heart Rate
                End If
            End If
        End If

    End Function


    ''' <summary>
    ''' Returns TACHO status
    ''' GetTachoStatus():Integer
    ''' </summary>
    ''' <returns>-3 NO TACHO FEATURE on the device
    ''' <para>-2 No data yet
    ''' </para><para>0 TACHO available 0-255 available as integer
    ''' </para><para>1 TACHO available but too large to be represented by an integer
    ''' </para></returns>
    ''' <remarks></remarks>
    Public Function GetTachoStatus() As Integer
        'Return the TACHO status of the connected device

        GetTachoStatus = NODEVICE : If GetResource(TACHOMETER) = 0 Then Exit Function 'Value of Resource for Tacho
        GetTachoStatus = DATAERROR 'Default status when no data yet

        If (HeartCodeData And HEARTCODEID) = HEARTCODEID Then 'CODE SPACE Check for NEW tacho
            ' Bit 10 clear gives 1 (too fast to show) and bit 10 set gives 0.
            If (HeartCodeData And TachoFault) = HEARTCODEID Then 'AND TACHO MASK
                '\\HeartCodeData bits:15 14 13 12 Match
                GetTachoStatus = DEVICEOK 'Revs too high to display
            Else
                GetTachoStatus = DEVICEFAULT
            End If
        End If

    End Function


    ''' <summary>
    ''' Returns the manufacturer of the current system
    ''' </summary>
    ''' <returns>Manufacturer of the current system</returns>
    ''' <remarks></remarks>
    Public Function GetManufacturer() As String

        GetManufacturer = NoData
        If Not IsAnyKnownDeviceConnected() Then Exit Function

        GetManufacturer = ManufacturerName
    End Function


    ''' <summary>
    ''' Function to return the connected device model number.
    ''' </summary>
    ''' <returns>Model Number string for the current system</returns>
    ''' <remarks></remarks>
    Public Function GetModelNumber() As String

        GetModelNumber = NoData
        If Not IsAnyKnownDeviceConnected() Then Exit Function

        GetModelNumber = ModelNumber
    End Function


    ''' <summary>
    ''' Get product name for current system
    ''' Returns product description of the current system
    ''' </summary>
    ''' <param name="State">true=long name false otherwise</param>
    ''' <returns>Product name of current system</returns>
    ''' <remarks></remarks>
    Public Function GetProduct(ByVal State As Boolean) As String

        GetProduct = Undefined : If Not IsAnyKnownDeviceConnected() Then Exit Function
        If IsDeviceAnXPV7() Or IsDeviceAnXPV8() Then
            If State Then GetProduct = GetDeviceName(Device) Else GetProduct = GetShortDeviceName(Device)
        End If
    End Function


    ''' <summary>
    ''' Returns device resource for the specified resource number applicable to the connected device.
    ''' </summary>
    ''' <param name="Resource">Resource number with a list of the following resources:
    ''' <para>0: FORCE CHANNELS
    ''' </para><para>1: DISPLACEMENT CHANNELS
    ''' </para><para>2: D TO A CHANNELS
    ''' </para><para>3: HEART RATE MONITOR
    ''' </para><para>4: SWITCH INPUTS
    ''' </para><para>5: TACHO METER INPUT
    ''' </para><para>6: TIMER
    ''' </para><para>7: USER BUZZER CONNECTION
    ''' </para><para>8: ACCELEROMETER CHANNELS
    ''' </para></param>
    ''' <returns>Device resource for the specified resource number
    ''' <para>-1 = Resource Error
    ''' </para><para>-2 = ResourceTable load failed
    ''' </para></returns>
    ''' <remarks></remarks>
    Public Function GetResource(ByVal Resource As Integer) As Integer

        ' The table loads once and is cached in RESOURCETABLELOADED. ResetDeviceFlags clears it,
        ' so a change to Device or OptionList has no effect until then.
        GetResource = UNKNOWNDEVICE : If Not RESOURCETABLELOADED Then If Not LoadResourceTable() Then Exit Function
        GetResource = UNKNOWNRESOURCE
        Select Case Resource
            Case FORCECHANNELNUMBER : Return FORCECHANNELS
            Case DISPLACEMENTCHANNELNUMBER : Return DISPLACEMENTCHANNELS
            Case DTOACHANNELNUMBER : Return DTOACHANNELS
            Case HEARTRATE : Return HEARTRATEAVAILABLE
            Case SWITCHINPUTS : Return SWITCHINPUTSAVAILABLE
            Case TACHOMETER : Return TACHOMETERAVAILABLE
            Case TIMER : Return TIMERAVAILABLE
            Case BUZZER : Return BUZZERAVAILABLE
            Case ACCELEROMETERCHANNELNUMBER : Return ACCELEROMETERCHANNELS
        End Select
        GetResource = UNKNOWNRESOURCE
    End Function


    ''' <summary>
    ''' A serial number is a 10 digit string with the structure:
    '''  YYYYMMNNNN where YYYY is the year, MM month and NNNN a unique counting number,
    '''  unique per month of the year.
    '''   Returns {" serial number } string containing the serial number of the XPV7 or XPV8
    ''' </summary>
    ''' <param name="Type">True = display complete serial number<para>false returns the unique counting 4 digit number</para></param>
    ''' <returns> - serial number string containing the serial number of the XPV7 or XPV8
    ''' <para>  - Not allocated for an XPVn with a preprogrammed serial number
    ''' </para></returns>
    ''' <remarks></remarks>
    Public Function GetSerialNumber(ByVal Type As Boolean) As String

        GetSerialNumber = NoData
        If Not IsAnyKnownDeviceConnected() Then Exit Function
        GetSerialNumber = BadData

        If Not TestSerialNumber() Then Exit Function 'Return code XPV6

        If Type Then  'true=display complete serial number as yyyymmnnnn 
            GetSerialNumber = SerialNumber
        Else 'False = Display just the serial number
            ' An XPV6 serial keeps characters 5 to 7, so "1234007" gives "007". Others keep the
            ' last four of yyyymmnnnn.
            If IsDeviceAnXPV6() Then GetSerialNumber = SerialNumber.Substring(4, 3) Else GetSerialNumber = SerialNumber.Substring(6, 4)
        End If

        '-2 indicates not allocated until manufacture
        Select Case Device
            Case NotInitialised : GetSerialNumber = "Not Allocated"
        End Select

    End Function


    ''' <summary>
    ''' Returns a Integer value from Serial Number. -1 on error.
    ''' </summary>
    ''' <param name="Serial"></param>
    ''' <param name="Dcode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MakeValueFromSerialNumber(ByVal Serial As String, ByVal Dcode As Integer) As Integer

        MakeValueFromSerialNumber = -1 : If Dcode < XPV6 Then Exit Function

        If Not TestForNonDigits(Serial) Then Exit Function 'Returns false if string is empty

        If Dcode >= XPV6 And Dcode <= XPV6BMS Then
            'Length should be 7 characters
            If Serial.Length <> 7 Then Exit Function
            ' Seven digits split 2/2/3 and are summed. So "1203045" gives 12+3+45 = 60.
            MakeValueFromSerialNumber = CInt(Serial.Substring(0, 2))
            MakeValueFromSerialNumber = MakeValueFromSerialNumber + CInt(Serial.Substring(2, 2))
            MakeValueFromSerialNumber = MakeValueFromSerialNumber + CInt(Serial.Substring(4, 3))
        End If

        If Dcode > XPV6BMS Then
            'Length should be 10 characters made up of yyyymmnnnn
            If Serial.Length <> 10 Then Exit Function
            MakeValueFromSerialNumber = CInt(Serial.Substring(0, 4))
            MakeValueFromSerialNumber = MakeValueFromSerialNumber + CInt(Serial.Substring(4, 2))
            MakeValueFromSerialNumber = MakeValueFromSerialNumber + CInt(Serial.Substring(6, 4))
            ' Ten digits split 4/2/4, summed, less 2000. So YYYY = 2010, MM = 05, NNNN = 1234
            ' gives 1249.
            MakeValueFromSerialNumber = MakeValueFromSerialNumber - 2000
        End If
    End Function

    '=======================Returns version number in byte form as "V.X.R.X"=============================
    Public Function GetVersionNumber() As String
        GetVersionNumber = NoData

        If Not IsAnyKnownDeviceConnected() Then Exit Function
        GetVersionNumber = BadData

        If Not TestVersionNumber() Then Exit Function
        GetVersionNumber = VersionNumber

    End Function
    Public Function GetVersion(ByVal VersStr As String) As Integer
        GetVersion = 0 : If Not IsAnyKnownDeviceConnected() Then Exit Function
        If IsDeviceAnXPV6() Then
            ' XPV6 versions use two parts, so "2.5" gives 205. Others use three parts, so "2.5.07"
            ' gives 2507. A non-numeric last part makes CInt throw.
            GetVersion = GetVersion + CInt(Val(StringToChar(Trim(VersStr), ".")) * 100)
            VersStr = StringAfterChar(Trim(VersStr), ".")
            GetVersion = GetVersion + CInt(Trim(VersStr))

        Else
            GetVersion = CInt(Val(StringToChar(Trim(VersStr), ".")) * 1000)
            VersStr = StringAfterChar(Trim(VersStr), ".")
            GetVersion = GetVersion + CInt(Val(StringToChar(Trim(VersStr), ".")) * 100)
            VersStr = StringAfterChar(Trim(VersStr), ".")
            GetVersion = GetVersion + CInt(Trim(VersStr))
        End If

    End Function


    ''' <summary>
    ''' Loads device resources
    ''' </summary>
    ''' <returns>TRUE if device type is known</returns>
    ''' <remarks></remarks>
    Public Function LoadResourceTable() As Boolean

        'Load resource table values for each of the devices
        LoadResourceTable = False
        ' Codes below 2 mark the table as not loaded, so every GetResource call tries to load it
        ' again.
        If Device < XPV6 Then RESOURCETABLELOADED = LoadResourceTable : Exit Function
        ' XPV6 codes other than 2 to 4 leave the force and displacement counts as they were.
        If OptionList(4) Then
            Select Case Device
                Case XPV6 'XPV6 Bike
                    FORCECHANNELS = 4 : DISPLACEMENTCHANNELS = 0

                Case XPV6BMS 'XPV6 BMS
                    FORCECHANNELS = 1 : DISPLACEMENTCHANNELS = 1

                Case XPV6KMS 'XPV6 KMS
                    FORCECHANNELS = 0 : DISPLACEMENTCHANNELS = 1

            End Select

            DTOACHANNELS = 1
            SWITCHINPUTSAVAILABLE = 4
            TACHOMETERAVAILABLE = 0
            TIMERAVAILABLE = 1
            BUZZERAVAILABLE = 1
            HEARTRATEAVAILABLE = 0

            ACCELEROMETERCHANNELS = 0
            LoadResourceTable = True

        Else
            SWITCHINPUTSAVAILABLE = 0 'No Switches
            TIMERAVAILABLE = 0 'NO Timer
            BUZZERAVAILABLE = 0 'NO Buzzer

            If Not OptionList(9) Then 'Old Style PC device
                FORCECHANNELS = 4
                If OptionList(13) Then
                    ACCELEROMETERCHANNELS = 0 : TACHOMETERAVAILABLE = 1

                Else
                    TACHOMETERAVAILABLE = 0
                End If
            ElseIf OptionList(10) Then
                ACCELEROMETERCHANNELS = 0

                FORCECHANNELS = 5 : TACHOMETERAVAILABLE = 1

            Else 'XPV7 Blood device
                FORCECHANNELS = 1
                ACCELEROMETERCHANNELS = 0
                TACHOMETERAVAILABLE = 1

            End If

            'Common to all devices
            If OptionList(2) Then DTOACHANNELS = 1 Else DTOACHANNELS = 0 '//only if D to A installed
            If OptionList(8) Then DISPLACEMENTCHANNELS = 1 Else DISPLACEMENTCHANNELS = 0 '//only with Displacement

            If OptionList(11) Then 'heart rate
                HEARTRATEAVAILABLE = 1
            Else
                HEARTRATEAVAILABLE = 0
            End If
            LoadResourceTable = True

        End If

        RESOURCETABLELOADED = LoadResourceTable

    End Function


    ''' <summary>
    ''' '"O" new device sample period command in milli-seconds (2 to 255)
    ''' </summary>
    ''' <param name="Period">Period value in milli-seconds (1 to 255). Values 1 and 2 are treated as the same parameter.</param>
    ''' <returns>TRUE if no errors with function</returns>
    ''' <remarks></remarks>
    Public Function SetSamplePeriod(ByVal Period As Integer) As Boolean

        If Period < 2 Then Period = 2
        If Period > 255 Then Period = 255

        SetSamplePeriod = IsXPV6Function()

        If Not SetSamplePeriod Then Exit Function
        XPVn(XPADSamplingRate, Period)

    End Function


    ''' <summary>
    ''' '"β" command to REQUEST TICKS, SOFTWARE VERSION and SERIAL NUMBER 
    ''' </summary>
    ''' <returns>TRUE if no errors with function</returns>
    ''' <remarks></remarks>
    Public Function RequestSwAndTime() As Boolean

        RequestSwAndTime = True : If GetResource(SWITCHINPUTS) < 1 Then RequestSwAndTime = False

        If Not RequestSwAndTime Then Exit Function
        XPVn(XPGetSwitchStateAndTime, 0)

    End Function


    ''' <summary>
    ''' D to A output. Clamp input value between 0 and 100. Works with XPV6 as well.
    ''' </summary>
    ''' <param name="Dadata">Input DA value (0 to 100%) for conversion to 0-FFFH or 0-FFH depending on
    ''' if it's an XPV6 or XPV7 connected.</param>
    ''' <returns>-1 = System Failure
    ''' 0 = sent without change
    ''' 1 = sent with value adjusted
    ''' 2 = Unknown Error</returns>
    ''' <remarks></remarks>
    Public Function DAoutput(ByVal Dadata As Single) As Integer
        DAoutput = DAError : If GetResource(DTOACHANNELNUMBER) < 1 Then Exit Function

        If Dadata < 0 Then Dadata = 0 : DAoutput = DAClipped
        If Dadata > 100 Then Dadata = 100 : DAoutput = DAClipped
        ' The comparison is made after clamping, so 120 after an earlier 100 sends nothing and
        ' returns 0.
        If LastDtoAValue = Dadata Then
            DAoutput = DANoChange
        Else
            If IsXPV6Function() Then 'Set DA to a values
                UsbWriteFlag = True

                ' An XPV6 gets 0 to 255. 50% gives CInt(127.5), which rounds to the even 128.
                USB_write(Chr(XPdaout) & Chr(CInt(Dadata * 255 / 100))) 'XPV6 in XPV7 mode

                If DAoutput = DAError Then DAoutput = DANoChange 'Sent without change

            End If

            ' XPV7 and XPV8 get 0 to 4095. 50% gives CInt(2047.5), which rounds to 2048.
            If IsXPV78Function() Then
                ' D to A command + Dadata to be output between 0 and 4095.
                XPVn(UpdateDA, CInt(Dadata * 4095 / 100))

                If DAoutput = DAError Then DAoutput = DANoChange 'Sent without change
            End If

            LastDtoAValue = Dadata
        End If
    End Function


    ''' <summary>
    ''' Function to test and see of USB is connected and device available
    ''' Returns USB device status depending on the connection state and the device found
    ''' GetUSBConnectionStatus():Integer
    ''' </summary>
    ''' <returns> NOT connected or open<para>-5 USBNoDevice!</para><para>Connected but not open</para>
    ''' <para>-4 USBNoDevice!</para><para>(Or device should be closed and open again)</para>
    ''' <para>Disconnected</para><para>-3 !USBNoDevice!</para></returns>
    ''' <remarks></remarks>
    Public Function GetUSBConnectionStatus() As Integer
        'Function returns -5 (NOT connected or open), -4 (connected but not open)
        'or -3 for disconnected

        GetUSBConnectionStatus = 0

        If Mid(Is_USB_Device_Connected(), 1, 3) <> "!!!" Then
            GetUSBConnectionStatus = Connected 'USBNoDevice! or should be closed and open again
        Else
            GetUSBConnectionStatus = NotFound 'NOT connected or open!
        End If
        ' A disconnection recorded in Device overrides what the port reports.
        If Device = Disconnection Then GetUSBConnectionStatus = Disconnection 'Disconnected
    End Function
    Public Sub ResetDeviceFlags()
        'Reset New System Information
        Dim Index As Integer

        'Clear USB Id string
        For Index = 0 To 16 : XPV6IdBytes(Index) = 0 : Next Index

        'Reset strings to empty
        InfoStatus = "" : NewSystemInformation = False
        NewADSettings = False : NewTxData = False
        ReadBlock = "" : SerialNumber = ""
        VersionNumber = "" : SystemInformationString = ""
        ADSettingsString = "" : TxDataString = ""

        PCB_Options = "" : InitialisationTryCounter = 0
        XPV6Found = False : XPVnFound = False : PreProg = False
        XPVnNotConfigured = False : IllegalWrite = False
        DeviceFound = False : StopOnBufferFull = True
        ExecutingInitialisation = False : USBDisconnection = False
        Run_Flag = False : LoggingFlag = False : ExpectingData = False
        SysFail = False : RESOURCETABLELOADED = False
        Device = NotFound : WasConnected = False : ReadUpdatedSerialNumber = False

        'Reset features of the init panel.
        MainForm.ResetDisplayFeatures()

    End Sub


    ''' <summary>
    ''' '"ξ" command reset timer  (Command # 1100 0111)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ResetTimer() As Boolean
        '"ξ" command reset timer  (Command # 1100 0111)
        ResetTimer = True : If GetResource(TIMER) < 1 Then ResetTimer = False

        If Not ResetTimer Then Exit Function

        XPVn(XPResetTimer, 0)

    End Function


    ''' <summary>
    ''' '"ι" command to start timer (Command # 1100 1001)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StartTimer() As Boolean

        StartTimer = True : If GetResource(TIMER) < 1 Then StartTimer = False

        If Not StartTimer Then Exit Function

        XPVn(XPStart, 0)
    End Function


    ''' <summary>
    ''' '"Α" command to STOP TIMER (Command # 1100 0000)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StopTimer() As Boolean

        StopTimer = True : If GetResource(TIMER) < 1 Then StopTimer = False

        If Not StopTimer Then Exit Function

        XPVn(XPStop, 0)
    End Function


    ''' <summary>
    ''' Sets bit rate for the set-up string
    ''' </summary>
    ''' <param name="TryBaudRate">Baud rate value
    ''' <para>115000, 500000 OR 1000000</para></param>
    ''' <remarks></remarks>
    Public Sub StartingDevice(ByVal TryBaudRate As Integer)

        ' Only 1000000, 500000 and 115000 are recognised. Any other rate leaves DeviceBaudRate
        ' unchanged, but a restart is still sent.
        Select Case TryBaudRate
            Case B1Mbps
                DeviceBaudRate = B1Mbps
                ReadSystemInformation = XPVnReadSystemInfo
            Case B500kbps
                DeviceBaudRate = B500kbps
                ReadSystemInformation = XPVnReadSystemInfo
            Case B115kbps
                DeviceBaudRate = B115kbps
                ' At 115000 (XPV6) the information request is the single byte CFh. Faster rates
                ' use the XPVn text request.
                ReadSystemInformation = Chr(XPReqsysinfo)
        End Select

        XPVn(ForceHardwareReset, DeviceBaudRate)
    End Sub


    ''' <summary>
    ''' Called by USBReadDataFromXPVn and parses the sample packet for XPVn devices. This works with
    ''' both the simulator mode (XPVn_Setup panel option on) and the normal live data flow function.
    ''' The Sample is to be discarded if the checksum fails. If there is data left over then it is kept
    ''' over until the next time the Parse On fly is called. The Parse On Fly is called as part of the
    ''' Read_USB function.
    ''' </summary>
    ''' <param name="Dcode">Dcode</param>
    ''' <param name="EnableDisplay">Data samples to be displayed when parsing the packets.</param>
    ''' <param name="AutoStop"></param>
    ''' <param name="PacketSize">true = short packet.</param>
    ''' <param name="FlowStoppedStatus">
    '''  Status of flow on function exit.
    '''  <para>0 Successful transfer of data sample
    ''' </para><para>1 Got a sample but it had a bad checksum
    ''' </para><para>2 Have partial Packet from the XPVn device (Partial is When the packet returned is too short.)
    ''' </para><para>3 Corrupt Packet (Not enough position characters.)
    ''' </para><para>4 No Data Packet
    ''' </para><para>5 XPVn fault
    ''' </para></param>
    ''' <remarks></remarks>
    Public Sub ParseOnFly(ByVal Dcode As Integer, ByVal EnableDisplay As Boolean, ByVal AutoStop As Boolean, ByVal PacketSize As Boolean, ByRef FlowStoppedStatus As Integer)

        Dim PacketStatus As Integer

        If Dcode > XPV6BMS Then
            'XPV7 } XPV8
            'Long = false) Short (True
            If Not PacketSize Then XPVnBlockLength = XPVnLongBlockLength Else XPVnBlockLength = XPVnShortBlockLength
            ' Packets arrive as text separated by "#". StringAfterChar skips a "#" at index 0, so
            ' text before the first later "#" is dropped as a possibly partial packet. The loop
            ' ends once nothing follows a "#", which leaves the rest in ReadBlock for the next
            ' call.
            Do Until StringAfterChar(ReadBlock, "#") = ""
                ' A tail shorter than one block (59 chars long, 39 short) is kept for the next
                ' read. Only the exact tail "---!!!" counts as a device fault (5); anything else
                ' shorter is reported as no data yet (4).
                If StringAfterChar(ReadBlock, "#").Length < XPVnBlockLength Then
                    If StringAfterChar(ReadBlock, "#") = "---!!!" Then
                        'System IA fail
                        FlowStoppedStatus = FlowStop : Exit Sub
                    Else
                        'Not enough data in the buffer to satisfy the full command block
                        FlowStoppedStatus = InsufficientData : Exit Sub
                    End If
                'Else read is ok (read is more than the data block) so process the packet
                Else
                    ' ReadBlock now starts at the packet to parse. PacketData(11) keeps the text
                    ' after the next "#" so a bad packet can be logged. Slot 11 is outside the 1
                    ' to 10 ring used for bad-packet history.
                    ReadBlock = StringAfterChar(ReadBlock, "#") : PacketData(11) = StringAfterChar(ReadBlock, "#")
                    'Long packet when PacketSize is False, short packet otherwise
                    If Not PacketSize Then PacketStatus = ProcessLongPacket() Else PacketStatus = ProcessShortPacket()
                    ' FlowStoppedStatus always holds the result of the last packet parsed in this
                    ' call, not a summary of the whole call.
                    FlowStoppedStatus = PacketStatus
                    Select Case PacketStatus
                        Case GoodData
                            BadChecksumCount = 0
                            ' Only a sample that passed its checksum is copied aside.
                            ' RestoreGoodSample can then put it back over a later sample whose
                            ' checksum failed.
                            SaveGoodSample(CurIndex)
                            ReadUpdate = ReadUpdate + 1

                            If EnableDisplay Then
                                MainForm.UpdateDisplay()
                            Else
                                PointerIncrement(AutoStop)
                            End If

                        Case BadChecksum
                            'Shows a good packet but with bad checksum
                            BadChecksumCount = BadChecksumCount + 1
                            TotalBadChecksumCount = TotalBadChecksumCount + 1
                            If LoggingPackets Then 'Save bad packet if thats enabled
                                'Stores Bad Checksum information
                                BadSample(BadIndex) = CurIndex
                                CalcdChecksum(BadIndex) = Checksum
                                RecvdChecksum(BadIndex) = Rxchks
                                BadIndex = BadIndex + 1
                                ' The bad-sample history is a ring of ten slots. The eleventh
                                ' sample logged overwrites slot 1.
                                If BadIndex > 10 Then BadIndex = 1
                            End If
                            If ReplaceSampleOnBadChecksums Then  'Restore bad packet if thats enabled
                                ' With replacement on, a bad-checksum sample is overwritten by the
                                ' last good one and the pointer still advances. With replacement
                                ' off, the bad values stay at CurIndex and the pointer is not
                                ' moved, so the next packet overwrites them.
                                RestoreGoodSample(CurIndex)
                                If EnableDisplay Then
                                    MainForm.UpdateDisplay()
                                Else
                                    PointerIncrement(AutoStop)
                                End If
                            End If
                        Case NoPacketStart
                            'Get out as there is not enough data in the buffer to complete a packet.
                            Exit Sub
                        Case BadPacket 'Packet has erroneous content

                            BadPacketCount = BadPacketCount + 1
                            TotalBadPacketCount = TotalBadPacketCount + 1

                            If LoggingPackets Then
                                BadPackets(BadIndex) = CurIndex
                                BadWordNumber(BadIndex) = BadWord : BadCharArray(BadIndex) = BadChar
                                PacketData(BadIndex) = StringAfterChar(ReadBlock, "#")
                                BadIndex = BadIndex + 1
                                If BadIndex > 10 Then BadIndex = 1
                            End If

                    End Select
                    'Routine to autostop when end of data }
                    If AutoStop Then
                        ' PointerIncrement stops at samples, so CurIndex should not pass it. This
                        ' check pulls CurIndex back to samples if it does, so array writes stay in
                        ' range.
                        If CurIndex > samples Then
                            MainForm.StopStreaming(False)
                            CurIndex = samples
                        End If
                    End If
                End If
            Loop

        End If

        If Dcode >= XPV6 And Dcode <= XPV6BMS Then
            ' XPV6 packets are binary and separated by byte 0xDD. The loop keeps going while at
            ' least XPV6BlockLength bytes follow a delimiter.
            Do Until StringAfterChar(ReadBlock, Chr(XPADCDataHeader)).Length < XPV6BlockLength
                ReadBlock = StringAfterChar(ReadBlock, Chr(XPADCDataHeader))
                PacketData(11) = StringAfterChar(ReadBlock, Chr(XPADCDataHeader))

                ' If no further 0xDD has arrived after this packet, StringToChar returns an empty
                ' string. The packet then fails the exact-length test and is counted as bad (3).
                PacketStatus = ProcessXPV6PlusPacket(XPV6BlockLength)
                FlowStoppedStatus = PacketStatus
                Select Case PacketStatus
                    Case GoodData
                        BadChecksumCount = 0
                        SaveGoodSample(CurIndex) : ReadUpdate = ReadUpdate + 1

                        If EnableDisplay Then
                            MainForm.UpdateDisplay()
                        Else
                            PointerIncrement(AutoStop)
                        End If

                    Case NoPacketStart
                        'Get out as there is not enough data in the buffer to complete a packet.

                        Exit Sub
                    Case BadPacket
                        'Packet has erroneous content
                        BadPacketCount = BadPacketCount + 1
                        TotalBadPacketCount = TotalBadPacketCount + 1
                        If LoggingPackets Then
                            BadPackets(BadIndex) = CurIndex
                            BadWordNumber(BadIndex) = BadWord

                            BadCharArray(BadIndex) = BadChar
                            PacketData(BadIndex) = PacketData(11)
                            BadIndex = BadIndex + 1
                            If BadIndex > 10 Then BadIndex = 1
                        End If

                    Case Else : UnknownErrors = UnknownErrors + 1  'All other errors, but collected data on this one.

                End Select
                'Routine to autostop when end of data }
                If AutoStop Then
                    If CurIndex > samples Then
                        MainForm.StopStreaming(False)
                        CurIndex = samples
                    End If
                End If
            Loop
        End If

    End Sub


    ''' <summary>
    ''' <para>Description: This subroutine increments the curindex, the current sample data index.</para>
    ''' <para>Also called as part of ParseOnFly() Procedure</para>
    ''' </summary>
    ''' <param name="Astop">True = stops streaming at CurIndex = samples</param>
    ''' <remarks></remarks>
    Public Sub PointerIncrement(ByVal Astop As Boolean)

        If CurIndex < samples Then
            CurIndex = CurIndex + 1

            ' Elapsed time is sampled once every SampleRate samples, so at 1000 it is taken at
            ' 1000, 2000 and so on.
            If CurIndex - LastIndex = SampleRate Then
                RelativeRun = MainForm.timeGetTime() - StartRun : LastIndex = CurIndex
                UpdateSampleRateDisplay = True
            End If
        Else
            ' AlreadyStopped keeps StopStreaming from being called again on each further packet
            ' once the end is reached.
            If AlreadyStopped Then Exit Sub
            If Astop Then
                MainForm.StopStreaming(False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Clamp data to be within the range of MinData to MaxData
    ''' </summary>
    ''' <param name="InputData"></param>
    ''' <param name="MinData"></param>
    ''' <param name="MaxData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DataClamp(ByVal InputData As Integer, ByVal MinData As Integer, ByVal MaxData As Integer) As Integer
        DataClamp = InputData
        ' When MinData exceeds MaxData, MinData wins because it is tested last.
        If InputData > MaxData Then DataClamp = MaxData
        If InputData < MinData Then DataClamp = MinData

    End Function


    ''' <summary>
    ''' Resets channel output to zero at index
    ''' </summary>
    ''' <param name="LocalIndex">LocalIndex = index for select sample frequently called with Curindex or local index variable</param>
    ''' <remarks></remarks>
    Public Sub ClearCurrentSample(ByVal LocalIndex As Integer)
        'Clear variables in context
        Channel1(LocalIndex) = 0 : Channel2(LocalIndex) = 0
        Channel3(LocalIndex) = 0 : Channel4(LocalIndex) = 0
        Channel5(LocalIndex) = 0 : Channel6(LocalIndex) = 0
    End Sub

    Private Sub SaveGoodSample(ByVal LocalIndex As Integer)
        SavedCh1 = Channel1(LocalIndex) : SavedCh2 = Channel2(LocalIndex)
        SavedCh3 = Channel3(LocalIndex) : SavedCh4 = Channel4(LocalIndex)
        SavedCh5 = Channel5(LocalIndex) : SavedCh6 = Channel6(LocalIndex)
    End Sub

    Private Sub RestoreGoodSample(ByVal LocalIndex As Integer)
        Channel1(LocalIndex) = SavedCh1 : Channel2(LocalIndex) = SavedCh2
        Channel3(LocalIndex) = SavedCh3 : Channel4(LocalIndex) = SavedCh4
        Channel5(LocalIndex) = SavedCh5 : Channel6(LocalIndex) = SavedCh6
    End Sub


    ''' <summary>
    ''' Sets up the AutoStop On Bad Checksum function
    ''' </summary>
    ''' <param name="State">True enables AutoStop On Bad Checksum function.</param>
    ''' <param name="Count">The value to be used as the maximum allowed number of bad check sums before stopping the device.</param>
    ''' <param name="ReplaceSample">True enables Replace Sample On Bad Checksum function. False saves and plots bad sample.</param>
    ''' <remarks></remarks>
    Public Sub AutoStopOnBadChecksum(ByVal State As Boolean, ByVal Count As Integer, ByVal ReplaceSample As Boolean)
        ' Purge also zeroes these counters, so any command sent after this resets the counts.
        BadChecksumCount = 0 : TotalBadChecksumCount = 0
        AutoStopOnBadChecksums = State : ReplaceSampleOnBadChecksums = ReplaceSample
        MaximumBadChecksumCount = Count
    End Sub


    ''' <summary>
    ''' Sets up AutoStop on bad packet function
    ''' </summary>
    ''' <param name="State">True enables AutoStop On Bad Packet function.</param>
    ''' <param name="Count">The value to be used as the maximum allowed number of bad packets before stopping the device.</param>
    ''' <param name="ReplaceSample">True enables Replace Sample On Bad packet function</param>
    ''' <remarks></remarks>
    Public Sub AutoStopOnBadPacket(ByVal State As Boolean, ByVal Count As Integer, ByVal ReplaceSample As Boolean)
        BadPacketCount = 0 : TotalBadPacketCount = 0
        AutoStopOnBadPackets = State
        ReplaceSampleOnBadPackets = ReplaceSample
        MaximumBadPacketCount = Count
    End Sub


    ''' <summary>
    ''' ProcessLongPacket(): Called by ParseOnFly() only. Calculates the 6 channels and checksum.
    ''' </summary>
    ''' <returns>
    ''' 0: Successful transfer of data sample<br/>
    ''' 1: Got a sample but it had a bad checksum<br/>
    ''' 3: Corrupt string
    '''</returns>
    ''' <remarks></remarks>
    Private Function ProcessLongPacket() As Integer

        'Hex data sample in transfer format (as from device)
        'EG. "h+5907H+590EH+590CH+5915H+5914H+5910H+5934H+5913H+5932H+5910H#"
        Checksum = 0 : BadWord = 0 : ProcessLongPacket = BadPacket

        ' Drops everything up to the first "H" not at index 0. Each channel field is then the four
        ' characters before the next ",".
        ReadBlock = StringAfterChar(ReadBlock, "H")
        If StringToChar(ReadBlock, ",").Length = 4 Then

            'Data for the first channel is extracted here
            If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
            Channel1(CurIndex) = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
            ' The checksum is a 16-bit wrapping sum of channels 1 to 6 only. And binds looser than
            ' +, so the sum is masked after the add: FFFFh + 0002h gives 0001h.
            Checksum = CUShort(Checksum + Channel1(CurIndex) And WORDMASK) 'Accumulate the checksum
            ' With Number = 2, StringAfterChars stops at the first "H" not at index 0. This moves
            ' ReadBlock on to the next field.
            ReadBlock = StringAfterChars(ReadBlock, "H", 2)

            'Data for the second channel is extracted here
            If StringToChar(ReadBlock, ",").Length = 4 Then

                If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                Channel2(CurIndex) = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
                Checksum = CUShort(Checksum + Channel2(CurIndex) And WORDMASK) 'Accumulate the checksum
                ReadBlock = StringAfterChars(ReadBlock, "H", 2)

                'Data for the third channel is extracted here
                If StringToChar(ReadBlock, ",").Length = 4 Then

                    If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                    Channel3(CurIndex) = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
                    Checksum = CUShort(Checksum + Channel3(CurIndex) And WORDMASK) 'Accumulate the checksum
                    ReadBlock = StringAfterChars(ReadBlock, "H", 2)

                    'Data for Fourth Channel is extracted here.
                    If StringToChar(ReadBlock, ",").Length = 4 Then

                        If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                        Channel4(CurIndex) = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
                        Checksum = CUShort(Checksum + Channel4(CurIndex) And WORDMASK) 'Accumulate the checksum

                        ReadBlock = StringAfterChars(ReadBlock, "H", 2)
                        'Data for Fifth Channel is extracted here.
                        If StringToChar(ReadBlock, ",").Length = 4 Then

                            If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                            Channel5(CurIndex) = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
                            Checksum = CUShort(Checksum + Channel5(CurIndex) And WORDMASK) 'Accumulate the checksum

                            ReadBlock = StringAfterChars(ReadBlock, "H", 2)

                            'Data for Sixth Channel is extracted here.

                            If StringToChar(ReadBlock, ",").Length = 4 Then

                                If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                                Channel6(CurIndex) = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
                                Checksum = CUShort(Checksum + Channel6(CurIndex) And WORDMASK) 'Accumulate the checksum

                                ReadBlock = StringAfterChars(ReadBlock, "H", 2)
                                'Checksum data for the transmission is extracted here.
                                If StringToChar(ReadBlock, ",").Length = 4 Then

                                    If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                                    ' The received checksum word is not part of the sum. The
                                    ' heart-code word that follows is read after it and is not
                                    ' summed either.
                                    Rxchks = Convert.ToUInt32(StringToChar(ReadBlock, ","), 16)
                                    ReadBlock = StringAfterChars(ReadBlock, "H", 2)

                                    'Tacho data is extracted here.
                                    If StringToChar(ReadBlock, ",").Length = 4 Then

                                        If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
                                        HeartCodeTemp = Convert.ToUInt16(StringToChar(ReadBlock, ","), 16)

                                        'The mask applied to make sure the heart code is valid.

                                        If (HeartCodeTemp And HEARTCODEMASK) = HEARTCODEID Then
                                            ' Only a word whose top nibble is 5 is kept. Any other
                                            ' value clears HeartCodeData to 0, and the brake,
                                            ' heart and tacho getters then report "no data yet".
                                            HeartCodeData = HeartCodeTemp
                                        Else
                                            'Condition of the Heart Code is invalid.
                                            HeartCodeData = 0
                                        End If

                                        ReadBlock = StringAfterChar(ReadBlock, ",")

                                        'If all the checks have gone in sequence then the checksum FROM the XPVn is checked against the
                                        'actual checksum.
                                        ProcessLongPacket = BadChecksum 'Shows a good packet but with bad checksum

                                        ' Result 1 means every field parsed but the sums differ.
                                        ' Tachosample, the low byte of channel 6, is written only
                                        ' when the checksum matches.
                                        If Checksum = Rxchks Then Tachosample(CurIndex) = Convert.ToUInt32(Channel6(CurIndex) And BYTEMASK) : ProcessLongPacket = GoodData
                                    End If
                                End If
                            End If
                        End If

                    End If
                End If
            End If

        End If

    End Function


    ''' <summary>
    ''' ProcessShortPacket(): Short packet used only by new devices
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcessShortPacket() As Integer
        ' Fields sit at fixed 4-character offsets with no separators. ParseOnFly only calls this
        ' after checking there are at least 39 characters, so Substring up to offset 36 stays in
        ' range.
        Checksum = 0 : BadWord = 0
        ProcessShortPacket = BadPacket

        'Data for the first channel is extracted here
        If TestForNonHexChar(ReadBlock.Substring(0, 4)) Then Exit Function
        ' Only uppercase 0 to 9 and A to F pass TestForNonHexChar, so lowercase hex in a packet is
        ' reported as corrupt (3).
        Channel1(CurIndex) = Convert.ToUInt32(ReadBlock.Substring(0, 4), 16)
        Checksum = CUShort(Checksum + Channel1(CurIndex) And WORDMASK) 'Accumulate the checksum

        'Data for the second channel is extracted here
        If TestForNonHexChar(ReadBlock.Substring(4, 4)) Then Exit Function
        Channel2(CurIndex) = Convert.ToUInt32(ReadBlock.Substring(4, 4), 16)
        Checksum = CUShort(Checksum + Channel2(CurIndex) And WORDMASK) 'Accumulate the checksum

        'Data for the third channel is extracted here
        If TestForNonHexChar(ReadBlock.Substring(8, 4)) Then Exit Function
        Channel3(CurIndex) = Convert.ToUInt32(ReadBlock.Substring(8, 4), 16)
        Checksum = CUShort(Checksum + Channel3(CurIndex) And WORDMASK) 'Accumulate the checksum

        'Data for Fourth Channel is extracted here.
        If TestForNonHexChar(ReadBlock.Substring(12, 4)) Then Exit Function
        Channel4(CurIndex) = Convert.ToUInt32(ReadBlock.Substring(12, 4), 16)
        Checksum = CUShort(Checksum + Channel4(CurIndex) And WORDMASK) 'Accumulate the checksum


        'Data for Fifth Channel is extracted here.
        If TestForNonHexChar(ReadBlock.Substring(16, 4)) Then Exit Function
        Channel5(CurIndex) = Convert.ToUInt32(ReadBlock.Substring(16, 4), 16)
        Checksum = CUShort(Checksum + Channel5(CurIndex) And WORDMASK) 'Accumulate the checksum

        'Data for Sixth Channel is extracted here.
        If TestForNonHexChar(ReadBlock.Substring(20, 4)) Then Exit Function
        Channel6(CurIndex) = Convert.ToUInt32(ReadBlock.Substring(20, 4), 16)
        Checksum = CUShort(Checksum + Channel6(CurIndex) And WORDMASK) 'Accumulate the checksum

        'Tacho data is extracted here. Channel 7 is used to load this data.
        If TestForNonHexChar(ReadBlock.Substring(24, 4)) Then Exit Function
        HeartCodeTemp = Convert.ToUInt16(ReadBlock.Substring(24, 4), 16)
        ' Unlike the long packet, the short packet's checksum also covers the heart-code word
        ' (channel 7) and the status word (channel 8).
        Channel7(CurIndex) = HeartCodeTemp : Checksum = CUShort(Checksum + HeartCodeTemp And WORDMASK) 'Accumulate the checksum

        'Data for Channel 8 is extracted here.
        If TestForNonHexChar(ReadBlock.Substring(28, 4)) Then Exit Function
        XPVStatus = Convert.ToUInt32(ReadBlock.Substring(28, 4), 16)
        Channel8(CurIndex) = XPVStatus : Checksum = CUShort(Checksum + XPVStatus And WORDMASK)

        'Checksum word for this sample
        If TestForNonHexChar(ReadBlock.Substring(32, 4)) Then Exit Function
        Rxchks = Convert.ToUInt32(ReadBlock.Substring(32, 4), 16)

        'The mask applied to make sure the heart code is valid.
        If (HeartCodeTemp And HEARTCODEMASK) = HEARTCODEID Then
            ' The heart code is range-checked only after all nine fields parse. A packet that
            ' fails earlier leaves HeartCodeData unchanged from the previous packet.
            HeartCodeData = HeartCodeTemp
        Else
            'Condition of the Heart Code is invalid.
            HeartCodeData = 0
        End If

        ProcessShortPacket = BadChecksum 'Shows a good packet but with bad checksum
        If Checksum = Rxchks Then
            'If all the checks have gone in sequence then the checksum FROM the XPVn is checked against the
            'actual checksum.
            Tachosample(CurIndex) = Convert.ToUInt32(Channel6(CurIndex) And BYTEMASK)
            ProcessShortPacket = GoodData
        End If

    End Function


    ''' <summary>
    ''' Called by ParseOnFly() only. Calculates the 4 channels and returns 0 if the string
    ''' length was long enough to process the data.
    ''' </summary>
    ''' <param name="BlockLength">Length of the test string required.</param>
    ''' <returns> 0: data processed
    '''  3: <para>Corrupt string contains bad code or not enough position characters</para>
    ''' </returns>
    ''' <remarks></remarks>
    Private Function ProcessXPV6PlusPacket(ByVal BlockLength As Integer) As Integer
        Dim OutOfRange As Boolean = False
        BadWord = 0 : ProcessXPV6PlusPacket = BadPacket

        ' Ensure string is the right length
        If StringToChar(ReadBlock, Chr(XPADCDataHeader)).Length = BlockLength Then

            OutOfRange = False
            Channel1(CurIndex) = ConvertXPV6Data(ReadBlock.Substring(0, 1), ReadBlock.Substring(1, 1), OutOfRange)
            If OutOfRange Then Exit Function
            OutOfRange = False
            Channel2(CurIndex) = ConvertXPV6Data(ReadBlock.Substring(2, 1), ReadBlock.Substring(3, 1), OutOfRange)
            If OutOfRange Then Exit Function
            OutOfRange = False
            Channel3(CurIndex) = ConvertXPV6Data(ReadBlock.Substring(4, 1), ReadBlock.Substring(5, 1), OutOfRange)
            If OutOfRange Then Exit Function
            OutOfRange = False
            Channel4(CurIndex) = ConvertXPV6Data(ReadBlock.Substring(6, 1), ReadBlock.Substring(7, 1), OutOfRange)
            If OutOfRange Then Exit Function
            ProcessXPV6PlusPacket = GoodData 'data processed

        End If
    End Function


    ''' <summary>
    ''' High and low byte combine to 12 bits. 0Fh,FFh gives 4095. 10h,00h sets Status and masks to
    ''' 0.
    ''' </summary>
    Public Function ConvertXPV6Data(ByVal HighByte As String, ByVal LowByte As String, ByRef Status As Boolean) As UInt32
        'Convert the XPV6 data by adding on bytes from the command block together.
        Dim DataWord As Long = Asc(HighByte) * 256 + Asc(LowByte)

        ' ----------------------------------------- Test to see if value is more than 4095 ------------------------------------------
        If DataWord > 4095 Or DataWord < 0 Then
            Status = True
        Else
            Status = False
        End If
        ConvertXPV6Data = CUInt(DataWord And 4095)

    End Function

    '===========================================
    Public Function AnyBadData() As Boolean
        AnyBadData = False
        Dim i As Integer
        'Used to see of there is bad data somewhere along the way.
        For i = 1 To LogArray
            If BadSample(i) <> 0 Then AnyBadData = True
            If BadPackets(i) <> 0 Then AnyBadData = True
        Next

    End Function


    Private Sub WaitFor_mS(ByVal Delay As Integer)
        MainForm.USB_Read_Delay.Interval = Delay : MainForm.USB_Read_Delay.Enabled = True
        ' Arms the one-shot read delay. The connection timer is paused and the read status zeroed
        ' until ServiceUSBReadDelay runs.
        If WasConnected Then MainForm.USBConnectionTimer.Enabled = False : USBReadStatus = 0
    End Sub


    ''' <summary>
    ''' Routine that manages the USBReadDataFromXPVn state machine.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ServiceUSBReadDelay()
        'The routine that manages the USBReadDataFromXPVn state machine.

        ' USB_Read_Delay is a one-shot timer. Each state that wants a follow-up re-arms it through
        ' XPVn or WaitFor_mS, and a state that does neither ends the sequence.
        MainForm.USB_Read_Delay.Enabled = False
        TempReadBlock = USB_read(USBReadStatus)
        ' A read that returns a nonzero status adds nothing to ReadBlock.
        If USBReadStatus = ReadBufferNotEmpty Then ReadBlock = ReadBlock & TempReadBlock
        ' Once a disconnection is flagged, whatever state was pending, handling goes to state 70
        ' (connection complete).
        If USBDisconnection Then Read_Function = SequenceComplete
        Select Case Read_Function

            Case XPGetSwitchStateAndTime '"β" command to INFO TICKS, SOFTWARE VERSION and SERIAL NUMBER
                If Not Run_Flag Then MainForm.tbSystemInformation.Text = MainForm.tbSystemInformation.Text & StringOfBytes(ReadBlock) & vbCrLf

            Case ReadBackInfo
                ' StringToChar returns an empty string when no comma is present, so a reply
                ' without a comma after its first field is ignored.
                InfoStatus = StringToChar(Trim(ReadBlock), ",")

                If Trim(InfoStatus) <> "" Then

                    XPVnInformation(InfoStatus, DeviceBaudRate)

                End If

            Case ReadBackUpdate
                'Check to see if the settings are the same
                InfoStatus = StringToChar(Trim(ReadBlock), ",")
                MainForm.tbSystemInformation.Text = ReadBlock

                If Trim(InfoStatus) <> "" Then
                    XPVnInformation(InfoStatus, DeviceBaudRate)

                    UpdateError = 0 'will use this code as an update request code
                    If Trim(ManufacturerName) <> Trim(SystemInfoString(TrademarkIndex)) Then UpdateError = TrademarkIndex
                    If Trim(SystemInfoString(CopyRightYearIndex)) <> Copyright.Substring(19, 4) Then UpdateError = CopyRightYearIndex

                    If Trim(ModelNumber) <> Trim(SystemInfoString(ModelNumberIndex)) Then UpdateError = ModelNumberIndex 'I.E. Model number or date updated on XPVn
                    If Trim(SerialNumber) <> Trim(SystemInfoString(SerialNumberIndex)) Then UpdateError = SerialNumberIndex
                    If Trim(VersionNumber) <> Trim(SystemInfoString(VersionNumberIndex)) Then UpdateError = VersionNumberIndex

                    'Display error message
                    If UpdateError <> 0 Then
                        'Error - Display message to say what has changed
                        DeviceInformation.lWriteErrorMessage.Visible = True
                        DeviceInformation.lWriteErrorMessage.Text = UpdateErrorMessage(UpdateError) & ", not verified!"
                        'Sound bell
                        Media.SystemSounds.Exclamation.Play()
                        DeviceInformation.cbbProductName.Visible = True
                        'Change progress bar value to zero
                        DeviceInformation.pbEEPROMWrite.Value = 0 : DeviceInformation.pbEEPROMWrite.Visible = False
                        DeviceInformation.ProgressTimer.Enabled = False

                        'not updating
                        VersionNumber = SystemInfoString(VersionNumberIndex) : SerialNumber = SystemInfoString(SerialNumberIndex)
                        ModelNumber = SystemInfoString(ModelNumberIndex) : ManufacturerName = SystemInfoString(TrademarkIndex)
                    Else
                        'No error, update the log file
                        XPVn(WriteInformation, DeviceBaudRate)
                    End If
                    ReadUpdatedSerialNumber = False

                End If

            Case ReadSystemInfo
                'New Chip or System plain crashed.

                'XPVn Baud rate
                If DeviceBaudRate = B1Mbps Or DeviceBaudRate = B500kbps Then
                    '" InfoStatus received = string {"????-??-??", "????????", "FACTORY", "TAMPERED", "EMPTY"}

                    InfoStatus = StringToChar(Trim(ReadBlock), ",")
                    If Trim(InfoStatus) <> "" Then
                        ExecutingInitialisation = True
                        If Not NewSystemInformation Then SystemInformationString = ReadBlock : NewSystemInformation = True

                        ' An information block that does not parse triggers a restart (255). So
                        ' does one that leaves PCB_Options empty, as a restart does. Only a block
                        ' that leaves options goes on to state 20.
                        Select Case XPVnInformation(InfoStatus, DeviceBaudRate)
                            Case True

                            Case False 'No configuration or tamper proof flagged sent from XPVn device
                                XPVn(ForceHardwareReset, DeviceBaudRate)
                        End Select

                        If PCB_Options = "" Then XPVn(ForceHardwareReset, DeviceBaudRate) Else XPVn(ReadCalInfo, DeviceBaudRate)
                    End If
                End If


                If DeviceBaudRate = B115kbps Then
                    'Read information block (firmware version and serial number)

                    If ReadBlock.Length < XPIdLength Then
                        InitialisationTryCounter = InitialisationTryCounter + 1
                        ExecutingInitialisation = False
                    ElseIf ReadBlock.Substring(0, 1) = Chr(XPIdHeader) Then
                        ' At 115000 a reply of five or more bytes beginning with 0xDF is the only
                        ' sign that an XPV6 answered.
                        XPV6Found = True : ExecutingInitialisation = True

                        ' GetXPV6IdBlock must fill XPV6IdBytes before the hex string is built from
                        ' it. NewSystemInformation stops later replies from overwriting the first
                        ' identity read.
                        If Not NewSystemInformation Then

                            'This has to be called before SystemInformationString is built
                            GetXPV6IdBlock()

                            SystemInformationString = DisplayHexByte(XPV6IdBytes(1)) & DisplayHexByte(XPV6IdBytes(2)) & DisplayHexByte(XPV6IdBytes(3)) & DisplayHexByte(XPV6IdBytes(4)) & DisplayHexByte(XPV6IdBytes(5))

                            SerialNumber = GetXPV6SerialNumber(ReadBlock)
                            VersionNumber = GetXPV6VersionNumber(ReadBlock)
                            NewSystemInformation = True
                        End If

                        ManufacturerName = Manuf(1) : ModelNumber = Model(1)
                        Copyright = "" 'Corresponds in position to the copyright data in the XPV7 and XPV8
                        PCB_Options = "12578ACEHIKMORSU"

                        XPVn(SequenceComplete, DeviceBaudRate)
                    End If

                End If
                ' With no usable reply, the info request is retried. After more than three tries
                ' the port is closed and the next baud rate in the cycle is tried.
                If Not ExecutingInitialisation Then
                    MainForm.Text = ShowXPVnStatus(False, Connected, False)
                    XPVn(ReadSystemInfo, DeviceBaudRate)
                    If InitialisationTryCounter > TryCountMax Then Close_USB_Port() : TryNewDevice(DeviceBaudRate)
                End If

            Case ReadCalInfo
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop on USB Connection
                ElseIf Not XPVn_Cal_Data() Then
                    XPVn(ForceHardwareReset, DeviceBaudRate)
                ElseIf GetVersion(VersionNumber) > 2506 Then
                    XPVn(ReadADClock, DeviceBaudRate) 'Proceed to get the A/D system clock frequency
                Else
                    XPVn(SequenceComplete, DeviceBaudRate)
                End If

            Case IsXPVnAwake 'Test for the awake flag. Do not set new configuration until XPV7 responds
                'correctly.
                If StringToChar(Trim(ReadBlock), ",") <> "XPV7 AWAKE" Then
                    AutoCheckOfXPV7 = False
                Else
                    AutoCheckOfXPV7 = True
                End If

            Case ReadADClock
                'Find out what the AD clock frequency is
                ADClock = Trim(ReadBlock)
                ' A reply longer than three characters re-requests the clock. The state machine
                ' only moves on to 70 when the reply is three characters or fewer.
                If ADClock.Length > 3 Then UpdateADCLock = False : ReadBlock = "" : XPVn(ReadADClock, DeviceBaudRate) Else UpdateADCLock = True : XPVn(SequenceComplete, DeviceBaudRate)

            Case ResetComplete
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop on USB Connection
                Else
                    XPVn(ReadSystemInfo, DeviceBaudRate) : WaitFor_mS(10)
                End If

            Case AllowUnconfigure
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop to USB Connection
                Else
                    XPVn(UnconfigureDevice, DeviceBaudRate) : WaitFor_mS(10)
                End If

            Case UnconfigureDevice
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop to USB Connection
                End If

            Case ForceColdStart
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop to USB Connection
                Else
                    XPVn(ReadSystemInfo, DeviceBaudRate) : WaitFor_mS(10)
                End If

            Case ForceResetHold
                Read_Function = ForceResetHold

            Case ForceHardwareReset
                'Try another baud rate.
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop to USB Connection
                Else
                    ' A restart runs as a chain of timed states: line reset False (255), then True
                    ' (254), then a 500 ms wait for a new device (253), then an info request (250
                    ' → 10).
                    Read_Function = ForceResetLow : USB_Reset_Line(False) : WaitFor_mS(10)
                End If

            Case ForceResetLow 'Lower the data rate and reset
                Read_Function = ForceResetHigh : USB_Reset_Line(True) : WaitFor_mS(10)

            Case ForceResetHigh 'Wait to see if a new device is going to come online
                Read_Function = ResetComplete : WaitFor_mS(500)

            ' Reopens and empties both channels before rejoining the restart chain at 250.
            Case ForceSoftwareReset
                'Empty USB data channel
                Open_USB_Device(DeviceBaudRate) : Purge(USBandPACKET) : Read_Function = ResetComplete : WaitFor_mS(50)

            Case SendAveraging
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop to USB Connection
                Else

                    ' The reply is handled by state 41, which has no case below, so the sequence
                    ' ends there.
                    Open_USB_Device(DeviceBaudRate)
                    Read_Function = GetOneSample
                    UsbWriteFlag = True
                    USB_write("B" & CarriageReturn)
                    WaitFor_mS(1000)

                End If

            Case EEPROMWrite
                'Repeat command after reset
                XPVn(ForceHardwareReset, DeviceBaudRate)

            Case EEPROMReading
                'Read EEPROM
                If USBDisconnection Then
                    XPVn(SequenceComplete, DeviceBaudRate) 'No data flow loop to USB Connection
                Else
                    'ReadEEPROM routine
                    For i = 0 To 255
                        'Get rid of separating character
                        EEDATA(i + EEBLOCK * 256) = CByte(Val(StringToChar(ReadBlock, ",")))
                        ReadBlock = StringAfterChar(ReadBlock, ",")
                    Next
                    ' Each page is 256 comma-separated decimal values stored at EEDATA(i +
                    ' EEBLOCK*256). For example, page 2 value 5 lands at 517. A value above 255
                    ' makes CByte throw OverflowException.
                    EEBLOCK = EEBLOCK + 1
                    XPVn(EEPROMReading, DeviceBaudRate)
                End If

            Case EEReadAll : Read_Function = SequenceComplete : WaitFor_mS(10)

            Case SequenceComplete
                'Indicates no data coming from the port
                MainForm.ConnectionComplete()

                'ReadAllCalibrationData
            Case UpdateModelNumber
                ' Identity writes are chained: VM (61), VT (60), VY (62), VV (63), VS (64), VR
                ' (65). Then state 13 reads the block back and compares it.
                XPVn(UpdateTradeMark, DeviceBaudRate)
            Case UpdateTradeMark
                XPVn(UpdateOptions, DeviceBaudRate)
            Case UpdateOptions
                XPVn(UpdateVersionNumber, DeviceBaudRate)
            Case UpdateVersionNumber
                XPVn(UpdateSerialNumber, DeviceBaudRate)
            Case UpdateSerialNumber
                XPVn(UpdateCopyRightYear, DeviceBaudRate)
            Case UpdateCopyRightYear
                XPVn(ReadBackUpdate, DeviceBaudRate)

                '//////////////////////////////////////// disabled commands///////////////////////////////////////////////        
            Case UpdateDA, SetSampleLimit
            Case WriteInformation
                DeviceInformation.UpdateLogFile()
            Case UpdateDateStamp
                'XPV7 and XPV8 end of IA commands
        End Select

        ' WaitFor_mS pauses the connection timer while a reply is awaited. It is resumed here
        ' after every state.
        If WasConnected Then MainForm.USBConnectionTimer.Enabled = True

    End Sub


    ''' <summary>
    ''' Translate a string into a translated string ready to serve as the system password.
    ''' </summary>
    ''' <param name="strng">String to be translated.</param>
    ''' <param name="SerNumSum">Value following the password, passed by reference</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TranslatePassword(ByVal strng As String, ByRef SerNumSum As Integer) As String

        Dim i, j As Integer
        Dim k As Integer = strng.Length
        i = 0 : j = 0
        Dim Ch, TestStr As String
        Dim XlatStr As String = ""

        While i < k
            Ch = strng.Substring(i, 1)

            ' Digits are not translated. They count how many appear before the next translatable
            ' letter, and that count sets its case.
            If Asc(Ch) >= 48 And Asc(Ch) <= 57 Then
                'Look at the next character
                j = j + 1 : i = i + 1
            Else
                If XlateChar(Ch) <> "" Then
                    ' Each translated letter is lowercased when an odd number of digits came
                    ' before it. So "1C2Q" gives "pp", while "CQ" gives "PP". Characters with no
                    ' translation are dropped and do not reset the count.
                    TestStr = LowerString(XlateChar(Ch), j)
                    If TestStr <> "" Then
                        XlatStr = XlatStr & TestStr
                        j = 0
                    End If
                End If
                i = i + 1
            End If

            If SerialNumberSpecificPassword = XlatStr Then
                ' Once the translation matches, the rest of the input is read as hex into a 16-bit
                ' value. So "FFFF" gives -1, five or more hex digits overflow, and non-hex text
                ' throws FormatException.
                If k > i Then SerNumSum = Convert.ToInt16(strng.Substring(i, k - i), 16) 'Hex value at the end of the string
                i = k

            End If
        End While
        Return XlatStr

    End Function

    Private Function LowerString(ByVal strng As String, ByVal Count As Integer) As String
        LowerString = strng
        'If the Count is an even number then keep the characters upper case
        If (Count And 1) <> 0 Then LowerString = LCase(strng)

    End Function


    ''' <summary>
    ''' Translate each character in Password to a different character
    ''' </summary>
    ''' <param name="Scharin">Scharin = Character to be translated.</param>
    ''' <returns>Translated character, or an empty string if there is none.</returns>
    ''' <remarks></remarks>
    Private Function XlateChar(ByVal Scharin As String) As String
        XlateChar = ""
        ' Letters map in groups of four onto one letter. Uppercase mirrors lowercase, and any
        ' other character returns an empty string.
        Select Case Scharin
            Case ("c") : XlateChar = "p"
            Case ("q") : XlateChar = "p"
            Case ("w") : XlateChar = "p"
            Case ("v") : XlateChar = "p"

            Case ("z") : XlateChar = "h"
            Case ("i") : XlateChar = "h"
            Case ("j") : XlateChar = "h"
            Case ("k") : XlateChar = "h"

            Case ("b") : XlateChar = "r"
            Case ("s") : XlateChar = "r"
            Case ("t") : XlateChar = "r"
            Case ("u") : XlateChar = "r"

            Case ("p") : XlateChar = "o"
            Case ("n") : XlateChar = "o"
            Case ("m") : XlateChar = "o"
            Case ("l") : XlateChar = "o"

            Case ("h") : XlateChar = "g"
            Case ("f") : XlateChar = "g"
            Case ("e") : XlateChar = "g"
            Case ("d") : XlateChar = "g"

            Case ("o") : XlateChar = "z"
            Case ("y") : XlateChar = "z"
            Case ("x") : XlateChar = "z"
            Case ("a") : XlateChar = "z"

            Case ("C") : XlateChar = "P"
            Case ("Q") : XlateChar = "P"
            Case ("W") : XlateChar = "P"
            Case ("V") : XlateChar = "P"

            Case ("Z") : XlateChar = "H"
            Case ("I") : XlateChar = "H"
            Case ("J") : XlateChar = "H"
            Case ("K") : XlateChar = "H"

            Case ("B") : XlateChar = "R"
            Case ("S") : XlateChar = "R"
            Case ("T") : XlateChar = "R"
            Case ("U") : XlateChar = "R"

            Case ("P") : XlateChar = "O"
            Case ("N") : XlateChar = "O"
            Case ("M") : XlateChar = "O"
            Case ("L") : XlateChar = "O"

            Case ("H") : XlateChar = "G"
            Case ("F") : XlateChar = "G"
            Case ("E") : XlateChar = "G"
            Case ("D") : XlateChar = "G"

            Case ("O") : XlateChar = "Z"
            Case ("Y") : XlateChar = "Z"
            Case ("X") : XlateChar = "Z"
            Case ("A") : XlateChar = "Z"

        End Select

    End Function


    ''' <summary>
    ''' Loops through a set of new baud rates.
    ''' </summary>
    ''' <param name="TryBaudRate">Current baud rate: 1000000 -> 500000 -> 115000 -> 1000000</param>
    ''' <remarks></remarks>
    Private Sub TryNewDevice(ByVal TryBaudRate As Integer)
        'Loops through a set of new baud rates.
        Select Case TryBaudRate
            ' The cycle is 1000000 → 500000 → 115000 → 1000000. Each step changes the information
            ' request along with the rate.
            Case B1Mbps
                DeviceBaudRate = B500kbps : ReadSystemInformation = XPVnReadSystemInfo

            Case B500kbps
                DeviceBaudRate = B115kbps : ReadSystemInformation = Chr(XPReqsysinfo)

            Case B115kbps '(XPV6 Baud rate)
                DeviceBaudRate = B1Mbps : ReadSystemInformation = XPVnReadSystemInfo

        End Select
        XPVn(ForceHardwareReset, DeviceBaudRate)
    End Sub


    Private Function USBBitRateString(ByVal BitRate As Integer) As String
        USBBitRateString = "ERROR" : If BitRate < 0 Then Exit Function

        USBBitRateString = Undefined
        If BitRate = 0 Then Exit Function
        ' 1000000 gives "1 Mbps", 500000 gives "500 kbps", and 115000 gives "115 kbps". Zero gives
        ' Undefined.
        If (BitRate \ 1000000) >= 1 Then
            USBBitRateString = CStr(BitRate \ 1000000) & " Mbps"
        ElseIf (BitRate \ 1000) >= 1 Then
            USBBitRateString = CStr(BitRate \ 1000) & " kbps"
        Else
            USBBitRateString = BitRate.ToString & " bps"
        End If

    End Function


    ''' <summary>
    ''' Operates function when USB system is disconnected.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Disconnected()
        Run_Flag = False
        MainForm.USB_Read_Period.Enabled = False
        MainForm.USB_Read_Delay.Enabled = False
    End Sub


    ''' <summary>
    ''' Compares the match between the string and the device name
    ''' and declares the correct device or BAD (0)!
    ''' </summary>
    ''' <param name="ProductString">Product name to be tested for</param>
    ''' <returns>Device code for corresponding product name
    ''' <para> 0 = BAD DEVICE NAME OR CODE!</para></returns>
    ''' <remarks></remarks>
    Public Function GetProductCode(ByVal ProductString As String) As Integer
        ' The last matching name wins. No match returns 0.
        GetProductCode = 0
        For i = 1 To ProductNumber
            If ProductName(i) = ProductString Then GetProductCode = i
        Next
    End Function


    ''' <summary>
    ''' Sets the channel enables flags
    ''' </summary>
    ''' <param name="ChNum">Channel number</param>
    ''' <returns>Enable flag - True or False</returns>
    ''' <remarks></remarks>
    Public Function SetChannelEnables(ByVal ChNum As Integer) As Boolean

        If OptionList(13) Then
            If ChNum = 5 Then SetChannelEnables = False Else SetChannelEnables = True 'Only enable channels 1 to 4

        ElseIf OptionList(10) Then 'Platen based system
            SetChannelEnables = True

        ElseIf ChNum = 5 Then 'enable for blood
            SetChannelEnables = True

        Else
            SetChannelEnables = False
        End If
    End Function


    ''' <summary>
    ''' Sets up the option codes for the devices.
    ''' </summary>
    ''' <param name="Dcode">Input values for device code.</param>
    ''' <remarks></remarks>
    Public Sub SelectSystem(ByVal Dcode As Integer)
        'Select dcodes I.E. devices

        Select Case Dcode
            Case XPV6, XPV6KMS, XPV6BMS 'XPV6 devices
                'For option index see XPV7 Installed option names and other details found near the top
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = False : OptionList(4) = True
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = False : OptionList(11) = False : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = False : OptionList(15) = False : OptionList(16) = False
            Case Force_2_200Hz 'Force
                OptionList(1) = False : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = False : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = False : OptionList(15) = False : OptionList(16) = False
            Case Force_3_200Hz 'Force 3
                OptionList(1) = False : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = True : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = False : OptionList(15) = False : OptionList(16) = False
            Case Curve_3_200Hz 'Curve 3
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = False
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = True : OptionList(14) = False : OptionList(15) = False : OptionList(16) = False
            Case P400S_200Hz '400S 200Hz
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = True
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = False : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = False : OptionList(15) = False : OptionList(16) = False
            Case P400S_600Hz '400S 600Hz
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = True
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = False : OptionList(12) = True
                OptionList(13) = False : OptionList(14) = False : OptionList(15) = False : OptionList(16) = False
            Case P400S_1000Hz '400S+ 1000 READS PER SEC
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = True
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = False : OptionList(12) = True
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = False : OptionList(16) = False

            Case Force_2_1000Hz 'Force2 - 1000 READS PER SEC
                OptionList(1) = False : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = False : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = False : OptionList(16) = False
            Case Force_3_1000Hz 'Force3 - 1000 READS PER SEC
                OptionList(1) = False : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = True : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = False : OptionList(16) = False

            Case Curve_3_1000Hz 'Curve 3 1000 READS PER SEC
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = False
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = True : OptionList(14) = True : OptionList(15) = False : OptionList(16) = False
            Case P400S_1000Hz_XPV8 '400S XPV8
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = True
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = False : OptionList(12) = True
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = True : OptionList(16) = False

            Case Force_2_1000Hz_XPV8 'Force 2 XPV8 1000sps
                OptionList(1) = False : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = False : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = False : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = True : OptionList(16) = False
            Case Force_3_1000Hz_XPV8 'Force 3 1000 READS PER SEC XPV8
                OptionList(1) = False : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = False
                OptionList(9) = True : OptionList(10) = True : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = True : OptionList(16) = False
            Case Curve_3_1000Hz_XPV8 'Curve 3 1000 READS PER SEC XPV8
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = True : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = False
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = True : OptionList(12) = False
                OptionList(13) = True : OptionList(14) = True : OptionList(15) = True : OptionList(16) = False
            Case CustomSelection 'Custom option
                OptionList(1) = True : OptionList(2) = True : OptionList(3) = False : OptionList(4) = False
                OptionList(5) = True : OptionList(6) = False : OptionList(7) = True : OptionList(8) = True
                OptionList(9) = False : OptionList(10) = True : OptionList(11) = False : OptionList(12) = True
                OptionList(13) = False : OptionList(14) = True : OptionList(15) = True : OptionList(16) = False

        End Select

        ' Option 11 is cleared when option 14 is set without option 7. Code 15 is one case.
        If Not OptionList(7) And OptionList(14) Then
            OptionList(11) = False
        End If
    End Sub


    Public Function OptionToDevice(ByVal XPV6Type As Integer) As Integer
        OptionToDevice = DeviceError
        'XPV6 wins the devices and errors are only checked if the XPV6 is not found.
        If XPV6Found Then
            ' A found XPV6 wins over every error state. Types other than 3 and 4 map to 2.
            Select Case XPV6Type
                Case XPV6KMS : OptionToDevice = XPV6KMS
                Case XPV6BMS : OptionToDevice = XPV6BMS
                Case Else : OptionToDevice = XPV6
            End Select
            Exit Function
        End If

        ' Errors are checked in this order: disconnected, not found, unconfigured, tampered. A
        ' preprogrammed unit whose options match no row stays -6.
        If USBDisconnection Then
            OptionToDevice = Disconnection
        ElseIf Not XPVnFound Then
            OptionToDevice = NotFound
        ElseIf XPVnNotConfigured Then
            OptionToDevice = NotInitialised
        ElseIf IllegalWrite Then
            OptionToDevice = UnAuthorisedChange
        Else
            If PreProg Then
                If OptionList(1) And Not OptionList(8) And Not OptionList(9) And OptionList(13) And Not OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = Curve_3_200Hz
                ElseIf OptionList(1) And Not OptionList(8) And Not OptionList(9) And OptionList(13) And OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = Curve_3_1000Hz
                ElseIf OptionList(1) And Not OptionList(8) And Not OptionList(9) And OptionList(13) And OptionList(14) And OptionList(15) Then
                    OptionToDevice = Curve_3_1000Hz_XPV8
                ElseIf Not OptionList(1) And Not OptionList(8) And OptionList(9) And Not OptionList(10) And Not OptionList(13) And Not OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = Force_2_200Hz
                ElseIf Not OptionList(1) And Not OptionList(8) And OptionList(9) And Not OptionList(10) And Not OptionList(13) And OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = Force_2_1000Hz
                ElseIf Not OptionList(1) And Not OptionList(8) And OptionList(9) And Not OptionList(10) And Not OptionList(13) And OptionList(14) And OptionList(15) Then
                    OptionToDevice = Force_2_1000Hz_XPV8
                ElseIf Not OptionList(1) And Not OptionList(8) And OptionList(9) And OptionList(10) And Not OptionList(13) And Not OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = Force_3_200Hz
                ElseIf Not OptionList(1) And Not OptionList(8) And OptionList(9) And OptionList(10) And Not OptionList(13) And OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = Force_3_1000Hz
                ElseIf Not OptionList(1) And Not OptionList(8) And OptionList(9) And OptionList(10) And Not OptionList(13) And OptionList(14) And OptionList(15) Then
                    OptionToDevice = Force_3_1000Hz_XPV8
                ElseIf OptionList(1) And OptionList(8) And Not OptionList(9) And Not OptionList(12) And Not OptionList(13) And Not OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = P400S_200Hz
                ElseIf OptionList(1) And OptionList(8) And Not OptionList(9) And OptionList(12) And Not OptionList(13) And Not OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = P400S_600Hz
                ElseIf OptionList(1) And OptionList(8) And Not OptionList(9) And Not OptionList(13) And OptionList(14) And Not OptionList(15) Then
                    OptionToDevice = P400S_1000Hz
                ElseIf OptionList(1) And OptionList(8) And Not OptionList(9) And Not OptionList(13) And OptionList(14) And OptionList(15) Then
                    OptionToDevice = P400S_1000Hz_XPV8
                End If
            End If
            If IllegalWrite Then OptionToDevice = UnAuthorisedChange
        End If
    End Function


    ''' <summary>
    ''' Send data parsed to the function to the XPVn
    ''' </summary>
    ''' <param name="OutputString"></param>
    ''' <remarks></remarks>
    Public Sub SendDataToXPVn(ByVal OutputString As String)
        UsbWrittenFlag = True
        ' Device -5 means nothing has been identified yet. Once RestartCounter has gone negative,
        ' a restart is requested before this write.
        If Device = NotFound Then

            'Something wrong with XPV6 connection - Try other ports
            If RestartCounter < 0 Then XPVn(ForceHardwareReset, DeviceBaudRate)

            USB_write(OutputString)
            '//Send output to a file if Log flag is set}
            MainForm.tbTxData.Text = MainForm.tbTxData.Text & ShowTransmittedData(OutputString) : LogData(True, OutputString)
        Else
            USB_write(OutputString)
            MainForm.tbTxData.Text = MainForm.tbTxData.Text & ShowTransmittedData(OutputString)
            LogData(True, OutputString) '//Send output to a file if Log flag is set}

        End If

    End Sub


    ''' <summary>
    ''' Logs transmitted data
    ''' </summary>
    ''' <param name="Direction"></param>
    ''' <param name="Strng"></param>
    ''' <remarks></remarks>
    Public Sub LogData(ByVal Direction As Boolean, ByRef Strng As String)
        ' Only transmitted data (Direction True) is added to LogString.
        If LoggingFlag Then
            'Direction = true is output
            'Progressive additions of data are added into LogString.
            If Direction Then LogString = LogString & ShowTxD & ShowTransmittedData(Strng)
        End If
    End Sub


    Public Function ShowTransmittedData(ByVal OutputString As String) As String
        'Translates the type of character in the output string
        Dim i As Integer
        ShowTransmittedData = ""
        ' Printable ASCII passes through, bytes from 128 up show as <0xNN>, and control codes show
        ' as mnemonics such as <cr>.
        For i = 0 To OutputString.Length - 1

            'Added so as to not allow accented characters to corrupt
            If Asc(OutputString.Substring(i, 1)) >= 32 And Asc(OutputString.Substring(i, 1)) <> 127 Then
                If Asc(OutputString.Substring(i, 1)) < 128 Then
                    ShowTransmittedData = ShowTransmittedData & OutputString.Substring(i, 1)
                Else
                    ShowTransmittedData = ShowTransmittedData & DisplayHexByte(Asc(OutputString.Substring(i, 1)))
                End If
            Else
                ShowTransmittedData = ShowTransmittedData & ControlCode(Asc(OutputString.Substring(i, 1)))

            End If
        Next


    End Function


    ''' <summary>
    ''' This function controls the transmission of commands to the device
    ''' </summary>
    ''' <param name="Function_Type">Function_Type - Function number corresponding to the input code</param>
    ''' <param name="LocalBaudRate">Local baud rate for transmission and reception.</param>
    ''' <remarks></remarks>
    Public Sub XPVn(ByVal Function_Type As Integer, ByVal LocalBaudRate As Integer)

        'XPV6 interception
        If XPV6Found AndAlso Not Run_Flag Then
            ' XPV6 command codes (192 to 206) go to XPV6Command only while not streaming. While
            ' Run_Flag is set they reach no case below, though Purge(2) still empties the input.
            If Function_Type >= XPCmdMin And Function_Type < XPCmdMax Then
                'NOT NEW 1 Byte only commands
                XPV6Command(Function_Type, LocalBaudRate)

            ElseIf Function_Type >= 193 And Function_Type < 200 Then
                XPV6Command(Function_Type, LocalBaudRate)

            ElseIf Function_Type >= 203 And Function_Type < 206 Then
                XPV6Command(Function_Type, LocalBaudRate)

            End If
        End If
        If Function_Type <> UpdateDA And (Function_Type < XPCmdMin Or Function_Type >= XPCmdMax) Then
            ' Every function type except 90 and the XPV6 codes reopens the device at LocalBaudRate
            ' and makes it the new DeviceBaudRate. For those the second argument is the D/A value
            ' or the XPV6 data, not a rate.
            Open_USB_Device(LocalBaudRate) : DeviceBaudRate = LocalBaudRate
        End If

        ' Read_Function selects how ServiceUSBReadDelay handles the reply. Purge(2) throws away
        ' anything unread, so ReadBlock then holds only the reply to this command. Purge also
        ' zeroes all bad-packet and bad-checksum counters. A D/A value sent while streaming
        ' purges nothing, so the stream's unread samples are kept.
        Read_Function = Function_Type : If Function_Type <> UpdateDA Or Not Run_Flag Then Purge(USBandPACKET)

        If USBDisconnection Then
            'Don't allow this function run if the USB disconnection is set true and the
            'read function is normal
            If Function_Type = SequenceComplete Then WaitFor_mS(10) : Exit Sub
        End If

        Select Case Function_Type
            Case UpdateDA 'New command for setting analog output DA Value
                ' The D/A value travels in LocalBaudRate as decimal text, 0 to 4095. While
                ' streaming, no read delay is armed, so the stream's read timer is left alone.
                Read_Function = UpdateDA
                'Sends the D to A value to the XPVn
                SendDataToXPVn(XPVnSendDAdata & Trim(Str(CShort(LocalBaudRate))) & CarriageReturn)
                If Run_Flag Then Exit Sub

                WaitFor_mS(50)
            Case SequenceComplete
                WaitFor_mS(10)
            Case ReadBackUpdate
                Read_PCB_Info = True : GotXPVnSystemInfo = False
                SendDataToXPVn(ReadSystemInformation) : WaitFor_mS(DELAY600MS)
            Case ReadBackInfo 'GetSystemInformation
                Read_PCB_Info = True : GotXPVnSystemInfo = False
                SendDataToXPVn(ReadSystemInformation) : WaitFor_mS(DELAY600MS)
            Case ReadSystemInfo
                InitialisationTryCounter = InitialisationTryCounter + 1
                Read_PCB_Info = True : GotXPVnSystemInfo = False
                ' RestartCounter counts down with each information request. Once it is negative,
                ' SendDataToXPVn issues a baud-rate restart (255) before writing while Device is
                ' still -5.
                SendDataToXPVn(ReadSystemInformation) : RestartCounter = RestartCounter - 1
                WaitFor_mS(DELAY600MS)
            Case ReadCalInfo
                GotXPV7CalInfo = False
                SendDataToXPVn(XPVnReadCalInfo) : WaitFor_mS(DELAY600MS)
            Case ReadADClock
                'Read the AD Clock frequency
                UpdateADCLock = False : SendDataToXPVn(XPVnReadADClock) : WaitFor_mS(150) 'Just a bit more time
            Case TachoReset 'ClearTachoMeter
                SendDataToXPVn(XPVnTachoReset) : WaitFor_mS(50)
            Case ForceBurnOutTest
                'Run Burn out Test
                SendDataToXPVn(XPVnBurnOutTest) : WaitFor_mS(500)
            Case IsXPVnAwake
                'Test for the awake flag return from XPV7. Do not set new configuration until XPV7 responds correctly.
                AutoCheckOfXPV7 = False : SendDataToXPVn(XPVnIsItAwake) : WaitFor_mS(50)

            Case BurnOutOn
                'Turn on burn out test
                SendDataToXPVn(XPVnBurnOutOn) : WaitFor_mS(50)
            Case SetSampleLimit
                SendDataToXPVn(XPVnSampleLimit) : WaitFor_mS(50)
            Case AllowUnconfigure 'XPVn LOCK
                Open_USB_Device(DeviceBaudRate) : SendDataToXPVn("W*" + CarriageReturn) : WaitFor_mS(20)
            Case UnconfigureDevice 'XPVn UNLOCK
                Open_USB_Device(DeviceBaudRate) : SendDataToXPVn("WX" + CarriageReturn) : WaitFor_mS(20)
            Case ForceColdStart 'XPVn FLUSH USB BUFFER
                Open_USB_Device(DeviceBaudRate) : USB_write("XC" + CarriageReturn) : WaitFor_mS(20)
            Case ForceHardwareReset 'BAUD RATE SWITCHING - NORMALLY CALLED TO A NEW DEVICE
                ' A restart clears every identity flag and sets Device to -5 before the line is
                ' reset. The 200 ms delay then hands control to state 255 in ServiceUSBReadDelay.
                ResetDeviceFlags() 'System and serial number initialisations
                Purge(USBandPACKET) : Open_USB_Device(LocalBaudRate)
                USB_Reset_Line(True) : WaitFor_mS(200)
            Case ForceResetHold 'BAUD RATE SWITCHING - NORMALLY CALLED TO A NEW DEVICE
                Read_Function = ForceResetHold : ResetDeviceFlags() 'system and SerialNumber initialisations
                USB_Reset_Line(False) : WaitFor_mS(200) : Purge(USB) : Close_USB_Port()
            Case EEPROMRead 'ReadEEPROM Start off the read EEPROM by first setting page to 0
                EEBLOCK = 0 : Read_Function = EEPROMReading : SendDataToXPVn(XPVnEEPROMRead) : WaitFor_mS(50)
            ' Pages are requested one at a time. EEBLOCK counts pages 0 to 15, and state 52
            ' follows after the sixteenth.
            Case EEPROMReading
                'Handles the fact that the XPVn only stores one EEPROM page at a time
                If EEBLOCK < 16 Then 'That is 16 pages of 256 bytes.
                    SendDataToXPVn(XPVnEEPROMReading)
                Else
                    Read_Function = EEReadAll
                End If
                WaitFor_mS(50)


            Case UpdateTradeMark
                SendDataToXPVn("VT=" & SystemInfoString(TrademarkIndex) & CarriageReturn) : WaitFor_mS(DELAY30MS)
            Case UpdateModelNumber
                'Model Number
                SendDataToXPVn("VM=" & SystemInfoString(ModelNumberIndex) & CarriageReturn) : WaitFor_mS(DELAY30MS)
            Case UpdateOptions
                SendDataToXPVn("VY=" & SystemInfoString(OptionsIndex) & CarriageReturn) : WaitFor_mS(40)


            Case UpdateVersionNumber
                'Version Number
                SendDataToXPVn("VV=" & SystemInfoString(VersionNumberIndex) & CarriageReturn) : WaitFor_mS(20)
            Case UpdateSerialNumber
                'Serial Number
                SendDataToXPVn("VS=" & SystemInfoString(SerialNumberIndex) & CarriageReturn) : WaitFor_mS(DELAY30MS)
            Case UpdateCopyRightYear
                SendDataToXPVn("VR=" & SystemInfoString(CopyRightYearIndex) & CarriageReturn) : WaitFor_mS(20)


            Case UpdateDateStamp
                'Stores the calibration status for the XPVn device

                SendDataToXPVn("VN=" & SystemInfoString(DateStampIndex) & CarriageReturn) : WaitFor_mS(DELAY30MS)

            Case WriteInformation
                'Update the log file
                SendDataToXPVn("WI" & CarriageReturn) : WaitFor_mS(2500)

        End Select
    End Sub


    Public Sub XPV6Command(ByVal XPCommand As Integer, ByVal XPdata As Integer)
        Dim XPdata2 As Integer = 0
        ' Data above 255 is sent as two bytes, high then low. For example 1000 gives 3 and 232.
        ' Exactly 256 gives 1 and 0.
        If XPdata > 255 Then XPdata2 = XPdata \ 256 : XPdata = XPdata And BYTEMASK

        ' Both purges zero the bad-packet and bad-checksum counters as well as the buffers.
        Read_Function = XPCommand : Purge(PACKET) : Purge(USBandPACKET)

        If USBDisconnection Then
            'Don't allow this function run if the USB disconnection is set true and the
            'read function is normal
            If XPCommand = SequenceComplete Then WaitFor_mS(10) : Exit Sub
        End If

        Select Case XPCommand
            Case SequenceComplete : WaitFor_mS(10)
            ' These codes are sent as a single byte. Codes 194, 195 and 203 to 205 are followed by
            ' one or two data bytes.
            Case XPStop To XPGetSwitchStateAndTime, XPBuzzerOn To XPStopWithoutTimerReset
                'XPV6 COMMANDS - 1 byte code
                SendDataToXPVn(Chr(CByte(XPCommand)))
                If Run_Flag Then Exit Sub
                WaitFor_mS(100)
            Case XPBuzzerControl To XPBuzzerDuration, XPdaout To XPADControlBits
                'XPV6 COMMANDS - command byte followed by data
                If XPdata2 = 0 Then
                    SendDataToXPVn(Chr(CByte(XPCommand)) & Chr(CByte(XPdata)))
                Else
                    SendDataToXPVn(Chr(CByte(XPCommand)) & Chr(CByte(XPdata2)) & Chr(CByte(XPdata)))
                End If

                If Run_Flag Then Exit Sub
                WaitFor_mS(100)
        End Select
    End Sub


    ''' <summary>
    ''' Provides a model number from the device it is called with.
    ''' </summary>
    ''' <param name="Dcode">Dcode - device codes</param>
    ''' <returns>Model number string</returns>
    ''' <remarks></remarks>
    Public Function DeviceToModelNumber(ByVal Dcode As Integer) As String
        'Less than 5 refers to XPV6 (5 onwards is the XPV7, XPV8 and 400S devices)

        DeviceToModelNumber = "ERROR"

        Select Case Dcode
            Case NotInitialised
                DeviceToModelNumber = ModelNumber
            Case XPV6, XPV6KMS, XPV6BMS : DeviceToModelNumber = Model(1)
            Case Force_2_200Hz To Curve_3_1000Hz : DeviceToModelNumber = Model(2)
            Case P400S_1000Hz_XPV8 To Curve_3_1000Hz_XPV8 : DeviceToModelNumber = Model(3)


        End Select
    End Function


    ''' <summary>
    ''' Gets the short name of the device connected.
    ''' </summary>
    ''' <param name="Dcode">Dcode value matched with names
    ''' <para>-5 : "NO USB DEVICE FOUND"</para>
    ''' <para>-4 : "USB DEVICE CONNECTED"</para>
    ''' <para>-3 : "USB DEVICE DISCONNECTED"</para>
    '''  </param> 
    ''' <returns>Names matched with DCode value</returns>
    ''' <remarks></remarks>
    Public Function GetShortDeviceName(ByVal Dcode As Integer) As String

        GetShortDeviceName = DeviceToProduct(Dcode)
        Select Case Dcode
            Case XPV6 To ProductNumber
                ' The short name is the text before the comma, so "Force 2, 200Hz" gives "Force
                ' 2".
                GetShortDeviceName = StringToChar(ProductName(Dcode), ",")

            Case NotFound : GetShortDeviceName = "NO USB DEVICE FOUND"
            Case Connected : GetShortDeviceName = "USB DEVICE CONNECTED"
            Case Disconnection : GetShortDeviceName = "USB DEVICE DISCONNECTED"

        End Select

    End Function


    Public Function DeviceToProduct(ByVal DCode As Integer) As String
        DeviceToProduct = BadData

        Select Case DCode

            Case DeviceError : DeviceToProduct = "UNEXPECTED ERROR"
            Case NotFound : DeviceToProduct = "DEVICE NOT FOUND"
            Case Connected : DeviceToProduct = "DEVICE CONNECTED"
            Case Disconnection : DeviceToProduct = "DEVICE DISCONNECTED"
            Case NotInitialised : If Not OptionList(15) Then DeviceToProduct = Model(2) & " UNCONFIGURED" Else DeviceToProduct = Model(3) & " UNCONFIGURED"
                'Tampered with devices
            Case UnAuthorisedChange : DeviceToProduct = "SETTINGS INCORRECT"
            Case WithdrawnDevice : DeviceToProduct = "WITHDRAWN DEVICE"
            Case CustomSelection : DeviceToProduct = "CUSTOM SELECTION"
            Case XPV6 To ProductNumber : DeviceToProduct = ProductName(DCode)
            Case Else : DeviceToProduct = "UNDEFINED PRODUCT"
        End Select
    End Function


    ''' <summary>
    ''' Gets the name of the device connected. Called from MainForm.
    ''' </summary>
    ''' <param name="FunctionCode">Dcode value matched with names
    ''' <para>-5 : "NO USB DEVICE FOUND"</para>
    ''' <para>-4 : "USB DEVICE CONNECTED"</para>
    ''' <para>-3 : "USB DEVICE DISCONNECTED"</para>
    ''' <para>-2 : "UNCONFIGURED"</para>
    ''' <para>-1 : "INVALID CONFIG"</para>
    '''  <para>0 : "DEVICE OUT OF SERVICE"  </para>
    '''  </param> 
    ''' <returns>Names matched with DCode value</returns>
    ''' <remarks></remarks>
    Public Function GetDeviceName(ByVal FunctionCode As Integer) As String
        'USED TO GET THE NAME OF THE DEVICE CONNECTED

        GetDeviceName = "UNEXPECTED ERROR"
        Select Case FunctionCode
            Case NotFound : GetDeviceName = "NO USB DEVICE FOUND"
            Case Connected : GetDeviceName = "USB DEVICE CONNECTED"
            Case Disconnection : GetDeviceName = "USB DEVICE DISCONNECTED"
            Case NotInitialised
                If Not OptionList(15) Then GetDeviceName = Model(2) & " UNCONFIGURED" Else GetDeviceName = Model(3) & " UNCONFIGURED"
            Case UnAuthorisedChange
                'system error code - Internal failure or code has been
                'Tampered with
                If Not OptionList(15) Then GetDeviceName = Model(2) & " INVALID CONFIG" Else GetDeviceName = Model(3) & " INVALID CONFIG"
            Case WithdrawnDevice
                GetDeviceName = "DEVICE OUT OF SERVICE"
            Case CustomSelection
                'Temporary device
                GetDeviceName = "TEMPORARY DEVICE TYPE"
            Case XPV6 To ProductNumber
                GetDeviceName = ProductName(FunctionCode)
                If FunctionCode > XPV6BMS Then
                    'Only do this on NEW devices all below 5 are old devices
                    GetDeviceName = StringToChar(ProductName(FunctionCode), ",") & " " & StringAfterChar(ProductName(FunctionCode), ",")
                    ' Codes 8, 9, 10 and 14 are named as platforms; all other new-device codes are
                    ' named as treadmills.
                    If FunctionCode = P400S_200Hz Or FunctionCode = P400S_600Hz Or FunctionCode = P400S_1000Hz Or FunctionCode = P400S_1000Hz_XPV8 Then
                        GetDeviceName = GetDeviceName + " PLATFORM"
                    Else
                        GetDeviceName = GetDeviceName + " TREADMILL"
                    End If

                End If

        End Select
    End Function


    ''' <summary>
    ''' Passes back the option states from the PCB Options string.
    ''' </summary>
    ''' <param name="Index">Value matching up with a channel position in the PCB Options string</param>
    ''' <returns>Option state</returns>
    ''' <remarks></remarks>
    Public Function GetOption(ByVal Index As Integer) As Boolean
        Dim i As Integer
        GetOption = False

        ' Index is 1-based and must not exceed PCB_Options.Length, or Substring throws. Characters
        ' below '0', above 'z', or in the gaps between '9' and 'A' or between 'Z' and 'a' read as
        ' off.
        i = Asc(PCB_Options.Substring(Index - 1, 1))
        If i >= &H30 Then
            If i > &H39 And i < &H41 Then Exit Function
            If i > &H5A And i < &H61 Then Exit Function
            If i <= &H7A Then
                If i > &H40 Then i = i - &H7
                If i > &H60 Then i = i - &H6
                Select Case i
                    Case Asc("2") : i = Asc("3")
                    Case Asc("3") : i = Asc("2")
                End Select
                ' After the shifts and the 2/3 swap, an odd code means on. Subtracting 7 or 6
                ' keeps the parity of letters intact.
                If (i Mod 2) <> 0 Then GetOption = True
            End If
        End If
    End Function


    Public Function ChangeOption(ByVal Options As String, ByVal Index As Integer, ByVal State As Boolean) As String
        ChangeOption = Options
        ' An Index past the end returns Options unchanged. For example, Index 2 set on turns
        ' "03468..." into "02468...".
        If Options.Length < Index Then Exit Function

        'This uses the SetOption code and finds the [Index]th character
        'in Options and changes it to the correct state
        ChangeOption = Options.Substring(0, Index - 1)
        ChangeOption = ChangeOption & SetOption(Index, State)
        If Options.Length <> Index Then ChangeOption = ChangeOption & Options.Substring(Index, Options.Length - Index)

    End Function


    ''' <summary>
    ''' This is the inverse of GetOption. Option k is written as character 2k+46 (off) or 2k+47
    ''' (on), skipping the gap after '9' and the gap after 'Z'. So option 1 is '0' or '1', option 6
    ''' is 'A' or 'B', and option 18 on is 'Z'.
    ''' </summary>
    Public Function SetOption(ByVal Index As Integer, ByVal State As Boolean) As String
        'Obtains symbol codes from XPVn feature codes.
        Dim j As Integer

        'Put the new option state in position.
        If Not State Then j = Index * 2 + 46 Else j = Index * 2 + 47
        ' Example: Index 6 off gives 12+46+7 = 65, 'A'. Index 19 off gives 38+46+7+6 = 97, 'a'.
        If Index > 5 Then j = j + 7 'Offset to move past the characters between digits and uppercase letters
        If Index > 18 Then j = j + 6 'Offset to move past the characters between uppercase and lowercase letters

        Select Case j
            ' The codes for '2' and '3' are swapped, so option 2 on is written '2' and off is
            ' written '3'. GetOption and DeviceOptionToOptionList undo the same swap, and all
            ' three must change together.
            Case Asc("2") : j = Asc("3")
            Case Asc("3") : j = Asc("2")
        End Select
        SetOption = Chr(j)

    End Function


    ''' <summary>
    ''' Routine for showing XPVn status and connection information.
    ''' </summary>
    ''' <param name="Logical">True=Heading, version, model, serial number.
    ''' </param>
    ''' <param name="FunctionCode">
    ''' <para>FunctionCode:</para>
    ''' <para>-5: NO USB DEVICE FOUND</para>
    ''' <para>-4: USB DEVICE CONNECTED</para>
    ''' <para>-3: USB DEVICE DISCONNECTED</para>
    ''' <para>-2: Unconfigured device</para>
    ''' <para> 2-17: Valid</para>
    ''' </param>
    ''' <param name="ShowUSBRate">True = USB data appended to the end of the string.</param>
    ''' <returns>returns status and connection information</returns>
    ''' <remarks></remarks>
    Public Function ShowXPVnStatus(ByVal Logical As Boolean, ByVal FunctionCode As Integer, ByVal ShowUSBRate As Boolean) As String

        ShowXPVnStatus = Trim(HeadingMsg)
        If Logical Then
            If FunctionCode > XPV6BMS Then
                If GetSerialNumber(True).Length = SerialNumberLength Then
                    ShowXPVnStatus = ShowXPVnStatus & " -- [Model: " & GetModelNumber() & " Version: " & GetVersionNumber() & " S/N: " & GetSerialNumber(False) & "]"
                Else
                    ShowXPVnStatus = ShowXPVnStatus & " -- [Model: " & GetModelNumber() & " Version: " & GetVersionNumber() & " S/N: " & SerialNumber & " <- Error]"

                End If
            End If
            If FunctionCode >= XPV6 And FunctionCode <= XPV6BMS Then
                ShowXPVnStatus = ShowXPVnStatus & " -- [Model: " & GetModelNumber() & " Version: " & GetVersionNumber() & " S/N: " & GetSerialNumber(True) & "]"
            End If
        Else
            If FunctionCode = NotFound Then ShowXPVnStatus = ShowXPVnStatus & " -- Interface Unit [NOT FOUND] -- [USB Data Rate: " & GetBaudRate() & "]"


            If FunctionCode = Connected Then ShowXPVnStatus = ShowXPVnStatus & " -- Interface Unit [CONNECTED] -- [Trying USB Data Rate: " & GetBaudRate() & "]"


            If FunctionCode = Disconnection Then ShowXPVnStatus = ShowXPVnStatus & " -- Interface Unit [DISCONNECTED]"


            If FunctionCode = NotInitialised Then ShowXPVnStatus = ShowXPVnStatus & " -- [Model: " & GetModelNumber() & " Version: " & GetVersionNumber() & " S/N: " & GetSerialNumber(False) & "]"
        End If

        If ShowUSBRate Then
            If FunctionCode <> Connected Then
                ShowXPVnStatus = ShowXPVnStatus & " -- [USB Data Rate: " & GetBaudRate() & "]"
            End If
        End If

    End Function


    ''' <summary>
    ''' Makes a string of letters representing option codes for a translation back to the XPVn.
    ''' </summary>
    ''' <returns>String of option characters</returns>
    ''' <remarks></remarks>
    Public Function MakeOptionString() As String
        Dim i, j As Integer
        'Makes a string of letters representing option codes for a translation back to the XPVn.

        If Not OptionList(16) Then j = MaxXPV7Option Else j = MaxOption
        ' With every option off, the 16-character result is "03468ACEGIKMOQSU". Option 16 decides
        ' whether 16 or 31 characters are built.
        For i = 1 To j
            MakeOptionString = MakeOptionString & SetOption(i, OptionList(i))
        Next i
    End Function


    Public Sub ReviewOptions()
        Select Case XPV6Found
            Case True : ModelNumber = Model(1) : ModelNumberFlag = True
            Case False
                If Not OptionList(9) Then
                    OptionList(1) = True : OptionList(8) = True : ModelNumber = Model(2) : ModelNumberFlag = True 'Old Style PC device
                Else 'XPV7 Blood device
                    OptionList(1) = False : OptionList(8) = False : ModelNumber = Model(2) : ModelNumberFlag = True
                End If
                If Not (OptionList(10)) Then
                    ModelNumber = Model(2) : ModelNumberFlag = True
                Else
                    ModelNumber = Model(2) : ModelNumberFlag = True
                End If


                ' Option 13 overrides the earlier choice, forcing options 1 and 3 on and option 8
                ' off.
                If OptionList(13) Then OptionList(1) = True : OptionList(3) = True : OptionList(8) = False : ModelNumber = Model(2) : ModelNumberFlag = True
                If OptionList(15) Then ModelNumber = Model(3) : ModelNumberFlag = True
        End Select
    End Sub


    ''' <summary>
    ''' This function uses the read string to update the AD settings.
    ''' The FALSE check Is made for a faulty B code.
    ''' </summary>
    ''' <returns>TRUE if variables AD settings have been correctly updated.
    ''' <para>FALSE If the string has a bad content whether numerical Or structural.</para></returns>
    ''' <remarks></remarks>
    Private Function XPVn_Cal_Data() As Boolean
        Dim ADCommaNumber As Integer
        Dim i, J As Integer


        XPVn_Cal_Data = True 'We are assuming correct but not necessarily complete data.

        NewADSettings = True : ADSettingsString = Trim(ReadBlock)
        ADCommaNumber = CommaCount(ADSettingsString)
        MainForm.tbSystemInformation.Text = PCB_Options + "<-- Option string"
        If Not GetOption(9) And Not GetOption(13) And Not GetOption(3) Then OptionBugFlag = True Else OptionBugFlag = False

        If Not GetOption(9) Then J = 3 Else J = 4
        If ADCommaNumber = 10 And OptionBugFlag And J = 3 Then J = 3
        ' With twelve fields and OptionBugFlag set on a four-channel layout, a fifth offset and
        ' gain pair is read and checked. Either one failing its table match fails calibration.
        SkipBadData = False : If ADCommaNumber = 12 And OptionBugFlag And J = 3 Then SkipBadData = True : J = 4
        ' Each pass consumes two fields, offset and gain. J = 3 skips 8 fields, so the ninth is
        ' the sample rate.
        For i = 0 To J

            'check for offset
            If SkipBadData And i = 4 Then
                If Not TestOffsetXPV7(StringToChar(Trim(ReadBlock), ",")) Then XPVn_Cal_Data = False : Exit Function 'calibration failed
                Atod_Offset(i) = CInt(StringToChar(Trim(ReadBlock), ","))
            End If

            ReadBlock = StringAfterChar(ReadBlock, ",")

            If SkipBadData And i = 4 Then
                'check for gain
                If Not TestGainXPVn(StringToChar(Trim(ReadBlock), ",")) Then XPVn_Cal_Data = False : Exit Function
                Atod_Gain(i) = CInt(StringToChar(Trim(ReadBlock), ","))
            End If

            ReadBlock = StringAfterChar(ReadBlock, ",")
        Next

        ' The sample rate must match one of the SampleRateXPV7String entries exactly, "50" to
        ' "1200". Otherwise False is returned and the device restarts.
        If Not TestSampleRateXPV7(StringToChar(Trim(ReadBlock), ",")) Then
            XPVn_Cal_Data = False
        Else
            Atod_Sample_Rate(0) = CInt(StringToChar(Trim(ReadBlock), ","))
            ' Channels 1 to 5 start from the default offsets and gains at the device's rate, the values
            ' the A/D Settings dialog shows.
            Dim RateIndex As Integer = Array.IndexOf(SampleRateXPV7String, CStr(Atod_Sample_Rate(0)))
            If GetOption(15) Then XPV8ParameterInitialisation(RateIndex) Else XPV7ParameterInitialisation(RateIndex)
            ReadBlock = StringAfterChar(ReadBlock, ",")
            Atod_Average(0) = CInt(Val(StringToChar(Trim(ReadBlock), ",")))
            ReadBlock = StringAfterChar(ReadBlock, ",")
            GotXPV7CalInfo = True
        End If
    End Function

    '--------------------------------------------------------------------------------
    ' This function takes the status of the XPVn as stored in the XPVn's EEPROM and
    ' parses the system information string returned by the device.
    '%%%%%%%%-- XPVn_Information --%%%%%%%%
    Private Function XPVnInformation(ByVal EEPROMStatus As String, ByVal lBaudRate As Integer) As Boolean
        'EEPROM Status is as follows: "YYYY-MM-DD" xxxx-xx-xx EEPROM calibration date has been set
        '"FACTORY" Factory status
        '"TAMPERED" EEPROM value tampered with
        '"EMPTY" Unallocated device
        Dim YearVal, MonthVal As Integer
        YearVal = Date.Now.Year : MonthVal = Date.Now.Month

        XPVnInformation = False 'Start off by assuming it has not been setup
        XPVnNotConfigured = False : If Trim(EEPROMStatus) = "EMPTY" Then XPVnNotConfigured = True
        PreProg = False : If Trim(EEPROMStatus) = "FACTORY" Then PreProg = True
        IllegalWrite = False : If Trim(EEPROMStatus) = "TAMPERED" Then IllegalWrite = True

        XPVnFound = False : ManufacturerName = "" : Copyright = "" : Calibration_Date = ""
        ModelNumber = "" : SerialNumber = "" : VersionNumber = ""

        If XPVnNotConfigured Or PreProg Or IllegalWrite Then

            XPVnFound = True
            If ReadBlock.Length < 1 Then Exit Function

            SystemInformationString = Trim(ReadBlock) : NewSystemInformation = True
            Calibration_Status = Trim(EEPROMStatus)

            If ReadBlock.Length < 1 Then Exit Function

            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function


            Copyright = StringToChar(Trim(ReadBlock), ",")

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function

            ManufacturerName = StringToChar(Trim(ReadBlock), ",")
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function

            ModelNumber = StringToChar(Trim(ReadBlock), ",")
            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function


            VersionNumber = StringToChar(Trim(ReadBlock), ",")
            ' The version must be exactly six characters. Otherwise parsing stops with the
            ' function returning False.
            If VersionNumber.Length <> 6 Then Exit Function
            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")

            If ReadBlock.Length < 1 Then Exit Function

            'Tests to see if the serial number is to be updated.
            NewSerialNumber = ""
            If ReadUpdatedSerialNumber Then  'Is there a new serial number to write to the device
                If ReadBlock.Length < 1 Then Exit Function
                SerialNumber = StringToChar(Trim(ReadBlock), ",")

            Else 'No new serial number found
                If Trim(EEPROMStatus) = "EMPTY" Then
                    ' Build a serial number from the current year and month
                    SerialNumber = YearVal.ToString
                    If ReadBlock.Length < 1 Then Exit Function

                    ' For an EMPTY device the serial is YYYY, then a two-digit month, then
                    ' LastSerialNumber. The month is the current month when it is later than
                    ' characters 5 and 6 of the device's own serial field, for example 07 over 05;
                    ' otherwise the device's month is kept.
                    If MonthVal > CInt(StringToChar(Trim(ReadBlock), ",").Substring(4, 2)) Then
                        If MonthVal < 10 Then
                            SerialNumber = SerialNumber & "0" & MonthVal.ToString
                        Else
                            SerialNumber = SerialNumber & MonthVal.ToString
                        End If
                    Else
                        If ReadBlock.Length < 1 Then Exit Function
                        SerialNumber = Trim(SerialNumber) & StringToChar(Trim(ReadBlock), ",").Substring(4, 2)
                    End If
                    SerialNumber = Trim(SerialNumber) & LastSerialNumber
                    NewSerialNumber = SerialNumber

                Else
                    'Getting the serial number from within the device.
                    If ReadBlock.Length < 1 Then Exit Function
                    SerialNumber = StringToChar(Trim(ReadBlock), ",")

                End If 'Read from the device.
            End If

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function
            Calibration_Date = StringToChar(Trim(ReadBlock), ",")

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function
            Data_Write_Count_XPV7 = CInt(StringToChar(Trim(ReadBlock), ","))

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function
            OPMode_in_XPV7 = CInt(Val(StringToChar(Trim(ReadBlock), ",")))

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function
            DAMode_in_XPV7 = CInt(Val(StringToChar(Trim(ReadBlock), ",")))

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function
            ExtMode_in_XPV7 = CInt(Val(StringToChar(Trim(ReadBlock), ",")))

            If ReadBlock.Length < 1 Then Exit Function
            ReadBlock = StringAfterChar(ReadBlock, ",")
            If ReadBlock.Length < 1 Then Exit Function
            Sys_fault_in_XPV7 = CInt(Val(StringToChar(Trim(ReadBlock), ",")))
            ReadBlock = StringAfterChar(ReadBlock, ",")

            'Checks if system has option settings
            If ReadBlock.Length < 1 Then Exit Function
            ' Only firmware 2004 or later sends an options field. Older devices keep whatever
            ' PCB_Options held before.
            If GetVersion(VersionNumber) >= 2004 Then

                If ReadBlock.Length < 1 Then Exit Function
                PCB_Options = StringToChar(Trim(ReadBlock), ",")
                If ReadBlock.Length < 1 Then Exit Function
                ReadBlock = StringAfterChar(ReadBlock, ",")

            End If

            '#############################################################################
            'Nov 2009 changes to XPV8 Revision.
            If PCB_Options.Length >= 8 Then
                ' Older 8-character option strings are extended to 10 with options 9 and 10. The
                ' value depends on option 1 and on which model string matched.
                If PCB_Options.Length = 8 Then
                    If Not GetOption(1) Then
                        PCB_Options = Trim(PCB_Options) & Trim(SetOption(9, True))

                        If Trim(ModelNumber) = Model(2) Then PCB_Options = Trim(PCB_Options) & Trim(SetOption(10, True))
                        If Trim(ModelNumber) = Model(1) Then PCB_Options = Trim(PCB_Options) & Trim(SetOption(10, False))

                    Else
                        PCB_Options = Trim(PCB_Options) & Trim(SetOption(9, False))
                        PCB_Options = Trim(PCB_Options) & Trim(SetOption(10, False))
                    End If
                End If
                If PCB_Options.Length = 10 Then PCB_Options = Trim(PCB_Options) & Trim(SetOption(11, False))
                If PCB_Options.Length = 11 Then PCB_Options = Trim(PCB_Options) & Trim(SetOption(12, False))
                If PCB_Options.Length = 12 Then PCB_Options = Trim(PCB_Options) & Trim(SetOption(13, False))
                ' By SetOption's encoding, "QSU" adds options 14, 15 and 16 as off, and "C" forces
                ' option 7 off.
                If PCB_Options.Length = 13 Then PCB_Options = Trim(PCB_Options) & "QSU" : PCB_Options = PCB_Options.Substring(0, 6) & "C" & PCB_Options.Substring(7)
                If PreProg Or IllegalWrite Then GotXPVnSystemInfo = True 'for the purposes of dynamic updating.
                ' True requires at least eight option characters. A shorter string leaves the
                ' device treated as unparsed, and state 10 then restarts.
                XPVnInformation = True 'System data has been correctly interpreted.
            End If
        End If
    End Function ' end if

    '--------------------------------------------------------------------------------

    Public Function UpdateOptionList() As Boolean
        Dim i, J As Integer
        'Updates the options list from the PCB options string of the device.

        If PCB_Options.Length < 11 Then
            UpdateOptionList = False
        Else
            UpdateOptionList = True    'Return value
            'Default option string belonging to a XPV6 device
            If XPV6Found Then OptionList(16) = False : PCB_Options = "12578BCEHIKMORSU"
            ' OptionList(16) is read before its own character is decoded, so the previous value
            ' decides whether 16 or 31 characters are required.
            If Not OptionList(16) Then J = MaxXPV7Option Else J = MaxOption
            If PCB_Options.Length < J Then
                UpdateOptionList = False
            Else
                For i = 1 To J
                    DeviceOptionToOptionList(i)
                Next i
            End If
        End If
    End Function


    Private Function DeviceOptionToOptionList(ByVal Index As Integer) As Boolean
        Dim OptionLoc, i As Integer
        DeviceOptionToOptionList = False

        i = Asc(PCB_Options.Substring(Index - 1, 1))

        If i >= &H30 Then
            If i > &H39 And i < &H41 Then Exit Function 'Check for bad characters
            If i > &H5A And i < &H61 Then Exit Function
            If i <= &H7A Then

                If i > &H40 Then i = i - &H7
                ' Lower-case letters are above 59h once 7 is taken off: 'a' (61h) is then 5Ah.
                If i > &H59 Then i = i - &H6
                Select Case i
                    Case Asc("2") : i = Asc("3")
                    Case Asc("3") : i = Asc("2")
                End Select

                ' Each option character carries its own position, so the slot comes from the
                ' character and not from Index. For example '0' and '1' map to slot 1 (off and
                ' on), and 'A' and 'B' map to slot 6.
                OptionLoc = (i - &H2E) \ 2 'Translate the i number back to a position in the option string.
                If OptionLoc > PCB_Options.Length Then Exit Function 'Make sure string from XPVn is long enough


                DeviceOptionToOptionList = False
                If (i Mod 2) <> 0 Then DeviceOptionToOptionList = True
                OptionList(OptionLoc) = DeviceOptionToOptionList
                DeviceOptionToOptionList = True
            End If
        End If
    End Function


    Private Function SetOptionsFromDevice(ByVal Strng As String) As Boolean
        Dim i, J As Integer
        SetOptionsFromDevice = True
        If Not GetOption(16) Then J = MaxXPV7Option Else J = MaxOption 'Defines the number of options that are to be supported
        If Strng.Length < MaxOption Then
            SetOptionsFromDevice = False
        Else
            For i = 1 To J 'Cycles through all the options.
                OptionList(i) = GetOption(i)
            Next i
        End If

    End Function


    Public Sub XPV7ParameterInitialisation(ByVal Samples As Integer)
        Read_PCB_Info = False : Info_flag = False : Calibration_flag = False

        For Index = 1 To Channels
            Atod_Offset(Index) = 3 : Atod_Gain(Index) = 7 : Atod_Sample_Rate(Index) = Samples
        Next
    End Sub


    Public Sub XPV8ParameterInitialisation(ByVal Samples As Integer)
        Read_PCB_Info = False : Info_flag = False : Calibration_flag = False

        For Index = 1 To Channels
            Atod_Offset(Index) = 3 : Atod_Gain(Index) = 6 : Atod_Sample_Rate(Index) = Samples
        Next
    End Sub


    ''' <summary>
    ''' Used to get the manufacturer's name for the device code.
    ''' </summary>
    ''' <param name="Dcode">Dcode device code</param>
    ''' <returns>manufacturer name</returns>
    ''' <remarks></remarks>
    Public Function DeviceToManufacturer(ByVal Dcode As Integer) As String

        DeviceToManufacturer = ""

        ' Codes 2 to 4, 5 to 13 and 14 to 17 map to manufacturers 1, 2 and 3. Anything else gives
        ' an empty string.
        If Dcode >= XPV6 And Dcode <= XPV6BMS Then DeviceToManufacturer = Manuf(1)
        If Dcode > XPV6BMS And Dcode < P400S_1000Hz_XPV8 Then DeviceToManufacturer = Manuf(2)
        If Dcode > Curve_3_1000Hz And Dcode < MaxDevice Then DeviceToManufacturer = Manuf(3)

    End Function


    Private Function TestOffsetXPV7(ByVal NumStr As String) As Boolean
        Dim Index As Integer

        TestOffsetXPV7 = False
        For Index = 1 To XPV7Offset
            ' Matching is by exact text, so "-1" and "0" are separate settings and " 8" matches
            ' nothing.
            If NumStr = OffsetXPV7String(Index) Then TestOffsetXPV7 = True : Exit For
        Next Index

    End Function


    Public Function OffsetToXPV7(ByVal Index As Integer) As String
        ' Indexes above 16 fall back to "UNDEF". A negative index throws.
        If Index > XPV7Offset Then Index = 0

        OffsetToXPV7 = OffsetXPV7String(Index)
    End Function


    ''' <summary>
    ''' This function tests the value of a gain string and returns TRUE if it is a valid gain setting.
    ''' </summary>
    ''' <param name="NumStr">Value to be looked for in String array GainString().</param>
    ''' <returns>TRUE when a value is found</returns>
    ''' <remarks></remarks>
    Private Function TestGainXPVn(ByVal NumStr As String) As Boolean
        Dim Index As Integer

        TestGainXPVn = False
        For Index = 1 To XPVnGain
            If NumStr = GainToXPVn(Index) Then TestGainXPVn = True : Exit For
        Next Index
    End Function


    Public Function GainToXPVn(ByVal Index As Integer) As String
        ' Indexes above 8 fall back to "UNDEF".
        If Index > XPVnGain Then Index = 0
        GainToXPVn = GainString(Index)
    End Function


    Private Function TestSampleRateXPV7(ByVal NumStr As String) As Boolean
        Dim Index As Integer
        'test a match from the information block
        TestSampleRateXPV7 = False
        For Index = 1 To XPV7Samples
            If NumStr = SampleRateXPV7String(Index) Then TestSampleRateXPV7 = True : Exit For

        Next Index
    End Function


    Public Function Sample_to_XPV7(ByVal Index As Integer) As String
        If Index > XPV7Samples Then Index = 0

        Sample_to_XPV7 = SampleRateXPV7String(Index)
    End Function


    Private Function GetXPV6SerialNumber(ByVal Strng As String) As String
        ' Two bytes in hex padded to two digits, then the third in decimal padded to three digits.
        ' 12h, 34h, 7 gives "1234007", and 05h, 34h, 7 gives "0534007".
        GetXPV6SerialNumber = Hex(Asc(Strng.Substring(2, 1))).PadLeft(2, "0"c) & Hex(Asc(Strng.Substring(3, 1))).PadLeft(2, "0"c) & Format(Val(Asc(Strng.Substring(4, 1))), "000")
    End Function


    ''' <summary>
    ''' The high and low nibbles of byte 1 form the version, so 25h gives "2.5".
    ''' </summary>
    Private Function GetXPV6VersionNumber(ByVal Strng As String) As String
        'XPV6 Version number is stored inside the unique device string.
        GetXPV6VersionNumber = Hex(Asc(Strng.Substring(1, 1)) \ 16) & "." & Hex(Asc(Strng.Substring(1, 1)) And &HF)
    End Function


    ''' <summary>
    ''' Two bytes per enabled channel. Flags 15 give 8 and flags 5 give 4.
    ''' </summary>
    Public Function GetADbytesFromFlags(ByVal Flags As Byte) As Integer
        '{if bit 0 set then add 2 }
        '{if bit 1 set then add 2 }
        '{if bit 2 set then add 2 }
        '{if bit 3 set then add 2 }
        GetADbytesFromFlags = 0 : If (Flags And XPCH1) = XPCH1 Then GetADbytesFromFlags = GetADbytesFromFlags + OneChannel
        If (Flags And XPCH2) = XPCH2 Then GetADbytesFromFlags = GetADbytesFromFlags + OneChannel
        If (Flags And XPCH3) = XPCH3 Then GetADbytesFromFlags = GetADbytesFromFlags + OneChannel
        If (Flags And XPCH4) = XPCH4 Then GetADbytesFromFlags = GetADbytesFromFlags + OneChannel

    End Function


    Private Sub GetXPV6IdBlock()
        XPV6IdBytes(1) = CByte(Asc(ReadBlock.Substring(0, 1))) : XPV6IdBytes(2) = CByte(Asc(ReadBlock.Substring(1, 1)))
        XPV6IdBytes(3) = CByte(Asc(ReadBlock.Substring(2, 1))) : XPV6IdBytes(4) = CByte(Asc(ReadBlock.Substring(3, 1)))
        XPV6IdBytes(5) = CByte(Asc(ReadBlock.Substring(4, 1)))
    End Sub


    ''' <summary>
    ''' Tests the version number of the connected device.
    ''' </summary>
    ''' <returns>TRUE if the version number is valid.</returns>
    ''' <remarks></remarks>
    Private Function TestVersionNumber() As Boolean
        TestVersionNumber = True

        If XPV6Found Then
            If XPV6IdBytes(1) = XPIdHeader Then
                ' Both nibbles of the version byte must be decimal digits.
                If Not TestDigits(CByte(XPV6IdBytes(2) \ 16), 0, 9) Or Not TestDigits(CByte(XPV6IdBytes(2) And &HF), 0, 9) Then TestVersionNumber = False
            End If
        End If

        If PreProg Then If GetVersion(VersionNumber) < 2003 Then TestVersionNumber = False
    End Function


    Private Function TestSerialNumber() As Boolean
        TestSerialNumber = True
        If XPV6Found Then
            If XPV6IdBytes(1) = XPIdHeader Then
                If Not TestDigits(CByte(XPV6IdBytes(3) \ &H10), 0, 9) Or Not TestDigits(CByte(XPV6IdBytes(3) And &HF), 0, 9) Then TestSerialNumber = False
                ' Each nibble of bytes 3 and 4 must be 0 to 9. Byte 3 is also limited to 01h to
                ' 52h.
                If XPV6IdBytes(3) < &H1 Or XPV6IdBytes(3) > &H52 Then TestSerialNumber = False
                If Not TestDigits(CByte(XPV6IdBytes(4) \ &H10), 0, 9) Or Not TestDigits(CByte(XPV6IdBytes(4) And &HF), 0, 9) Then TestSerialNumber = False
            End If
        End If

        ' Substring throws if SerialNumber is shorter than ten characters.
        If PreProg Then
            'Test first four character of serial number for a year not less than 2003
            'Test character fifth and sixth character for a month number between 1 and 12
            'Test characters seven to ten for a number between 0 and 2000
            If Val(SerialNumber.Substring(0, 4)) < 2003 Then TestSerialNumber = False
            If (Val(SerialNumber.Substring(4, 2)) < 1 Or Val(SerialNumber.Substring(4, 2)) > 12) Then TestSerialNumber = False
            If (Val(SerialNumber.Substring(6, 4)) < 0 Or Val(SerialNumber.Substring(6, 4)) > 2000) Then TestSerialNumber = False
        End If

    End Function


    ''' <summary>
    ''' Both limits are inclusive.
    ''' </summary>
    Private Function TestDigits(ByVal Digit As Byte, ByVal MinVal As Byte, ByVal MaxVal As Byte) As Boolean
        TestDigits = True
        If Digit < MinVal Then TestDigits = False
        If Digit > MaxVal Then TestDigits = False
    End Function


    ''' <summary>
    ''' If string is a digit number function passes the check; if there is
    ''' anything else then it returns false (ALL SPACES OR Non Digits will return false).
    ''' An empty string returns false as well.
    ''' </summary>
    ''' <param name="Strng">Test string</param>
    ''' <returns>
    ''' <para>True if no non digits</para><para>False when function fails.</para>
    ''' </returns>
    ''' <remarks></remarks>
    Public Function TestForNonDigits(ByVal Strng As String) As Boolean
        Dim i As Integer

        TestForNonDigits = False
        If Strng.Length <> 0 Then
            For i = 0 To Strng.Length - 1
                ' Only ASCII 0 to 9 pass; signs, spaces and decimal points all fail.
                If Asc(Strng.Substring(i, 1)) < &H30 Or Asc(Strng.Substring(i, 1)) > &H39 Then Exit Function
            Next i
            TestForNonDigits = True 'Passed the test
        End If
    End Function


    Private Function StringOfBytes(ByVal Strng As String) As String
        'Used to display a string as if it was a string of unsigned bytes.
        Dim i As Integer
        StringOfBytes = ""
        If Strng.Length = 0 Then
            StringOfBytes = ""
        Else
            For i = 0 To Strng.Length - 1
                StringOfBytes = StringOfBytes & DisplayHexByte(Asc(Strng.Substring(i, 1)))
            Next i
        End If

    End Function


    ''' <summary>
    ''' Returns the string up to the character without the
    ''' specific separation character.
    ''' </summary>
    ''' <param name="Strng">String to be compared</param>
    ''' <param name="Character">Single char; the string is extracted
    ''' from start of the test string up to just before this character.</param>
    ''' <returns>Extracted test string</returns>
    ''' <remarks></remarks>
    Public Function StringToChar(ByVal Strng As String, ByVal Character As String) As String
        Dim Flag, i As Integer
        Flag = 0 : StringToChar = ""

        If Strng.Length = 0 Then Exit Function
        i = 0
        While Flag = 0
            If Strng.Length - 1 < i Then Flag = -1
            If Flag <> -1 Then If Strng.Substring(i, 1) = Character Then Flag = 1
            i = i + 1
        End While 'Process searching loop
        ' The result is the text before the first Character, or empty when Character is absent. So
        ' the last field of a list needs a trailing comma to be read.
        If Flag = 1 Then StringToChar = Strng.Substring(0, i - 1) Else StringToChar = ""
    End Function


    ''' <summary>
    ''' Returns the string from after the character to the end
    ''' excluding the character used to separate the string.
    ''' </summary>
    ''' <param name="Strng">String to be compared</param>
    ''' <param name="Character">Character used to separate the string</param>
    ''' <returns>String after the first instance of Character that is not at the start of the string.</returns>
    ''' <remarks></remarks>
    Public Function StringAfterChar(ByVal Strng As String, ByVal Character As String) As String
        Dim i As Integer

        StringAfterChar = "" : If Strng.Length = 0 Then Exit Function
        For i = 0 To Strng.Length - 1
            ' A Character at index 0 is ignored. So ",a,b" returns "b", and a string with no later
            ' match returns an empty string.
            If Strng.Substring(i, 1) = Character AndAlso i <> 0 Then
                StringAfterChar = Strng.Substring(i + 1, Strng.Length - (i + 1)) : Exit For
            End If
        Next i
    End Function


    Public Function StringAfterChars(ByVal Strng As String, ByVal Character As String, ByVal Number As Integer) As String
        Dim i As Integer

        StringAfterChars = "" : If Strng.Length = 0 Then Exit Function
        For i = 0 To Strng.Length - 1
            If Strng.Substring(i, 1) = Character AndAlso i <> 0 Then
                StringAfterChars = Strng.Substring(i + 1, Strng.Length - (i + 1))
                ' With Number = 2 the loop stops at the first match not at index 0. With Number =
                ' 3 it stops at the second. With Number = 1 it runs to the last match.
                Number = Number - 1 : If Number = 1 Then Exit For
            End If
        Next i
    End Function


    Public Function TestForNonHexChar(ByVal Strng As String) As Boolean
        'Searches for BAD CHARACTERS
        'BadChar is the bad character found in a bad command.
        Dim i As Integer
        Dim CharIn As String
        ' BadWord rises once per field tested, so after a failure it numbers the field that
        ' failed. An empty string passes.
        BadWord = BadWord + 1 : TestForNonHexChar = False
        For i = 0 To Strng.Length - 1
            CharIn = Strng.Substring(i, 1)

            If CharIn >= "0" And CharIn <= "9" Then Continue For
            If CharIn >= "A" And CharIn <= "F" Then Continue For
            'Found BAD
            BadChar = Strng.Substring(i, 1) : TestForNonHexChar = True : Exit Function
        Next i
        TestForNonHexChar = False
    End Function

    '--------------------------------------------------------------------------------
    Public Function DisplayHexByte(ByVal Data_Byte As Integer) As String
        DisplayHexByte = "<0x" + Hex(Data_Byte) + ">"
    End Function
    Public Function ControlCode(ByVal Code As Integer) As String
        ControlCode = ""
        Select Case Code
            Case 0 : ControlCode = "<nul>"
            Case 1 : ControlCode = "<soh>"
            Case 2 : ControlCode = "<stx>"
            Case 3 : ControlCode = "<etx>"
            Case 4 : ControlCode = "<eot>"
            Case 5 : ControlCode = "<enq>"
            Case 6 : ControlCode = "<ack>"
            Case 7 : ControlCode = "<bel>"
            Case 8 : ControlCode = "<bs>"
            Case 9 : ControlCode = "<tab>"
            Case 10 : ControlCode = "<lf>"
            Case 11 : ControlCode = "<vt>"
            Case 12 : ControlCode = "<ff>"
            Case 13 : ControlCode = "<cr>"
            Case 14 : ControlCode = "<so>"
            Case 15 : ControlCode = "<si>"
            Case 16 : ControlCode = "<dle>"
            Case 17 : ControlCode = "<dc1>"
            Case 18 : ControlCode = "<dc2>"
            Case 19 : ControlCode = "<dc3>"
            Case 20 : ControlCode = "<dc4>"
            Case 21 : ControlCode = "<nak>"
            Case 22 : ControlCode = "<syn>"
            Case 23 : ControlCode = "<etb>"
            Case 24 : ControlCode = "<can>"
            Case 25 : ControlCode = "<em>"
            Case 26 : ControlCode = "<sub>"
            Case 27 : ControlCode = "<esc>"
            Case 28 : ControlCode = "<fs>"
            Case 29 : ControlCode = "<gs>"
            Case 30 : ControlCode = "<rs>"
            Case 31 : ControlCode = "<us>"
            Case 127 : ControlCode = "<del>"

        End Select

    End Function


    ''' <summary>
    ''' Returns the incremented serial number code.
    ''' </summary>
    ''' <param name="Serial">Current serial number (four digit)</param>
    ''' <param name="Allocation">Returns true when the serial number has been allocated.</param>
    ''' <returns>Incremented serial number (at least four digits)</returns>
    ''' <remarks></remarks>
    Public Function IncrementSerialNumber(ByVal Serial As String, ByRef Allocation As Boolean) As String
        Dim Sum As Integer = 0
        Allocation = True
        Sum = CInt(Serial)
        ' "0041" gives "0042". "9999" gives "10000", which is five digits. A non-numeric Serial
        ' makes CInt throw.
        Sum = Sum + 1

        'formats the number as a four digit string
        IncrementSerialNumber = Sum.ToString("0000")
    End Function


    ''' <summary>
    ''' Counts the number of comma separated fields in a string.
    ''' If the string is empty it returns 1.
    ''' </summary>
    ''' <param name="CommaString"></param>
    ''' <returns>Number of comma separated fields in a string.</returns>
    ''' <remarks></remarks>
    Public Function CommaCount(ByVal CommaString As String) As Integer
        CommaCount = 1
        If CommaString.Length < 1 Then Exit Function
        ' A trailing or leading comma adds no field. So "a,b,c" counts 3, "a,b," counts 2, and an
        ' empty string counts 1.
        Do Until CommaString.Length = 0
            CommaString = StringAfterChar(CommaString, ",")
            If CommaString.Length <> 0 Then CommaCount = CommaCount + 1
        Loop

    End Function


    ''' <summary>
    ''' Responsible for updating the text box and the transmission flags
    ''' </summary>
    ''' <param name="NewText">NewText is the input command used to update the transmit data text box</param>
    ''' <remarks></remarks>
    Public Sub TxDataUpdate(ByVal NewText As String)
        MainForm.tbTxData.Text = MainForm.tbTxData.Text & ShowTransmittedData(NewText)
        ' Clears the write flag set before each USB_write, once the text is shown.
        UsbWriteFlag = False
    End Sub


    ''' <summary>
    ''' Call counters used for debugging the system.
    ''' </summary>
    ''' <param name="Reset">True = initialise Call counts to 0</param>
    ''' <remarks></remarks>
    Public Sub CallCounter(ByVal Reset As Boolean)
        If Reset Then
        End If
    End Sub


End Class
