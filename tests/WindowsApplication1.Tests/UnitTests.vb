''' <summary>
''' The device jobs with the stand-in unit: the program's timers and state machine connect, and
''' ReadDataStream reads the stream.
''' </summary>
Public Class UnitTests
    Inherits ProgramTest

    <Test>
    Public Sub IdentifiesTheConfiguredXPV7()
        ' The default 30 seconds is enough for this unit to be identified.
        Connect("xpv7_force2.txt")
        Assert.That(Device, [Is].EqualTo(Force_2_200Hz))
        Assert.That(Form.Text, Does.Contain("[Model: XPV7 Version: 2.5.07 S/N: 0042]"))
        Assert.That(Form.tbDeviceId.Text, [Is].EqualTo("Force 2  200Hz TREADMILL"))
        Assert.That(Form.buttonStartStop.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub IdentifiesTheXPV8()
        Connect("xpv8_force2.txt")
        Assert.That(Device, [Is].EqualTo(Force_2_1000Hz_XPV8))
        Assert.That(Form.Text, Does.Contain("[Model: XPV8 Version: 2.5.07 S/N: 0043]"))
        Assert.That(Form.tbDeviceId.Text, [Is].EqualTo("Force 2 XPV8  1000Hz TREADMILL"))
    End Sub

    <Test>
    Public Sub IdentifiesTheXPV6AfterCyclingDownTo115kbps()
        ' The XPV6 gets 90 seconds because, as the test name says, the program must cycle its baud
        ' rate down to 115 kbps before identifying it.
        Connect("xpv6.txt", 90)
        Assert.That(Device, [Is].EqualTo(XPV6))
        Assert.That(DeviceBaudRate, [Is].EqualTo(115000))
        Assert.That(Form.Text, Does.Contain("Version: 2.5 S/N: 1234007"))
        Form.buttonStartStop.PerformClick()
        ' Waiting for channel 4 first means channel 1 is read from a packet that has already
        ' arrived, and no packets may be counted as bad.
        Assert.That(Pump(5, Function() Form.tbChannelData4.Text = "1024"), "channel 4 shows " & Form.tbChannelData4.Text)
        Assert.That(Form.tbChannelData1.Text, [Is].EqualTo("256"))
        Assert.That(TotalBadPacketCount, [Is].EqualTo(0), "bad packets")
    End Sub

    <Test>
    Public Sub IdentifiesAnXPV6WhoseSerialBeginsBelow10h()
        ' With a serial beginning with 0, the title must still show all seven digits, keeping the
        ' leading zero.
        Connect(UnitCopy("xpv6.txt", "serial=0534007"), 90)
        Assert.That(Form.Text, Does.Contain("S/N: 0534007]"))
    End Sub

    <Test>
    Public Sub AnIdentityThatDoesNotParseRestartsWithoutReadingTheCalibration()
        Dim Printed As String = UnitOutput(Sub()
                                               ' PlugIn is used instead of Connect because the
                                               ' program must never finish connecting. The version
                                               ' 2.5.7 replaces the example's 2.5.07.
                                               PlugIn(UnitCopy("xpv7_force2.txt", "version=2.5.7"))
                                               ' Six seconds give the program time to ask for the
                                               ' identity and restart without ever asking for the
                                               ' calibration.
                                               Pump(6)
                                           End Sub)
        Assert.That(Printed, Does.Contain("identity requested"))
        Assert.That(Printed, Does.Not.Contain("calibration requested"))
        Assert.That(WasConnected, [Is].False)
    End Sub

    <Test>
    Public Sub LiveUpdateReadsTheShortPacketsOfA1000HzUnit()
        ' With these three keys changed, the unit is identified as Force_2_1000Hz, and its short
        ' packets must still give the same channel 5 value.
        Connect(UnitCopy("xpv7_force2.txt", "options=02469BDEHILMORSU", "rate=1000", "calibration=9,4,9,4,9,4,9,4,9,4,1200,1"))
        Assert.That(Device, [Is].EqualTo(Force_2_1000Hz))
        Form.buttonStartStop.PerformClick()
        Assert.That(Pump(5, Function() Form.tbChannelData5.Text = "32512"), "channel 5 shows " & Form.tbChannelData5.Text)
        Assert.That(Pump(2, Function() Form.tbHeartRateStatus.Text = "Transmitter Code = 5"))
    End Sub

    <Test>
    Public Sub LiveUpdateShowsTheStreamedChannelAndZeroClearsIt()
        Connect("xpv7_force2.txt")
        Form.buttonStartStop.PerformClick()
        Assert.That(Pump(5, Function() Form.tbChannelData5.Text = "32512"), "channel 5 shows " & Form.tbChannelData5.Text)
        Assert.That(Form.buttonStartStop.Text, [Is].EqualTo("Stop Data Stream"))
        Assert.That(Pump(2, Function() Form.lRunStop.Text = Running))
        ' The run label must lie clear of the menu strip, not only carry the right text.
        Assert.That(Form.lRunStop.Bounds.IntersectsWith(Form.MenuStrip1.Bounds), [Is].False, "the menu strip covers the label")
        ' Zero must bring channel 5 to 0, and Clear Zero must bring back the raw 32512.
        Form.buttonZero.PerformClick()
        Assert.That(Pump(2, Function() Form.tbChannelData5.Text = "0"), "zeroed channel 5 shows " & Form.tbChannelData5.Text)
        Form.bClearZero.PerformClick()
        Assert.That(Pump(2, Function() Form.tbChannelData5.Text = "32512"))
        Form.buttonStartStop.PerformClick()
        Assert.That(Form.lRunStop.Text, [Is].EqualTo(Stopped))
    End Sub

    <Test>
    Public Sub HeartRateAndTachoFollowTheHeartCodeWord()
        Connect("xpv7_force2.txt")
        Form.buttonStartStop.PerformClick()
        Assert.That(Pump(5, Function() Form.tbHeartRate.Text = "75 BPM"), "heart rate shows " & Form.tbHeartRate.Text)
        Assert.That(Form.tbHeartRateStatus.Text, [Is].EqualTo("Transmitter Code = 5"))
        Assert.That(Form.lTacho.Text, [Is].EqualTo("Tacho Count:"))
        Assert.That(Form.tbTachoCount.Text, [Is].EqualTo("18"))
    End Sub

    <Test>
    Public Sub TestSamplingRateCountsSamplesAndBadChecksums()
        Connect(UnitCopy("xpv7_force2.txt", "badchecksum=10"))
        Access(2)
        Form.cbLiveUpdate.Checked = False
        Form.buttonStartStop.PerformClick()
        ' The wait lasts until a measurement appears and more than 400 samples have been counted.
        ' The measured rate must then fall between 120 and 230.
        Assert.That(Pump(8, Function() Form.tbSampleMeasurement.Text <> "" AndAlso CInt(Form.tbSamplesCollected.Text) > 400), "samples collected: " & Form.tbSamplesCollected.Text)
        Form.buttonStartStop.PerformClick()
        Assert.That(CInt(Form.tbBadChecksumCount.Text), [Is].GreaterThan(0))
        Assert.That(Val(Form.tbSampleMeasurement.Text), [Is].InRange(120, 230), Form.tbSampleMeasurement.Text)
    End Sub

    <Test>
    Public Sub TheDtoAValueReachesTheUnit()
        Connect(UnitCopy("xpv7_force2.txt", "badchecksum=10"))
        Dim Printed As String = UnitOutput(Sub()
                                               ScrollTo(Form.hsDAChannel, 50)
                                               Pump(0.5)
                                           End Sub)
        Assert.That(Printed, Does.Contain("D/A value 2048"))
        Assert.That(Form.tbTxData.Text, Does.Contain("D2=2048<cr>"))
        Form.buttonStartStop.PerformClick()
        Pump(2)
        ' The count is taken mid-stream, so a lower count after the D/A write would mean the input
        ' already received was dropped.
        Dim Counted As Integer = TotalBadChecksumCount
        Printed = UnitOutput(Sub()
                                 ScrollTo(Form.hsDAChannel, 25)
                                 Pump(0.3)
                             End Sub)
        Assert.That(Printed, Does.Contain("D/A value 1024"))
        Assert.That(TotalBadChecksumCount, [Is].AtLeast(Counted), "the stream's input was thrown away")
    End Sub

    <Test>
    Public Sub UnpluggingReturnsToPollingAndPluggingInReconnects()
        Dim Unit As String = UnitCopy("xpv7_force2.txt")
        Connect(Unit)
        IO.File.Move(Unit, Unit & ".away")
        ' Unplugging must show NO USB DEVICE FOUND and clear WasConnected. Replugging must
        ' reconnect as Force_2_200Hz within 30 seconds.
        Assert.That(Pump(5, Function() Form.tbDeviceId.Text = "NO USB DEVICE FOUND" AndAlso Not WasConnected), "device box shows " & Form.tbDeviceId.Text)
        Assert.That(Form.Text, Does.Contain("Interface Unit [NOT FOUND]"))
        IO.File.Move(Unit & ".away", Unit)
        Assert.That(Pump(30, Function() WasConnected AndAlso Device = Force_2_200Hz), "not reconnected")
    End Sub
End Class
