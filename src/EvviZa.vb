' Starts the main measurement form: it persists and restores user settings, connects to the
' acquisition device and prepares the chart before any data is shown. On load, the form fixes the
' thread culture, reads settings, initializes hardware, applies the operating mode, reloads
' settings, then sets up the chart, tooltips and file view. The display timer is held off until
' that sequence finishes, and starts only in Normal mode. Scale factors and log paths derived in
' LoadParameters are shared form-level state used by the other partial-class files.
Imports System.IO.Ports
Imports System.Threading
Imports System.Timers
Imports System.IO
Imports Microsoft.Win32
Imports System.Globalization.CultureInfo
Imports System.Windows.Forms.DataVisualization


Partial Public Class EvviZa
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuClearMeasurement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeasurePositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VelocityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccelerationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents lblPosCenterVal As System.Windows.Forms.Label
    Friend WithEvents lblPosBeginVal As System.Windows.Forms.Label
    Friend WithEvents lblDeltaPos As System.Windows.Forms.Label
    Friend WithEvents lblPosCenter As System.Windows.Forms.Label
    Friend WithEvents lblPosBegin As System.Windows.Forms.Label
    Friend WithEvents lblDeltaPosVal As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblPositionTitle As System.Windows.Forms.Label
    Friend WithEvents lblDeltaTimeVal As System.Windows.Forms.Label
    Friend WithEvents lbldeltaTimePos As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblveloMinVal As System.Windows.Forms.Label
    Friend WithEvents lblVeloMin As System.Windows.Forms.Label
    Friend WithEvents lblVelocity As System.Windows.Forms.Label
    Friend WithEvents lblVeloBeginVal As System.Windows.Forms.Label
    Friend WithEvents lblVeloAvgVal As System.Windows.Forms.Label
    Friend WithEvents lblVeloMaxVal As System.Windows.Forms.Label
    Friend WithEvents lblVeloMax As System.Windows.Forms.Label
    Friend WithEvents lblVeloAvg As System.Windows.Forms.Label
    Friend WithEvents lblVeloBegin As System.Windows.Forms.Label
    Friend WithEvents txtTestDescription As System.Windows.Forms.TextBox
    Friend WithEvents TestRepeatabilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPosEndVal As System.Windows.Forms.Label
    Friend WithEvents lblPosEnd As System.Windows.Forms.Label
    Friend WithEvents pnlAccel As System.Windows.Forms.Panel
    Friend WithEvents lblAccelMinVal As System.Windows.Forms.Label
    Friend WithEvents lblAccelMin As System.Windows.Forms.Label
    Friend WithEvents lblTitleAccel As System.Windows.Forms.Label
    Friend WithEvents lblAccelMaxVal As System.Windows.Forms.Label
    Friend WithEvents lblAccelMax As System.Windows.Forms.Label
    Friend WithEvents lblVeloEndVal As System.Windows.Forms.Label
    Friend WithEvents lblVeloEnd As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents btnZero As System.Windows.Forms.Button
    Friend WithEvents btnRedraw As System.Windows.Forms.Button
    Friend WithEvents lblAccelAvgVal As System.Windows.Forms.Label
    Friend WithEvents lblAcAvg As System.Windows.Forms.Label
    Friend WithEvents lblErrorString As System.Windows.Forms.Label
    Friend WithEvents lbltransmit As System.Windows.Forms.Label
    Friend WithEvents lblReceive As System.Windows.Forms.Label

    ''' <summary>
    ''' Talker object that InitializeHardware polls through IsConnected to decide whether the
    ''' connection loop may end, whichever device type was initialized.
    ''' </summary>
    Private WithEvents MR330 As clsMR330ModBusTalker
    ' Each tick delivers PacketSize = 100 / SampleInterval samples, i.e. 100 ms of data.
    Private WithEvents SimTimer As New System.Timers.Timer(100)
    ''' <summary>
    ''' Result arrays declared together as Double; they start as Nothing until filled.
    ''' </summary>
    Private DataOutput(), DataVelo(), DataAccel(), DataSavGol() As Double
    Private BasePath As String
    Private MeasureSelector As Integer
    Private sFilter As New Filter
    Private EventStart, EventLast As Integer
    Private Packet As New clsFileOps.clsCSV_Data
    ''' <summary>
    ''' Reads total CPU usage across all processors on the local machine; created once in
    ''' EvviZa_Load.
    ''' </summary>
    Private LoadCtr As PerformanceCounter
    Private Event TriggerEvent(ByVal TimeOccurred As DateTime)
    Private Sub EvviZa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Forcing en-US makes numbers parse and print with a dot decimal separator whatever the
        ' Windows regional settings are, so files and displayed values stay consistent.
        Dim MyFormat As New Globalization.CultureInfo("en-US", True)
        Threading.Thread.CurrentThread.CurrentCulture = MyFormat


        'Get SampleInterval, LogTime and LogFilePath from user previous settings.
        'Fill the scalefactors for conversion of velocity and position.
        LoadCtr = New PerformanceCounter("Processor", "% Processor Time", "_Total", Environment.MachineName)
        ' Kept off during startup so the display tick cannot run against half-initialized settings
        ' or hardware.
        timerDisplay.Enabled = False
        LoadParameters()
        ' Lets the form process pending window messages and paint before the blocking hardware
        ' initialization begins.
        Application.DoEvents()
        Thread.Sleep(100)
        Application.DoEvents()

        'This routine will recognize what device is existing, MR-330, MR-320, or VALMELOR-SIM8 and initialize the device.
        InitializeHardware()  'In EvviZa.vb

        'Read the file MODE.ext (where ext = 1 for EvviZa, ext = 2 for MR-327). Change the operating modes of the software accordingly.
        'Set title of the form according to operating mode.
        SetOperatingModes()    'In EvviZa.Acquisition.vb
        ' Called a second time because My.Settings.Reload discards unsaved in-memory changes;
        ' InitializeHardware saves its Device choice first, so that choice survives this reload.
        LoadParameters()
        ' Registering named images lets chart elements refer to these resources by name, such as
        ' "Logo1", instead of by file path.
        Chart1.Images.Add(New DataVisualization.Charting.NamedImage("Logo1", My.Resources.Logo1))
        Chart1.Images.Add(New DataVisualization.Charting.NamedImage("MLogo", My.Resources.MLogo))
        Chart1.Images.Add(New DataVisualization.Charting.NamedImage("MLogo2", My.Resources.MLogo2))
        Chart1.Images.Add(New DataVisualization.Charting.NamedImage("GoldStandard", My.Resources.GoldStandard1))

        'Setup initial parameters of chart
        ChartSetup()
        EnableZooming(True)

        'Setup Logo and initial values.
        DispParamValues()    'In EvviZa.MenusAndAnalysis.vb

        'Get BasePath of program from Registry
        GetBasePath()

        'Setup tooltips
        AssignTooltips()   'In EvviZa.FilesAndMeasurement.vb

        'Prepare to view explorer.
        PrepareFileViewBox()      'In EvviZa.Acquisition.vb

        ' The hardware interval must be handed to the logger after the parameters and hardware are
        ' set up, so it sees the final value.
        LogToFile.SetHrdwrTimeIntvl = HrdwrTimeIntvl
        Application.DoEvents()

        ' Outside Normal mode no device is initialized, so the periodic display refresh is never
        ' started; in Normal mode it ticks every 2 seconds.
        If My.Settings.Mode = OpMode.Normal Then
            timerDisplay.Interval = 2000
            timerDisplay.Start()
        End If

    End Sub

    ''' <summary>
    ''' Re-reads the saved settings into the shared fields; it can be called repeatedly and each
    ''' call overwrites the fields from disk.
    ''' </summary>
    Private Sub LoadParameters()
        My.Settings.Reload()
        LogTime = My.Settings.LogTime
        ' Enforces a floor on the log time: a saved 200 becomes 500, while 800 is kept.
        If LogTime < 500 Then LogTime = 500
        SampleInterval = My.Settings.SampleInterval
        ' The GearRatio setting is passed in as the diameter, so the factor becomes distance per
        ' encoder count.
        ScaleFactor = GetScalefactor(My.Settings.GearRatio)
        YAxisMin = My.Settings.YAxisPosMin
        YAxisMax = My.Settings.YAxisPosMax
        pktTrigger.Timeout = My.Settings.TriggerTimeOut
        Try
            ' Assigning a missing or invalid directory to a FileSystemWatcher throws, so the catch
            ' falls back to the C:\ root.
            FSW1.Path = My.Settings.LogFilePath

        Catch ex As Exception
            My.Settings.LogFilePath = "C:\"
            FSW1.Path = My.Settings.LogFilePath
        End Try


        ' Read after the Try so LogFilePath reflects the fallback path whenever the saved one was
        ' rejected.
        LogFilePath = My.Settings.LogFilePath
    End Sub
    ''' <summary>
    ''' Persists only log time, sample interval and log path; other settings changed in memory are
    ''' lost on the next Reload unless saved elsewhere.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.LogTime = LogTime
        My.Settings.SampleInterval = SampleInterval
        My.Settings.LogFilePath = LogFilePath
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Circumference divided by counts per revolution. For example, a diameter of 100 with a
    ''' resolution of 1000 gives 100 × π / 1000 ≈ 0.314 per count.
    ''' </summary>
    Private Function GetScalefactor(ByVal WheelDiameter) As Double
        Return WheelDiameter * Math.PI / EncoderResolution
    End Function

    Private Sub InitializeHardware()
        ' Devices are probed only in Normal mode; other modes run without hardware.
        If My.Settings.Mode <> OpMode.Normal Then Exit Sub
        ' An unset device defaults to MR320 so the first pass always tries a real device.
        If My.Settings.Device = Devices.None Then My.Settings.Device = Devices.MR320
        ' Device is re-read on every pass, so a selection changed during the dialog decides which
        ' initializer runs next; setting it to None ends the loop.
        Do
            If My.Settings.Device = Devices.MR320 Then
                InitMR320()
            ElseIf My.Settings.Device = Devices.MR330 Then
                InitMR330()
            End If

            If MR330.IsConnected = False Then
                Dim ConnDlg = New frmDevice
                ' Abort closes the form and End terminates the whole process at once, so nothing
                ' after this runs.
                If ConnDlg.ShowDialog = Windows.Forms.DialogResult.Abort Then
                    Me.Close()
                    End
                End If

            End If
        Loop Until MR330.IsConnected Or My.Settings.Device = Devices.None
        ' Saving here lets the second LoadParameters call, which reloads settings, keep the device
        ' selection.
        My.Settings.Save()
    End Sub

End Class
