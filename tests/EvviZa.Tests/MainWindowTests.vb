Imports System.Windows.Forms.DataVisualization.Charting
Imports Settings = EvviZa.My.MySettings

''' <summary>The jobs of the main window, through the form as the program builds it.</summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly LogDir As String = IO.Path.GetDirectoryName(TempFile("log"))
    Private Controller As Device
    Private Window As Global.EvviZa.EvviZa

    Public Sub New()
        Directory.CreateDirectory("C:\")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing AndAlso Not Window.IsDisposed Then
            If Window.btnStartMonitor.Text <> "Start" Then Window.btnStartMonitor.PerformClick()
            Window.Close()
            Window.Dispose()
        End If
        If Controller IsNot Nothing Then Controller.Dispose()
    End Sub

    ''' <summary>Saves the settings the program starts from, then starts the window as the program does.</summary>
    Private Function Open(mode As Integer, Optional device As Integer = 2, Optional logTime As Integer = 2000, Optional controlled As Boolean = True) As Global.EvviZa.EvviZa
        If mode = 0 AndAlso controlled Then Controller = New Device(If(device = 1, "MR320", "MR330"))
        Dim s = Settings.Default
        s.Mode = mode : s.Device = device : s.Comport = "COM1" : s.LogFilePath = LogDir : s.LogTime = logTime
        s.SampleInterval = 2 : s.YAxisPosMin = -200 : s.YAxisPosMax = 3000
        s.Save()
        Window = New Global.EvviZa.EvviZa
        Window.Show()
        Pump(200)
        Return Window
    End Function

    Private Shared Sub Mouse(chart As Chart, name As String, x As Integer, y As Integer)
        Dim m = GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(chart, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>The pixel of a value on the base area's axes (X is the sample index).</summary>
    Private Shared Function Pixel(chart As Chart, x As Double, y As Double) As Point
        Dim a = chart.ChartAreas(0)
        Dim ax = chart.Width * a.Position.X / 100, ay = chart.Height * a.Position.Y / 100
        Dim aw = chart.Width * a.Position.Width / 100, ah = chart.Height * a.Position.Height / 100
        Dim left = ax + aw * a.InnerPlotPosition.X / 100, top = ay + ah * a.InnerPlotPosition.Y / 100
        Dim w = aw * a.InnerPlotPosition.Width / 100, h = ah * a.InnerPlotPosition.Height / 100
        Dim v = a.AxisX.ScaleView
        Return New Point(CInt(left + (x - v.ViewMinimum) / (v.ViewMaximum - v.ViewMinimum) * w),
                         CInt(top + h - (y - a.AxisY.Minimum) / (a.AxisY.Maximum - a.AxisY.Minimum) * h))
    End Function

    ''' <summary>A recording of a smooth move of 100 mm, 1000 samples 2 ms apart, as the program saves them.</summary>
    Private Function Recording(name As String, Optional duration As Integer = 2000) As String
        Dim n = duration \ 2
        Dim p(n - 1), zero(n - 1) As Double
        For i = 0 To n - 1
            p(i) = If(i < 300, 0, If(i > 700, 100, 50 - 50 * Math.Cos((i - 300) / 400.0 * Math.PI)))
        Next
        Settings.Default.LogTime = duration
        Dim ops As New Global.EvviZa.clsFileOps With {.Model = "MR330 PM", .SerialNumber = "330123", .FirmwareVersion = "1.114"}
        ops.SaveMeasurements(name, LogDir, p, zero, zero, duration, Now)
        Return IO.Path.Combine(LogDir, name)
    End Function

    Private Sub Import(w As Global.EvviZa.EvviZa, file As String)
        FileWhenShown(file)
        w.mnuImportCSV.PerformClick()
        Pump(100)
    End Sub

    <Fact>
    Public Sub HardwareStartFindsTheMR330AndShowsItsPositionAndTheProcessorLoad()
        Dim w = Open(0)
        Assert.Equal("MR330 PM connected", w.lblDevice.Text)
        Assert.Equal("/dev/ttyUSB0", Settings.Default.Comport)
        ' Setup -> Encoder: the MR330 setup sets the count past half the full range (4 turns of 8192).
        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.ZapView AndAlso c.Visible,
                  Sub(c)
                      Dim z = DirectCast(c.FindForm(), Global.EvviZa.ZapView)
                      z.txtSetPosition.Text = "131000"
                      z.btnSetPosition.PerformClick()
                      z.Close()
                  End Sub)
        w.mnuSetupEncoder.PerformClick()
        Pump(2500)
        Dim scale = 48.523 * Math.PI / 8192
        Assert.Equal(((131000 - 131072) * scale).ToString("0.00"), w.lblPosCntr.Text)
        Assert.Equal(w.pbCPU.Value.ToString.PadLeft(2) & "%", w.lblCPUTime.Text)
    End Sub

    <Fact>
    Public Sub WithNoControllerTheDeviceDialogChoosesTheMode()
        File.Delete("/dev/ttyUSB0")
        Dim asked = 0
        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.frmDevice AndAlso c.Visible,
                  Sub(c)
                      Dim d = DirectCast(c.FindForm(), Global.EvviZa.frmDevice)
                      asked += 1
                      d.rbMR320.Checked = True
                      d.btnOk.PerformClick()
                      WhenShown(Function(c2) TypeOf c2.FindForm() Is Global.EvviZa.frmDevice AndAlso c2.Visible AndAlso c2.FindForm() IsNot d,
                                Sub(c2)
                                    Dim d2 = DirectCast(c2.FindForm(), Global.EvviZa.frmDevice)
                                    asked += 1
                                    d2.rbAnalyze.Checked = True
                                    d2.btnOk.PerformClick()
                                End Sub)
                  End Sub)
        Dim w = Open(0, 2, controlled:=False)
        Assert.Equal(2, asked)
        Assert.Equal("Data Analyzer", w.lblDevice.Text)
        Assert.Equal(1, Settings.Default.Mode)
        Assert.Equal(0, Settings.Default.Device)
        Assert.True(w.lvFiles.Visible)
    End Sub

    <Fact>
    Public Sub HardwareAcquisitionStopsByItselfAndAnalysesAndSavesTheMovement()
        Dim w = Open(0, 2, 4000)
        w.btnStartMonitor.PerformClick()
        Assert.Equal("Stop", w.btnStartMonitor.Text)
        Pump(6000)
        Assert.Equal("Start", w.btnStartMonitor.Text)
        Assert.InRange(Double.Parse(w.lblDeltaPosVal.Text), 140.0, 160.0)
        Assert.NotEqual("---.--", w.lblVeloMaxVal.Text)
        Assert.NotEqual("---.--", w.lblAccelMaxVal.Text)
        Dim chart = w.Chart1
        Assert.Equal(2000, chart.Series("Velocity").Points.Count)
        Dim files = Directory.GetFiles(LogDir)
        Assert.Single(files, Function(f) f.EndsWith(".csv"))
        Assert.Single(files, Function(f) f.EndsWith("p.png"))
    End Sub

    <Fact>
    Public Sub SimulatedAcquisitionFollowsTheSliderUntilStopped()
        Dim w = Open(3, 0, 2000)
        Assert.Equal("Simulate", w.lblDevice.Text)
        w.tbSimLevel.Value = 500
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.tbSimLevel, {EventArgs.Empty})
        w.btnStartMonitor.PerformClick()
        Pump(2500)
        w.btnStartMonitor.PerformClick()
        Pump(100)
        ' The level approaches 500 counts of 48.523 * pi / 8192 mm.
        Dim position = w.Chart1.Series("Position").Points
        Assert.InRange(position.Max(Function(p) p.YValues(0)), 9.0, 9.31)
        Assert.Equal("9.30", w.lblPosCntr.Text)
        Assert.True(File.Exists(Directory.GetFiles(LogDir, "*.csv").Single()))
    End Sub

End Class
