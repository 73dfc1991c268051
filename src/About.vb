''' <summary>
''' About box: the program's version from MainForm and the AboutMessage text.
''' </summary>
Public Class About
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lVersion.Text = "XPVTEST Version " & MainForm.Vers & "." & MainForm.RevNum & "." & MainForm.SubRevNum
        lAboutMessage.Text = AboutMessage
    End Sub

    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOk.Click
        Me.Close()
    End Sub
End Class
