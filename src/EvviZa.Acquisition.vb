' Runs data acquisition for the form. It connects to a position controller through a serial Modbus
' talker, sets menus for normal, analyzer or simulate mode, and streams position packets into the
' chart. The Start button either starts a simulation timer or writes a sample divisor to the
' controller's talker register. Both data sources feed ProcessPacket, which moves onto the UI
' thread, turns encoder counts into signed scaled positions and keeps a sliding chart window. The
' Report and Find routines work out position, velocity and acceleration figures over an index
' range of recorded arrays.
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EvviZa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Divisor applied to SampleInterval before it is written to the talker register; InitMR330
    ''' sets it to 0.8496 and InitMR320 sets it to 1.0.
    ''' </summary>
    Private HrdwrTimeIntvl As Double
    ''' <summary>
    ''' Chooses the data source: when True, SimTimer produces packets and no controller registers
    ''' are written on start, stop or close.
    ''' </summary>
    Private Simulate As Boolean
    Private LogToFile As New clsFileOps
    ''' <summary>
    ''' Points per packet, computed at start as 100 / SampleInterval; both the controller and the
    ''' simulator use it.
    ''' </summary>
    Private PacketSize As Int32
    Private pktTrigger As New clsTrigger
    Private LogTime As Integer
    Private SampleInterval As Double
    Private ScaleFactor As Double
    ''' <summary>
    ''' Counts per turn; InitMR330 replaces this default with 8192 or 16384.
    ''' </summary>
    Private EncoderResolution As Integer = 8192
    Private LogFilePath As String
    Private SeriesPosition As New Series
    Private WithEvents AutoStartLine As VerticalLineAnnotation
    Private WithEvents AutoEndLine As VerticalLineAnnotation
    ''' <summary>
    ''' Level the simulator output settles toward; see SimTimer_Elapsed.
    ''' </summary>
    Private TrigSim As Integer
    ''' <summary>
    ''' Last value produced by the simulator.
    ''' </summary>
    Private SimLevel As Integer
    Private TestPositioning As New frmPosRepeat
    Private pdf As frmPDFReader

    ''' <summary>
    ''' Opens and checks the controller link, then reads its model, serial number, firmware, turn
    ''' count, resolution and gear ratio. From these it derives the count range and scale factor
    ''' used by ProcessPacket.
    ''' </summary>
    Private Sub InitMR330()
        Dim Resolution As Integer
        Dim GearRatio As Double
        Dim MxNumTurns As Int32

        'creatintailizes the MR330 instance and set its ports and controller address
        'If the comport is has been set, then it checks it first, Has precedence
        Threading.Thread.Sleep(200)
        ' Reuses the existing talker but closes an open port first, so Initport can reopen it with
        ' this routine's baud rate and address.
        If MR330 Is Nothing Then
            MR330 = New clsMR330ModBusTalker
        Else
            If MR330.ComActive Then
                MR330.Close()
            End If
        End If
        MR330.Baudrate = 57600
        MR330.DeviceAddress = 235
        MR330.ComPortName = My.Settings.Comport
        MR330.Initport()

        ' First try uses the saved port; if that fails, FindController searches and a port that
        ' works is saved for next time.
        If Not MR330.IsConnected Then
            MR330.FindController()
            If MR330.IsConnected Then
                My.Settings.Comport = MR330.ComPortName
                My.Settings.Save()
            End If
        End If

        ' A second failure drops the saved mode back to Normal.
        If Not MR330.IsConnected Then
            MR330.Initport(My.Settings.Comport, 57600)
            MR330.FindController()
            If MR330.IsConnected Then
                My.Settings.Comport = MR330.ComPortName
                My.Settings.Save()
            Else
                My.Settings.Mode = OpMode.Normal
                My.Settings.Save()
            End If
        End If

        If MR330.IsConnected Then
            lblDevice.Text = MR330.R400_DeviceName
            ' Only the first five characters of the reported name are compared; on a mismatch the
            ' link is marked disconnected and the routine stops before any scaling is set.
            If Not (lblDevice.Text.Substring(0, 5) = "MR330") Then
                MsgBox("You have selected the MR330 but the sytem found" + vbCrLf _
                       + " Model: " + lblDevice.Text + " connected to the PC." + vbCrLf _
                         + "Please select desired unit after pressing OK", , "Incompatible Controller")
                MR330.IsConnected = False
                My.Settings.Device = Devices.None
                Exit Sub
            End If

            Simulate = False
            lblDevice.Text = lblDevice.Text + " connected"

            LogToFile.Model = MR330.R400_DeviceName
            LogToFile.SerialNumber = MR330.R408_SerialNumber
            My.Settings.Device = Devices.MR330
            Dim FirmwareVersion As String = MR330.R404_Version
            LogToFile.FirmwareVersion = FirmwareVersion
            ' Unlike the model check, the routine carries on after this message and still reads
            ' the count and gear registers.
            If MR330.Version_Level < 1100 Then
                MsgBox("This Version MR330 Controller V:" + LogToFile.FirmwareVersion + " will not function with" + vbCrLf _
                         + "HRS-Monitor, please upgrade to Version 1.14 or higher.", , "Incompatible Controller")
                MR330.IsConnected = False
                My.Settings.Device = Devices.None
            End If
            MxNumTurns = MR330.R136_MaximumTurns
            Resolution = MR330.R137_Resolution
            ' A register value of 13 means 2^13 = 8192 counts per turn; any other value gives
            ' 16384.
            If Resolution = 13 Then
                EncoderResolution = 8192 '(** WARNING ** The MR330 is set for 8192, not 16384.)
            Else
                EncoderResolution = 16384
            End If
            ' Counts span 2^turns times resolution; for example 12 turns at 8192 gives 33,554,432,
            ' with the half point at 16,777,216. ProcessPacket treats readings at or above the
            ' half as negative.
            AbsoluteFullCount = 2 ^ MxNumTurns * EncoderResolution
            AbsoluteCountHalf = AbsoluteFullCount / 2

            ' The gear ratio is read from a different register depending on firmware level.
            If MR330.Version_Level < 1106 Then
                GearRatio = MR330.R230_SetPoint1_ON
            Else
                GearRatio = MR330.R38C_USER3
            End If
            ' Only a raw value from 480000 to 490000 is accepted, stored divided by 10000 (485000
            ' becomes 48.5); otherwise the saved gear ratio stays as it was.
            If GearRatio >= 480000 And GearRatio <= 490000 Then
                My.Settings.GearRatio = GearRatio / 10000
            End If
            ScaleFactor = GetScalefactor(My.Settings.GearRatio)
            HrdwrTimeIntvl = 0.8496
        End If
    End Sub

    ''' <summary>
    ''' Runs the same connect, save-port and model-check sequence as InitMR330, but with its own
    ''' baud rate and address. It checks a decimal firmware version and leaves the encoder counts
    ''' and scale factor as they were.
    ''' </summary>
    Private Sub InitMR320()
        '' Does not use SetTalker, so do not add Hardware time to the sample time
        Dim FirmwareVersion As String
        'creatintailizes the MR330 instance and set its ports and controller address
        'If the comport is has been set, then it checks it first, Has precedence
        Threading.Thread.Sleep(200)
        If MR330 Is Nothing Then
            MR330 = New clsMR330ModBusTalker
        Else
            If MR330.ComActive Then
                MR330.Close()
            End If
        End If
        MR330.Baudrate = 9600
        MR330.DeviceAddress = 234
        MR330.ComPortName = My.Settings.Comport
        MR330.Initport()

        If Not MR330.IsConnected Then
            MR330.FindController()
            If MR330.IsConnected Then
                My.Settings.Comport = MR330.ComPortName
                My.Settings.Save()
            End If
        End If

        If Not MR330.IsConnected Then
            ' The retry uses the saved port at 57600 baud.
            MR330.Initport(My.Settings.Comport, 57600)
            MR330.FindController()
            If MR330.IsConnected Then
                My.Settings.Comport = MR330.ComPortName
                My.Settings.Save()
            Else
                My.Settings.Mode = OpMode.Normal
                My.Settings.Save()
            End If
        End If

        If MR330.IsConnected Then
            FirmwareVersion = MR330.R404_Version
            lblDevice.Text = MR330.R400_DeviceName
            ' The device is recorded before the model check, then reset to None if the name does
            ' not match.
            My.Settings.Device = Devices.MR320
            If Not (lblDevice.Text.Substring(0, 5) = "MR320") Then
                MsgBox("You have selected the MR320 but the sytem found" + vbCrLf _
                       + " Model: " + lblDevice.Text + " connected to the PC." + vbCrLf _
                         + "Please select desired unit after pressing OK", , "Incompatible Controller")
                MR330.IsConnected = False
                My.Settings.Device = Devices.None
                Exit Sub
            End If

            LogToFile.FirmwareVersion = FirmwareVersion
            ' The first four characters are parsed as a number; for example "2.15" gives 2.15,
            ' which passes the 2.11 minimum.
            FirmwareVersion = FirmwareVersion.Substring(0, 4)
            If Double.Parse(FirmwareVersion) < 2.11 Then
                MsgBox("This Version MR320 Controller V:" + LogToFile.FirmwareVersion + " will not function with" + vbCrLf _
                         + "HRS-Monitor, please upgrade to Version 2.11 or higher.", , "Incompatible Controller")
                MR330.IsConnected = False
                My.Settings.Device = Devices.None
            End If
            HrdwrTimeIntvl = 1.0
        End If
    End Sub

    ''' <summary>
    ''' Applies the saved mode to menus, labels and the Simulate flag. Normal mode reads identity
    ''' registers from the controller, so the talker must already exist.
    ''' </summary>
    Private Sub SetOperatingModes()
        'checks the device and mode to set menus and screens visible properties
        Select Case My.Settings.Mode
            Case OpMode.Normal
                Dim FirmwareVersion As String
                'device = mr330 or mr320
                SetMenusModeNormal()
                btnGetFiles.Visible = False
                btnFileDelete.Visible = False
                lblDevice.Text = MR330.R400_DeviceName
                Simulate = False
                lblDevice.Text = lblDevice.Text + " connected"

                FirmwareVersion = MR330.R404_Version
                LogToFile.Model = MR330.R400_DeviceName
                LogToFile.SerialNumber = MR330.R408_SerialNumber
                LogToFile.FirmwareVersion = FirmwareVersion

            ' Analyzer mode sets Simulate so that no hardware writes happen, hides the status
            ' fields and shows the file list and delete buttons.
            Case OpMode.Analyzer
                '' Mode is Analyzer
                Simulate = True
                lblDevice.Text = "Data Analyzer"
                ShowStatusFields(False)
                lblDevice.Visible = True
                lblParams.Visible = True
                lblParamValues.Visible = True
                btnGetFiles.Visible = True
                btnFileDelete.Visible = True
                SetMenusAnalyzer()
            ' Simulate mode fills the log header with fixed placeholder identity values.
            Case OpMode.Simulate
                '' Mode is Simulate
                lblDevice.Text = "Simulate"
                LogToFile.Model = "Simulation"
                LogToFile.SerialNumber = 0
                LogToFile.FirmwareVersion = "None"
                Simulate = True
                btnGetFiles.Visible = False
                SetMenusSimulator()
                btnFileDelete.Visible = False

        End Select
    End Sub

    ''' <summary>
    ''' The three SetMenus routines differ only in file watching, the encoder setup menu and the
    ''' simulator level slider.
    ''' </summary>
    Private Sub SetMenusModeNormal()
        My.Settings.WatchFiles = False
        lvFiles.Visible = False
        cbWatch.Visible = False
        cbWatch.Checked = False
        FSW1.EnableRaisingEvents = False
        mnuImportCSV.Enabled = True
        mnuSaveCSVFile.Enabled = False
        mnuSaveChartAs.Enabled = True
        tsMnuCopyGraph.Enabled = True
        mnuSetupEncoder.Enabled = True
        mnuParameters.Enabled = True
        tbSimLevel.Visible = False
    End Sub

    ''' <summary>
    ''' Points the watcher at the log folder and turns on its events so new files can appear in the
    ''' list.
    ''' </summary>
    Private Sub SetMenusAnalyzer()
        My.Settings.WatchFiles = True
        lvFiles.Visible = True
        cbWatch.Visible = True
        cbWatch.Checked = True
        FSW1.Path = My.Settings.LogFilePath
        FSW1.EnableRaisingEvents = True
        mnuImportCSV.Enabled = True
        mnuSaveCSVFile.Enabled = False
        mnuSaveChartAs.Enabled = True
        tsMnuCopyGraph.Enabled = True
        mnuSetupEncoder.Enabled = False
        mnuParameters.Enabled = True
        tbSimLevel.Visible = False
    End Sub

    Private Sub SetMenusSimulator()
        My.Settings.WatchFiles = False
        lvFiles.Visible = False
        cbWatch.Visible = False
        cbWatch.Checked = False
        FSW1.EnableRaisingEvents = False
        mnuImportCSV.Enabled = True
        mnuSaveCSVFile.Enabled = False
        mnuSaveChartAs.Enabled = True
        tsMnuCopyGraph.Enabled = True
        mnuSetupEncoder.Enabled = False
        mnuParameters.Enabled = True
        tbSimLevel.Visible = True
    End Sub

    ''' <summary>
    ''' Shows or hides every control in the status group while always keeping the menu strip
    ''' visible.
    ''' </summary>
    Private Sub ShowStatusFields(ByVal Show As Boolean)
        For Each control As Control In grpStatusFields.Controls
            control.Visible = Show
        Next
        mnuStrip.Visible = True
    End Sub

    ''' <summary>
    ''' Closes any open PDF reader first. Closing is refused while acquisition runs: the close is
    ''' cancelled and the Stop button is clicked instead.
    ''' </summary>
    Private Sub PANTO_MON_FormClosing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult = DialogResult.Yes


        If Not (pdf Is Nothing) Then
            pdf.Close()
            pdf.Dispose()
            Thread.Sleep(600)
        End If
        If btnStartMonitor.Text <> "Start" Then
            e.Cancel = True
            MsgBox("You must first stop Data Aquisition!")
            btnStartMonitor.PerformClick()
        Else
            ' result is preset to Yes, so this branch runs once acquisition is stopped.
            If result = DialogResult.Yes Then
                If Simulate Then
                    SimTimer.Stop()
                Else
                    ' In normal mode the talker register is cleared and the settings are written
                    ' to the controller's EEPROM before exit.
                    If My.Settings.Mode = OpMode.Normal Then
                        MR330.R238_SetTalker = 0
                        MR330.FC52_SaveEEPROM()
                    End If
                End If
            Else
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets up a single-column details list that allows one selected row and keeps the selection
    ''' shown.
    ''' </summary>
    Private Sub PrepareFileViewBox()
        lvFiles.Columns.Clear()
        lvFiles.Items.Clear()
        lvFiles.View = View.Details
        lvFiles.FullRowSelect = True
        lvFiles.Columns.Add("Recent Event Files",
            300, HorizontalAlignment.Center)

        lvFiles.HideSelection = False
        lvFiles.MultiSelect = False
        lvFiles.Scrollable = True
    End Sub

    ''' <summary>
    ''' The button text holds the state: "Start" begins a run, anything else stops it.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnStartMonitor.Click
        ClearMeasurementCursors()
        If btnStartMonitor.Text = "Start" Then
            btnZero.Enabled = False
            ReportPositionBlank()
            ChartSetup()
            Me.timerDisplay.Interval = 1000
            Me.timerDisplay.Start()

            ' For example, a SampleInterval of 2 gives 50 points per packet; a fraction is rounded
            ' when it is stored.
            PacketSize = 100 / SampleInterval
            ' The Tag acts as the running flag that SimTimer_Elapsed checks before passing data
            ' on.
            LedMonitorON.Tag = True
            LedMonitorON.Value = True

            ' The trigger is seeded with the displayed position, so lblPosCntr must hold a number
            ' here.
            pktTrigger.SetupTrigger(Convert.ToDouble(lblPosCntr.Text), My.Settings.Trigger, My.Settings.TriggerTimeOut, My.Settings.PreTrigger)
            pktTrigger.SetTriggerON(My.Settings.LogTime, SampleInterval)

            btnStartMonitor.Text = "Stop"
            btnStartMonitor.BackColor = Color.Red
            btnStartMonitor.ForeColor = Color.White
            mnuFileItems.Enabled = False
            mnuSetupItems.Enabled = False
            EnableZooming(False)

            tsMnuCopyGraph.Enabled = True
            CType(Chart1.Annotations("AutoStartLine"), LineAnnotation).X = 10.0
            If Simulate Then
                SimTimer.Start()
            Else
                ' Packet size is set before the talker register so the controller uses it from the
                ' first packet. The written value is the rounded divisor with 256 ORed in; for
                ' example 1.0 / 1.0 gives 1, which writes 257.
                MR330.PacketSize = PacketSize
                MR330.R238_SetTalker = CInt(SampleInterval / HrdwrTimeIntvl) Or 256
                My.Settings.Mode = OpMode.Normal
            End If
        Else
            ' Stopping slows the display timer from 1 s to 2 s and unlocks the menus and zooming.
            Me.timerDisplay.Stop()
            Me.timerDisplay.Interval = 2000
            StopMonitor()
            mnuFileItems.Enabled = True
            mnuSetupItems.Enabled = True
            EnableZooming(True)
            Me.timerDisplay.Start()
            btnZero.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Clears the running flag and the talker register, waits 100 ms, resets the trigger, then
    ''' processes the remaining data stamped with the current time. It always returns Yes.
    ''' </summary>
    Private Function StopMonitor() As DialogResult
        '' Stops the monitor. Turns off the hardware and then processes the last data packet
        LedMonitorON.Tag = False
        LedMonitorON.Value = False
        If Not Simulate Then
            MR330.R238_SetTalker = 0
            Thread.Sleep(100)
        End If
        btnStartMonitor.Text = "Start"
        btnStartMonitor.BackColor = Color.LimeGreen
        btnStartMonitor.ForeColor = Color.LavenderBlush
        pktTrigger.Clear()
        processData(Now)
        Return DialogResult.Yes

    End Function

    ''' <summary>
    ''' Packets can arrive on a timer or callback thread, so the call is re-invoked on the form's
    ''' thread before any control is touched. The position label is always updated, but chart points
    ''' are added only while the trigger is not processing.
    ''' </summary>
    Private Sub ProcessPacket(ByVal Data As Int32(),
        ByVal NumPoints As Integer)
        '' Processes a data packet. Handles issue of timer events and MR330 Ethernet callack been
        '' on different threads by making sure that the correct thread is used to set the Label.Text field
        Dim Millimeters As Double
        Static EventCntr As Integer
        Dim I As Integer
        If Me.Chart1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf ProcessPacket)
            Me.Invoke(d, New Object() {Data, NumPoints})
        Else

            ' A count below half the range is taken as positive. A count above it wraps to
            ' negative: with a full count of 33,554,432, a reading of 33,554,422 becomes -10
            ' counts times ScaleFactor.
            If Data(0) < AbsoluteCountHalf Then
                lblPosCntr.Text = (Data(0) * ScaleFactor).ToString("0.00")
            Else
                lblPosCntr.Text = ((Data(0) - AbsoluteFullCount) * ScaleFactor).ToString("0.00")
            End If
            If pktTrigger.Processing Then
                Exit Sub
            End If
            TestPositioning.txtDisplay.Text = lblPosCntr.Text
            Me.Chart1.SuspendLayout()
            For I = 0 To NumPoints - 1
                If Data(I) < AbsoluteCountHalf Then
                    Millimeters = Data(I) * ScaleFactor
                Else
                    Millimeters = (Data(I) - AbsoluteFullCount) * ScaleFactor
                End If
                SeriesPosition.Points.AddY(Millimeters)
                ' Each add is followed by removing the oldest point once the count reaches the
                ' axis maximum, so the series holds at most one point fewer than that maximum.
                If SeriesPosition.Points.Count >= Me.Chart1.ChartAreas(0).AxisX.Maximum Then
                    SeriesPosition.Points.RemoveAt(0)
                End If
            Next
            Me.Chart1.ResumeLayout()

            ' The static counter toggles the LED on every fifth packet as a heartbeat.
            EventCntr += 1
            If EventCntr > 4 Then
                LedMonitorON.Value = Not LedMonitorON.Value
                EventCntr = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Passes the controller's packet event straight to ProcessPacket, which handles the thread
    ''' switch.
    ''' </summary>
    Private Sub MR330_PosDataReady(ByRef Data() As Integer, ByVal NumPoints As Integer) Handles MR330.PosDataReady
        '' CallBack routine from MR330 using Ethernet.
        ProcessPacket(Data, NumPoints)
    End Sub
    Private Sub ReportPosition(ByVal Position As Double)
        '' Reports current position based on this reading and the current span setting
        lblPosCntr.Text = Position.ToString("0.00")
        TestPositioning.txtDisplay.Text = Position.ToString("0.00")
    End Sub

    ''' <summary>
    ''' Shows begin, middle and end positions, distance and elapsed time over an index range, and
    ''' moves the two cursor lines to the range ends.
    ''' </summary>
    Private Sub ReportPositionStatistics(ByVal PosData As Double(), ByVal StartVal As Integer, ByVal LastVal As Integer)
        '' This routine when given the array of positional values and starting and stopping array text determines the statistics
        ''Parameters:
        ''         PosData(): Array of positional readings
        ''         StartVal, LastVal: Indexes to the array or readings to be determinedd as the begin and end of the traverse
        ''                            There will be a seperate routine that attempts to automatically determine the start
        ''                            and stop points based on the PosData array.
        Dim BegPos As Integer
        Dim MidPos As Integer
        Dim EndPos As Integer

        ' Indexes are clamped so that LastVal lies in 1..Length-1 and StartVal is at least 1 and
        ' below LastVal. For example, 0 and 900 on a 500-point array become 1 and 499, with the
        ' middle at 250.
        LastVal = Math.Min(PosData.Length - 1, LastVal)
        LastVal = Math.Max(1, LastVal)
        StartVal = Math.Min(LastVal - 1, StartVal)
        StartVal = Math.Max(1, StartVal)
        BegPos = StartVal
        EndPos = LastVal
        MidPos = BegPos + (EndPos - BegPos) / 2
        lblPosBeginVal.Text = PosData(BegPos).ToString("0.00")
        lblPosCenterVal.Text = PosData(MidPos).ToString("0.00")
        lblPosEndVal.Text = PosData(EndPos).ToString("0.00")
        lblDeltaPosVal.Text = Math.Abs(PosData(EndPos) - PosData(BegPos)).ToString("0.00")
        ' Elapsed value is the sample count times SampleInterval divided by 1000; for example 498
        ' samples at 2 gives 0.996.
        lblDeltaTimeVal.Text = ((EndPos - BegPos) * SampleInterval / 1000).ToString("0.00")
        CType(Chart1.Annotations("AutoStartLine"), LineAnnotation).X = BegPos
        CType(Chart1.Annotations("AutoEndLine"), LineAnnotation).X = EndPos

    End Sub

    ''' <summary>
    ''' Reports average, begin, end, maximum and minimum speed over the range. It positions a
    ''' horizontal line at the average and a diagonal line from the start position to the end
    ''' position.
    ''' </summary>
    Private Sub ReportVelocityStatistics(ByVal PosData As Double(), ByVal VeloData As Double(), ByVal StartVal As Integer, ByVal LastVal As Integer)
        Dim StartInx As Integer
        Dim MaxValue As Double
        Dim EndInx As Integer
        Dim MidVal As Integer
        Dim I As Integer

        Dim VeloLine As LineAnnotation
        Dim AvgVelo As Double
        Dim MinValue As Double = 10000
        MaxValue = 0
        LastVal = Math.Min(PosData.Length - 1, LastVal)
        ' Ranges shorter than five samples leave the labels unchanged.
        If LastVal - StartVal < 5 Then Exit Sub
        StartInx = StartVal
        EndInx = LastVal
        MidVal = StartInx + (EndInx - StartInx) / 2

        ' The end index is kept two short of the array length.
        If EndInx >= VeloData.Length - 2 Then EndInx = VeloData.Length - 2
        ' Average speed is the position change over sample count times interval, times 1000. For
        ' example, 100 units over 500 samples at 2 gives 100.
        AvgVelo = Math.Abs((PosData(EndInx) - PosData(StartInx)) / ((EndInx - StartInx) * SampleInterval) * 1000)
        lblVeloAvgVal.Text = AvgVelo.ToString("0.0")
        lblVeloBeginVal.Text = Math.Abs(VeloData(StartInx)).ToString("0.0")
        lblVeloEndVal.Text = Math.Abs(VeloData(EndInx)).ToString("0.0")
        ' Maximum and minimum are taken over absolute values, so direction does not matter.
        For I = StartInx To EndInx
            MaxValue = Math.Max(Math.Abs(VeloData(I)), MaxValue)
        Next
        lblVeloMaxVal.Text = MaxValue.ToString("0.0")
        For I = StartInx To EndInx
            MinValue = Math.Min(Math.Abs(VeloData(I)), MinValue)
        Next
        lblveloMinVal.Text = MinValue.ToString("0.0")

        VeloLine = Chart1.Annotations("VeloHor")
        VeloLine.X = StartInx
        VeloLine.Width = EndInx - StartInx
        VeloLine.Y = AvgVelo
        VeloLine.SendToBack()
        VeloLine = Chart1.Annotations("CursLine")
        VeloLine.X = StartInx
        VeloLine.Y = PosData(StartInx)
        VeloLine.Width = EndInx - StartInx
        VeloLine.Height = PosData(EndInx) - PosData(StartInx)

    End Sub

    ''' <summary>
    ''' Reports signed average, maximum and minimum acceleration over the range; short ranges are
    ''' skipped as in the velocity report.
    ''' </summary>
    Private Sub ReportAccelStatistics(ByVal PosData As Double(), ByVal AccelData As Double(), ByVal StartVal As Integer, ByVal LastVal As Integer)
        Dim StartInx As Integer
        Dim MaxValue As Double
        Dim EndInx As Integer

        Dim I As Integer

        Dim AvgVal As Double
        Dim MinValue As Double = 10000
        MaxValue = -10000

        If LastVal - StartVal < 5 Then Exit Sub
        StartInx = StartVal
        EndInx = LastVal


        If EndInx >= AccelData.Length - 2 Then EndInx = AccelData.Length - 2
        AvgVal = 0
        For I = StartInx To EndInx
            MaxValue = Math.Max(AccelData(I), MaxValue)
            MinValue = Math.Min(AccelData(I), MinValue)
            AvgVal += AccelData(I)
        Next
        ' The average divides by the inclusive sample count, EndInx - StartInx + 1.
        AvgVal = AvgVal / (EndInx - StartInx + 1)
        lblAccelAvgVal.Text = AvgVal.ToString("0.0")
        lblAccelMaxVal.Text = MaxValue.ToString("0.0")
        lblAccelMinVal.Text = MinValue.ToString("0.0")
    End Sub

    ''' <summary>
    ''' Resets every statistics label to a dash placeholder; called at start before new data
    ''' arrives.
    ''' </summary>
    Private Sub ReportPositionBlank()
        lblPosBeginVal.Text = "---.--"
        lblDeltaPosVal.Text = "---.--"
        lblPosCenterVal.Text = "---.--"
        lblPosEndVal.Text = "---.--"
        lblDeltaTimeVal.Text = "---.--"
        lblVeloAvgVal.Text = "---.--"
        lblVeloEndVal.Text = "---.--"
        lblVeloBeginVal.Text = "---.--"
        lblVeloMaxVal.Text = "---.--"
        lblveloMinVal.Text = "---.--"
        lblAccelMinVal.Text = "---.--"
        lblAccelMaxVal.Text = "---.--"
        lblAccelAvgVal.Text = "---.--"

    End Sub
    ''' <summary>
    ''' Scans forward from index 5 for the first sample whose absolute acceleration is above 10. It
    ''' returns 5 if none qualifies, if only the last sample does, or if the array is too short to
    ''' scan.
    ''' </summary>
    Private Function FindStartMovement(ByVal AccelData() As Double) As Integer
        Dim FoundIt As Integer = 1
        Dim Cntr As Integer
        For Cntr = 5 To AccelData.Length - 1
            If Math.Abs(AccelData(Cntr)) > 10 Then
                FoundIt = Cntr
                Exit For
            End If
        Next
        ' After a full loop Cntr is one past the end, so this test also catches a match found at
        ' the final index.
        If Cntr >= AccelData.Length - 1 Then FoundIt = 5
        Return FoundIt
    End Function
    ''' <summary>
    ''' Scans backward from Length-5 to 5 for the last sample whose absolute acceleration is above
    ''' 10, falling back to Length-5.
    ''' </summary>
    Private Function FindLastMovement(ByVal AccelData() As Double) As Integer
        Dim FoundIt As Integer = 1
        Dim Cntr As Integer

        For Cntr = AccelData.Length - 5 To 5 Step -1
            If Math.Abs(AccelData(Cntr)) > 10 Then
                FoundIt = Cntr
                Exit For
            End If

        Next
        ' A match at exactly 5 leaves Cntr at 5 and so also takes the fallback.
        If Cntr <= 5 Then FoundIt = AccelData.Length - 5
        Return FoundIt
    End Function

    ''' <summary>
    ''' Builds one packet of simulated counts per tick, passed on only while the running flag is
    ''' set. Each step moves halfway of one percent toward TrigSim: with TrigSim 100 starting from
    ''' 0, values run 1, 2 and so on, settling at 100 as SimValue nears 9900.
    ''' </summary>
    Private Sub SimTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) _
         Handles SimTimer.Elapsed
        Static SimValue As Integer
        ' The array has PacketSize + 1 elements, but only the first PacketSize are filled and
        ' passed on.
        Dim Data(PacketSize) As Int32
        Dim Tmp As Int32
        Dim I As Int32
        For I = 0 To PacketSize - 1
            Tmp = (SimValue + TrigSim) / 100
            SimValue -= Tmp - TrigSim
            Data(I) = Tmp
        Next
        ' The last generated value is kept as the current simulator level.
        SimLevel = Tmp
        If LedMonitorON.Tag = True Then ProcessPacket(Data, PacketSize)
    End Sub


End Class
