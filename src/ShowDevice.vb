''' <summary>
''' Shows the product code that XPVn_Support.GetProductCode returns for the combo box's text,
''' computed once on load and again whenever the selection changes.
''' </summary>
Public Class ShowDevice

    Private Sub ShowDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyXPVn_Support As New XPVn_Support
        ' Str puts a leading space before non-negative numbers, so 12 is shown as " 12".
        lDeviceNumber.Text = Str(MyXPVn_Support.GetProductCode(cbbProduct.Text))
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub cbbProduct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbProduct.SelectedIndexChanged
        Dim MyXPVn_Support As New XPVn_Support
        lDeviceNumber.Text = Str(MyXPVn_Support.GetProductCode(cbbProduct.Text))
    End Sub


End Class
