''' <summary>
''' Checks the main window with no unit plugged in: it must say not found and keep its connection
''' timer enabled. The About dialog, shown modally through WhileModal, must show version 2.8.10 and
''' AboutMessage.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Test>
    Public Sub WithNoUnitTheMainWindowPollsAndSaysNotFound()
        Pump(0.5)
        Assert.That(Form.tbDeviceId.Text, [Is].EqualTo("NO USB DEVICE FOUND"))
        Assert.That(Form.Text, Does.Contain("Interface Unit [NOT FOUND]"))
        Assert.That(Form.USBConnectionTimer.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub AboutShowsTheVersionAndTheAboutMessage()
        WhileModal(Of About)(Sub() Form.XPVTESTToolStripMenuItem.PerformClick(),
                   Sub(Box)
                       Assert.That(Box.lVersion.Text, Does.Contain("2.8.10"))
                       Assert.That(Box.lAboutMessage.Text, [Is].EqualTo(AboutMessage))
                   End Sub)
    End Sub
End Class
