Imports System.IO.Ports
Imports System.Threading
Imports System.Collections.Concurrent

''' <summary>
''' <para> Modbus RTU master for the MR330 and MR320 position controllers on a serial port. </para>
''' <para> Function 03 reads holding registers, 06 and 16 write them, each FCnn_ command is sent as
''' function code &amp;Hnn with no data. A member's register is the hex number in its name; values
''' past 16 bits (counts, scales, the serial number, the USER registers) take two registers, high
''' word first, and the device name four (8 ASCII characters). </para>
''' <para> With R238_SetTalker non-zero the controller streams position samples as function &amp;H64
''' frames (a count, then 32-bit samples); in operating mode 2 it sends &amp;H65 frames, which
''' StartMeasure and StopMeasure count. A reader thread takes every frame off the port. </para>
''' </summary>
Public Class clsMR330ModBusTalker

    Public Enum enumReadWrite_reg
        FIRMWARE_VERSION = 1028
        Serial_number = 1032
    End Enum

    Public Event SendString(ByVal SerialStrg As String)
    Public Event ReceiveString(ByVal SerialStrg As String)
    Public Event AckNack(ByVal AckStrg As String, ByVal ErrNum As Integer)
    Public Event PosDataReady(ByRef Data() As Integer, ByVal NumPoints As Integer)
    Public Event PacketCounter(ByVal Count As Long, ByVal DeltaTime As TimeSpan, ByVal Frequency As Double)

    Public Baudrate As Integer = 57600
    Public DeviceAddress As Byte = 235
    Public ComPortName As String = "COM1"
    Public IsConnected As Boolean
    Public PacketSize As Integer = 50
    Public Position As Long
    Public Sys_Stat As Integer
    Public Sys_Level As Integer
    Public CCD_Raw_Data(249) As Integer
    Public Act_BitLocation(11) As Integer
    Public Act_Video_PeakY As Integer
    Public ListCommands As New List(Of clsCommands)
    Public StatusList As New List(Of clsStatus)

    Private Shared ReadOnly StatusText() As String = {"OK", "Signal Low", "Signal High", "No Edge Found",
        "Position Jump", "EEPROM Error", "Over Temperature", "Supply Voltage"}
    Private Const ReplyTimeout As Integer = 300
    Private Port As SerialPort
    Private Reader As Thread
    Private Stopping As Boolean
    Private ReadOnly Replies As New BlockingCollection(Of Byte())
    Private ReadOnly Packets As New BlockingCollection(Of Integer())
    Private ReadOnly Transaction As New Object
    Private ReadOnly Samples As New List(Of Integer)
    Private Measuring As Boolean
    Private MeasureCount As Long
    Private MeasureStart, MeasureReported As DateTime

    Public Sub New()
        For Each c In {"R001_PositionCount:001:2:R", "R100_PositionSet:100:2:W", "R105_OperatingMode:105:1:W",
                       "R136_MaximumTurns:136:1:U", "R137_Resolution:137:1:U", "R200_VoltMode:200:1:U",
                       "R201_VoltScale:201:2:U", "R204_CurrentMode:204:1:U", "R205_CurrentScale:205:2:U",
                       "R209_ResetValue:209:2:U", "R20B_Direction:20B:1:U", "R230_SetPoint1_ON:230:2:U",
                       "R238_SetTalker:238:1:W", "R380_USER0:380:2:U", "R384_USER1:384:2:U", "R388_USER2:388:2:U",
                       "R38C_USER3:38C:2:U", "R400_DeviceName:400:4:R", "R404_Version:404:1:R", "R408_SerialNumber:408:2:R"}
            Dim f = c.Split(":"c)
            ListCommands.Add(New clsCommands(Convert.ToInt32(f(1), 16), CInt(f(2)), f(0), f(3)))
        Next
        Dim dispatcher As New Thread(AddressOf Dispatch) With {.IsBackground = True}
        dispatcher.Start()
    End Sub

#Region "Connection"
    Public ReadOnly Property ComActive As Boolean
        Get
            Return Port IsNot Nothing AndAlso Port.IsOpen
        End Get
    End Property

    ''' <summary>Opens ComPortName at Baudrate and asks the controller for its name.</summary>
    Public Sub Initport()
        Close()
        Try
            Port = New SerialPort(ComPortName, Baudrate, Parity.None, 8, StopBits.One) With {.ReadTimeout = 50}
            Port.Open()
        Catch ex As Exception
            Port = Nothing
            RaiseEvent AckNack("Port " & ComPortName & " not available", 5)
            Return
        End Try
        Reader = New Thread(AddressOf ReadLoop) With {.IsBackground = True}
        Reader.Start(Port)
        IsConnected = R400_DeviceName <> ""
    End Sub

    Public Sub Initport(ByVal PortName As String, ByVal Baud As Integer)
        ComPortName = PortName
        Baudrate = Baud
        Initport()
    End Sub

    ''' <summary>Tries each serial port at Baudrate and keeps the first whose controller answers.</summary>
    Public Sub FindController()
        For Each name In SerialPort.GetPortNames()
            Initport(name, Baudrate)
            If IsConnected Then Return
        Next
        Close()
    End Sub

    Public Sub Close()
        IsConnected = False
        If Port IsNot Nothing Then
            ' The reader ends first: a read on a closed port would take another file's bytes.
            Stopping = True
            If Thread.CurrentThread IsNot Reader Then Reader.Join()
            Stopping = False
            Try
                Port.Close()
            Catch ex As Exception
            End Try
            Port = Nothing
        End If
    End Sub
#End Region

#Region "Frames"
    Private Shared Function Crc16(ByVal Data As IList(Of Byte), ByVal Count As Integer) As Integer
        Dim crc = &HFFFF
        For i = 0 To Count - 1
            crc = crc Xor Data(i)
            For b = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

    Private Shared Function ToHex(ByVal Frame As Byte()) As String
        Return BitConverter.ToString(Frame).Replace("-", " ")
    End Function

    ''' <summary>How long the frame at the start of the buffer is; 0 while that is not yet known.</summary>
    Private Shared Function FrameLength(ByVal Buffer As List(Of Byte)) As Integer
        If Buffer.Count < 3 Then Return 0
        If (Buffer(1) And &H80) <> 0 Then Return 5
        Select Case Buffer(1)
            Case 3 : Return 5 + Buffer(2)
            Case &H64 : Return 5 + 4 * Buffer(2)
            Case &H65 : Return 4
            Case 6, 16 : Return 8
            Case Else : Return 4
        End Select
    End Function

    Private Sub ReadLoop(ByVal State As Object)
        Dim sp = DirectCast(State, SerialPort)
        Dim buffer As New List(Of Byte)
        Dim chunk(1023) As Byte
        Dim lastByte = DateTime.Now
        Do
            Dim n As Integer
            Try
                n = sp.Read(chunk, 0, chunk.Length)
            Catch ex As TimeoutException
                ' A frame cut short is handed on as it is after a pause, so the caller sees its error.
                If buffer.Count > 0 AndAlso (DateTime.Now - lastByte).TotalMilliseconds > 100 Then
                    Replies.Add(buffer.ToArray())
                    buffer.Clear()
                End If
                Continue Do
            Catch ex As Exception
                Exit Do
            End Try
            lastByte = DateTime.Now
            For i = 0 To n - 1
                buffer.Add(chunk(i))
            Next
            Do
                While buffer.Count > 0 AndAlso buffer(0) <> DeviceAddress
                    buffer.RemoveAt(0)
                End While
                Dim length = FrameLength(buffer)
                If length = 0 OrElse buffer.Count < length Then Exit Do
                Dim frame = buffer.GetRange(0, length).ToArray()
                buffer.RemoveRange(0, length)
                Select Case frame(1)
                    Case &H64
                        If Crc16(frame, length) = 0 Then TakeSamples(frame)
                    Case &H65
                        If Measuring Then CountFrame()
                    Case Else
                        Replies.Add(frame)
                End Select
            Loop
        Loop Until Stopping
    End Sub

    ''' <summary>Sends one request and waits for its reply; Nothing when there is none or it is wrong.</summary>
    Private Function Transact(ByVal ParamArray Request As Byte()) As Byte()
        SyncLock Transaction
            If Not ComActive Then
                RaiseEvent AckNack("Port not open", 4)
                Return Nothing
            End If
            Dim crc = Crc16(Request, Request.Length)
            Dim frame = Request.Concat({CByte(crc And &HFF), CByte(crc >> 8)}).ToArray()
            Dim stale As Byte() = Nothing
            While Replies.TryTake(stale)
            End While
            RaiseEvent SendString(ToHex(frame))
            Try
                Port.Write(frame, 0, frame.Length)
            Catch ex As Exception
                RaiseEvent AckNack("Port error", 4)
                Return Nothing
            End Try
            Dim reply As Byte() = Nothing
            If Not Replies.TryTake(reply, ReplyTimeout) Then
                RaiseEvent AckNack("Time out", 3)
                Return Nothing
            End If
            RaiseEvent ReceiveString(ToHex(reply))
            If reply.Length < 4 OrElse Crc16(reply, reply.Length) <> 0 Then
                RaiseEvent AckNack("CRC error", 2)
                Return Nothing
            End If
            If (reply(1) And &H80) <> 0 Then
                RaiseEvent AckNack("Exception " & reply(2), 1)
                Return Nothing
            End If
            RaiseEvent AckNack("ACK", 0)
            Return reply
        End SyncLock
    End Function

    Private Function ReadRegisters(ByVal Start As Integer, ByVal Count As Integer) As Integer()
        Dim reply = Transact(DeviceAddress, 3, CByte(Start >> 8), CByte(Start And &HFF), 0, CByte(Count))
        If reply Is Nothing OrElse reply(2) <> 2 * Count Then Return Nothing
        Dim values(Count - 1) As Integer
        For i = 0 To Count - 1
            values(i) = reply(3 + 2 * i) * 256 + reply(4 + 2 * i)
        Next
        Return values
    End Function

    Private Function WriteRegisters(ByVal Start As Integer, ByVal Values As Integer()) As Boolean
        Dim request As New List(Of Byte) From {DeviceAddress, If(Values.Length = 1, CByte(6), CByte(16)), CByte(Start >> 8), CByte(Start And &HFF)}
        If Values.Length > 1 Then request.AddRange({0, CByte(Values.Length), CByte(2 * Values.Length)})
        For Each v In Values
            request.AddRange({CByte((v >> 8) And &HFF), CByte(v And &HFF)})
        Next
        Return Transact(request.ToArray()) IsNot Nothing
    End Function

    Private Function Command(ByVal Code As Byte) As Boolean
        Return Transact(DeviceAddress, Code) IsNot Nothing
    End Function
#End Region

#Region "Registers"
    ''' <summary>A register's value as text: the name as ASCII, the version as major.minor, else the number.</summary>
    Private Function ReadValue(ByVal Register As Integer) As String
        Dim item = clsCommands.FindItem(Register, ListCommands)
        Dim words = ReadRegisters(Register, item.Words)
        If words Is Nothing Then Return If(item.Words = 4, "", "0")
        If item.Words = 4 Then Return String.Concat(words.Select(Function(w) ChrW(w >> 8) & ChrW(w And &HFF))).Trim(ChrW(0), " "c)
        If Register = enumReadWrite_reg.FIRMWARE_VERSION Then Return (words(0) / 1000).ToString("0.000", Globalization.CultureInfo.InvariantCulture)
        Return If(item.Words = 2, (CLng(words(0)) << 16) Or words(1), words(0)).ToString()
    End Function

    Private Sub WriteValue(ByVal Register As Integer, ByVal Value As String)
        Dim item = clsCommands.FindItem(Register, ListCommands)
        Dim number = CLng(Val(Value))
        WriteRegisters(Register, If(item.Words = 2, {CInt((number >> 16) And &HFFFF), CInt(number And &HFFFF)}, {CInt(number And &HFFFF)}))
    End Sub

    Public ReadOnly Property R001_PositionCount As String
        Get
            Return ReadValue(&H1)
        End Get
    End Property
    Public WriteOnly Property R100_PositionSet As String
        Set(value As String)
            WriteValue(&H100, value)
        End Set
    End Property
    Public WriteOnly Property R105_OperatingMode As String
        Set(value As String)
            WriteValue(&H105, value)
        End Set
    End Property
    Public Property R136_MaximumTurns As String
        Get
            Return ReadValue(&H136)
        End Get
        Set(value As String)
            WriteValue(&H136, value)
        End Set
    End Property
    Public Property R137_Resolution As String
        Get
            Return ReadValue(&H137)
        End Get
        Set(value As String)
            WriteValue(&H137, value)
        End Set
    End Property
    Public Property R200_VoltMode As String
        Get
            Return ReadValue(&H200)
        End Get
        Set(value As String)
            WriteValue(&H200, value)
        End Set
    End Property
    Public Property R201_VoltScale As String
        Get
            Return ReadValue(&H201)
        End Get
        Set(value As String)
            WriteValue(&H201, value)
        End Set
    End Property
    Public Property R204_CurrentMode As String
        Get
            Return ReadValue(&H204)
        End Get
        Set(value As String)
            WriteValue(&H204, value)
        End Set
    End Property
    Public Property R205_CurrentScale As String
        Get
            Return ReadValue(&H205)
        End Get
        Set(value As String)
            WriteValue(&H205, value)
        End Set
    End Property
    Public Property R209_ResetValue As String
        Get
            Return ReadValue(&H209)
        End Get
        Set(value As String)
            WriteValue(&H209, value)
        End Set
    End Property
    Public Property R20B_Direction As String
        Get
            Return ReadValue(&H20B)
        End Get
        Set(value As String)
            WriteValue(&H20B, value)
        End Set
    End Property
    Public Property R230_SetPoint1_ON As String
        Get
            Return ReadValue(&H230)
        End Get
        Set(value As String)
            WriteValue(&H230, value)
        End Set
    End Property
    ''' <summary>Non-zero starts the stream of samples (low byte: the divisor of the hardware tick); 0 stops it.</summary>
    Public WriteOnly Property R238_SetTalker As Integer
        Set(value As Integer)
            SyncLock Samples
                Samples.Clear()
            End SyncLock
            WriteValue(&H238, value.ToString())
        End Set
    End Property
    Public Property R380_USER0 As String
        Get
            Return ReadValue(&H380)
        End Get
        Set(value As String)
            WriteValue(&H380, value)
        End Set
    End Property
    Public WriteOnly Property R384_USER1 As String
        Set(value As String)
            WriteValue(&H384, value)
        End Set
    End Property
    Public WriteOnly Property R388_USER2 As String
        Set(value As String)
            WriteValue(&H388, value)
        End Set
    End Property
    Public Property R38C_USER3 As String
        Get
            Return ReadValue(&H38C)
        End Get
        Set(value As String)
            WriteValue(&H38C, value)
        End Set
    End Property
    Public ReadOnly Property R400_DeviceName As String
        Get
            Return ReadValue(&H400)
        End Get
    End Property
    Public ReadOnly Property R404_Version As String
        Get
            Return ReadValue(&H404)
        End Get
    End Property
    ''' <summary>The firmware version as a whole number, e.g. 1114 for "1.114".</summary>
    Public ReadOnly Property R404_Version_Int As Integer
        Get
            Return CInt(Math.Round(Val(R404_Version) * 1000))
        End Get
    End Property
    Public ReadOnly Property Version_Level As Integer
        Get
            Return R404_Version_Int
        End Get
    End Property
    Public ReadOnly Property R408_SerialNumber As String
        Get
            Return ReadValue(&H408)
        End Get
    End Property

    ''' <summary>Reads status (0), position (1, 2) and level (3) in one request.</summary>
    Public Sub R000_Pos_Stat_Lvl_Async()
        Dim words = ReadRegisters(0, 4)
        If words Is Nothing Then Return
        Sys_Stat = words(0)
        Position = (CLng(words(1)) << 16) Or words(2)
        Sys_Level = words(3)
    End Sub

    ''' <summary>The description of a status code.</summary>
    Default Public ReadOnly Property Item(ByVal Code As Short) As String
        Get
            Return If(Code >= 0 AndAlso Code < StatusText.Length, StatusText(Code), "Status " & Code)
        End Get
    End Property

    ''' <summary>Reads the current status and the error count of each status code (registers &amp;H40 on).</summary>
    Public Sub R040_ErrorCounts()
        Dim status = ReadRegisters(0, 1)
        Dim counts = ReadRegisters(&H40, StatusText.Length)
        If status Is Nothing OrElse counts Is Nothing Then Return
        Sys_Stat = status(0)
        StatusList.Clear()
        For i = 0 To StatusText.Length - 1
            StatusList.Add(New clsStatus With {.Number = i, .Description = StatusText(i), .ErrorCount = counts(i),
                                               .IsActive = i <> 0 AndAlso i = Sys_Stat, .HasCount = counts(i) > 0})
        Next
    End Sub

    ''' <summary>Reads the 250 raw CCD samples (registers &amp;H800 on), their peak and their rising edges.</summary>
    Public Sub R800_GetRawCCD_Data()
        Dim first = ReadRegisters(&H800, 125)
        Dim second = ReadRegisters(&H800 + 125, 125)
        If first Is Nothing OrElse second Is Nothing Then Return
        CCD_Raw_Data = first.Concat(second).ToArray()
        Act_Video_PeakY = CCD_Raw_Data.Max()
        Dim edges As New List(Of Integer)
        For i = 1 To CCD_Raw_Data.Length - 1
            If edges.Count < 12 AndAlso CCD_Raw_Data(i - 1) < Act_Video_PeakY / 2 AndAlso CCD_Raw_Data(i) >= Act_Video_PeakY / 2 Then edges.Add(i)
        Next
        While edges.Count < 12
            edges.Add(-1)
        End While
        Act_BitLocation = edges.ToArray()
    End Sub

    Public Sub FC52_SaveEEPROM()
        Command(&H52)
    End Sub
    Public Sub FC55_ClearStatus()
        Command(&H55)
    End Sub
    Public Sub FC56_ClearErrorCount()
        Command(&H56)
    End Sub
    Public Sub FC57_SaveUserVars()
        Command(&H57)
    End Sub

    Public Sub ReadAll(ByVal List As List(Of clsCommands))
        For Each entry In List
            entry.Value = ReadValue(CInt(entry.Register))
        Next
    End Sub

    Public Sub WriteCmd(ByVal Item As clsCommands)
        If Item.Access = clsCommands.Mode.ReadWrite Then WriteValue(CInt(Item.Register), Item.Value)
    End Sub
#End Region

#Region "Streaming and measuring"
    Private Sub TakeSamples(ByVal Frame As Byte())
        SyncLock Samples
            For i = 0 To Frame(2) - 1
                Samples.Add(BitConverter.ToInt32({Frame(6 + 4 * i), Frame(5 + 4 * i), Frame(4 + 4 * i), Frame(3 + 4 * i)}, 0))
            Next
            While PacketSize > 0 AndAlso Samples.Count >= PacketSize
                Packets.Add(Samples.GetRange(0, PacketSize).ToArray())
                Samples.RemoveRange(0, PacketSize)
            End While
        End SyncLock
    End Sub

    ' PosDataReady and PacketCounter are raised here, so a handler that waits for the window's
    ' thread never holds up the replies the window's thread may be waiting for.
    Private Sub Dispatch()
        For Each packet In Packets.GetConsumingEnumerable()
            If packet Is Nothing Then
                ReportCount()
            Else
                RaiseEvent PosDataReady(packet, packet.Length)
            End If
        Next
    End Sub

    Private Sub CountFrame()
        MeasureCount += 1
        If (DateTime.Now - MeasureReported).TotalMilliseconds >= 500 Then
            MeasureReported = DateTime.Now
            Packets.Add(Nothing)
        End If
    End Sub

    Private Sub ReportCount()
        Dim span = DateTime.Now - MeasureStart
        RaiseEvent PacketCounter(MeasureCount, span, If(span.TotalSeconds > 0, MeasureCount / span.TotalSeconds, 0))
    End Sub

    Public Sub StartMeasure()
        MeasureCount = 0
        MeasureStart = DateTime.Now
        MeasureReported = MeasureStart
        Measuring = True
    End Sub

    Public Sub StopMeasure()
        Measuring = False
        ReportCount()
    End Sub
#End Region

    ''' <summary>One register of the controller as a grid shows it.</summary>
    Public Class clsCommands
        Public Enum Mode
            [ReadOnly]
            ReadWrite
        End Enum

        Friend ReadOnly Words As Integer
        Public ReadOnly Property Register As String
        Public ReadOnly Property Cmd As String
        Public Property Value As String = ""
        Public ReadOnly Property Access As Mode
        Public ReadOnly Property User As Boolean

        ''' <summary>Kind: R read only, W written by the program, U a user parameter (saved in .PAR files).</summary>
        Friend Sub New(ByVal Register As Integer, ByVal Words As Integer, ByVal Cmd As String, ByVal Kind As String)
            Me.Register = Register.ToString()
            Me.Words = Words
            Me.Cmd = Cmd
            Access = If(Kind = "R", Mode.ReadOnly, Mode.ReadWrite)
            User = Kind = "U"
        End Sub

        Public Shared Function FindItem(ByVal Register As Integer, ByVal List As List(Of clsCommands)) As clsCommands
            Return List.FirstOrDefault(Function(c) c.Register = Register.ToString())
        End Function
    End Class

    Public Class clsStatus
        Public Property Number As Integer
        Public Property Description As String
        Public Property ErrorCount As Integer
        Public Property IsActive As Boolean
        Public Property HasCount As Boolean
    End Class

End Class
