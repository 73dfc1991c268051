''' <summary>
''' Shared constants for the whole namespace. Many are codes sent to or read from the device, so
''' changing a value changes what is sent or matched, not just a name.
''' </summary>
Module Constants
    ''' <summary>
    ''' LOW and HIGH are the two Boolean levels, so passing them in place of False and True gives
    ''' the same result.
    ''' </summary>
    Public Const LOW As Boolean = False
    Public Const HIGH As Boolean = True
    '------------------------------------------------------
    Public Const BUZZEROFF As Boolean = False
    ''' <summary>
    ''' BUZZERON is True and BUZZEROFF is False, so either can be passed wherever a Boolean buzzer
    ''' state is expected.
    ''' </summary>
    Public Const BUZZERON As Boolean = True
    '------------------------------------------------------
    Public Const USB As Integer = 0
    ''' <summary>
    ''' The six selectors run from 0 to 5 with no gaps, so a code above LOGGING or below USB matches
    ''' none of them.
    ''' </summary>
    Public Const PACKET As Integer = 1
    Public Const USBandPACKET As Integer = 2
    Public Const DATACHANNELS As Integer = 3
    Public Const ALL As Integer = 4
    Public Const LOGGING As Integer = 5
    '------------------------------------------------------
    Public Const NoTimerReset As Boolean = False
    ''' <summary>
    ''' TimerReset is True and NoTimerReset is False, so a Boolean flag can be tested directly or
    ''' compared with either name.
    ''' </summary>
    Public Const TimerReset As Boolean = True
    '------------------------------------------------------
    Public Const ReadBufferNotEmpty As Integer = 0
    ''' <summary>
    ''' The three read-buffer results are distinct values 0 to 2, and ReadBufferNotEmpty is 0.
    ''' </summary>
    Public Const ReadBufferEmpty As Integer = 1
    Public Const ReadQueueError As Integer = 2
    '------------------------------------------------------
    Public Const ReadQueueStatusFailure As Integer = 0
    '------------------------------------------------------
    Public Const GoodData As Integer = 0            '  Packet is good for all channels
    ''' <summary>
    ''' GoodData is the only zero result here, so any nonzero value from this group means the packet
    ''' was not good. The group runs from 0 to 5.
    ''' </summary>
    Public Const BadChecksum As Integer = 1
    Public Const NoPacketStart As Integer = 2
    Public Const BadPacket As Integer = 3           '  Data found without start byte and size 
    Public Const InsufficientData As Integer = 4    ' Something is wrong
    Public Const FlowStop As Integer = 5
    '------------------------------------------------------
    Public Const NoDataCount As Integer = 3 '(Read Buffer error count)
    ''' <summary>
    ''' The Got results run from 0 to 4 and mirror the read-buffer codes for their first three
    ''' values. GotSomeData is 0, GotNoData is 1 and GotReadQueueError is 2.
    ''' </summary>
    Public Const GotSomeData As Integer = 0 ' Data (packets) found
    Public Const GotNoData As Integer = 1   ' No Data (Packets) found
    Public Const GotReadQueueError As Integer = 2
    Public Const GotQueueStatusFailure As Integer = 3
    Public Const GotDeviceNotFound As Integer = 4
    '------------------------------------------------------
    Public Const RESTART As Integer = 12
    '-----------------------------------------------------
    Public Const RxD As Boolean = False
    ''' <summary>
    ''' TxD is True and RxD is False, so one Boolean argument picks the direction.
    ''' </summary>
    Public Const TxD As Boolean = True ' transmit_received_data (sub GetFromFiFO)
    '------------------------------------------------------
    Public Const DefaultUSBReadPeriod As Integer = 30 '30ms
    ''' <summary>
    ''' DisconnectWaitPeriod is 510, which is 17 steps of the 30 ms DefaultUSBReadPeriod.
    ''' RefreshPeriod is 120, which is DefaultRefreshCount (4) times 30.
    ''' </summary>
    Public Const DisconnectWaitPeriod As Integer = 510
    Public Const RefreshPeriod As Integer = 120       '120ms
    '------------------------------------------------------
    '-------------------------------------------------------------------------
    '   Time Constants (unit of 30 Milliseconds)
    '-------------------------------------------------------------------------
    Public Const RunDisplayPeriod As Integer = 750  '25 X 30 = period of 750mS 
    ''' <summary>
    ''' Each millisecond value here equals its count below times 30. For example, RunBlankCount 5 ×
    ''' 30 = 150 = RunBlankPeriod, and DELAY210 7 × 30 = 210 = DELAY210MS.
    ''' </summary>
    Public Const RunBlankPeriod As Integer = 150    '  5 X 30 = period of 150mS 
    Public Const DELAY30MS As Integer = 30
    Public Const DELAY60MS As Integer = 60
    Public Const DELAY120MS As Integer = 120
    Public Const DELAY210MS As Integer = 210
    Public Const DELAY600MS As Integer = 600

    Public Const RunDisplayCount As Integer = 25
    Public Const RunBlankCount As Integer = 5
    ''' <summary>
    ''' The DELAY counts are in 30 ms steps. For example, DELAY600 is 20 and 20 × 30 = 600, so
    ''' changing a count without changing its millisecond partner breaks the pairing.
    ''' </summary>
    Public Const DELAY30 As Integer = 1
    Public Const DELAY60 As Integer = 2
    Public Const DELAY120 As Integer = 4
    Public Const DELAY210 As Integer = 7
    Public Const DELAY600 As Integer = 20
    '--------------------------------------------------------------------
    Public Const DefaultRefreshCount As Integer = 4
    Public Const TryCountMax As Integer = 3     ' Maximum number of tries 
    '---------------------------------------------------------------------
    '             user constants for device selection
    '----------------------------------------------------------------------
    ' these constants correspond to the current device list
    ' the sequnce is important! - if the device list changes- these also can change
    Public Const DeviceError As Integer = -6
    ''' <summary>
    ''' NotFound and NoChannels are both -5, so a comparison or Select Case on this value cannot
    ''' tell them apart.
    ''' </summary>
    Public Const NotFound As Integer = -5
    Public Const Connected As Integer = -4
    Public Const NoChannels As Integer = -5
    Public Const Disconnection As Integer = -3
    Public Const NotInitialised As Integer = -2
    Public Const UnAuthorisedChange As Integer = -1
    ''' <summary>
    ''' Values of 0 and below are status results, and values from 1 up are device selections. A test
    ''' of "greater than WithdrawnDevice" therefore picks out a real selection.
    ''' </summary>
    Public Const WithdrawnDevice As Integer = 0
    Public Const CustomSelection As Integer = 1
    Public Const XPV6 As Integer = 2
    Public Const XPV6KMS As Integer = 3
    Public Const XPV6BMS As Integer = 4
    Public Const Force_2_200Hz As Integer = 5
    Public Const Force_3_200Hz As Integer = 6
    Public Const Curve_3_200Hz As Integer = 7
    Public Const P400S_200Hz As Integer = 8
    Public Const P400S_600Hz As Integer = 9
    Public Const P400S_1000Hz As Integer = 10
    '----------------------------------------------------------------------
    Public Const Force_2_1000Hz As Integer = 11
    Public Const Force_3_1000Hz As Integer = 12
    Public Const Curve_3_1000Hz As Integer = 13
    '-----------------------------------------------------------------------
    Public Const P400S_1000Hz_XPV8 As Integer = 14
    Public Const Force_2_1000Hz_XPV8 As Integer = 15
    Public Const Force_3_1000Hz_XPV8 As Integer = 16
    Public Const Curve_3_1000Hz_XPV8 As Integer = 17
    '----------------------------------------------------------------------
    Public Const ProductNumber As Integer = 17
    Public Const MaxDevice As Integer = 18
    '----------------------------------------------------------------------
    ' these constants are only used for converting the 
    ' resource string names to constants
    '--------------------------------------------------------------------------
    Public Const UNKNOWNDEVICE As Integer = -2
    ''' <summary>
    ''' Both unknown results are negative, so they can never match a channel or resource number from
    ''' 0 to 8.
    ''' </summary>
    Public Const UNKNOWNRESOURCE As Integer = -1
    ''' <summary>
    ''' The resource numbers run from 0 to 8 with no gaps, so a value above
    ''' ACCELEROMETERCHANNELNUMBER or below zero matches no resource.
    ''' </summary>
    Public Const FORCECHANNELNUMBER As Integer = 0
    Public Const DISPLACEMENTCHANNELNUMBER As Integer = 1
    Public Const DTOACHANNELNUMBER As Integer = 2
    Public Const HEARTRATE As Integer = 3
    Public Const SWITCHINPUTS As Integer = 4
    Public Const TACHOMETER As Integer = 5
    Public Const TIMER As Integer = 6
    Public Const BUZZER As Integer = 7
    Public Const ACCELEROMETERCHANNELNUMBER As Integer = 8
    '------------------------------------------------------------------------
    Public Const Concise As Boolean = False
    ''' <summary>
    ''' Verbose is True and Concise is False. SNFULL is True and NUMBERONLY is False. Each pair is a
    ''' named form of one Boolean flag.
    ''' </summary>
    Public Const Verbose As Boolean = True
    Public Const SNFULL As Boolean = True
    Public Const NUMBERONLY As Boolean = False
    '--------------------------------------------------------------------------
    '--------------------------------------------------------
    '   Data Output Options Constances
    '--------------------------------------------------------
    Public Const Option01 As Integer = 1
    Public Const Option23 As Integer = 2
    Public Const Option45 As Integer = 3
    Public Const Option67 As Integer = 4
    Public Const Option89 As Integer = 5
    Public Const OptionAB As Integer = 6
    Public Const OptionCD As Integer = 7
    Public Const OptionEF As Integer = 8
    Public Const OptionGH As Integer = 9
    Public Const OptionIJ As Integer = 10
    Public Const OptionKL As Integer = 11
    Public Const OptionMN As Integer = 12
    Public Const OptionOP As Integer = 13
    Public Const OptionQR As Integer = 14
    Public Const OptionST As Integer = 15
    Public Const OptionUV As Integer = 16
    Public Const OptionWX As Integer = 17
    Public Const OptionYZ As Integer = 18
    Public Const OptionlcAB As Integer = 19
    Public Const OptionlcCD As Integer = 20
    Public Const OptionlcEF As Integer = 21
    Public Const OptionlcGH As Integer = 22
    Public Const OptionlcIJ As Integer = 23
    Public Const OptionlcKL As Integer = 24
    Public Const OptionlcMN As Integer = 25
    Public Const OptionlcOP As Integer = 26
    Public Const OptionlcQR As Integer = 27
    Public Const OptionlcST As Integer = 28
    Public Const OptionlcUV As Integer = 29
    Public Const OptionlcWX As Integer = 30
    Public Const OptionlcYZ As Integer = 31
    ''' <summary>
    ''' MaxXPV7Option equals OptionUV, so OptionWX (17) and every later option is above the XPV7
    ''' limit.
    ''' </summary>
    Public Const MaxXPV7Option As Integer = 16      '16   current maximum for XPV7 
    ''' <summary>
    ''' MaxOption equals OptionlcYZ, the last option.
    ''' </summary>
    Public Const MaxOption As Integer = 31

    '----------------------------------------------------------
    '       Bar Graph constant (To determine if auto-scale is required)
    '-----------------------------------------------------------
    Public Const ScaleBy1 As Integer = 1
    Public Const ScaleBy16 As Integer = 16
    Public Const BarGraphAdjustment As Double = 1.5
    '----------------------------------------------------------
    '   Serial Port Constants file - addet to each module
    '----------------------------------------------------------
    Public Const NotDefined As Integer = 0
    Public Const B110bps As Integer = 110
    Public Const B300bps As Integer = 300
    Public Const B600bps As Integer = 600
    Public Const B1000bps As Integer = 1000
    Public Const B1200bps As Integer = 1200
    Public Const B2400bps As Integer = 2400
    Public Const B4800bps As Integer = 4800
    Public Const B9600bps As Integer = 9600
    Public Const B19200bps As Integer = 19200
    Public Const B115kbps As Integer = 115000
    Public Const B500kbps As Integer = 500000
    Public Const B1Mbps As Integer = 1000000
    '-------------------------------------------------------
    Public Const DAWritten As Integer = 2 '-> Data was written
    Public Const DAClipped As Integer = 1 '-> Data was clipped-Loaded Max value
    Public Const DANoChange As Integer = 0 '-> No change made- same value as old
    Public Const DAError As Integer = -1
    '----------------------------------------------------------------------------
    ' hex constants for XPVn serial communications
    '----------------------------------------------------------------------------
    Public Const XPDefaultSampleRate As Integer = 1000
    ' found easier to handle as decimal value than hex init values
    Public Const XPCmdMin As Integer = 192      ' &HC0   '
    Public Const XPCmdMax As Integer = 207      ' &HCF 
    '-----------------------------------------------------------------------
    Public Const XPSwitchDataHeader As Integer = 220    ' &HDC  '
    Public Const XPADCDataHeader As Integer = 221       ' &HDD 
    Public Const XPIdHeader As Integer = 223            ' &HDF  
    '----------------------------------------------------------------------------
    Public Const XPIdLength As Integer = 5                  '  Constants for data channel bit-fields
    ''' <summary>
    ''' XPADControlBitsMask, XPDefaultChannels, XPCHALL and XPALL all equal 15, the four channel
    ''' bits together.
    ''' </summary>
    Public Const XPADControlBitsMask As Integer = 15        ' &HF  
    Public Const XPDefaultChannels As Integer = 15          ' &HF
    Public Const XPDefaultBlockSize As Integer = 8
    Public Const XPCHNONE As Integer = 0                ' &H00
    ''' <summary>
    ''' Each channel constant is a single bit, so channels combine with Or. For example, XPCH1 Or
    ''' XPCH3 = 5, and 5 And XPCH3 is nonzero while 5 And XPCH2 is zero.
    ''' </summary>
    Public Const XPCH1 As Integer = 1                   ' &H01 
    Public Const XPCH2 As Integer = 2                   ' &H02 
    Public Const XPCH3 As Integer = 4                   ' &H04 
    Public Const XPCH4 As Integer = 8                   ' &H08
    ''' <summary>
    ''' XPCHALL is XPCH1 Or XPCH2 Or XPCH3 Or XPCH4, which is 1 + 2 + 4 + 8 = 15.
    ''' </summary>
    Public Const XPCHALL As Integer = 15                ' &H0F 
    Public Const XPALL As Integer = 15                  ' &H0F 
    ''' <summary>
    ''' XPBlockLength is 16, twice XPDefaultBlockSize.
    ''' </summary>
    Public Const XPBlockLength As Integer = 16
    ''' <summary>
    ''' BYTEMASK keeps the low 8 bits and WORDMASK the low 16, e.g. &amp;H1234 And BYTEMASK =
    ''' &amp;H34.
    ''' </summary>
    Public Const BYTEMASK As Integer = 255              ' &HFF  
    Public Const WORDMASK As Integer = 65535            ' &HFFFF 
    ''' <summary>
    ''' Each value is twice its channel count.
    ''' </summary>
    Public Const OneChannel As Integer = 2
    Public Const TwoChannels As Integer = 4
    Public Const ThreeChannels As Integer = 6
    Public Const FourChannels As Integer = 8
    '------------------------------------------------------------------
    '         XPVn Signal States
    '------------------------------------------------------------------ 
    Public Const DEVICEUPDATE As Integer = -4
    ''' <summary>
    ''' The states below zero mean no usable signal, and DEVICEOK is the only positive state.
    ''' </summary>
    Public Const NODEVICE As Integer = -3
    Public Const DATAERROR As Integer = -2
    Public Const NOSIGNAL As Integer = -1
    Public Const DEVICEFAULT As Integer = 0
    ''' <summary>
    ''' UNCODED and DEVICEFAULT are both 0, so a zero state matches both names.
    ''' </summary>
    Public Const UNCODED As Integer = 0
    Public Const DEVICEOK As Integer = 1
    ''' <summary>
    ''' TXCODEMASK keeps the low five bits (0 to 31). The heart-rate flags are single bits 8 and 9,
    ''' and HEARTCODEMASK keeps the top four bits. TachoFault and BrakeFault share the top nibble of
    ''' HEARTCODEID, e.g. &amp;H5400 And &amp;HF000 = &amp;H5000, so a test against HEARTCODEID
    ''' alone also matches both fault codes.
    ''' </summary>
    Public Const TXCODEMASK As Integer = &H1F
    ''' <summary>
    ''' Bits 8 and 9 lie above the five TXCODEMASK bits, so one word can hold a code and both flags
    ''' without overlap. For example, &amp;H305 And TXCODEMASK = 5 and &amp;H305 And
    ''' HEARTRATESIGNALMASK = &amp;H100.
    ''' </summary>
    Public Const HEARTRATESIGNALMASK As Integer = &H100
    Public Const HEARTRATECODEMASK As Integer = &H200
    Public Const HEARTCODEID As Integer = &H5000
    Public Const HEARTCODEMASK As Integer = &HF000
    ''' <summary>
    ''' TachoFault and BrakeFault differ from HEARTCODEID only below the top nibble. Telling them
    ''' apart needs a comparison of the full value.
    ''' </summary>
    Public Const TachoFault As Integer = &H5400
    Public Const BrakeFault As Integer = &H5800
    '----------------------------------------------------------------------------
    Public Const XPVnLongBlockLength As Integer = 59
    ''' <summary>
    ''' XPVnLongBlockLength is 20 more than XPVnShortBlockLength.
    ''' </summary>
    Public Const XPVnShortBlockLength As Integer = 39
' XPVn Sampling Rates 
    Public Const S7_200Hz As Integer = 5
    Public Const S7_400Hz As Integer = 8
    Public Const S7_600Hz As Integer = 10
    Public Const S7_1000Hz As Integer = 11
    ''' <summary>
    ''' Count_For_Read_Fault is a plain count, not a 30 ms period.
    ''' </summary>
    Public Const Count_For_Read_Fault As Integer = 200
    Public Const S8_200Hz As Integer = 0
    Public Const S8_400Hz As Integer = 0
    Public Const S8_600Hz As Integer = 0
    Public Const S8_1000Hz As Integer = 0

    '------------------------------------------------------------------
    '   These are the XPVn Command Codes
    '------------------------------------------------------------------
    Public Const NullFunction As Integer = 0
    Public Const ForceColdStart As Integer = 5
    Public Const ReadSystemInfo As Integer = 10
    Public Const ReadBackInfo As Integer = 12
    Public Const ReadBackUpdate As Integer = 13
    ''' <summary>
    ''' ReadCalInfo, IsXPVnAwake and the burn-out and tacho codes fill the gap between the info
    ''' reads and the averaging group without sharing any value.
    ''' </summary>
    Public Const ReadCalInfo As Integer = 20
    Public Const IsXPVnAwake As Integer = 25
    Public Const ForceBurnOutTest As Integer = 27
    Public Const BurnOutOn As Integer = 28
    Public Const TachoReset As Integer = 30
    Public Const SendAveraging As Integer = 40
    Public Const GetOneSample As Integer = 41
    Public Const SetSampleLimit As Integer = 42
    Public Const ReadADClock As Integer = 43
    ''' <summary>
    ''' The EEPROM codes take values in the 50s and the information-update codes take 60 to 66. The
    ''' two groups keep apart from each other.
    ''' </summary>
    Public Const EEPROMRead As Integer = 50
    Public Const EEPROMReading As Integer = 51
    Public Const EEReadAll As Integer = 52
    Public Const EEPROMWrite As Integer = 55
    Public Const AllowUnconfigure As Integer = 56
    Public Const UnconfigureDevice As Integer = 57
    Public Const WriteInformation As Integer = 58
    Public Const UpdateTradeMark As Integer = 60
    Public Const UpdateModelNumber As Integer = 61
    Public Const UpdateOptions As Integer = 62
    Public Const UpdateVersionNumber As Integer = 63
    Public Const UpdateSerialNumber As Integer = 64
    Public Const UpdateCopyRightYear As Integer = 65
    Public Const UpdateDateStamp As Integer = 66
    Public Const SequenceComplete As Integer = 70
    '----------------------------------------------------------------------
    Public Const UpdateDA As Integer = 90
    '----------------------------------------------------------------------
    ' The following constants name the XPVn Commands
    '----------------------------------------------------------------------
    Public Const XPStop As Integer = 192                         ' &HC0  
    Public Const XPGetSwitchStateAndTime As Integer = 193        ' &HC1  
    Public Const XPBuzzerControl As Integer = 194                ' &HC2  
    Public Const XPBuzzerDuration As Integer = 195               ' &HC3  
    Public Const XPBuzzerOn As Integer = 196                     ' &HC4  
    Public Const XPBuzzerOff As Integer = 197                    ' &HC5  
    Public Const XPBuzzerOnAutoOff As Integer = 198              ' &HC6 
    Public Const XPResetTimer As Integer = 199                   ' &HC7  
    Public Const XPResetAndStartTimer As Integer = 200           ' &HC8  
    Public Const XPStart As Integer = 201                        ' &HC9  
    Public Const XPStopWithoutTimerReset As Integer = 202        ' &HCA 
    Public Const XPdaout As Integer = 203                        ' &HCB  
    Public Const XPADSamplingRate As Integer = 204               ' &HCC  
    Public Const XPADControlBits As Integer = 205                ' &HCD 
    Public Const XPNotUsed As Integer = 206                      ' &HCE  
    Public Const XPReqsysinfo As Integer = 207                   ' &HCF 
    '----------------------------------------------------
    Public Const ResetComplete As Integer = 250
    Public Const ForceSoftwareReset As Integer = 251
    Public Const ForceResetHold As Integer = 252
    Public Const ForceResetHigh As Integer = 253
    Public Const ForceResetLow As Integer = 254
    Public Const ForceHardwareReset As Integer = 255
    '--------------------------------------------------------------------------------
    '   Long Block Array Constants 
    '--------------------------------------------------------------------------------
    Public Const CopyRightYearIndex As Integer = 1
    Public Const CopyRightYearLength As Integer = 5
    Public Const TrademarkIndex As Integer = 2
    Public Const TrademarkLength As Integer = 20
    Public Const ModelNumberIndex As Integer = 3
    Public Const ModelNumberLength As Integer = 20
    Public Const VersionNumberIndex As Integer = 4
    Public Const VersionNumberLength As Integer = 8
    Public Const SerialNumberIndex As Integer = 5
    Public Const SerialNumberLength As Integer = 10
    Public Const DateStampIndex As Integer = 6
    Public Const DateStampLength As Integer = 12
    Public Const OptionsIndex As Integer = 7
    ''' <summary>
    ''' OptionsLength is 35, the longest field. The three mode fields are each 2 long.
    ''' </summary>
    Public Const OptionsLength As Integer = 35
    Public Const OutputModeIndex As Integer = 8
    Public Const OutputModeLength As Integer = 2
    Public Const DtoaModeIndex As Integer = 9
    Public Const DtoaModeLength As Integer = 2
    Public Const ExtendedModeIndex As Integer = 10
    Public Const ExtendedModeLength As Integer = 2
    ''' <summary>
    ''' In Visual Basic, an array declared with upper bound MaxInfoIndex has indexes 0 to 10. These
    ''' fields use indexes 1 to 10, so index 0 is not used by any of them.
    ''' </summary>
    Public Const MaxInfoIndex As Integer = 10
    '---------------------------------------------------------------------------------------

    '----------------------------------------------------------------------
    '       Analog Data y-wise Arrays
    '----------------------------------------------------------------------
    Public Const Channels As Integer = 5
    Public Const DataArraySize As Integer = 32000
    Public Const DeviceData As Integer = 5
    Public Const LogArray As Integer = 11
    ''' <summary>
    ''' XPV7Samples is XPV7Offset minus 5, so changing the offset without changing the sample count
    ''' breaks that relation. XPV8Samples and XPV8Offset are equal.
    ''' </summary>
    Public Const XPV7Samples As Integer = 11    ' (16-5 filter value = 11)
    Public Const XPV7Offset As Integer = 16
    Public Const XPV8Samples As Integer = 2
    Public Const XPV8Offset As Integer = 2
    Public Const XPVnGain As Integer = 8
    ''' <summary>
    ''' SerialArray is 4000, one eighth of DataArraySize. That is the same eight as XPVnGain and
    ''' XPDefaultBlockSize.
    ''' </summary>
    Public Const SerialArray As Integer = 4000
    Public Const InfoArray As Integer = 10
    ''' <summary>
    ''' EEPROMSIZE is 4096, addresses 0 to &amp;HFFF. ERASEDSTATE has all eight bits set, the same
    ''' value as BYTEMASK.
    ''' </summary>
    Public Const EEPROMSIZE As Integer = &H1000
    Public Const ERASEDSTATE As Integer = &HFF
    '-------------------------------------------------------------------------------
End Module
