Imports System.IO.Ports
Imports Talker = EvviZa.clsMR330ModBusTalker

''' <summary>The Modbus talker against the controller stand-in, and its error paths.</summary>
Public Class TalkerTests

    <Fact>
    Public Sub FindsTheControllerByScanningAndReadsAndWritesItsRegisters()
        Using New Device("MR330")
            Dim mr330 As New Talker With {.ComPortName = "/dev/none", .DeviceAddress = 235}
            mr330.Initport()
            Assert.False(mr330.IsConnected)
            mr330.FindController()
            Assert.True(mr330.IsConnected)
            Assert.Equal("/dev/ttyUSB0", mr330.ComPortName)
            Assert.Equal("MR330", mr330.R400_DeviceName.Substring(0, 5))
            Assert.True(mr330.Version_Level >= 1106)

            mr330.R380_USER0 = "4855080"
            Assert.Equal("4855080", mr330.R380_USER0)

            mr330.ReadAll(mr330.ListCommands)
            Assert.Equal(mr330.R408_SerialNumber, Talker.clsCommands.FindItem(1032, mr330.ListCommands).Value)
            Assert.Null(Talker.clsCommands.FindItem(4711, mr330.ListCommands))
            mr330.Close()
        End Using
    End Sub

    <Fact>
    Public Sub StreamsPacketsWhileTheTalkerRegisterIsSet()
        Using New Device("MR330")
            Dim mr330 As New Talker With {.DeviceAddress = 235}
            mr330.Initport("/dev/ttyUSB0", 57600)
            Dim packets As New Concurrent.ConcurrentQueue(Of Integer)
            AddHandler mr330.PosDataReady, Sub(ByRef data() As Integer, n As Integer) packets.Enqueue(n)
            mr330.PacketSize = 25
            mr330.R238_SetTalker = 2 Or 256
            Threading.Thread.Sleep(600)
            mr330.R238_SetTalker = 0
            Threading.Thread.Sleep(200)
            Dim count = packets.Count
            Assert.True(count >= 5, $"{count} packets")
            Assert.All(packets, Sub(n) Assert.Equal(25, n))
            Threading.Thread.Sleep(300)
            Assert.Equal(count, packets.Count)
            mr330.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BadCrcAndNoReplyEachGiveTheirError()
        Dim link = "/tmp/evviza-talker", peer = "/tmp/evviza-peer"
        Dim pair = Device.Pair(link, peer)
        Try
            Dim errors As New List(Of String)
            Dim mr330 As New Talker With {.DeviceAddress = 235}
            AddHandler mr330.AckNack, Sub(text, number) errors.Add(text)
            Using device As New SerialPort(peer) With {.ReadTimeout = 2000}
                device.Open()
                Dim answer = Threading.Tasks.Task.Run(
                    Sub()
                        Dim request(7) As Byte
                        For i = 0 To 7
                            request(i) = CByte(device.ReadByte())
                        Next
                        ' A reply to the name request whose CRC is wrong.
                        device.Write(New Byte() {235, 3, 8, 77, 82, 51, 51, 48, 32, 32, 32, 0, 0}, 0, 13)
                    End Sub)
                mr330.Initport(link, 57600)
                answer.Wait()
                Assert.False(mr330.IsConnected)
                Assert.Contains("CRC error", errors)
                errors.Clear()
                Assert.Equal("0", mr330.R001_PositionCount)
                Assert.Equal({"Time out"}, errors)
            End Using
            mr330.Close()
        Finally
            Device.Stop(pair)
        End Try
    End Sub

End Class
