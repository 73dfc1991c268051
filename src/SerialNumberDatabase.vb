''' <summary>
''' Looks up a logged serial by comparing the typed text with characters 6 to 9 of each entry in
''' PublicStorage.SerialStrings. It then fills the detail boxes from the parallel arrays, using the
''' same index for each, or shows a not-found message.
''' </summary>
Class SerialNumberDatabase
    Private Sub tbSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SerialNumberDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim MyXPVn_Support As New XPVn_Support
        Dim index As Integer
        Dim FoundIndex As Integer = 0

        ' Slot 0 is never scanned, so a FoundIndex of 0 can mean no match. There is no early exit,
        ' so when serials are duplicated the last matching slot wins.
        For index = 1 To PublicStorage.SerialNumberLogIndex Step 1

            ' For example, "ABCDEF1234XY" yields "1234"; a stored string shorter than 10
            ' characters makes Substring throw.
            If PublicStorage.SerialStrings(index).Substring(6, 4) = tbSerialNumber.Text Then '6 to 9
                FoundIndex = index
            End If
        Next
        If FoundIndex <> 0 Then
            ' Each array is read at FoundIndex, so all of them must stay aligned with
            ' SerialStrings.
            tbFullSerialString.Text = PublicStorage.SerialStrings(FoundIndex)
            tbModelString.Text = PublicStorage.ModelStrings(FoundIndex)
            tbVersionString.Text = PublicStorage.VersionStrings(FoundIndex)
            tbDateString.Text = PublicStorage.DateStrings(FoundIndex)
            tbProduct.Text = MyXPVn_Support.DeviceToProduct(PublicStorage.DeviceStrings(FoundIndex))
        Else
            tbFullSerialString.Text = " Serial Number Not Found!"
            tbModelString.Text = ""
            tbVersionString.Text = ""
            tbDateString.Text = ""
            tbProduct.Text = ""
        End If
    End Sub
End Class
