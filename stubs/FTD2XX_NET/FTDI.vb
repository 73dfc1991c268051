''' <summary>
''' STAND-IN for FTDI's managed D2XX wrapper (FTD2XX_NET.FTDI), which cannot be had here. It
''' holds only the members the program's USB layer calls. The driver lists one unit while the
''' file named by the environment variable XPVN_DEVICE exists, and the XPVnUnit stand-in answers
''' behind it. A real installation uses FTDI's wrapper and driver with a real unit.
''' </summary>
Public Class FTDI
    Public Enum FT_STATUS
        FT_OK = 0
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
        FT_IO_ERROR = 4
        FT_INVALID_BAUD_RATE = 7
    End Enum

    Public Class FT_DATA_BITS
        Public Const FT_BITS_8 As Byte = 8
    End Class

    Public Class FT_STOP_BITS
        Public Const FT_STOP_BITS_1 As Byte = 0
    End Class

    Public Class FT_PARITY
        Public Const FT_PARITY_NONE As Byte = 0
    End Class

    Public Class FT_PURGE
        Public Const FT_PURGE_RX As Byte = 1
        Public Const FT_PURGE_TX As Byte = 2
    End Class

    Public Class FT_DEVICE_INFO_NODE
        Public Description As String
    End Class

    Private Unit As XPVnUnit

    Private Shared Function DevicePath() As String
        Return Environment.GetEnvironmentVariable("XPVN_DEVICE")
    End Function

    Private Shared Function Present() As Boolean
        Return Not String.IsNullOrEmpty(DevicePath()) AndAlso IO.File.Exists(DevicePath())
    End Function

    ''' <summary>
    ''' OK while the unit is open and still plugged in; once its file is gone every call fails.
    ''' </summary>
    Private Function Link() As FT_STATUS
        If Unit Is Nothing Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        If Not Present() Then Return FT_STATUS.FT_IO_ERROR
        Return FT_STATUS.FT_OK
    End Function

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return Unit IsNot Nothing
        End Get
    End Property

    Public Function GetNumberOfDevices(ByRef devcount As UInteger) As FT_STATUS
        devcount = If(Present(), 1UI, 0UI)
        Return FT_STATUS.FT_OK
    End Function

    Public Function GetDeviceList(ByVal devicelist() As FT_DEVICE_INFO_NODE) As FT_STATUS
        If Not Present() Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
        devicelist(0) = New FT_DEVICE_INFO_NODE With {.Description = "XPVn USB Interface (stand-in: " & DevicePath() & ")"}
        Return FT_STATUS.FT_OK
    End Function

    Public Function OpenByIndex(ByVal index As UInteger) As FT_STATUS
        If index <> 0 Or Not Present() Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
        Unit = New XPVnUnit(DevicePath())
        Return FT_STATUS.FT_OK
    End Function

    Public Function Close() As FT_STATUS
        If Unit Is Nothing Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        Unit = Nothing
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' Rates below 300 are refused and the link keeps its rate.
    ''' </summary>
    Public Function SetBaudRate(ByVal BaudRate As UInteger) As FT_STATUS
        Dim Status As FT_STATUS = Link()
        If Status <> FT_STATUS.FT_OK Then Return Status
        If BaudRate < 300 Then Return FT_STATUS.FT_INVALID_BAUD_RATE
        Unit.LinkBaudRate = CInt(BaudRate)
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' This stub ignores all three arguments and only reports the link status, unlike FTDI's
    ''' wrapper, which sets the chip's word length, stop bits and parity.
    ''' </summary>
    Public Function SetDataCharacteristics(ByVal DataBits As Byte, ByVal StopBits As Byte, ByVal Parity As Byte) As FT_STATUS
        Return Link()
    End Function

    Public Function SetDTR(ByVal Enable As Boolean) As FT_STATUS
        Dim Status As FT_STATUS = Link()
        If Status = FT_STATUS.FT_OK Then Unit.SetResetLine(Enable)
        Return Status
    End Function

    Public Function Purge(ByVal purgemask As UInteger) As FT_STATUS
        Dim Status As FT_STATUS = Link()
        ' In this stub only the receive bit acts; the transmit bit clears nothing, since each
        ' written byte goes to the unit at once.
        If Status = FT_STATUS.FT_OK AndAlso (purgemask And FT_PURGE.FT_PURGE_RX) <> 0 Then Unit.PurgeReceived()
        Return Status
    End Function

    Public Function Write(ByVal dataBuffer() As Byte, ByVal numBytesToWrite As Integer, ByRef numBytesWritten As UInteger) As FT_STATUS
        numBytesWritten = 0
        Dim Status As FT_STATUS = Link()
        If Status <> FT_STATUS.FT_OK Then Return Status
        For Index As Integer = 0 To numBytesToWrite - 1
            Unit.Receive(dataBuffer(Index))
        Next
        numBytesWritten = CUInt(numBytesToWrite)
        Return FT_STATUS.FT_OK
    End Function

    Public Function GetRxBytesAvailable(ByRef RxQueue As UInteger) As FT_STATUS
        RxQueue = 0
        Dim Status As FT_STATUS = Link()
        If Status <> FT_STATUS.FT_OK Then Return Status
        RxQueue = CUInt(Unit.Available())
        Return FT_STATUS.FT_OK
    End Function

    Public Function Read(ByVal dataBuffer() As Byte, ByVal numBytesToRead As UInteger, ByRef numBytesRead As UInteger) As FT_STATUS
        numBytesRead = 0
        Dim Status As FT_STATUS = Link()
        If Status <> FT_STATUS.FT_OK Then Return Status
        ' This stub returns at once with only the bytes already due, unlike FTDI's driver, which
        ' waits up to its read timeout for the count asked.
        numBytesRead = CUInt(Unit.Take(dataBuffer, CInt(numBytesToRead)))
        Return FT_STATUS.FT_OK
    End Function
End Class
