''' <summary>Starts the controller stand-in behind a pseudo-terminal, as the README does.</summary>
Public Class Device
    Implements IDisposable

    Private ReadOnly Socat As Process
    Public ReadOnly Link As String

    Public Sub New(model As String, Optional link As String = "/dev/ttyUSB0")
        Me.Link = link
        File.Delete(link)
        Dim exe = Path.Combine(OutputDir, "Controller.exe")
        Socat = Process.Start(New ProcessStartInfo("socat", $"PTY,link={link},raw,echo=0 ""EXEC:mono {exe} {model}""") With {.UseShellExecute = False})
        Dim waited = 0
        While Not File.Exists(link) AndAlso waited < 5000
            Threading.Thread.Sleep(50) : waited += 50
        End While
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>A bare pty pair: the test answers on Peer what the program sends on Link.</summary>
    Public Shared Function Pair(link As String, peer As String) As Process
        File.Delete(link)
        File.Delete(peer)
        Dim p = Process.Start(New ProcessStartInfo("socat", $"PTY,link={link},raw,echo=0 PTY,link={peer},raw,echo=0") With {.UseShellExecute = False})
        While Not File.Exists(peer)
            Threading.Thread.Sleep(50)
        End While
        Return p
    End Function

    ''' <summary>Ends socat as a user would (SIGTERM), so that it removes its link and its program ends.</summary>
    Public Shared Sub [Stop](socat As Process)
        If Not socat.HasExited Then Process.Start("kill", socat.Id.ToString()).WaitForExit()
        socat.WaitForExit(3000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop](Socat)
        File.Delete(Link)
    End Sub
End Class
