''' <summary>
''' Shows what the USB layer reports of the connection and the data rate in use.
''' </summary>
Public Class frmUSBInformation
    Private Sub frmUSBInformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyXPVn_Support As New XPVn_Support
        lConnection.Text = "USB Device: " & Is_USB_Device_Connected()
        lDataRate.Text = "USB Data Rate: " & MyXPVn_Support.GetBaudRate()
    End Sub

    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOk.Click
        Me.Close()
    End Sub
End Class
