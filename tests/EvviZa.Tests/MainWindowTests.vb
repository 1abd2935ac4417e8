Imports System.Windows.Forms.DataVisualization.Charting
Imports Settings = EvviZa.My.MySettings

''' <summary>The jobs of the main window, through the form as the program builds it.</summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly LogDir As String = IO.Path.GetDirectoryName(TempFile("log"))
    Private ReadOnly DataDir As String = IO.Path.GetDirectoryName(TempFile("data"))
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

    ''' <summary>A recording of a smooth move of 100 mm (or of the given positions by sample), 1000 samples 2 ms apart, as the program saves them.</summary>
    Private Function Recording(name As String, Optional duration As Integer = 2000, Optional shape As Func(Of Integer, Double) = Nothing) As String
        Dim n = duration \ 2
        Dim p(n - 1), zero(n - 1) As Double
        For i = 0 To n - 1
            p(i) = If(shape IsNot Nothing, shape(i), If(i < 300, 0, If(i > 700, 100, 50 - 50 * Math.Cos((i - 300) / 400.0 * Math.PI))))
        Next
        Settings.Default.LogTime = duration
        Settings.Default.YAxisPosMin = -10
        Settings.Default.YAxisPosMax = 110
        Dim ops As New Global.EvviZa.clsFileOps With {.Model = "MR330 PM", .SerialNumber = "330123", .FirmwareVersion = "1.114"}
        ops.SaveMeasurements(name, DataDir, p, zero, zero, duration, Now)
        Return IO.Path.Combine(DataDir, name)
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
    Public Sub AControllerSetToFourteenBitsCountsTurnsOf16384()
        Controller = New Device("MR330")
        Dim mr330 As New Global.EvviZa.clsMR330ModBusTalker With {.DeviceAddress = 235}
        mr330.Initport("/dev/ttyUSB0", 57600)
        mr330.R137_Resolution = "14"
        ' Past half the full range of 4 turns of 16384 (262144): a small negative position.
        mr330.R100_PositionSet = 262000
        mr330.Close()
        Dim w = Open(0, controlled:=False)
        Pump(2500)
        Assert.Equal(((262000 - 262144) * 48.523 * Math.PI / 16384).ToString("0.00"), w.lblPosCntr.Text)
    End Sub

    <Fact>
    Public Sub WithNoControllerTheDeviceDialogChoosesTheMode()
        File.Delete("/dev/ttyUSB0")
        ' Each showing of the device dialog is answered in turn: first MR320 (there is none either), then Analyze.
        Dim asked = 0
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                Dim d = Shown(Of Global.EvviZa.frmDevice)()
                If d Is Nothing OrElse d.Tag IsNot Nothing Then Return
                d.Tag = True
                asked += 1
                If asked = 1 Then d.rbMR320.Checked = True Else d.rbAnalyze.Checked = True
                d.btnOk.PerformClick()
            End Sub
        answer.Start()
        Dim w = Open(0, 2, controlled:=False)
        answer.Stop()
        Assert.True(asked = 2, w.lblDevice.Text & " mode " & Settings.Default.Mode & " dev " & Settings.Default.Device & " forms " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType().Name & f.Visible)))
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

    <Fact>
    Public Sub ZeroAsksFirstAndTheLabelsShowTheTraffic()
        Dim w = Open(0)
        AnswerMessage("No")
        w.btnZero.PerformClick()
        Assert.False(w.lbltransmit.Text.StartsWith("EB 10 01 00"))
        AnswerMessage("Yes")
        w.btnZero.PerformClick()
        ' R100_PositionSet = 0: function 16 at register &H100, two words.
        Assert.StartsWith("EB 10 01 00 00 02 04 00 00 00 00", w.lbltransmit.Text)
        Assert.StartsWith("EB 10 01 00 00 02", w.lblReceive.Text)
        Assert.Equal("ACK", w.lblErrorString.Text)
    End Sub

    <Fact>
    Public Sub ImportLoadsARecordingAndRefusesOneThatPromisesMoreSamples()
        Dim w = Open(1)
        Dim good = Recording("move.csv")
        Dim text = File.ReadAllText(good).Replace("Duration [ms],2000", "Duration [ms],20000")
        File.WriteAllText(IO.Path.Combine(DataDir, "short.csv"), text)
        Import(w, good)
        Dim position = w.Chart1.Series("Position").Points
        Assert.Equal(1001, position.Count)
        Assert.Equal(50.0, position(500).YValues(0), 3)
        Assert.Contains("MR330 PM", w.lblParamValues.Text)
        Assert.Equal("0.00", w.lblPosBeginVal.Text)
        Assert.Equal("100.00", w.lblPosEndVal.Text)
        Assert.True(w.mnuSaveCSVFile.Enabled)

        Dim shown = w.lblParamValues.Text
        Import(w, IO.Path.Combine(DataDir, "short.csv"))
        Assert.Equal(shown, w.lblParamValues.Text)
        Assert.Equal(1001, w.Chart1.Series("Position").Points.Count)
    End Sub

    <Fact>
    Public Sub RedrawRecomputesTheCurvesFromThePositions()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Dim velocity = w.Chart1.Series("Velocity").Points
        Assert.Equal(0.0, velocity.Max(Function(p) p.YValues(0)))
        w.btnRedraw.PerformClick()
        velocity = w.Chart1.Series("Velocity").Points
        ' 100 mm in a half cosine over 0.8 s peaks at 100 * pi / 2 / 0.8 = 196 mm/s.
        Assert.InRange(velocity.Max(Function(p) p.YValues(0)), 185.0, 197.0)
        Assert.InRange(Double.Parse(w.lblVeloMaxVal.Text), 185.0, 197.0)

        ' The slots past the last full window repeat the last computed value: with an odd DeltaTime the velocity at rest is 0,
        Settings.Default.DeltaTime = 3
        w.btnRedraw.PerformClick()
        Assert.Equal(0.0, w.Chart1.Series("Velocity").Points.Last().YValues(0))
        ' and with an even one, on a move that goes on to the end (25 t^2 mm, unsmoothed), the acceleration.
        Import(w, Recording("steady.csv", shape:=Function(i) 25 * (i * 0.002) ^ 2))
        Settings.Default.DeltaTime = 4 : Settings.Default.SmoothPosition = 1 : Settings.Default.SmoothVelocity = 1 : Settings.Default.SGFilter = 0
        w.btnRedraw.PerformClick()
        Dim acceleration = w.Chart1.Series("Acceleration").Points.Select(Function(p) p.YValues(0)).ToArray()
        Assert.Equal(acceleration(acceleration.Length - 3), acceleration.Last())
        Settings.Default.DeltaTime = 5 : Settings.Default.SmoothPosition = 20 : Settings.Default.SmoothVelocity = 4 : Settings.Default.SGFilter = 11
    End Sub

    <Fact>
    Public Sub SaveCsvAsksForTheNameInAnalyzerModeAndStampsItInHardwareMode()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Dim saved = IO.Path.Combine(LogDir, "saved.csv")
        FileWhenShown(saved)
        w.mnuSaveCSVFile.PerformClick()
        Assert.True(File.Exists(saved))
        Assert.Equal("saved", w.lvFiles.Items(0).Text)
        w.Close()

        Dim hw = Open(0)
        Import(hw, IO.Path.Combine(DataDir, "move.csv"))
        hw.mnuSaveCSVFile.PerformClick()
        Assert.Single(Directory.GetFiles(LogDir, "VALMELOR_*.csv"))
        Assert.Single(Directory.GetFiles(LogDir, "VALMELOR_*p.png"))
    End Sub

    <Fact>
    Public Sub SaveChartAsWritesEachFormatOfTheFilterAndRefusesOthers()
        Dim w = Open(3, 0)
        For Each ext In {"bmp", "jpg", "png", "tif", "gif"}
            Dim file = IO.Path.Combine(LogDir, "chart." & ext)
            FileWhenShown(file)
            w.mnuSaveChartAs.PerformClick()
            Using image = Drawing.Image.FromFile(file)
                Assert.Equal(w.pnlResults.Width + w.Chart1.Width + 2, image.Width)
            End Using
        Next
        FileWhenShown(IO.Path.Combine(LogDir, "chart.xyz"))
        Dim message = AnswerMessage("OK")
        w.mnuSaveChartAs.PerformClick()
        Pump(300)
        Assert.Contains("Invalid File", message())
        Assert.False(File.Exists(IO.Path.Combine(LogDir, "chart.xyz")))
    End Sub

    <Fact>
    Public Sub CopyPutsThePictureAndTheDataOnTheClipboard()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Clipboard.SetText("-")
        w.mnuCopyGraph.PerformClick()
        Assert.True(Clipboard.ContainsImage())

        w.tsmnuGrabData.PerformClick()
        Dim rows = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Assert.Contains("Time [ms]" & vbTab & "Position [mm]" & vbTab & "Velocity [mm/s]" & vbTab & "Acceleration [mm/s2]", rows)
        Assert.Contains("0.00" & vbTab & "0.000" & vbTab & "0.000" & vbTab & "0.000", rows)
        Dim whole = rows.Length

        w.tsmnuZoom.PerformClick()
        w.tsmnuGrabData.PerformClick()
        Dim zoomed = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Assert.Equal(whole - 600, zoomed.Length)
        Assert.Contains(zoomed, Function(r) r.StartsWith("600.00" & vbTab))
        ' The zoomed export starts 600 ms after the recording's start.
        Dim start = Function(r As String()) Date.Parse(r.First(Function(l) l.StartsWith("Time Start Graph")).Split(vbTab(0))(1))
        Assert.InRange((start(zoomed) - start(rows)).TotalSeconds, 0.0, 1.0)
    End Sub

    <Fact>
    Public Sub ZoomByMenuAndByDraggingRedrawsTheTimeLabels()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Dim axis = w.Chart1.ChartAreas(0).AxisX
        w.tsmnuZoom.PerformClick()
        Assert.Equal(300.0, axis.ScaleView.ViewMinimum)
        Assert.Equal(700.0, axis.ScaleView.ViewMaximum)
        Assert.Equal("0.6", axis.CustomLabels(0).Text)
        w.tsmnuZoom.PerformClick()
        Assert.False(axis.ScaleView.IsZoomed)
        Assert.Equal("0.0", axis.CustomLabels(0).Text)

        Dim from = Pixel(w.Chart1, 100, 0), [to] = Pixel(w.Chart1, 200, 0)
        Mouse(w.Chart1, "OnMouseDown", from.X, from.Y)
        Mouse(w.Chart1, "OnMouseMove", [to].X, from.Y)
        Mouse(w.Chart1, "OnMouseUp", [to].X, from.Y)
        Assert.True(w.tsmnuZoom.Checked)
        Assert.InRange(axis.ScaleView.ViewMinimum, 98.0, 102.0)
        Assert.Equal((axis.ScaleView.ViewMinimum * 2 / 1000).ToString("0.0"), axis.CustomLabels(0).Text)
    End Sub

    <Fact>
    Public Sub ClicksMeasureTimeAndValueWithTheirDeltas()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Dim group = DirectCast(w.Chart1.Annotations("anMeasGroup"), AnnotationGroup)
        Dim values = DirectCast(group.Annotations("anMeasureValue1"), TextAnnotation)
        Dim deltas = DirectCast(group.Annotations("anMeasureValue2"), TextAnnotation)
        Dim click = Sub(x As Double, y As Double)
                        Dim p = Pixel(w.Chart1, x, y)
                        Mouse(w.Chart1, "OnMouseDown", p.X, p.Y)
                        Mouse(w.Chart1, "OnMouseUp", p.X, p.Y)
                    End Sub
        click(500, 50)
        Assert.True(group.Visible)
        Dim first = values.Text.Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("1000", first(0))
        Assert.InRange(Double.Parse(first(1)), 49.5, 50.5)
        click(600, 80)
        Dim delta = deltas.Text.Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("200", delta(0))
        Assert.InRange(Double.Parse(delta(1)), 29.0, 31.0)

        w.VelocityToolStripMenuItem.PerformClick()
        Assert.Contains("V[mm/s]", DirectCast(group.Annotations("anMeasureTitle1"), TextAnnotation).Text)
        w.mnuClearMeasurement.PerformClick()
        Assert.False(group.Visible)
    End Sub

    <Fact>
    Public Sub DraggingTheStartLineRecomputesTheFigures()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Dim start = DirectCast(w.Chart1.Annotations("AutoStartLine"), VerticalLineAnnotation)
        Assert.Equal(100.0, start.X)
        Dim from = Pixel(w.Chart1, 100, 50), [to] = Pixel(w.Chart1, 400, 50)
        Mouse(w.Chart1, "OnMouseDown", from.X, from.Y)
        Mouse(w.Chart1, "OnMouseMove", [to].X, from.Y)
        Mouse(w.Chart1, "OnMouseUp", [to].X, from.Y)
        Dim index = CInt(start.X)
        Assert.InRange(index, 397, 403)
        Assert.Equal((50 - 50 * Math.Cos((index - 300) / 400.0 * Math.PI)).ToString("0.00"), w.lblPosBeginVal.Text)
    End Sub

    <Fact>
    Public Sub ATooltipOnAPointNamesTheCurveValueAndTime()
        Dim w = Open(1)
        Import(w, Recording("move.csv"))
        Dim tip = ""
        AddHandler w.Chart1.GetToolTipText, Sub(sender, e) tip = e.Text
        Dim p = Pixel(w.Chart1, 400, 50 - 50 * Math.Cos(100 / 400.0 * Math.PI))
        Mouse(w.Chart1, "OnMouseMove", p.X, p.Y)
        Assert.Equal("Position" & vbCrLf & "14.64mm at 0.8s", tip)
    End Sub

    Private Shared Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    <Fact>
    Public Sub ParametersOkStoresAndRedrawsCancelKeepsABadEntryIsFlaggedAModeChangeAsks()
        Dim w = Open(3, 0)
        Dim flagged = ""
        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.frmParameters AndAlso c.Visible,
                  Sub(c)
                      Dim f = DirectCast(c.FindForm(), Global.EvviZa.frmParameters)
                      f.txtLogTime.Text = "abc"
                      flagged = f.lblTimeMinutes.Text
                      f.txtLogTime.Text = "3"
                      f.txtChartTitle.Text = "Lift 7"
                      f.btnOK.PerformClick()
                  End Sub)
        w.mnuParameters.PerformClick()
        Assert.Equal("Bad Entry!", flagged)
        Assert.Equal(3000, Settings.Default.LogTime)
        Assert.Equal("Lift 7", w.Chart1.Titles(0).Text)
        Assert.Equal(1500.0, w.Chart1.ChartAreas(0).AxisX.Maximum)
        ' The acceleration's area spans the same samples.
        Assert.Equal(1500.0, w.Chart1.ChartAreas(1).AxisX.Maximum)
        Assert.StartsWith("3s", w.lblParamValues.Text)

        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.frmParameters AndAlso c.Visible,
                  Sub(c)
                      Dim f = DirectCast(c.FindForm(), Global.EvviZa.frmParameters)
                      f.txtChartTitle.Text = "Other"
                      f.btnCancel.PerformClick()
                  End Sub)
        w.mnuParameters.PerformClick()
        Assert.Equal("Lift 7", Settings.Default.ChartTitle)

        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.frmParameters AndAlso c.Visible,
                  Sub(c)
                      Dim f = DirectCast(c.FindForm(), Global.EvviZa.frmParameters)
                      f.rbModeAnalyzer.Checked = True
                      f.btnOK.PerformClick()
                  End Sub)
        Dim asked = AnswerMessage("No")
        w.mnuParameters.PerformClick()
        Assert.Contains("restart", asked())
        Assert.Equal(1, Settings.Default.Mode)
        Assert.True(w.Visible)
    End Sub

    <Fact>
    Public Sub EncoderSetupOpensZappyOnTheMR320AndReconnects()
        Dim w = Open(0, 1)
        Assert.Equal("MR320 PM connected", w.lblDevice.Text)
        Dim device = ""
        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.Zappy AndAlso c.Visible,
                  Sub(c)
                      Dim z = DirectCast(c.FindForm(), Global.EvviZa.Zappy)
                      device = CStr(z.dgvParameters.Rows(0).Cells("Value").Value)
                      z.btnClose.PerformClick()
                  End Sub)
        w.mnuSetupEncoder.PerformClick()
        Assert.Equal("MR320 PM", device)
        Pump(2500)
        ' The display reads the position again from the MR320 (address 234 = EA).
        Assert.StartsWith("EA 03 00 01", w.lbltransmit.Text)
        Assert.Equal("ACK", w.lblErrorString.Text)
    End Sub

    <Fact>
    Public Sub TestRepeatabilityPresetsAndComputesMeanAndDeviation()
        Dim w = Open(3, 0)
        w.TestRepeatabilityToolStripMenuItem.PerformClick()
        Assert.Equal(30000, Settings.Default.LogTime)
        Assert.Equal(15000.0, w.Chart1.ChartAreas(0).AxisX.Maximum)
        Dim r = Shown(Of Global.EvviZa.frmPosRepeat)()
        For Each v In {"1", "2", "3"}
            r.txtDisplay.Text = v
            r.btnAddLandMarkPos.PerformClick()
        Next
        For Each v In {"5", "5"}
            r.txtDisplay.Text = v
            r.btnAddScanPos.PerformClick()
        Next
        Assert.Equal("3", r.txtLandMarkSamples.Text)
        Assert.Equal("2.000", r.txtMeanLandMark.Text)
        Assert.Equal("1.000", r.txtStdDevLandMark.Text)
        Assert.Equal("0.000", r.txtStdDevScan.Text)
        r.btnCopy.PerformClick()
        Assert.Contains("Mean" & vbTab & "2.000" & vbTab & "5.000", Clipboard.GetText())
        Clipboard.SetText("-")
        r.btnCopyPic.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        r.btnClear.PerformClick()
        Assert.Equal("", r.txtLandMarkPos.Text & r.txtMeanScan.Text)
        r.btnExit.PerformClick()
        Assert.False(r.Visible)
        Assert.False(r.IsDisposed)
        ' The application's exit (Application.Exit and Restart) is not refused.
        Dim closing As New FormClosingEventArgs(CloseReason.ApplicationExitCall, False)
        GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r, {closing})
        Assert.False(closing.Cancel)
    End Sub

    <Fact>
    Public Sub AnalyzerListsAndLoadsWatchedFilesAndTheListWorks()
        Dim w = Open(1)
        Assert.True(w.cbWatch.Checked)
        File.Copy(Recording("watched.csv"), IO.Path.Combine(LogDir, "watched.csv"))
        Pump(2000)
        Assert.Equal("watched", w.lvFiles.Items(0).Text)
        Assert.Equal(1001, w.Chart1.Series("Position").Points.Count)

        Dim other = Recording("other.csv", 1000)
        FileWhenShown(other)
        w.btnGetFiles.PerformClick()
        Assert.Equal("other", w.lvFiles.Items(0).Text)
        w.lvFiles.Items(0).Selected = True
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.lvFiles, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Pump(200)
        Assert.Equal(501, w.Chart1.Series("Position").Points.Count)

        w.btnFileDelete.PerformClick()
        Assert.Equal(0, w.lvFiles.Items.Count)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.cbWatch, {EventArgs.Empty})
        Assert.False(w.cbWatch.Checked)
        Assert.False(w.FSW1.EnableRaisingEvents)
        File.Copy(other, IO.Path.Combine(LogDir, "unwatched.csv"))
        Pump(1500)
        Assert.Equal(0, w.lvFiles.Items.Count)
    End Sub

    <Fact>
    Public Sub DefaultPathSetsTheLogFolderTheWatcherAndTheLabel()
        Dim w = Open(1)
        Dim target = IO.Path.GetDirectoryName(TempFile("chosen"))
        WhenShown(Function(c) TypeOf c Is TreeView,
                  Sub(c)
                      w.FolderBrowserDialog1.SelectedPath = target
                      All(c.FindForm()).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                  End Sub)
        w.mnuDefaultPath.PerformClick()
        Assert.Equal(target, w.FSW1.Path)
        Assert.Equal(target, Settings.Default.LogFilePath)
        Assert.EndsWith(target.Substring(target.Length - 20), w.lblFilePath.Text)
    End Sub

    <Fact>
    Public Sub HelpShowsTheInstructionsAndTheAboutBox()
        Dim w = Open(3, 0)
        ' The window looks in BaseDirectory & "Documents\", next to the program that runs: here the test runner.
        Dim docs = AppDomain.CurrentDomain.BaseDirectory & "Documents"
        Directory.CreateDirectory(docs)
        File.Copy(IO.Path.Combine(OutputDir, "Documents", "Instructions.pdf"), IO.Path.Combine(docs, "Instructions.pdf"), True)
        w.mnuInstructions.PerformClick()
        Pump(300)
        Dim pdf = Shown(Of Global.EvviZa.frmPDFReader)()
        Assert.NotNull(pdf)
        Assert.Equal("Instructions.pdf", pdf.Text)
        Dim product = ""
        WhenShown(Function(c) TypeOf c.FindForm() Is Global.EvviZa.frmAboutBox AndAlso c.Visible,
                  Sub(c)
                      Dim a = DirectCast(c.FindForm(), Global.EvviZa.frmAboutBox)
                      product = a.LabelProductName.Text
                      a.OKButton.PerformClick()
                  End Sub)
        w.mnuAbout.PerformClick()
        Assert.Equal(New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly()).ProductName, product)
    End Sub

    <Fact>
    Public Sub ClosingWhileAcquiringIsRefusedAndClosingSwitchesTheStreamOff()
        Dim w = Open(0, 2, 4000)
        w.btnStartMonitor.PerformClick()
        Pump(500)
        Dim refused = AnswerMessage("OK")
        w.Close()
        Assert.Contains("stop Data Aquisition", refused())
        Assert.True(w.Visible)
        Assert.Equal("Start", w.btnStartMonitor.Text)
        w.Close()
        Assert.True(w.IsDisposed)
        ' The last request saves the EEPROM (function &H52), after the stream was switched off.
        Assert.StartsWith("EB 52", w.lbltransmit.Text)

        Dim s = Open(3, 0)
        s.mnuExit.PerformClick()
        Assert.True(s.IsDisposed)
    End Sub

    Private Shared Function Run(command As String, arguments As String) As String
        Dim p = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    <Fact>
    Public Sub AbortInTheDeviceDialogEndsTheProgram()
        ' The dialog's Abort ends the whole program, so it runs as its own process, clicked as a user does.
        File.Delete("/dev/ttyUSB0")
        Dim program = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(OutputDir, "EvviZa.exe")) With {.UseShellExecute = False})
        Try
            Dim dialog = Run("timeout", "20 xdotool search --sync --onlyvisible --name ^Devices")
            ' Abort, where Mono draws it (its title bar and font scale the designer's 223, 261); the dialog
            ' may take a moment to take clicks once it is mapped.
            For attempt = 1 To 5
                Threading.Thread.Sleep(500)
                Run("xdotool", $"mousemove --window {dialog} 306 311 click 1")
                If program.WaitForExit(2000) Then Exit For
            Next
            Assert.True(program.HasExited)
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub PrintPreviewAndPageSetupPrintTheCombinedPicture()
        Dim w = Open(3, 0)
        Dim document = DirectCast(w.GetType().GetProperty("printdocument1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w), Drawing.Printing.PrintDocument)
        Dim pages = 0
        AddHandler document.PrintPage, Sub(sender, e) pages += 1
        ' The number of the last job that reached the printer (CUPS lists the finished ones too, as PDF-<number>).
        Dim jobs = Function() Run("lpstat", "-W all -o").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(line) CInt(line.Split(" "c)(0).Split("-"c).Last())).DefaultIfEmpty().Max()
        Dim before = jobs()
        w.mnuPrint.PerformClick()
        Assert.Equal(1, pages)
        Assert.Equal(before + 1, jobs())
        Assert.Equal(2, w.Chart1.Series("Position").BorderWidth)

        ' The preview draws its page when it first paints: it is closed once it has (or after 5 s).
        Dim shown = DateTime.Now
        WhenShown(Function(c) TypeOf c.FindForm() Is PrintPreviewDialog AndAlso c.Visible AndAlso (pages = 2 OrElse DateTime.Now > shown.AddSeconds(5)), Sub(c) c.FindForm().Close())
        w.mnuPrintPreview.PerformClick()
        Assert.Equal(2, pages)

        ' After a preview, Print and Page Setup still print on the printer.
        w.mnuPrint.PerformClick()
        ClickWhenShown("OK")
        w.mnuPageSetup.PerformClick()
        Assert.Equal(4, pages)
        Assert.Equal(before + 3, jobs())
        Assert.True(document.DefaultPageSettings.Landscape)
    End Sub

End Class
