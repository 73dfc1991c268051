Imports FTD2XX_NET

''' <summary>
''' USB layer for the XPVn units, written on FTDI's managed D2XX wrapper. Each character on the
''' wire is the byte that Asc gives for it, and each byte read comes back as its Chr.
''' </summary>
Module USB_Support
    Private USBDevice As New FTDI()

    ''' <summary>
    ''' Text starting "!!!" when the driver lists no unit, else the description of unit 0. A port
    ''' still open on a unit that has gone is closed, so the unit is opened afresh when it returns.
    ''' </summary>
    Public Function Is_USB_Device_Connected() As String
        Dim DeviceCount As UInteger = 0
        If USBDevice.GetNumberOfDevices(DeviceCount) <> FTDI.FT_STATUS.FT_OK Or DeviceCount = 0 Then
            If USBDevice.IsOpen Then USBDevice.Close()
            Return "!!! No USB device found."
        End If
        Dim DeviceList(CInt(DeviceCount) - 1) As FTDI.FT_DEVICE_INFO_NODE
        USBDevice.GetDeviceList(DeviceList)
        Return DeviceList(0).Description
    End Function

    ''' <summary>
    ''' Opens unit 0 when it is not open and sets the rate, 8 data bits, no parity and 1 stop bit.
    ''' A rate the chip refuses leaves the link at its old rate. Returns USBisOpen whenever the
    ''' unit is open after the call.
    ''' </summary>
    Public Function Open_USB_Device(ByVal BaudRate As Integer) As String
        If Not USBDevice.IsOpen Then
            If USBDevice.OpenByIndex(0) <> FTDI.FT_STATUS.FT_OK Then Return "!!! USB device could not be opened."
            USBDevice.SetDataCharacteristics(FTDI.FT_DATA_BITS.FT_BITS_8, FTDI.FT_STOP_BITS.FT_STOP_BITS_1, FTDI.FT_PARITY.FT_PARITY_NONE)
        End If
        USBDevice.SetBaudRate(CUInt(BaudRate))
        Return USBisOpen
    End Function

    Public Sub Close_USB_Port()
        USBDevice.Close()
    End Sub

    ''' <summary>
    ''' Empties both directions of the link.
    ''' </summary>
    Public Sub USB_Purge()
        USBDevice.Purge(FTDI.FT_PURGE.FT_PURGE_RX Or FTDI.FT_PURGE.FT_PURGE_TX)
    End Sub

    ''' <summary>
    ''' The unit's reset line is on DTR. False holds the unit in reset and True lets it run.
    ''' </summary>
    Public Sub USB_Reset_Line(ByVal State As Boolean)
        USBDevice.SetDTR(State)
    End Sub

    Public Sub USB_write(ByVal Text As String)
        Dim Written As UInteger = 0
        Dim Buffer(Text.Length - 1) As Byte
        If UsbWriteFlag Then
            Dim MyXPVn_Support As New XPVn_Support
            MyXPVn_Support.TxDataUpdate(Text)
        End If
        For Index As Integer = 0 To Text.Length - 1
            Buffer(Index) = CByte(Asc(Text.Substring(Index, 1)))
        Next
        USBDevice.Write(Buffer, Buffer.Length, Written)
    End Sub

    ''' <summary>
    ''' Returns all waiting bytes. Status is ReadBufferNotEmpty with data, ReadBufferEmpty with
    ''' none, and ReadQueueError when the driver fails or no unit is open.
    ''' </summary>
    Public Function USB_read(ByRef Status As Integer) As String
        Dim Waiting As UInteger = 0
        Dim Count As UInteger = 0
        Dim Text As New System.Text.StringBuilder
        Status = ReadQueueError
        If Not USBDevice.IsOpen Then Return ""
        If USBDevice.GetRxBytesAvailable(Waiting) <> FTDI.FT_STATUS.FT_OK Then Return ""
        Status = ReadBufferEmpty
        If Waiting = 0 Then Return ""
        Dim Buffer(CInt(Waiting) - 1) As Byte
        If USBDevice.Read(Buffer, Waiting, Count) <> FTDI.FT_STATUS.FT_OK Then Status = ReadQueueError : Return ""
        For Index As Integer = 0 To CInt(Count) - 1
            Text.Append(Chr(Buffer(Index)))
        Next
        Status = ReadBufferNotEmpty
        Return Text.ToString
    End Function
End Module
