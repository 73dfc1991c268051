''' <summary>
''' The menu and dialog jobs, run through the forms' own handlers with the stand-in unit.
''' </summary>
Public Class JobTests
    Inherits ProgramTest

    ''' <summary>
    ''' A serial number log with one record, set as the program's SerialNumberLogFile.
    ''' </summary>
    Private Shared Function SerialLog() As String
        ' The file name carries the running test's name, so each test gets its own log.
        ' WriteAllLines replaces anything left from an earlier run, so the log always starts with
        ' exactly this one record, whose serial ends in 0041.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "xpvn_log_" & TestContext.CurrentContext.Test.Name & ".csv")
        ' The layout the later asserts rely on is a ten-digit serial (four-digit year, two-digit
        ' month, four-digit number), then version, model, a date, and a last field of 5.
        IO.File.WriteAllLines(Path, {"2009050041,2.5.07,XPV7,5/5/2009,5"})
        ' This runs inside the test, after StartProgram's SetUp has reset the settings, so the
        ' path set here is not wiped before the program reads it.
        WindowsApplication1.My.Settings.SerialNumberLogFile = Path
        Return Path
    End Function

    <Test>
    Public Sub FaultTailStopsTheStream()
        ' The copy of the example unit appends fault=20. The test only requires that the program
        ' ends the stream by itself.
        Connect(UnitCopy("xpv7_force2.txt", "fault=20"))
        Form.buttonStartStop.PerformClick()
        ' Run_Flag is set by the click itself, before any data arrives, so this is checked without
        ' pumping.
        Assert.That(Run_Flag, [Is].True)
        ' Pump keeps the message loop turning, which lets the program's timers go on reading the
        ' stream until Run_Flag drops or five seconds pass.
        Assert.That(Pump(5, Function() Not Run_Flag), "the stream was not stopped")
        ' The expected caption keeps its two trailing spaces, so the stop path must restore this
        ' exact text.
        Assert.That(Form.buttonStartStop.Text, [Is].EqualTo("Start Data Stream  "))
    End Sub

    <Test>
    Public Sub UncheckingAnXPV6ChannelClearsItsBitInTheSavedMask()
        ' Every XPV6 connect in these tests allows 90 seconds rather than the default 30.
        Connect("xpv6.txt", 90)
        ' 15 is binary 1111, with all four channel bits set.
        Assert.That(WindowsApplication1.My.Settings.XPV6Channels, [Is].EqualTo(15))
        ' Setting Checked raises the change handler directly, so no click or pump is needed.
        ' Clearing channel 2's bit (value 2) turns 1111 into 1101, which is 13.
        Form.cbChannelEnable2.Checked = False
        Assert.That(WindowsApplication1.My.Settings.XPV6Channels, [Is].EqualTo(13))
        Assert.That(Form.pbChannel2.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub EditWritesTheIdentityOfAnUnconfiguredUnitAndLogsItAndTheUnitKeepsIt()
        Dim Log As String = SerialLog()
        Dim Unit As String = UnitCopy("xpv7_empty.txt")
        ' UnitOutput redirects Console.Out for the whole lambda, so whatever the unit prints
        ' during the connect and the edit ends up in Printed.
        Dim Printed As String = UnitOutput(Sub()
                                               Connect(Unit)
                                               ' Every Edit and serial-database test here raises
                                               ' access to level 4 before opening the dialog.
                                               Access(4)
                                               ' An unconfigured unit still connects, but it is
                                               ' identified as NotInitialised. In that state the
                                               ' dialog must show the product list.
                                               Assert.That(Device, [Is].EqualTo(NotInitialised))
                                               ' Check runs from WhileModal's timer inside the Edit
                                               ' dialog's modal loop, so the Pump calls within it
                                               ' keep that loop turning while the dialog stays
                                               ' open.
                                               WhileModal(Of DeviceInformation)(Sub() Form.EditToolStripMenuItem.PerformClick(),
                                                          Sub(Edit)
                                                              Assert.That(Edit.cbbProductName.Visible, [Is].True)
                                                              Edit.cbbProductName.SelectedItem = "Force 2, 200Hz"
                                                              Assert.That(Edit.bOkay.Enabled, [Is].True)
                                                              Edit.bOkay.PerformClick()
                                                              ' The log growing from one line to two is taken as
                                                              ' the end of the write. Only after that is the error
                                                              ' label required to be hidden.
                                                              Assert.That(Pump(10, Function() IO.File.ReadAllLines(Log).Length = 2), "the log was not updated")
                                                              Assert.That(Edit.lWriteErrorMessage.Visible, [Is].False, Edit.lWriteErrorMessage.Text)
                                                          End Sub)
                                           End Sub)
        ' Both phrases are printed by the unit, not the form, so they show that the model and the
        ' identity reached it.
        Assert.That(Printed, Does.Contain("model stored: XPV7"))
        Assert.That(Printed, Does.Contain("identity written, status stored: FACTORY"))
        Dim Record As String = IO.File.ReadAllLines(Log)(1)
        ' The new serial is the current year, the month as two digits, and then 0042, which is one
        ' past the 0041 already in the log. Version and model follow as 2.5.07 and XPV7.
        Assert.That(Record, Does.StartWith(Date.Now.Year & Date.Now.Month.ToString("00") & "0042,2.5.07,XPV7,"))
        ' The record ends in 5, the same number ShowDevice shows for Force 2, 200Hz in
        ' ShowDeviceCodeGivesTheProductsCodeAndLeavesTheStreamAlone.
        Assert.That(Record, Does.EndWith(",5"))
        ' Moving the file away unplugs the unit, and WasConnected must fall within five seconds.
        IO.File.Move(Unit, Unit & ".away")
        Assert.That(Pump(5, Function() Not WasConnected), "the unit was not unplugged")
        IO.File.Move(Unit & ".away", Unit)
        ' After replugging, the unit must come back identified as Force_2_200Hz, showing that it
        ' kept the identity written to it.
        Assert.That(Pump(30, Function() WasConnected AndAlso Device = Force_2_200Hz), "the unit did not come back as a Force 2, 200Hz: " & Form.Text)
        ' Substring(6, 4) takes characters 6 to 9 of the record, which are the four-digit number
        ' 0042, and the title bar must show them as the serial.
        Assert.That(Form.Text, Does.Contain("S/N: " & Record.Substring(6, 4) & "]"))
    End Sub

    <Test>
    Public Sub CancellingEditOfAnUnconfiguredUnitAfterAnOptionChangeRestoresItsDate()
        SerialLog()
        Connect("xpv7_empty.txt")
        Access(4)
        WhileModal(Of DeviceInformation)(Sub() Form.EditToolStripMenuItem.PerformClick(),
                   Sub(Edit)
                       ' Ticking this option is the change that Cancel must not let carry over.
                       Edit.cbOption23.Checked = True
                       Edit.bCancel.PerformClick()
                   End Sub)
        Assert.That(Calibration_Date, [Is].EqualTo("01/01/2009"))
        Assert.That(Copyright, [Is].EqualTo("Copyright SampleCo 2009"))
    End Sub

    <Test>
    Public Sub UnconfigureSendsWStarThenWX()
        Dim Printed As String = UnitOutput(Sub()
                                               Connect(UnitCopy("xpv7_force2.txt"))
                                               Access(4)
                                               WhileModal(Of DeviceInformation)(Sub() Form.EditToolStripMenuItem.PerformClick(),
                                                          Sub(Edit)
                                                              ' After Button1 is pressed, Pump(1) keeps the modal
                                                              ' loop turning for a second, so the unit can answer
                                                              ' before WhileModal closes the dialog.
                                                              Edit.Button1.PerformClick()
                                                              Pump(1)
                                                          End Sub)
                                           End Sub)
        ' Does.Contain checks only that each message is present, not that the two came in order.
        Assert.That(Printed, Does.Contain("unconfigure armed"))
        Assert.That(Printed, Does.Contain("unconfigured, status stored: EMPTY"))
    End Sub

    <Test>
    Public Sub ADSettingsShowsTheConverterSettings()
        Connect("xpv7_force2.txt")
        Access(2)
        WhileModal(Of ADSettings)(Sub() Form.ADSettingsToolStripMenuItem.PerformClick(),
                   Sub(Settings)
                       ' These are the values expected from xpv7_force2.txt. The XPV8 test below
                       ' expects 1200 samples instead.
                       Assert.That(Settings.tbSamplesMAX1402.Text, [Is].EqualTo("200"))
                       Assert.That(Settings.tbGainMax1402Ch1.Text, [Is].EqualTo("64"))
                       ' At level 2 the OK button must stay disabled.
                       Assert.That(Settings.bOk.Enabled, [Is].False)
                   End Sub)
    End Sub

    <Test>
    Public Sub ADSettingsOpensAfterEditIsCancelledOnAnXPV8()
        Connect("xpv8_force2.txt")
        Access(4)
        ' A cancelled Edit dialog must not stop the A/D settings dialog from opening next.
        WhileModal(Of DeviceInformation)(Sub() Form.EditToolStripMenuItem.PerformClick(), Sub(Edit) Edit.bCancel.PerformClick())
        WhileModal(Of ADSettings)(Sub() Form.ADSettingsToolStripMenuItem.PerformClick(),
                   Sub(Settings) Assert.That(Settings.tbSamplesMAX1402.Text, [Is].EqualTo("1200")))
    End Sub

    <Test>
    Public Sub XPV6PanelDrivesTheUnit()
        ' Declared outside the lambda so the panel can still be used after UnitOutput returns.
        Dim Panel As fXPV6 = Nothing
        Dim Printed As String = UnitOutput(Sub()
                                               Connect("xpv6.txt", 90)
                                               Access(2)
                                               Form.XPV6ToolStripMenuItem.PerformClick()
                                               ' The panel opens non-modally, so it is taken from
                                               ' the My.Forms default instance rather than through
                                               ' WhileModal.
                                               Panel = WindowsApplication1.My.MyProject.Forms.fXPV6
                                               ' Each click is followed by 0.3 seconds of pumping,
                                               ' so the unit prints its answer before the next
                                               ' command.
                                               For Each Button As Button In {Panel.bBuzzerOn, Panel.bBuzzerOff, Panel.bButtonBeep, Panel.bBuzzerAuto, Panel.bStartTimer, Panel.bStopTimer, Panel.bSamplePeriod, Panel.bGetSwAndTime}
                                                   Button.PerformClick()
                                                   Pump(0.3)
                                               Next
                                               ' With channels 1 and 3 on, the mask is binary 0101,
                                               ' so the unit is expected to print "channels 5 at".
                                               Panel.cbChannel1.Checked = True : Panel.cbChannel2.Checked = False : Panel.cbChannel3.Checked = True : Panel.cbChannel4.Checked = False
                                               Panel.btnSetChannels.PerformClick()
                                               Pump(0.3)
                                               ' The D/A is driven from the main form's scroll bar.
                                               ' At position 50 this unit is expected to print 128,
                                               ' where the XPV7 prints 2048.
                                               ScrollTo(Form.hsDAChannel, 50)
                                               Pump(0.3)
                                           End Sub)
        ' Each phrase is looked for anywhere in the whole capture, in no particular order.
        For Each Expected As String In {"buzzer on", "buzzer off", "buzzer on, auto off", "buzzer on for 0.1 s", "timer started", "timer stopped", "sample period 2 ms", "channels 5 at", "D/A value 128"}
            Assert.That(Printed, Does.Contain(Expected))
        Next
        Assert.That(Form.tbSystemInformation.Text, Does.Contain("<0xDC><0x1>"))
        Assert.That(DeviceBaudRate, [Is].EqualTo(115000))
        ' Of the five values, only the last three come back, as <soh>, <stx> and A (65 in ASCII),
        ' and lblLength counts those three.
        Panel.tbBinaryInput.Text = "7,221,1,2,65"
        Panel.btnProcessData.PerformClick()
        Assert.That(Panel.lblLength.Text, [Is].EqualTo("3"))
        Assert.That(Panel.tbDataOutput.Text, [Is].EqualTo("<soh><stx>A"))
        ' A trailing comma must leave the output unchanged.
        Panel.tbBinaryInput.Text = "7,221,1,2,65,"
        Panel.btnProcessData.PerformClick()
        Assert.That(Panel.tbDataOutput.Text, [Is].EqualTo("<soh><stx>A"))
    End Sub

    <Test>
    Public Sub SerialNumberDatabaseFindsALoggedSerial()
        SerialLog()
        Access(4)
        Form.SerialNumberDatabaseMenuItem.PerformClick()
        Dim Search As SerialNumberDatabase = WindowsApplication1.My.MyProject.Forms.SerialNumberDatabase
        ' The log's one record has serial 2009050041, and searching by its last four digits must
        ' find it.
        Search.tbSerialNumber.Text = "0041"
        Search.btnSearch.PerformClick()
        Assert.That(Search.tbFullSerialString.Text, [Is].EqualTo("2009050041"))
        ' The record holds model XPV7 and a last field of 5, and the form must show it as Force 2,
        ' 200Hz.
        Assert.That(Search.tbProduct.Text, [Is].EqualTo("Force 2, 200Hz"))
        Search.tbSerialNumber.Text = "0099"
        Search.btnSearch.PerformClick()
        ' The not-found text begins with a space, and the comparison keeps that space.
        Assert.That(Search.tbFullSerialString.Text, [Is].EqualTo(" Serial Number Not Found!"))
    End Sub

    <Test>
    Public Sub ShowDeviceCodeGivesTheProductsCodeAndLeavesTheStreamAlone()
        Connect(UnitCopy("xpv7_force2.txt", "options=02469BDEHILMOQSU"))
        Form.ShowDeviceCodeToolStripMenuItem.PerformClick()
        Dim Code As ShowDevice = WindowsApplication1.My.MyProject.Forms.ShowDevice
        Code.cbbProduct.SelectedItem = "Force 2, 200Hz"
        ' The code label carries a leading space.
        Assert.That(Code.lDeviceNumber.Text, [Is].EqualTo(" 5"))
        Code.btnOk.PerformClick()
        ' Starting the stream after the dialog closes must still bring channel 5 to 32512, the
        ' value the other streaming tests see.
        Form.buttonStartStop.PerformClick()
        Assert.That(Pump(5, Function() Form.tbChannelData5.Text = "32512"), "channel 5 shows " & Form.tbChannelData5.Text)
    End Sub

    <Test>
    Public Sub EditDeviceDefaultsSavesToSettings()
        Access(2)
        WhileModal(Of SystemParameters)(Sub() Form.EditDeviceDefaults.PerformClick(),
                   Sub(Defaults)
                       Assert.That(Defaults.tbModel2.Text, [Is].EqualTo("XPV7"))
                       Defaults.tbModel4.Text = "XPV9"
                       Defaults.bOk.PerformClick()
                   End Sub)
        ' Model(4) shows the change in memory. Reload rereads the saved settings, so ModNum4 shows
        ' that OK also saved it.
        Assert.That(Model(4), [Is].EqualTo("XPV9"))
        WindowsApplication1.My.Settings.Reload()
        Assert.That(WindowsApplication1.My.Settings.ModNum4, [Is].EqualTo("XPV9"))
    End Sub

    <Test>
    Public Sub SetXPV6TypeChangesTheProduct()
        Connect("xpv6.txt", 90)
        Access(2)
        Form.KMSToolStripMenuItem.PerformClick()
        ' The KMS item must set product 3, switch Device to XPV6KMS, and move the check mark away
        ' from General.
        Assert.That(WindowsApplication1.My.Settings.XPV6Product, [Is].EqualTo(3))
        Assert.That(Device, [Is].EqualTo(XPV6KMS))
        Assert.That(Form.KMSToolStripMenuItem.Checked, [Is].True)
        Assert.That(Form.GeneralToolStripMenuItem.Checked, [Is].False)
        ' A mask of 1 leaves only channel 1, so channel 2's box is unchecked.
        Assert.That(WindowsApplication1.My.Settings.XPV6Channels, [Is].EqualTo(1))
        Assert.That(Form.cbChannelEnable2.Checked, [Is].False)
        Form.BMSToolStripMenuItem.PerformClick()
        ' The BMS item gives mask 3, which is binary 11: channels 1 and 2.
        Assert.That(WindowsApplication1.My.Settings.XPV6Channels, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub ShowAndHideTheInformationBoxes()
        Access(2)
        Assert.That(Form.tbSystemInformation.Visible, [Is].False)
        Form.ShowDeviceInfo.PerformClick()
        Assert.That(Form.tbSystemInformation.Visible, [Is].True)
        Assert.That(Form.ShowDeviceInfo.Text, [Is].EqualTo("Hide Device Info"))
        Form.ShowTxData.PerformClick()
        Assert.That(Form.tbTxData.Visible, [Is].True)
        ' The values imply that device info is bit 1 and Tx data bit 4: both shown gives 5, and Tx
        ' data alone gives 4.
        Assert.That(WindowsApplication1.My.Settings.TextBoxVisibility, [Is].EqualTo(5))
        Form.ShowDeviceInfo.PerformClick()
        Assert.That(Form.tbSystemInformation.Visible, [Is].False)
        Assert.That(Form.tbTxData.Visible, [Is].True)
        Assert.That(WindowsApplication1.My.Settings.TextBoxVisibility, [Is].EqualTo(4))
    End Sub

    <Test>
    Public Sub AWrongPasswordGivesNoAccessAndLogoutRemovesIt()
        Access(2)
        Form.PasswordToolStripMenuItem.PerformClick()
        Dim Entry As Password = WindowsApplication1.My.MyProject.Forms.Password
        Entry.tbEnterPassword.Text = "not the password"
        Entry.btnDone.PerformClick()
        ' A wrong password drops access to 0 even from level 2, which disables Hardware and
        ' empties the access label.
        Assert.That(AccessLevel, [Is].EqualTo(0))
        Assert.That(Form.HardwareToolStripMenuItem.Enabled, [Is].False)
        Assert.That(Form.lAccess.Text, [Is].EqualTo(""))
        Access(2)
        Form.LogoutToolStripMenuItem.PerformClick()
        Assert.That(AccessLevel, [Is].EqualTo(0))
        Assert.That(Form.HardwareToolStripMenuItem.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub AutoLogoutTogglesBetweenLevelsTwoAndThree()
        Access(2)
        ' Each click toggles the level between 2 and 3, and the level is also written to the saved
        ' settings.
        Form.AutoLogoutToolStripMenuItem.PerformClick()
        Assert.That(AccessLevel, [Is].EqualTo(3))
        Assert.That(WindowsApplication1.My.Settings.AccessLevel, [Is].EqualTo(3))
        Form.AutoLogoutToolStripMenuItem.PerformClick()
        Assert.That(AccessLevel, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub LoggedSamplesListBadChecksumsAfterATestRun()
        Connect(UnitCopy("xpv7_force2.txt", "badchecksum=10"))
        Access(2)
        ' With live update off, Start runs the counting mode that
        ' TestSamplingRateCountsSamplesAndBadChecksums measures.
        Form.cbLiveUpdate.Checked = False
        Form.buttonStartStop.PerformClick()
        ' Two seconds of streaming with badchecksum=10 give the run time to log bad samples before
        ' Stop.
        Pump(2)
        Form.buttonStartStop.PerformClick()
        Form.frmLoggingDisplay.PerformClick()
        Dim Logged As frmLoggingWindow = WindowsApplication1.My.MyProject.Forms.frmLoggingWindow
        Assert.That(Logged.rtbErrors.Text, Does.Contain("Bad Checksum at sample:"))
    End Sub

    <Test>
    Public Sub ConnectingAtLevelTwoWarnsOfInsecureFirmwareAndAWrongCrystal()
        ' Access is set before Connect, so both alerts come from connecting at level 2.
        Access(2)
        ' The changed options and rate keys are what this test expects to raise the firmware alert
        ' and the crystal alert.
        Connect(UnitCopy("xpv7_force2.txt", "options=02469ACEHILMOQSU", "rate=1000"))
        Assert.That(WindowsApplication1.My.MyProject.Forms.AlertMessage.lAlertMessage.Text, [Is].EqualTo("Firmware not secure!"))
        Dim Crystal As CrystalAlert = WindowsApplication1.My.MyProject.Forms.CrystalAlert
        Assert.That(Crystal.lAlertMessage.Text, Does.Contain("Check A/D crystal"))
        Assert.That(Crystal.lMeasured.Text, Does.Contain("100"))
    End Sub

    <Test>
    Public Sub AboutUSBShowsTheConnection()
        Connect("xpv7_force2.txt")
        Access(2)
        WhileModal(Of frmUSBInformation)(Sub() Form.USBToolStripMenuItem.PerformClick(),
                   Sub(Info)
                       Assert.That(Info.lConnection.Text, Does.Contain("XPVn USB Interface"))
                       Assert.That(Info.lDataRate.Text, [Is].EqualTo("USB Data Rate: 1 Mbps"))
                   End Sub)
    End Sub

    <Test>
    Public Sub ExitStopsTheStreamHoldsTheUnitInResetAndSaves()
        Dim Printed As String = UnitOutput(Sub()
                                               Connect("xpv7_force2.txt")
                                               Access(3)
                                               Form.buttonStartStop.PerformClick()
                                               Pump(0.5)
                                               Form.ExitToolStripMenuItem.PerformClick()
                                               Pump(0.5)
                                           End Sub)
        Assert.That(Printed, Does.Contain("stream stopped"))
        ' Searching only the text after the last "stream stopped" requires "held in reset" to come
        ' after the stream stops.
        Assert.That(Printed.Substring(Printed.LastIndexOf("stream stopped")), Does.Contain("held in reset"))
        Assert.That(WindowsApplication1.My.Settings.AccessLevel, [Is].EqualTo(3))
        ' The main form must be hidden after Exit.
        Assert.That(Form.Visible, [Is].False)
    End Sub
End Class
