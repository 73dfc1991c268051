''' <summary>
''' Application-wide state shared by every form. Field initializers run in declaration order, and
''' members without one start at False, 0 or Nothing.
''' </summary>
Module PublicStorage
Public ChannelDisplayEnable As Boolean                      'Don't try to display a channel that is not being sent by the data acquisition system
Public DisplayOptionCodes As Boolean = True                 'Used to disable the option code display at startup
Public IgnoreChecksum As Boolean = False                    'Used to enable test code in the GetCheckSum procedure
Public NewADSettings As Boolean = False                     'Indicates when the A to D converter they need to be reset
Public NewSystemInformation As Boolean = False              'Indicates when new calibration information extracted
Public NewTxData As Boolean = False                         'Flag for command written to data acquisition system

Public UpdateChannels As Boolean = False                    'Time to update channel data
Public UpdateHeartRate As Boolean = False                   'Time to update heart rate information
Public UpdateSampleRateDisplay As Boolean = False           'Indicates when sample rate display needs updating
Public UpdateTacho As Boolean = False                       'Time to update belt speed information
Public UpdateADCLock As Boolean = False                     'Time to update if treadmill A to D converter has locked on to sampling
Public AutoCheckOfXPV7 As Boolean                           'BIOS handles it
Public Calibration_flag As Boolean                          'BIOS handles it
Public AllowSerialNumberEdit As Boolean = False             'Flag used by MakeLogEntry so that the serial number is not added to the log
Public DataReading As Boolean                               'BIOS handles it
Public DeviceFound As Boolean                               'Flag to determine if any device connected
Public DtoaFlag As Boolean                                  'BIOS handles it
Public ErasedFlag As Boolean                                'BIOS handles it
Public ExtendedFlag As Boolean                              'BIOS handles it
Public ExecutingInitialisation As Boolean = False         'Flag to indicate when initialisation process is running
Public ExpectingData As Boolean = False                     'Indicates receive data is expected by system
Public GotXPV7CalInfo As Boolean                            'BIOS handles it
Public GotXPVnSystemInfo As Boolean
Public Info_flag As Boolean                                 'BIOS handles it
Public IllegalWrite As Boolean = False                      'A character has been written to the XPV7 which does not form part of a command
Public LoggingFlag As Boolean = False                       'BIOS handles it
Public ManufacturerFlag As Boolean                          'BIOS handles it
Public ModelNumberFlag As Boolean                           'BIOS handles it
Public NoDataThisTime As Boolean = False                    'Had nothing sent at 1msec or 0.5 msec points
Public OptionsFlag As Boolean                               'BIOS handles it
Public OutputModeFlag As Boolean                            'BIOS handles it
Public Read_PCB_Info As Boolean                             'BIOS handles it
Public PreProg As Boolean = False                           'Preprogramming checks ready to start increase of sample rate
Public Run_Flag As Boolean = False                          'Turn on when run tools experiment started
Public LoggingPackets As Boolean = False                    'Enables the user to select data packets to be logged in USBRead
Public SerialNumberFlag As Boolean                          'BIOS handles it
Public SerialNumberAllocated As Boolean
Public StartStopEnable As Boolean = False                   'Enables start stop button to be turned on by a device connection and read only to be enabled by XPV7 detection
Public USBDisconnection As Boolean = False                  'Application in disconnection routine
Public USBConnectionState As Boolean = False                'Updated when USB connection made
Public USBRate As Boolean

Public VersionNumberFlag As Boolean                         'BIOS flag to indicate if version number is available
Public XPV6Found As Boolean = False                         'Goes true when a 2.4.xx firmware having XPV6+ is selected or found
Public XPVnNotConfigured As Boolean = False                 'XPV8 configured in mode which does not send A to D conversions
Public TestFlag As Boolean

Public XPVnFound As Boolean = False                         'One of XPV6+, XPV7 or XPV8 based systems present 9 18 13
Public UsbWriteFlag As Boolean = False                      'Indicates one or more requests to write to USB data in progress
Public UsbWrittenFlag As Boolean = False                    'Indicates no further requests to write to USB data at present
Public XPV6LastBuzzerState As Boolean = False               'True if buzzer enabled later found that this is not true for some units
''' <summary>
''' Bound 31 gives 32 entries, indices 0 to 31, one for each bit of a 32-bit option code.
''' </summary>
Public OptionList(31) As Boolean                            'Array to interpret the meanings of bits in the Option code
Public OptionBugFlag As Boolean = False                     'Was used to flag if the option code was being logged twice
Public SkipBadData As Boolean = False                       'Was used to determine if unexpected characters were required to be stored
Public AlreadyStopped As Boolean = False                    'Used to indicate that we have already stopped
Public RunDisplayBlank As Boolean = True                    'Used to indicate we are to blank boxes when space cleared for new run
Public StopOnBufferFull As Boolean = True                   'Used to indicate we  are to stop the Run process automatically
Public SysFail As Boolean = False                           'Used to inhibit any further sending of data to the XPV7
Public WasConnected As Boolean = False                      'Forces application to update menus if it has finished disconnection process
''' <summary>
''' Bound 4096 gives 4097 bytes, indices 0 to 4096, one more than 4096.
''' </summary>
Public EEDATA(4096) As Byte                                 'Store for data read off XPV6/7
Public AutoStopOnBadChecksums As Boolean = False            'Used to enable Run to be automatically stopped if list of bad samples too long
Public AutoStopOnBadPackets As Boolean = False              'Similar to above but used if the packet numbers are indicated
Public ReplaceSampleOnBadChecksums As Boolean = False
Public ReplaceSampleOnBadPackets As Boolean = False
Public XPV6BuzzerEnableOnSwitch As Byte = 1                 'Default setting disable switching on to cause XPV6 Buzzer
Public XPV6BuzzerSwitchLevel As Byte = 0                    'Default setting
Public XPV6BuzzerControl As Byte                            'One value to control status of XPV6 buzzer
''' <summary>
''' Bound 16 gives 17 bytes, indices 0 to 16.
''' </summary>
Public XPV6IdBytes(16) As Byte                              'Raw store for XPV6 ID bytes
Public RESOURCETABLELOADED As Boolean = False               'Added to reduce the number of loads of the image file if required multiple times
''' <summary>
''' Bound 5 gives six entries, indices 0 to 5. Atod_Gain, Atod_Sample_Rate and Atod_Average use the
''' same bound.
''' </summary>
Public Atod_Offset(5) As Int32                              'XPV7 A to D converter offsets
Public Atod_Gain(5) As Int32                                'XPV7 A to D converter gain balances
Public Atod_Sample_Rate(5) As Int32                         'XPV8 A to D finer resolution to device clock
Public Atod_Average(5) As Int32                             'XPV7 Keeps the values reasonable between samples at slower rates
Public XPV6SampleRate As Int32 = 0                          'Default XPV6 sample rate
Public XPV6ADChannelFlags As Int32 = 15                     'Default XPV6 channel flag

''' <summary>
''' This array and the five below it all have bound 11, which gives twelve entries indexed 0 to 11.
''' </summary>
Public BadSample(11) As Int32                               'Store for array of numbers of repetitions of bad data in channels
Public BadPackets(11) As Int32                              'Store for array of numbers of bad packets in channels
Public BadWordNumber(11) As Int32                           'Store for length of bad data sent in each frame
Public BadCharArray(11) As String                           'Array holding the bad characters
Public RecvdChecksum(11) As UInt32                          'Number of bytes of bad data
Public CalcdChecksum(11) As Int32                           'Array for calculated checksum

Public DataBaseEdited As Boolean = False
Public ExitingEntryUpdate As Boolean = False
''' <summary>
''' Both start at -1, so the two compare equal until either is assigned.
''' </summary>
Public DtoAValue As Single = -1
Public LastDtoAValue As Single = -1
''' <summary>
''' Must stay above the command strings, which are built from it when the module initialises. If it
''' were declared below them it would still be Nothing at that point, and every command would lose
''' its terminator.
''' </summary>
Public CarriageReturn As String = Chr(13)
Public NoError As String = ""
Public USBisOpen As String = "USB open."

''' <summary>
''' Each complete command is two characters followed by CarriageReturn.
''' </summary>
Public XPVnBurnOutOn As String = "LB" & CarriageReturn
Public XPVnBurnOutTest As String = "LA" & CarriageReturn
Public XPVnEEPROMRead As String = "MZ" & CarriageReturn
Public XPVnEEPROMReadPAGE0 As String = "M0" & CarriageReturn
Public XPVnEEPROMReading As String = "M+" & CarriageReturn
Public XPVnIsItAwake As String = "VW" & CarriageReturn
Public XPVnReadCalInfo As String = "VH" & CarriageReturn
Public XPVnReadADClock As String = "VF" & CarriageReturn
Public XPVnReadSystemInfo As String = "VO" & CarriageReturn
''' <summary>
''' This prefix has no CarriageReturn appended, unlike the complete commands around it.
''' </summary>
Public XPVnSendDAdata As String = "D2="
''' <summary>
''' One string holding two terminated commands, U2 followed by U1.
''' </summary>
Public XPVnStartLong As String = "U2" & CarriageReturn & "U1" & CarriageReturn
''' <summary>
''' Same first command as XPVnStartLong. Only the second one differs, U3 in place of U1.
''' </summary>
Public XPVnStartShort As String = "U2" & CarriageReturn & "U3" & CarriageReturn
Public XPVnStop As String = "U0" & CarriageReturn
''' <summary>
''' Prefix only, with no CarriageReturn appended.
''' </summary>
Public XPVnLimitSamples As String = "UL="
Public XPVnTachoReset As String = "TR" & CarriageReturn
Public AboutMessage As String = "This application allows configuration and fault finding of XPV6+, XPV7, and XPV8 based systems such as the 400S forceplate, Force 2, Force 3, and  Curve 3 Treadmill measurement systems. From version 2.3.01 firmware the XPV7 has a further increase in sampling rate to 1000 samples/second."
''' <summary>
''' Model, Manuf, PlatformVersionNumber and TreadmillVersionNumber all have bound 5, six entries
''' each, the same size as the Atod arrays.
''' </summary>
Public Model(5) As String
Public Manuf(5) As String
Public PlatformVersionNumber(5) As String
''' <summary>
''' Set by Password.btnDone_Click from the translated text in the password box.
''' </summary>
Public PasswordInput As String
''' <summary>
''' Password.btnDone_Click sets this to 0, 1, 2 or 4 before passing it to MainForm.UpdateMenuAccess.
''' </summary>
Public AccessLevel As Int32
''' <summary>
''' Passed to TranslatePassword and then compared with the value made from the device's serial
''' number. Level 1 is granted only when the two are equal.
''' </summary>
Public PassSum As Int32
Public RxData As String                                    'Received data for display
''' <summary>
''' Bound 17 gives 18 entries, indices 0 to 17.
''' </summary>
Public ProductName(17) As String
Public TreadmillVersionNumber(5) As String

'Character strings to indicate the status of the treadmill belt
Public Running As String = "RUNNING"
Public Stopped As String = "STOPPED"
''' <summary>
''' Seven spaces, the same length as RUNNING and STOPPED, so it has the same width as either status
''' string.
''' </summary>
Public Blank As String = "       "
Public CloseVal As Integer = 0                                      '100 point pause around executing statement
Public BadData As String = "BAD DATA"
Public NoData As String = "NO DATA"
Public Undefined As String = "Undefined"
''' <summary>
''' The five arrays below share bound 4000, giving 4001 slots each, so one index can address all
''' five.
''' </summary>
Public SerialStrings(4000) As String                                'Array to store serial number strings
Public VersionStrings(4000) As String                               'Array to store version numbers
Public ModelStrings(4000) As String                                 'Array to store model names
Public DateStrings(4000) As String                                  'Array to store calibration dates
Public DeviceStrings(4000) As String                                'Array to store the A to D device

Public LogString As String

Public SerialNumberLogIndex As Int32                                'Index for serial number log entries
Public SerialNumberLogMax As Int32                                  'Max number of entries in log
Public XPVnSampleLimit As String

'Used sometimes but not commonly
Public SERIALNUMBERLOGFILE As String
Public WriteIndex As Int32                                          'Index usually used to fill in an array
Public HighSnIndex As Int32                                         'Number of entries in serial number table

'The following sets of variables all deal with the XPV7

Public DAMode_in_XPV7 As Int32                                      'XPV7 digital to analogue mode
Public Data_Write_Count_XPV7 As Int32
Public DeviceBaudRate As Int32
Public ExtMode_in_XPV7 As Int32
Public MaxBarValue As Int32
Public OPMode_in_XPV7 As Int32
Public StartingBaudRate As Int32
Public Sys_fault_in_XPV7 As Int64
Public ExpectedRate As Int32                                        'Expected sample rate
Public MeasuredRate As Int32                                        'Measured sample rate
Public USBConnectionCounter As Int32

' Some variables are better as shared items

Public EEBLOCK As Int32                                             'Size of block to be read from EEPROM
Public EraseCounter As Int32                                        'Counter used to control erasing of EEPROM
Public EepromDelayCount As Int32
Public EepromStepInterval As Int32
Public OldBufferLength As Int32
Public NewBufferLength As Int32
Public ProgressBarUpdateCounter As Int32
Public InitialisationTryCounter As Int32

' Identifier for XPV7 to which the PC is communicating
Public Device As Int32                                              'Device number
Public LastDevice As Int32                                          'Last Device number
Public Read_Function As Int32                                       'Integer to define if a device is his being read
Public DtoaMode As Int32                                            'Integer to hold current DAC mode
Public ExtendedMode As Int32                                        'Integer to hold the present XPV6+ extended mode
Public OutputModeData As Int32                                      'XPVn Output frame configuration
Public FlowStoppedStatus As Int32                                   'Used to stop flow initiating from checksum errors
Public XPVnBlockLength As Int32                                     'XPVn block length for in USB frame format
Public XPV6BlockLength As Int32
Public LastHeartRateStatus As Int32                                 'Allows receipt of updated status only
Public LastTachoStatus As Int64                                  'Stores last tacho update to avoid repeated updates
Public HeartCodeData As UInt16                                      'Last heart code word whose top nibble is 5, else 0
Public HeartCodeTemp As UInt32                                      'Heart code word as received, before its check
Public TextBoxVisibility As Int32                                   'Contains current visibility of controls
Public TreadmillOffset As Int32                                     'Define an offset for M to save having to adjust for Graph channel 2
Public XPVTEXTHeight As Int32                                       'Number of lines of text written to XPVTEXTBOX
Public DAUpdateCounter As Int32                                     'Counts the number of fast updates before slow update occurs
Public DisconnectWaitCounter As Int32                                'Counts the number of update less than required number to declare joint disconnection
Public ReadStatus As Int32                                          'Value returned from non blocking read as evaluated bytes returned
Public RunUpdateCounter As Int32                                    'Counts number of fast updates before slow update occurs during Run process
Public XPV6Product As Int32                                         'Defines XPV6+ experimental mode
Public ACCELEROMETERCHANNELS As Int32                               'Used to inhibit the number of accelerometer channels
Public BUZZERAVAILABLE As Int32                                     'Used to define if a buzzer is fitted
Public DISPLACEMENTCHANNELS As Int32                                'Used to define the number of displacement channels
Public DTOACHANNELS As Int32                                        'Used to define the number of D to A channels available
Public FORCECHANNELS As Int32                                       'Used to define the number of force channels
Public HEARTRATEAVAILABLE As Int32                                  'Used to define if heart rate can be monitored
Public SWITCHINPUTSAVAILABLE As Int32                               'Used to define if any switch inputs are available
Public TACHOMETERAVAILABLE As Int32                                 'Used to define if a tachometer is fitted
Public TIMERAVAILABLE As Int32                                      'Used to define if the analogue timers are fitted

'Enables me to call from different point in the software
Public CallSource As Int32

'Indicates the state of the software at this point
Public SerialResult As Integer = 0

' Initialisation scale values
Public BarScale(5) As Int32                                         'Values used to scale the ranges of the display bars
''' <summary>
''' UInt32, like the channel stores, so zero levels cannot be negative. With default overflow
''' checking, a result below zero raises OverflowException. BarScale uses the same bound of 5, six
''' entries.
''' </summary>
Public ZeroValue(5) As UInt32                                       'XPV7 Initialisation Value for zero level
Public SerialNumber As String
Public NewSerialNumber As String
Public SystemInformationString As String
Public NewCopyright As String
Public LastCopyright As String

Public Copyright As String
''' <summary>
''' Compared with the translated input in Password.btnDone_Click. A match grants level 2.
''' </summary>
Public NonSerialNumberPassword As String = "zgorhp"
''' <summary>
''' Compared with the translated input in Password.btnDone_Click. A match grants level 4.
''' </summary>
Public EditDevicePassword As String = "zpghor"
Public PasswordMatch As Boolean = True
Public CopyrightYear As String
Public LastCopyrightYear As String
''' <summary>
''' A match grants level 1 only if the serial-number value also equals PassSum. Otherwise the level
''' stays 0.
''' </summary>
Public SerialNumberSpecificPassword As String = "phrogz"
Public DefaultSerialNumber As String
Public LastSerialNumber As String
Public LatestSerialNumber As String
Public ReadSystemInformation As String
Public ReadUpdatedSerialNumber As Boolean = False
Public TradeMark As String

'Values used to display data
Public Channel1(32000) As UInt32
Public Channel2(32000) As UInt32
Public Channel3(32000) As UInt32
Public Channel4(32000) As UInt32
Public Channel5(32000) As UInt32
Public Channel6(32000) As UInt32
Public Channel7(32000) As UInt32
Public Channel8(32000) As UInt32
Public LocalCh1 As UInt32
Public LocalCh2 As UInt32
Public LocalCh3 As UInt32
Public LocalCh4 As UInt32
Public LocalCh5 As UInt32
Public LocalCh6 As UInt32
Public LocalCh7 As UInt32
Public LocalCh8 As UInt32
Public SavedCh1 As UInt32
Public SavedCh2 As UInt32
Public SavedCh3 As UInt32
Public SavedCh4 As UInt32
Public SavedCh5 As UInt32
Public SavedCh6 As UInt32
Public SavedCh7 As UInt32
Public SavedCh8 As UInt32
Public Tacho As Int32
Public TachoScaling As Int32
''' <summary>
''' Same bound as the channel arrays, so any sample index valid there is valid here.
''' </summary>
Public Tachosample(32000) As UInt32
Public RelativeRun As Int32
Public StartRun As Int32
Public TotalRun As Int32
Public SampleCount As Int32
Public SampleRate As Int32
Public samples As Int32
Public SampleLimit As Int32
Public CurIndex As Int32
Public LastIndex As Int32
Public ReadUpdate As Int32
Public StopCommand As String
Public StartCommand As String
Public XPVStatus As UInt32
Public BadChecksumCount As Int32
Public BadPacketCount As Int32
Public MaximumBadChecksumCount As Int32
Public MaximumBadPacketCount As Int32
Public TotalBadChecksumCount As Int32
Public TotalBadPacketCount As Int32
Public UnknownErrors As Int32
Public BadWord As Int32
Public BadChar As String
Public BadIndex As Int32
''' <summary>
''' Sixteen bits wide, while Rxchks and RecvdChecksum are 32-bit.
''' </summary>
Public Checksum As UInt16
Public Rxchks As UInt32
Public Calibration_Date As String
Public Last_Calibration_Date As String
Public Calibration_Status As String
Public HeadingMsg As String
Public TemporaryString As String
Public TemporaryString2 As String
Public DataFlow As String
Public ADSettingsString As String

Public EEDisp As String
Public FlowStatus As String
Public NewBlock As String
Public ReadBlock As String
Public TempReadBlock As String

Public ADClock As String
Public InfoStatus As String
Public ManufacturerName As String
Public ModelNumber As String
Public PCB_Options As String
Public Scheduled As String
Public TxDataString As String
Public VersionNumber As String
Public LastUpdate As String
Public MessageAlert As String
Public MaxSample As Int32
''' <summary>
''' The bounds give twelve XPV7 rate strings, seventeen XPV7 offsets, three each for XPV8 rates and
''' offsets, nine gains, eleven system-information strings and eleven error messages.
''' </summary>
Public SampleRateXPV7String(11) As String
Public OffsetXPV7String(16) As String
Public SampleRateXPV8String(2) As String
Public OffsetXPV8String(2) As String
Public GainString(8) As String
Public SystemInfoString(10) As String
Public UpdateErrorMessage(10) As String
''' <summary>
''' Both markers end with vbCrLf, so text appended after either starts on a new line.
''' </summary>
Public ShowTxD As String = "[PC] >----> [XPVn]" & vbCrLf
Public ShowRxD As String = "[PC] <----< [XPVn]" & vbCrLf
Public UpdateError As Int32
Public ShowTxData As Boolean                                  'Flag to display a control

Public ChEnStart As Int32 = 15
Public PacketData(11) As String
Public RestartCounter As Int32 = 12
Public Clock As Int32 = 0

End Module
