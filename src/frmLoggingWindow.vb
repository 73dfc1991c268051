Public Class frmLoggingWindow

    ''' <summary>
    ''' The designer turns off the control box, so this button is the on-screen way to close the
    ''' window.
    ''' </summary>
    Private Sub bCancel_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
    Handles bCancel.Click
        ' Closes frmLoggingWindow when the user clicks Cancel.
        Me.Close()
    End Sub

    Private Sub frmLoggingWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormUpdate()
    End Sub

    'Function to return the channel data as integer
    Private Function GetChannelData(ByVal Highbyte As String, ByVal Lowbyte As String) As Integer
        ' Joins two characters into one 16-bit value, high byte first: character codes 1 and 44
        ' give 1 * 256 + 44 = 300. Only the first character of each string is used.
        Return (Asc(Highbyte) << 8) + Asc(Lowbyte)
    End Function


    ''' <summary>
    ''' Redraws the log in the format the check box now selects.
    ''' </summary>
    Private Sub cbDataType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDataType.CheckedChanged
        FormUpdate()
    End Sub

    Private Sub FormUpdate()
        Dim MyXPVn_Support As New XPVn_Support
        Dim i As Integer
        Dim Packet As String
        ' The text is rebuilt from scratch each time, so toggling the check box does not append a
        ' second copy.
        rtbErrors.Text = ""
        'Show the text box in text mode
        If cbDataType.Checked = False Then
            'Display the bad packets
            For i = 1 To LogArray
                ' A zero entry means an empty slot, and all 11 slots are scanned even after a
                ' zero.
                If PublicStorage.BadPackets(i) <> 0 Then
                    'Display a bad packet
                    rtbErrors.Text = rtbErrors.Text & "Bad Packet at sample: " & PublicStorage.BadPackets(i).ToString("#####0") & ", at word #: " & PublicStorage.BadWordNumber(i).ToString("#####0")
                    ' Devices above 4 show the bad character and the raw packet, 2 to 4 get
                    ' decoded values, and 1 or below show only the sample and word numbers and a
                    ' line break.
                    If PublicStorage.Device > XPV6BMS Then
                        'XPV7 and XPV8
                        rtbErrors.Text = rtbErrors.Text & ", Char: " & PublicStorage.BadCharArray(i) & vbCrLf & PublicStorage.PacketData(i) & vbCrLf
                    End If
                    If PublicStorage.Device >= XPV6 And PublicStorage.Device <= XPV6BMS Then
                        'XPV6+ so decode the packets
                        rtbErrors.Text = rtbErrors.Text & vbCrLf & MyXPVn_Support.ShowTransmittedData(PublicStorage.PacketData(i)) & vbCrLf
                    End If
                    If PublicStorage.Device <= 1 Then rtbErrors.Text = rtbErrors.Text & vbCrLf
                End If

            Next
            'Display the bad checksums
            For i = 1 To LogArray
                ' Hex prints checksums in upper case with no leading zeros.
                If PublicStorage.BadSample(i) <> 0 Then
                    'Display a receive on the transmitter
                    rtbErrors.Text = rtbErrors.Text & "Bad Checksum at sample: " & PublicStorage.BadSample(i).ToString("#####0") & ", Received: " & Hex(PublicStorage.RecvdChecksum(i)) & _
                    ", Calculated: " & Hex(PublicStorage.CalcdChecksum(i)) & vbCrLf
                End If

            Next
            'Display the very last sample but only if no errors are displayed above
            If PublicStorage.BadPackets(1) = 0 And PublicStorage.BadSample(1) = 0 Then rtbErrors.Text = rtbErrors.Text & PublicStorage.PacketData(11) & vbCrLf
        Else 'Display the data  in text mode as a decimal nuber
            'Display the bad packets
            For i = 1 To LogArray
                If PublicStorage.BadPackets(i) <> 0 Then
                    'Display a bad packet
                    rtbErrors.Text = rtbErrors.Text & "Bad Packet at sample: " & PublicStorage.BadPackets(i).ToString("#####0") & ", at word #: " & PublicStorage.BadWordNumber(i).ToString("#####0")
                    If PublicStorage.Device > XPV6BMS Then
                        'XPV7 and XPV8
                        rtbErrors.Text = rtbErrors.Text & ", Char: " & PublicStorage.BadCharArray(i) & vbCrLf & PublicStorage.PacketData(i) & vbCrLf
                    End If
                    If PublicStorage.Device >= XPV6 And PublicStorage.Device <= XPV6BMS Then
                        'XPV6+ so decode the packets
                        Packet = PublicStorage.PacketData(i)
                        rtbErrors.Text = rtbErrors.Text & vbCrLf
                        ' A channel is read only while more than two characters remain, so an
                        ' 8-character packet shows channels 1 to 3 and a 9-character packet shows
                        ' all four.
                        If Packet.Length > 2 Then
                            rtbErrors.Text = rtbErrors.Text & "Ch #1 = " & Convert.ToString(GetChannelData(Packet.Substring(0, 1), Packet.Substring(1, 1))) & ", "
                            ' Drops the pair just decoded so the next check starts at the
                            ' following channel.
                            Packet = Packet.Substring(2)
                        End If
                        If Packet.Length > 2 Then
                            rtbErrors.Text = rtbErrors.Text & "Ch #2 = " & Convert.ToString(GetChannelData(Packet.Substring(0, 1), Packet.Substring(1, 1))) & ", "
                            Packet = Packet.Substring(2)
                        End If
                        If Packet.Length > 2 Then
                            rtbErrors.Text = rtbErrors.Text & "Ch #3 = " & Convert.ToString(GetChannelData(Packet.Substring(0, 1), Packet.Substring(1, 1))) & ", "
                            Packet = Packet.Substring(2)
                        End If
                        If Packet.Length > 2 Then
                            rtbErrors.Text = rtbErrors.Text & "Ch #4 = " & Convert.ToString(GetChannelData(Packet.Substring(0, 1), Packet.Substring(1, 1))) & ", "
                        End If
                        rtbErrors.Text = rtbErrors.Text & vbCrLf
                    End If
                    If PublicStorage.Device <= 1 Then rtbErrors.Text = rtbErrors.Text & vbCrLf
                End If

            Next
            'Display the bad checksums
            For i = 1 To LogArray
                If PublicStorage.BadSample(i) <> 0 Then
                    'Display a receive on the transmitter
                    rtbErrors.Text = rtbErrors.Text & "Bad Checksum at sample: " & PublicStorage.BadSample(i).ToString("#####0") & ", Received: " & Hex(PublicStorage.RecvdChecksum(i)) & _
                    ", Calculated: " & Hex(PublicStorage.CalcdChecksum(i)) & vbCrLf
                End If

            Next
            'Display the very last sample but only if no errors are shown above
            If PublicStorage.BadPackets(1) = 0 And PublicStorage.BadSample(1) = 0 Then rtbErrors.Text = rtbErrors.Text & PublicStorage.PacketData(11) & vbCrLf

        End If

    End Sub

End Class
