' Stand-in for the MR330 (Modbus address 235) or MR320 (address 234) position controller, a device
' that cannot be had here. It reads requests on standard input and answers on standard output, so
' socat can put it behind a pseudo-terminal:
'     socat PTY,link=/dev/ttyUSB0,raw,echo=0 EXEC:"mono Controller.exe MR330"
' Modbus RTU: 03 reads and 06/16 write 16-bit registers (values that stick for the run), &H52,
' &H55, &H56 and &H57 are the commands, other function codes get exception 1, a request with a
' bad CRC gets no answer. Register 0 is the status, 1-2 the position count (while it streams it
' moves through a cycle of 8 s, else it rests), 3 the level, &H40 on the error counts, &H800 on 250 raw CCD samples. While
' register &H238 (talker) is non-zero it streams the position every (low byte) hardware ticks as
' &H64 frames; in operating mode 2 (register &H105) it sends &H65 frames, one per tick.
' The MR320 also answers the parameter lines of the setup form Zappy: "R code" and "W code value",
' each answered "code=value" or "ERR".
Imports System.Diagnostics
Imports System.Threading

Module Controller

    Private Address As Byte
    Private TickMs As Double
    Private FullCount As Long
    Private PositionOffset As Long
    Private ReadOnly Words As New Dictionary(Of Integer, Integer)
    Private ReadOnly Parameters As New Dictionary(Of String, String)
    Private ReadOnly Clock As Stopwatch = Stopwatch.StartNew()
    Private ReadOnly Output As Stream = Console.OpenStandardOutput()
    Private ReadOnly Random As New Random(7)

    Sub Main(ByVal args As String())
        Dim mr320 = args.Length > 0 AndAlso args(0).ToUpperInvariant() = "MR320"
        Address = If(mr320, CByte(234), CByte(235))
        TickMs = If(mr320, 1.0, 0.8496)
        SetText(&H400, If(mr320, "MR320 PM", "MR330 PM"))
        Words(&H404) = If(mr320, 2120, 1114)
        Set32(&H408, If(mr320, 320456, 330123))
        Words(&H136) = 4
        Words(&H137) = 13
        Set32(&H38C, 485230)
        Set32(&H201, 1000)
        Words(0) = 3
        Dim counts = {0, 2, 0, 5, 0, 0, 1, 0}
        For i = 0 To counts.Length - 1
            Words(&H40 + i) = counts(i)
        Next
        For Each p In {"16=" & If(mr320, "MR320 PM", "MR330 PM"), "17=2.12", "18=320456", "12=234", "10=360", "11=84",
                       "1A=60", "21=3", "23=0", "24=1000", "25=32", "26=0", "27=10", "28=1", "29=0", "2A=0", "2B=0", "2C=0", "2D=0"}
            Parameters(p.Split("="c)(0)) = p.Split("="c)(1)
        Next
        Dim streamer As New Thread(AddressOf Stream) With {.IsBackground = True}
        streamer.Start()
        Serve(New BufferedStream(Console.OpenStandardInput()))
    End Sub

    Private Function Get32(ByVal register As Integer) As Long
        Return (CLng(Word(register)) << 16) Or Word(register + 1)
    End Function

    Private Sub Set32(ByVal register As Integer, ByVal value As Long)
        Words(register) = CInt((value >> 16) And &HFFFF)
        Words(register + 1) = CInt(value And &HFFFF)
    End Sub

    Private Sub SetText(ByVal register As Integer, ByVal text As String)
        text = text.PadRight(8).Substring(0, 8)
        For i = 0 To 3
            Words(register + i) = AscW(text(2 * i)) * 256 + AscW(text(2 * i + 1))
        Next
    End Sub

    ''' <summary>The movement: rest 2 s, a smooth move of 8000 counts, rest, and back, every 8 s.</summary>
    Private Function Motion(ByVal ms As Double) As Long
        Dim t = (ms / 1000) Mod 8
        Dim f As Double
        If t < 2 Then
            f = 0
        ElseIf t < 3.5 Then
            f = (1 - Math.Cos((t - 2) / 1.5 * Math.PI)) / 2
        ElseIf t < 5 Then
            f = 1
        ElseIf t < 6.5 Then
            f = (1 + Math.Cos((t - 5) / 1.5 * Math.PI)) / 2
        End If
        Return CLng(8000 * f)
    End Function

    ''' <summary>How far the stream's movement has gone at a moment: none while it does not stream.</summary>
    Private Function Moved(ByVal ms As Double) As Long
        Return If(Word(&H238) <> 0, Motion(ms - StreamStart), 0)
    End Function

    ''' <summary>The position count at a moment; below zero it wraps to the top of the full range.</summary>
    Private Function PositionAt(ByVal ms As Double) As Long
        FullCount = CLng(2 ^ Word(&H136) * If(Word(&H137) = 13, 8192, 16384))
        Dim p = (PositionOffset + Moved(ms)) Mod FullCount
        Return If(p < 0, p + FullCount, p)
    End Function

    Private Function Word(ByVal register As Integer) As Integer
        Select Case register
            Case 1 : Return CInt(PositionAt(Clock.Elapsed.TotalMilliseconds) >> 16)
            Case 2 : Return CInt(PositionAt(Clock.Elapsed.TotalMilliseconds) And &HFFFF)
            Case 3 : Return 440 + Random.Next(20)
            Case &H800 To &H800 + 249
                Dim i = register - &H800
                Return If(i >= 30 AndAlso i < 230 AndAlso (i \ 10) Mod 2 = 1, 200, 20) + Random.Next(3)
        End Select
        Dim value As Integer
        SyncLock Words
            Words.TryGetValue(register, value)
        End SyncLock
        Return value
    End Function

    Private Function Crc16(ByVal data As IList(Of Byte), ByVal count As Integer) As Integer
        Dim crc = &HFFFF
        For i = 0 To count - 1
            crc = crc Xor data(i)
            For b = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

    Private Sub Send(ByVal frame As List(Of Byte))
        Dim crc = Crc16(frame, frame.Count)
        frame.Add(CByte(crc And &HFF))
        frame.Add(CByte(crc >> 8))
        SyncLock Output
            Output.Write(frame.ToArray(), 0, frame.Count)
            Output.Flush()
        End SyncLock
    End Sub

    Private Sub Serve(ByVal input As Stream)
        Do
            Dim first = input.ReadByte()
            If first < 0 Then Return
            If first = 10 OrElse first = 13 Then Continue Do
            If first >= AscW("A"c) AndAlso first <= AscW("Z"c) Then
                Dim line As New Text.StringBuilder(ChrW(first))
                Dim c = input.ReadByte()
                While c >= 0 AndAlso c <> 10 AndAlso c <> 13
                    line.Append(ChrW(c))
                    c = input.ReadByte()
                End While
                AnswerLine(line.ToString())
                Continue Do
            End If
            Dim frame As New List(Of Byte) From {CByte(first)}
            Dim need = 4
            Do While frame.Count < need
                Dim b = input.ReadByte()
                If b < 0 Then Return
                frame.Add(CByte(b))
                If frame.Count = 2 Then need = If(frame(1) = 3 OrElse frame(1) = 6, 8, If(frame(1) = 16, 7, 4))
                If frame.Count = 7 AndAlso frame(1) = 16 Then need = 9 + frame(6)
            Loop
            If frame(0) = Address AndAlso Crc16(frame, frame.Count) = 0 Then Answer(frame)
        Loop
    End Sub

    Private Sub Answer(ByVal request As List(Of Byte))
        Dim func = request(1)
        Dim start = request(2) * 256 + request(3)
        Select Case func
            Case 3
                Dim count = request(4) * 256 + request(5)
                Dim reply As New List(Of Byte) From {Address, 3, CByte(2 * count)}
                For r = start To start + count - 1
                    Dim w = Word(r)
                    reply.Add(CByte(w >> 8)) : reply.Add(CByte(w And &HFF))
                Next
                Send(reply)
            Case 6, 16
                Dim count = If(func = 6, 1, request(4) * 256 + request(5))
                Dim offset = If(func = 6, 4, 7)
                Dim now = Clock.Elapsed.TotalMilliseconds
                ' The position stays where the movement left it when the stream stops.
                If start = &H238 Then PositionOffset += Moved(now)
                SyncLock Words
                    For i = 0 To count - 1
                        Words(start + i) = request(offset + 2 * i) * 256 + request(offset + 2 * i + 1)
                    Next
                End SyncLock
                If start = &H100 Then PositionOffset = Get32(&H100) - Moved(now)
                If start = &H238 Then StreamStart = now : StreamSent = 0
                If start = &H105 Then FramesStart = Clock.Elapsed.TotalMilliseconds : FramesSent = 0
                Send(request.GetRange(0, 6))
            Case &H52, &H57
                Send(request.GetRange(0, 2))
            Case &H55
                Words(0) = 0
                Send(request.GetRange(0, 2))
            Case &H56
                For i = 0 To 7
                    Words(&H40 + i) = 0
                Next
                Send(request.GetRange(0, 2))
            Case Else
                Send(New List(Of Byte) From {Address, CByte(func Or &H80), 1})
        End Select
    End Sub

    Private Sub AnswerLine(ByVal line As String)
        Dim parts = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim reply = "ERR"
        If parts.Length >= 2 AndAlso Parameters.ContainsKey(parts(1)) Then
            If parts(0) = "R" Then
                reply = parts(1) & "=" & Parameters(parts(1))
            ElseIf parts(0) = "W" AndAlso parts.Length = 3 AndAlso IsNumeric(parts(2)) AndAlso Not {"16", "17", "18"}.Contains(parts(1)) Then
                Parameters(parts(1)) = parts(2)
                reply = parts(1) & "=" & parts(2)
            End If
        End If
        Dim bytes = Text.Encoding.ASCII.GetBytes(reply & vbCrLf)
        SyncLock Output
            Output.Write(bytes, 0, bytes.Length)
            Output.Flush()
        End SyncLock
    End Sub

    Private StreamStart, FramesStart As Double
    Private StreamSent, FramesSent As Long

    ''' <summary>Sends the samples and frames that are due, every 20 ms.</summary>
    Private Sub Stream()
        Do
            Thread.Sleep(20)
            Dim now = Clock.Elapsed.TotalMilliseconds
            Dim divisor = Word(&H238) And &HFF
            If Word(&H238) <> 0 Then
                Dim interval = Math.Max(1, divisor) * TickMs
                Dim due = CLng(Math.Floor((now - StreamStart) / interval))
                While StreamSent < due
                    Dim n = CInt(Math.Min(60, due - StreamSent))
                    Dim frame As New List(Of Byte) From {Address, &H64, CByte(n)}
                    For i = 0 To n - 1
                        Dim p = PositionAt(StreamStart + (StreamSent + i) * interval)
                        frame.AddRange({CByte((p >> 24) And &HFF), CByte((p >> 16) And &HFF), CByte((p >> 8) And &HFF), CByte(p And &HFF)})
                    Next
                    Send(frame)
                    StreamSent += n
                End While
            End If
            If Word(&H105) = 2 Then
                Dim due = CLng(Math.Floor((now - FramesStart) / TickMs))
                While FramesSent < due
                    Send(New List(Of Byte) From {Address, &H65})
                    FramesSent += 1
                End While
            End If
        Loop
    End Sub

End Module
