' Turns the text typed into the password box into an access level, passes it to
' MainForm.UpdateMenuAccess and closes the dialog. The translated input is compared with three
' password strings held in PublicStorage. Level 1 also needs the value built from the device
' serial number to equal PassSum.
Imports WindowsApplication1.PublicStorage

Public Class Password

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Dim XPVn_Support As New XPVn_Support
        PasswordInput = XPVn_Support.TranslatePassword(Trim(tbEnterPassword.Text), PassSum)
        ' The level is reset first, so input that matches nothing, or a failed serial check,
        ' leaves level 0.
        AccessLevel = 0
        Select Case PasswordInput
            Case SerialNumberSpecificPassword
                Dim SNValue As Integer
                SNValue = XPVn_Support.MakeValueFromSerialNumber(XPVn_Support.GetSerialNumber(True), Device)
                If SNValue = PassSum Then
                    AccessLevel = 1
                Else
                    AccessLevel = 0
                End If
            Case NonSerialNumberPassword
                AccessLevel = 2
            Case EditDevicePassword
                AccessLevel = 4
            Case Else
                AccessLevel = 0
        End Select
        MainForm.UpdateMenuAccess(AccessLevel)
        Me.Close()
    End Sub

    Private Sub Password_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
