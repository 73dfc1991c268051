''' <summary>
''' STAND-IN XPVn unit (XPV6+, XPV7 or XPV8) that answers behind the FTDI stand-in, written from
''' what the program sends and parses. It is described by a key=value text file, read when the
''' unit is opened (see the examples beside this folder). The file is the unit's memory: what the
''' program stores in the unit is written back into it. It answers only at its own baud rate
''' and while its reset line (DTR) is high; its replies become readable 16 ms after the command,
''' as over an FTDI link with its latency timer. Each command it acts on is written to standard
''' output. It is no real unit: a real installation has one on the USB port.
''' </summary>
Public Class XPVnUnit
    Private Const LatencyMs As Long = 16
    Private Shared ReadOnly Clock As Stopwatch = Stopwatch.StartNew()

    Private ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Outgoing As New Queue(Of Byte)
    Private ReadOnly ReadyAt As New Queue(Of Long)
    Private ReadOnly Command As New System.Text.StringBuilder
    Private LastReady As Long
    Private Running As Boolean = True
    Private PendingXPV6Command As Integer = -1
    Private UnconfigureArmed As Boolean
    Private Streaming As Boolean
    Private ShortPackets As Boolean
    Private StreamStart As Long
    Private PacketsSent As Long
    Private XPV6Flags As Integer
    Private TimerStart As Long
    Private TimerElapsed As Long
    Private TimerRunning As Boolean

    Public LinkBaudRate As Integer
    Private ReadOnly Path As String

    Public Sub New(ByVal Path As String)
        Me.Path = Path
        For Each Line As String In IO.File.ReadAllLines(Path)
            If KeyOf(Line) IsNot Nothing Then Settings(KeyOf(Line)) = Line.Substring(Line.IndexOf("=") + 1).Trim()
        Next
        Log("opened " & Path)
    End Sub

    ''' <summary>
    ''' The key of a key=value line of the unit's file; Nothing for a comment or any other line.
    ''' </summary>
    Private Shared Function KeyOf(ByVal Line As String) As String
        If Not Line.Contains("=") Or Line.StartsWith("#") Then Return Nothing
        Return Line.Substring(0, Line.IndexOf("=")).Trim()
    End Function

    Private Function Value(ByVal Key As String, Optional ByVal DefaultValue As String = "") As String
        If Settings.ContainsKey(Key) Then Return Settings(Key)
        Return DefaultValue
    End Function

    Private ReadOnly Property BaudRate As Integer
        Get
            Return CInt(Value("baud", "1000000"))
        End Get
    End Property

    Private ReadOnly Property IsXPV6 As Boolean
        Get
            Return BaudRate = 115000
        End Get
    End Property

    Private ReadOnly Property SampleRate As Integer
        Get
            Return CInt(Value("rate", "200"))
        End Get
    End Property

    ''' <summary>
    ''' The streamed words as hex: channels 1 to 6, then the heart-code word (XPV6: channels 1 to 4).
    ''' </summary>
    Private Function Word(ByVal Index As Integer) As Integer
        Dim Words() As String = Value("words", "0,0,0,0,0,0,0").Split(","c)
        If Index >= Words.Length Then Return 0
        Return Convert.ToInt32(Words(Index).Trim(), 16)
    End Function

    Private Shared Sub Log(ByVal Text As String)
        Console.WriteLine("[XPVn unit] " & Text)
    End Sub

    Private Sub Send(ByVal Bytes As IEnumerable(Of Byte), ByVal Delay As Long)
        LastReady = Math.Max(Clock.ElapsedMilliseconds + Delay, LastReady)
        For Each Item As Byte In Bytes
            If Outgoing.Count >= 65536 Then Exit Sub
            Outgoing.Enqueue(Item)
            ReadyAt.Enqueue(LastReady)
        Next
    End Sub

    Private Sub Reply(ByVal Text As String)
        Send(Text.Select(Function(Ch) CByte(Asc(Ch))), LatencyMs)
    End Sub

    ''' <summary>
    ''' The reset line: low holds the unit in reset, which stops its stream and drops its queue.
    ''' </summary>
    Public Sub SetResetLine(ByVal High As Boolean)
        If High = Running Then Exit Sub
        Running = High
        If Not High Then
            Streaming = False : Outgoing.Clear() : ReadyAt.Clear() : Command.Clear() : PendingXPV6Command = -1
        End If
        Log(If(High, "reset released", "held in reset"))
    End Sub

    Public Sub PurgeReceived()
        Pump()
        While ReadyAt.Count > 0 AndAlso ReadyAt.Peek() <= Clock.ElapsedMilliseconds
            ReadyAt.Dequeue() : Outgoing.Dequeue()
        End While
    End Sub

    Public Function Available() As Integer
        Pump()
        Dim Count As Integer = 0
        For Each Time As Long In ReadyAt
            If Time > Clock.ElapsedMilliseconds Then Exit For
            Count += 1
        Next
        Return Count
    End Function

    Public Function Take(ByVal Buffer() As Byte, ByVal Count As Integer) As Integer
        Dim Taken As Integer = 0
        Count = Math.Min(Count, Available())
        While Taken < Count
            ReadyAt.Dequeue()
            Buffer(Taken) = Outgoing.Dequeue()
            Taken += 1
        End While
        Return Taken
    End Function

    ''' <summary>
    ''' A byte from the program. It reaches the unit only at the unit's own rate and while it runs.
    ''' </summary>
    Public Sub Receive(ByVal Data As Byte)
        If Not Running Or LinkBaudRate <> BaudRate Then Exit Sub
        If IsXPV6 Then
            ReceiveXPV6(Data)
        ElseIf Data = 13 Then
            TextCommand(Command.ToString())
            Command.Clear()
        Else
            Command.Append(Chr(Data))
        End If
    End Sub

    Private Function Identity() As String
        Return String.Join(",", {Value("status"), Value("copyright"), Value("manufacturer"), Value("model"), Value("version"), Value("serial"), Value("caldate"),
                                 Value("writecount", "0"), Value("opmode", "0"), Value("damode", "0"), Value("extmode", "0"), Value("sysfault", "0"), Value("options")}) & ","
    End Function

    ''' <summary>
    ''' Keeps a value in the unit's memory: its line in the unit's file is replaced, or added.
    ''' </summary>
    Private Sub Store(ByVal Key As String, ByVal Text As String, ByVal What As String)
        Settings(Key) = Text
        Dim Lines As List(Of String) = IO.File.ReadAllLines(Path).ToList()
        Dim Index As Integer = Lines.FindIndex(Function(Line) Key.Equals(KeyOf(Line), StringComparison.OrdinalIgnoreCase))
        If Index < 0 Then Lines.Add(Key & "=" & Text) Else Lines(Index) = Key & "=" & Text
        IO.File.WriteAllLines(Path, Lines)
        Log(What & " stored: " & Text)
    End Sub

    ''' <summary>
    ''' Options 6 to 18 are the letters from 'A': an even letter ('A', 'C', ...) is off, the next one on.
    ''' </summary>
    Private Function OptionOn(ByVal Index As Integer) As Boolean
        Dim Options As String = Value("options")
        Return Options.Length >= Index AndAlso (Asc(Options(Index - 1)) - Asc("A")) Mod 2 = 1
    End Function

    ''' <summary>
    ''' After new options are stored, the calibration and the A/D clock follow them as a configured
    ''' unit's do: five offset/gain pairs with option 9, else four; 200 samples a second, 600 with
    ''' option 12, 1000 with option 14 (whose calibration rate is 1200). Stored pairs are kept; a
    ''' missing pair repeats the first.
    ''' </summary>
    Private Sub FollowOptions()
        Dim Rate As Integer = If(OptionOn(14), 1000, If(OptionOn(12), 600, 200))
        Dim Fields() As String = Value("calibration", "9,4,9,4").Split(","c)
        Dim Stored As Integer = Fields.Length - 2
        Dim Calibration As New List(Of String)
        For Index As Integer = 0 To If(OptionOn(9), 10, 8) - 1
            Calibration.Add(Fields(If(Index < Stored, Index, Index Mod 2)))
        Next
        Calibration.Add(CStr(If(Rate = 1000, 1200, Rate)))
        Calibration.Add(If(Fields.Length > 2, Fields(Fields.Length - 1), "1"))
        Store("calibration", String.Join(",", Calibration), "calibration")
        Store("rate", CStr(Rate), "sample rate")
    End Sub

    Private Sub TextCommand(ByVal Line As String)
        Dim Name As String = If(Line.Length >= 2, Line.Substring(0, 2), Line)
        Dim Data As String = If(Line.Length > 3 AndAlso Line.Substring(2, 1) = "=", Line.Substring(3), "")
        Select Case Name
            Case "VO" : Log("identity requested") : Reply(Identity())
            Case "VH" : Log("calibration requested") : Reply(Value("calibration") & ",")
            Case "VF" : Log("A/D clock requested") : Reply(CStr(SampleRate \ 10))
            Case "VW" : Log("awake requested") : Reply("XPV7 AWAKE,")
            Case "U2" : Streaming = False
            Case "U1", "U3"
                ShortPackets = (Name = "U3")
                StartStream()
                Log("stream started, " & If(ShortPackets, "short", "long") & " packets at " & SampleRate & " Hz")
            Case "U0" : Streaming = False : Log("stream stopped")
            Case "D2" : Log("D/A value " & Data)
            Case "TR" : Log("tacho reset")
            Case "VM" : Store("model", Data, "model")
            Case "VT" : Store("manufacturer", Data, "trademark")
            Case "VY" : Store("options", Data, "options") : FollowOptions()
            Case "VV" : Store("version", Data, "version")
            Case "VS" : Store("serial", Data, "serial number")
            Case "VN" : Store("caldate", Data, "date")
            Case "VR"
                Dim Copyright As String = Value("copyright").PadRight(23)
                Store("copyright", Copyright.Substring(0, 19) & Data & Copyright.Substring(23), "copyright")
            Case "WI" : Store("status", "FACTORY", "identity written, status")
            Case "W*" : UnconfigureArmed = True : Log("unconfigure armed")
            Case "WX"
                If UnconfigureArmed Then Store("status", "EMPTY", "unconfigured, status")
                UnconfigureArmed = False
            Case Else : Log("unknown command " & Line)
        End Select
    End Sub

    Private Sub StartStream()
        Streaming = True
        StreamStart = Clock.ElapsedMilliseconds
        PacketsSent = 0
    End Sub

    Private Sub ReceiveXPV6(ByVal Data As Byte)
        If PendingXPV6Command >= 0 Then
            Dim Code As Integer = PendingXPV6Command
            PendingXPV6Command = -1
            Select Case Code
                Case &HC3 : Log("buzzer on for " & Data / 10 & " s")
                Case &HCB : Log("D/A value " & Data)
                Case &HCC
                    If Data > 0 Then Settings("rate") = CStr(1000 \ Data)
                    If Streaming Then StartStream()
                    Log("sample period " & Data & " ms")
                Case &HCD
                    XPV6Flags = Data And 15
                    If XPV6Flags = 0 Then Streaming = False : Log("stream stopped") Else StartStream() : Log("stream started, channels " & XPV6Flags & " at " & SampleRate & " Hz")
            End Select
            Exit Sub
        End If
        Select Case Data
            Case &HC2, &HC3, &HCB, &HCC, &HCD : PendingXPV6Command = Data
            Case &HCF
                Log("identity requested")
                Dim Serial As String = Value("serial", "0000000")
                Dim Version As String = Value("version", "0.0")
                Send({CByte(&HDF), CByte((CInt(Version.Split("."c)(0)) << 4) Or CInt(Version.Split("."c)(1))),
                      Convert.ToByte(Serial.Substring(0, 2), 16), Convert.ToByte(Serial.Substring(2, 2), 16), CByte(Serial.Substring(4))}, LatencyMs)
            Case &HC4 : Log("buzzer on")
            Case &HC5 : Log("buzzer off")
            Case &HC6 : Log("buzzer on, auto off")
            Case &HC7 : TimerElapsed = 0 : TimerStart = Clock.ElapsedMilliseconds : Log("timer reset")
            Case &HC8 : TimerElapsed = 0 : TimerStart = Clock.ElapsedMilliseconds : TimerRunning = True : Log("timer reset and started")
            Case &HC9
                If Not TimerRunning Then TimerStart = Clock.ElapsedMilliseconds
                TimerRunning = True : Log("timer started")
            Case &HC0, &HCA
                If TimerRunning Then TimerElapsed += Clock.ElapsedMilliseconds - TimerStart
                TimerRunning = False
                If Data = &HC0 Then TimerElapsed = 0
                Log("timer stopped")
            Case &HC1
                Dim Ticks As Long = TimerElapsed + If(TimerRunning, Clock.ElapsedMilliseconds - TimerStart, 0)
                Log("switch state and time requested")
                Send({CByte(&HDC), CByte(CInt(Value("switches", "0")) And 255), CByte((Ticks >> 16) And 255), CByte((Ticks >> 8) And 255), CByte(Ticks And 255)}, LatencyMs)
        End Select
    End Sub

    ''' <summary>
    ''' Queues the packets that are due by wall time at the unit's rate, at most one second's worth.
    ''' </summary>
    Private Sub Pump()
        If Not Streaming Then Exit Sub
        Dim Due As Long = (Clock.ElapsedMilliseconds - StreamStart) * SampleRate \ 1000
        If Due - PacketsSent > SampleRate Then PacketsSent = Due - SampleRate
        While Streaming And PacketsSent < Due
            PacketsSent += 1
            If Value("fault") <> "" AndAlso PacketsSent > CLng(Value("fault")) Then
                Reply("#---!!!") : Streaming = False : Log("fault sent, stream stopped")
            ElseIf IsXPV6 Then
                ' An XPV6 packet is the enabled channels' bytes (high, low), then DDh.
                Dim Packet As New List(Of Byte)
                For Channel As Integer = 0 To 3
                    If (XPV6Flags And (1 << Channel)) <> 0 Then Packet.AddRange({CByte(Word(Channel) >> 8 And 15), CByte(Word(Channel) And 255)})
                Next
                Packet.Add(CByte(&HDD))
                Send(Packet, 0)
            Else
                Reply(Packet(PacketsSent))
            End If
        End While
    End Sub

    ''' <summary>
    ''' One XPV7/XPV8 packet. Long: "#h" then "Hxxxx," for channels 1 to 6, the checksum (sum of
    ''' channels 1 to 6) and the heart-code word, then the packet number. Short: "#" then channels
    ''' 1 to 6, heart-code word, status word and checksum (sum of the eight) as four hex digits each.
    ''' </summary>
    Private Function Packet(ByVal Number As Long) As String
        Dim Checksum As Integer = 0
        Dim Fields As New List(Of Integer)
        For Index As Integer = 0 To 5
            Fields.Add(Word(Index)) : Checksum += Word(Index)
        Next
        If ShortPackets Then Fields.Add(Word(6)) : Fields.Add(0) : Checksum += Word(6)
        Dim BadEvery As Integer = CInt(Value("badchecksum", "0"))
        If BadEvery > 0 AndAlso Number Mod BadEvery = 0 Then Checksum += 1
        If ShortPackets Then
            Return "#" & String.Concat(Fields.Select(Function(W) W.ToString("X4"))) & (Checksum And &HFFFF).ToString("X4") & "," & vbCr & vbLf
        End If
        Fields.Add(Checksum And &HFFFF) : Fields.Add(Word(6))
        Return "#h" & String.Concat(Fields.Select(Function(W) "H" & W.ToString("X4") & ",")) & "N" & (Number And &HFFFFFFFFL).ToString("X8") & vbCr
    End Function
End Class
