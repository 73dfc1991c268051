''' <summary>
''' Warning dialog that places itself relative to MainForm when loaded, shows the device name and
''' serial number in its title, plays an exclamation sound and displays the MessageAlert text;
''' Button1 closes it.
''' </summary>
Public Class AlertMessage


    Private Sub AlertMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyXPVn_Support As New XPVn_Support
        ' The position is read from MainForm only at load time, so moving MainForm afterwards
        ' leaves this dialog where it is.
        Me.Left = MainForm.Left + 100
        Me.Top = MainForm.Top + 200
        Me.Text = MyXPVn_Support.GetDeviceName(Device) & " -- S/N: " & MyXPVn_Support.GetSerialNumber(False)

        System.Media.SystemSounds.Exclamation.Play()
        lAlertMessage.Text = MessageAlert

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
