''' <summary>
''' Warning dialog that sets up like the alert form and also shows ExpectedRate against
''' MeasuredRate; its load places it relative to MainForm, titles it with the device name and serial
''' number, plays an exclamation sound and fills its labels.
''' </summary>
Public Class CrystalAlert

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub CrystalAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyXPVn_Support As New XPVn_Support
        Me.Left = MainForm.Left + 110
        Me.Top = MainForm.Top + 220
        Me.Text = MyXPVn_Support.GetDeviceName(Device) & " -- S/N: " & MyXPVn_Support.GetSerialNumber(False)

        System.Media.SystemSounds.Exclamation.Play()
        lAlertMessage.Text = MessageAlert
        ' Str adds a leading space before non-negative numbers, so a rate of 50 shows as
        ' "Expected:   50".
        lExpected.Text = "Expected:  " & Str(ExpectedRate) & " Samples/100mS"
        lMeasured.Text = "Measured: " & Str(MeasuredRate) & " Samples/100mS"
    End Sub
End Class
