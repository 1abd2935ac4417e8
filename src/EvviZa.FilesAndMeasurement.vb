' Handles recorded measurement data on the EvviZa form: it derives speed and signed rate series by
' windowed differences, saves and loads CSV measurement files through LogToFile and Packet,
' exports the chart as an image, and runs a two-click measurement on Chart1. Every way of opening
' a file (import menu, file list click, FSW1 watcher) ends in RetrieveFile. RetrieveFile copies
' the file's parameters into My.Settings and form fields, rebuilds the chart, fills DataOutput,
' DataVelo and DataAccel, and reports statistics. The measurement cursors share CpX, CpY, relCpX,
' relCpY and NewCursor between SetCursorPosition and ClearMeasurementCursors. A display timer
' updates the live position readout and the CPU load between recordings.
Imports System.IO
Imports System.Threading
Imports System.Reflection.Assembly
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports clsWSMBS = WSMBS.clsWSMBS

Partial Public Class EvviZa
    Inherits Form

    ''' <summary>
    ''' Computes a centred finite difference over Delta samples and keeps its absolute value, so the
    ''' result is a speed in units per second. DataOut is not resized, so it must be at least as
    ''' long as DataSource. Example with Delta = 5: CInt(2.5) rounds to even, giving HalfDelta = 2
    ''' and Offset = 3. The difference between samples i and i+5 is stored at i+3, and DeltaT is
    ''' SampleInterval*5/1000.
    ''' </summary>
    Private Sub CalcVelocity(ByVal DataSource() As Double, ByRef DataOut() As Double)
        Dim DeltaT As Double
        Dim Temp(DataSource.Length - 1) As Double
        Dim i As Integer
        ' The window width comes from settings, so results depend on the value RetrieveFile
        ' restores from a file. With Delta = 0, DeltaT is zero and the Double division yields
        ' infinity or NaN rather than an exception.
        Dim Delta As Integer = My.Settings.DeltaTime
        Dim HalfDelta As Integer = CInt(Delta / 2)
        Dim Offset As Integer = Delta - HalfDelta
        DeltaT = SampleInterval * Delta / 1000
        ' Reads come from a private copy, so the same array may be passed as both DataSource and
        ' DataOut without overwriting inputs before they are used.
        Array.Copy(DataSource, Temp, DataSource.Length)
        ' The last i is the one where i+Delta is still the final index.
        For i = 0 To DataSource.Length - (Delta + 1)
            DataOut(i + Offset) = Math.Abs((Temp(i + Delta) - Temp(i)) / DeltaT)
        Next
        ' The first Offset and last HalfDelta slots have no full window. They are filled with the
        ' nearest computed value so the series has no gaps at its ends.
        For i = 0 To Offset - 1
            DataOut(i) = DataOut(Offset)
        Next
        ' Example with Delta = 5 on 100 samples: the loop writes up to index 97, and indices 98
        ' and 99 copy index 97.
        For i = DataOut.Length - HalfDelta To DataOut.Length - 1
            DataOut(i) = DataOut(DataOut.Length - HalfDelta - 1)
        Next
    End Sub

    ''' <summary>
    ''' Uses the same centred window, rounding and end filling as CalcVelocity but keeps the sign of
    ''' the difference, so it gives a signed rate of change of its input per second.
    ''' </summary>
    Private Sub CalcAcceleration(ByVal DataSource() As Double, ByRef DataOut() As Double)
        Dim DeltaT As Double
        Dim Temp(DataSource.Length - 1) As Double
        Dim i As Integer
        Dim Delta As Integer = My.Settings.DeltaTime
        Dim HalfDelta As Integer = CInt(Delta / 2)
        Dim Offset As Integer = Delta - HalfDelta
        DeltaT = SampleInterval * Delta / 1000
        Array.Copy(DataSource, Temp, DataSource.Length)
        For i = 0 To DataSource.Length - (Delta + 1)
            DataOut(i + Offset) = (Temp(i + Delta) - Temp(i)) / DeltaT
        Next
        For i = 0 To Offset - 1
            DataOut(i) = DataOut(Offset)
        Next
        For i = DataOut.Length - HalfDelta To DataOut.Length - 1
            DataOut(i) = DataOut(DataOut.Length - HalfDelta - 1)
        Next
    End Sub

    Private Sub mnuSaveCSVFile_Click(sender As Object, e As EventArgs) Handles mnuSaveCSVFile.Click
        ' In Analyzer or Simulate mode the arrays in memory are written out. Watching is switched
        ' off and turned red first, because FSW1 reacts to Created and Changed and would otherwise
        ' reload the file being written. Other modes go through SaveData instead.
        If My.Settings.Mode = OpMode.Analyzer Or My.Settings.Mode = OpMode.Simulate Then
            cbWatch.Checked = False
            cbWatch.ForeColor = Color.Red
            FSW1.EnableRaisingEvents = False
            SaveFileDialog1.InitialDirectory = My.Settings.LogFilePath
            SaveFileDialog1.Filter = "Comma Delimited File File (*.csv)|*.csv"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.OverwritePrompt = True
            If Not (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
                Exit Sub
            End If
            ' Packet's name and path are updated so that later saves and the file list refer to
            ' the new file.
            Packet.Filename = Path.GetFileName(SaveFileDialog1.FileName)
            Packet.Path = Path.GetDirectoryName(SaveFileDialog1.FileName)
            LogToFile.SaveMeasurements(Packet.Filename, Packet.Path, DataOutput, DataVelo, DataAccel, LogTime, Now)
            ' The joined path is stored in the list, and clicking that entry passes it straight to
            ' RetrieveFile.
            If My.Settings.Mode = OpMode.Analyzer Then AddFileToViewBox(Packet.Path & "/" & Packet.Filename)
        Else
            SaveData(Now)
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSaveChartAs.Click
        ' AddExtension appends the selected filter's extension when the user types none, and the
        ' Select below then picks the format from it.
        SaveFileDialog1.Filter = "Bitmap File (*.bmp)|*.bmp|Compressed JPEG (*.jpg)|*.jpg|Compressed PNG (*.png)|*.png|Image Tag TIFF (*.tiff)|*.tif|Graphic GIF  (*.gif)|*.gif"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        Dim FileExt As String
        Dim ChartImage As Bitmap
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The extension is lowercased before matching. A file typed as ".tiff" does not match
            ' ".tif" and falls to the message branch, which saves nothing.
            FileExt = Path.GetExtension(SaveFileDialog1.FileName).ToLower
            ChartImage = GetCombineWindows()
            Select Case FileExt
                Case ".bmp"
                    ChartImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                Case ".jpg"
                    ChartImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
                Case ".png"
                    ChartImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Png)
                Case ".tif"
                    ChartImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Tiff)
                Case ".gif"
                    ChartImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Gif)
                Case Else
                    MsgBox("Invalid File - Did not save Image" & vbCrLf & "Add Extension", MsgBoxStyle.OkOnly)
            End Select
            ' The combined bitmap is disposed whether or not a format matched.
            ChartImage.Dispose()
        End If
    End Sub

    Private Sub mnuImportCSVFile_Click(sender As Object, e As EventArgs) Handles mnuImportCSV.Click
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.InitialDirectory = My.Settings.LogFilePath
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = My.Settings.FilePrefix
        OpenFileDialog1.Filter = "CSV File (*.csv)|*.csv"
        ' FilePrefix pre-fills the name box, so the dialog opens on files starting with that
        ' prefix.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then RetrieveFile(OpenFileDialog1.FileName)
    End Sub

    Private Sub RetrieveFile(ByVal Filename As String)
        ' A fresh Packet is created before reading so that fields left from an earlier file cannot
        ' mix into this one. The display timer is stopped because each tick rewrites the anTime
        ' annotation, which would replace the file's own date and time set below.
        Packet = New clsFileOps.clsCSV_Data
        timerDisplay.Stop()
        If LogToFile.GetCSVFile(Filename, Packet) Then
            LogTime = CInt(Packet.Duration)
            ' The file's recording parameters become the current settings and are saved. Later
            ' derivations, such as CalcVelocity reading DeltaTime, then match the loaded file.
            My.Settings.LogTime = CInt(Packet.Duration)
            My.Settings.YAxisPosMin = Packet.YScaleMinimum
            YAxisMin = Packet.YScaleMinimum
            My.Settings.YAxisPosMax = Packet.YScaleMaximum
            YAxisMax = Packet.YScaleMaximum
            My.Settings.YAxisVeloMin = Packet.YVelMinimum
            My.Settings.YAxisVeloMax = Packet.YVelMaximum
            My.Settings.YAxisAccelMin = Packet.YAccelMinimum
            My.Settings.YAxisAccelMax = Packet.YAccelMaximum
            My.Settings.ChartTitle = Packet.Title
            My.Settings.SampleInterval = Packet.SamplingInterval
            My.Settings.SmoothPosition = Packet.Smoothposition
            My.Settings.SmoothVelocity = Packet.SmoothVelocity
            My.Settings.SGFilter = Packet.SmoothAccel
            My.Settings.DeltaTime = Packet.DeltaTime
            My.Settings.Subject = Packet.Subject
            My.Settings.Comment = Packet.Comment
            SampleInterval = Packet.SamplingInterval
            My.Settings.Save()
            Application.DoEvents()
            ' Settings are stored before the chart is set up and filled, so ChartSetup runs with
            ' the loaded file's values.
            ChartSetup()
            FillSeries(Packet.DataP, SeriesPosition)
            FillSeries(Packet.DataV, SeriesVelocity)
            FillSeries(Packet.DataA, SeriesAccel)
            ' The velocity and acceleration arrays are indexed by the position length, so the file
            ' must hold equally long DataP, DataV and DataA.
            Dim idx As Integer = Packet.DataP.Length
            Array.Resize(DataOutput, idx)
            Array.Resize(DataVelo, idx)
            Array.Resize(DataAccel, idx)
            For idx = 0 To Packet.DataP.Length - 1
                DataOutput(idx) = Packet.DataP(idx)
                DataVelo(idx) = Packet.DataV(idx)
                DataAccel(idx) = Packet.DataA(idx)
            Next
            DirectCast(Chart1.Annotations("anTime"), TextAnnotation).Text = Packet.DDate & "  -  " & Packet.TTime
            DirectCast(Chart1.Annotations("anSubject"), TextAnnotation).Text = Packet.Subject
            DispRetrievedParamValues(Packet)
            mnuSaveCSVFile.Enabled = True
            Application.DoEvents()
            Thread.Sleep(100)
            Application.UseWaitCursor = False
            ' Statistics cover 10 % to 90 % of the sample count, LogTime/SampleInterval. Example:
            ' 2000 ms at 0.5 ms gives 4000 samples and the range 400 to 3600. The acceleration
            ' report receives DataOutput, which now holds a copy of DataP.
            ReportPositionStatistics(Packet.DataP, CInt(LogTime / SampleInterval * 0.1), CInt(LogTime / SampleInterval * 0.9))
            ReportVelocityStatistics(Packet.DataP, DataVelo, CInt(LogTime / SampleInterval * 0.1), CInt(LogTime / SampleInterval * 0.9))
            ReportAccelStatistics(DataOutput, DataAccel, CInt(LogTime / SampleInterval * 0.1), CInt(LogTime / SampleInterval * 0.9))
        End If
    End Sub

    Private Sub DispRetrievedParamValues(ByVal CSV_data As clsFileOps.clsCSV_Data)
        ' The two labels sit side by side. Titles and values are both split by vbCrLf into five
        ' rows, so their order must stay paired.
        lblParams.Text = "Log Time:" & vbCrLf & "Sampling:" & vbCrLf & "Model:" & vbCrLf & "Serial No:" & vbCrLf & "Version:"
        With CSV_data
            lblParamValues.Text = .Duration.ToString & "ms" & vbCrLf & .SamplingInterval.ToString("0.00") & "ms" & vbCrLf & .Model & vbCrLf & .SerialNumber & vbCrLf & .Firmware
        End With
    End Sub

    Private Sub AssignTooltips()
        ToolTip1.SetToolTip(cbWatch, "automatically displays the event data" & vbCrLf & "in the directory and the subdirectories" & vbCrLf & "when a new event is generated.")
        ToolTip1.SetToolTip(lblFilePath, "this root directory is where the event files" & vbCrLf & "are stored. It is the root of all file operations." & vbCrLf & "change this setting under ""File-> Default Path"".")
        ToolTip1.SetToolTip(btnStartMonitor, "starts or stops the capturing of event data.")
        ToolTip1.SetToolTip(pbCPU, "shows in percent how busy the CPU is")
        ToolTip1.SetToolTip(lblRunning, "blinking when monitoring data")
        ToolTip1.SetToolTip(lblPosCntr, "measured movement")
        ToolTip1.SetToolTip(tbSimLevel, "use this slider to simulate angular movement")
        ToolTip1.SetToolTip(lblParams, "setup information of the head monitoring system" & vbCrLf & "change the settings under ""Setup-> Parameters"".")
        ToolTip1.SetToolTip(lblParamValues, "setup information of the head monitoring system" & vbCrLf & "change the settings under ""Setup-> Parameters"".")
    End Sub

    Private Sub tsMnuCopyGraph_Click(sender As Object, e As EventArgs) Handles tsMnuCopyGraph.Click, mnuCopyGraph.Click
        Dim ChartImage As Bitmap = GetCombineWindows()
        ' SetImage puts it there as a bitmap (Mono's SetDataObject with a bare bitmap offers no
        ' format) and keeps it after the application exits.
        Clipboard.SetImage(ChartImage)
    End Sub

    Private Sub tsmnuZoom_Click(sender As Object, e As EventArgs) Handles tsmnuZoom.Click
        If tsmnuZoom.Checked Then
            ' Zooms the X view to the middle 40 % of the axis. For example, a maximum of 1000
            ' shows 300 to 700. The x labels are rebuilt after each zoom.
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoom(Chart1.ChartAreas(0).AxisX.Maximum * 0.3, Chart1.ChartAreas(0).AxisX.Maximum * 0.7)
            MakeXAxisLabels()
        Else
            ' ZoomReset(10) undoes up to ten stacked zoom steps, which returns the full view after
            ' the user has also zoomed by hand.
            Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset(10)
            MakeXAxisLabels()
        End If
    End Sub

    Private Sub Chart1_AxisViewChanged(ByVal sender As Object, ByVal e As ViewEventArgs) Handles Chart1.AxisViewChanged
        ' Keeps the menu check in step with zooms and scrolls made directly on the chart.
        tsmnuZoom.Checked = Me.Chart1.ChartAreas(0).AxisX.ScaleView.IsZoomed
        MakeXAxisLabels()
    End Sub

#Region "Measurement"

    Private Sub Chart1_CursorPositionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.CursorPositionChanged
        SetCursorPosition(e.Axis, e.NewPosition)
        MeasurementVisible(True)
    End Sub

    ''' <summary>
    ''' Acts only on X cursor events and reads Y from CursorY at the same moment. The previous click
    ''' becomes the reference: lines are drawn at the old CpX and CpY, and CursLine spans from there
    ''' by the relative offsets. AbsX converts axis units to ms. Example: axis maximum 4000, LogTime
    ''' 2000, position 1000 gives 500 ms.
    ''' </summary>
    Private Sub SetCursorPosition(ByVal chartAxis As Axis, ByVal position As Double)
        Dim AbsX, AbsY As Double
        If Not Double.IsNaN(position) Then
            If chartAxis.AxisName = AxisName.X Then
                AbsX = position * LogTime / chartAxis.Maximum
                ' The relative offset must be taken before CpX is overwritten a few lines below.
                ' The same order holds for relCpY and CpY.
                relCpX = position - CpX
                ' Right after a clear, NewCursor suppresses the reference annotations, so the
                ' first click only records a point.
                If Not NewCursor Then
                    DirectCast(Chart1.Annotations("CursRefVer"), VerticalLineAnnotation).X = CpX
                    DirectCast(Chart1.Annotations("CursLine"), LineAnnotation).X = CpX
                End If
                CpX = position
                AbsY = Chart1.ChartAreas(0).CursorY.Position
                relCpY = AbsY - CpY
                If Not NewCursor Then
                    DirectCast(Chart1.Annotations("CursRefHor"), HorizontalLineAnnotation).Y = CpY
                    DirectCast(Chart1.Annotations("CursLine"), LineAnnotation).Y = CpY
                    DirectCast(Chart1.Annotations("CursLine"), LineAnnotation).Width = relCpX
                    DirectCast(Chart1.Annotations("CursLine"), LineAnnotation).Height = relCpY
                End If
                CpY = AbsY
                NewCursor = False
                MeasurementValues(AbsX, AbsY, relCpX * LogTime / chartAxis.Maximum, relCpY)
            End If
        End If
    End Sub

    Private Sub ClearMeasurementCursors()
        ' Resets the two-click cycle. The next click records a start point, and the reference
        ' lines and connecting line are collapsed to zero size.
        NewCursor = True
        MeasurementVisible(False)
        Chart1.ChartAreas(0).CursorX.Position = Double.NegativeInfinity
        Chart1.ChartAreas(0).CursorY.Position = Double.NegativeInfinity
        DirectCast(Chart1.Annotations("CursRefHor"), LineAnnotation).Y = 0
        DirectCast(Chart1.Annotations("CursRefVer"), LineAnnotation).X = 0
        DirectCast(Chart1.Annotations("CursLine"), LineAnnotation).Height = 0
        DirectCast(Chart1.Annotations("CursLine"), LineAnnotation).Width = 0
    End Sub

    Private Sub mnuClearMeasurement_Click(sender As Object, e As EventArgs) Handles mnuClearMeasurement.Click
        ClearMeasurementCursors()
    End Sub

    Private Sub MeasurementVisible(ByVal Visible As Boolean)
        Chart1.Annotations("anMeasGroup").Visible = Visible
    End Sub

    ''' <summary>
    ''' Keeps the last shown values in the MV fields and fills the readout according to
    ''' MeasureSelector. Selector values other than 0 to 2 leave the texts as they were.
    ''' </summary>
    Private Sub MeasurementValues(ByVal AbsValX As Double, ByVal AbsValY As Double, ByVal RelValX As Double, ByVal RelValY As Double)
        Dim RelVal As Double
        Dim MeasGroup As AnnotationGroup = DirectCast(Chart1.Annotations("anMeasGroup"), AnnotationGroup)
        MVXabs = AbsValX
        MVYabs = AbsValY
        MVXrel = RelValX
        MVYrel = RelValY
        Dim AbsVal As Double
        Select Case MeasureSelector
            Case 0
                DirectCast(MeasGroup.Annotations("anMeasureTitle1"), TextAnnotation).Text = "Time[ms] =" & vbCrLf & "  Y[mm] ="
                DirectCast(MeasGroup.Annotations("anMeasureValue1"), TextAnnotation).Text = AbsValX.ToString("0") & vbCrLf & AbsValY.ToString("0.00")
                DirectCast(MeasGroup.Annotations("anMeasureValue2"), TextAnnotation).Text = RelValX.ToString("0") & vbCrLf & RelValY.ToString("0.00")
            Case 1
                DirectCast(MeasGroup.Annotations("anMeasureTitle1"), TextAnnotation).Text = "Time[ms] =" & vbCrLf & "  V[mm/s] ="
                ' Maps the Y cursor from the position axis linearly onto the secondary axis range.
                ' Example: AxisY 0 to 10 and AxisY2 0 to 500 turn Y = 4 into 200.
                AbsVal = (AbsValY - Chart1.ChartAreas(0).AxisY.Minimum) / (Chart1.ChartAreas(0).AxisY.Maximum - Chart1.ChartAreas(0).AxisY.Minimum) * (Chart1.ChartAreas(0).AxisY2.Maximum - Chart1.ChartAreas(0).AxisY2.Minimum) + Chart1.ChartAreas(0).AxisY2.Minimum
                ' A difference needs only the scale ratio and no offset. For example, 2 on the 0
                ' to 10 axis becomes 100.
                RelVal = RelValY / (Chart1.ChartAreas(0).AxisY.Maximum - Chart1.ChartAreas(0).AxisY.Minimum) * (Chart1.ChartAreas(0).AxisY2.Maximum - Chart1.ChartAreas(0).AxisY2.Minimum)
                DirectCast(MeasGroup.Annotations("anMeasureValue1"), TextAnnotation).Text = AbsValX.ToString("0") & vbCrLf & AbsVal.ToString("0.00")
                DirectCast(MeasGroup.Annotations("anMeasureValue2"), TextAnnotation).Text = RelValX.ToString("0") & vbCrLf & RelVal.ToString("0.00")
            Case 2
                DirectCast(MeasGroup.Annotations("anMeasureTitle1"), TextAnnotation).Text = "Time[ms] =" & vbCrLf & "  A[mm/s2] ="
                ' Same mapping as the velocity case, but the target range is AxisY2 of the second
                ' chart area.
                AbsVal = (AbsValY - Chart1.ChartAreas(0).AxisY.Minimum) / (Chart1.ChartAreas(0).AxisY.Maximum - Chart1.ChartAreas(0).AxisY.Minimum) * (Chart1.ChartAreas(1).AxisY2.Maximum - Chart1.ChartAreas(1).AxisY2.Minimum) + Chart1.ChartAreas(1).AxisY2.Minimum
                RelVal = RelValY / (Chart1.ChartAreas(0).AxisY.Maximum - Chart1.ChartAreas(0).AxisY.Minimum) * (Chart1.ChartAreas(1).AxisY2.Maximum - Chart1.ChartAreas(1).AxisY2.Minimum)
                DirectCast(MeasGroup.Annotations("anMeasureValue1"), TextAnnotation).Text = AbsValX.ToString("0") & vbCrLf & AbsVal.ToString("0.00")
                DirectCast(MeasGroup.Annotations("anMeasureValue2"), TextAnnotation).Text = RelValX.ToString("0") & vbCrLf & RelVal.ToString("0.00")
        End Select
    End Sub
#End Region

#Region "Measurement declaration"
    'to remember the last cursor position
    Private relCpX As Double 'relative cursor position X
    Private relCpY As Double 'relative cursor position Y

    ''' <summary>
    ''' CpX is in X axis units, not ms; CpY is in the units of the first area's Y axis.
    ''' </summary>
    Private CpX As Double 'cursor position
    Private CpY As Double 'cursor position

    Private NewCursor As Boolean 'first time define cursor after clear the cursor
    Private MVXabs, MVXrel As Double
    Private MVYabs, MVYrel As Double
#End Region

#Region "File Form functions"

    Private Sub FSW1_Changed(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles FSW1.Changed, FSW1.Created
        'Do not really care if file has been modified or not, just care that it has
        Static LastFileName As String = " " 'set flag to something so the file test will pass
        ' A file usually raises several Created and Changed events. The Static name survives
        ' between calls, so only the first event for a name loads it. A later file whose name
        ' without extension matches the previous one is skipped, even from another folder.
        If LastFileName <> Path.GetFileNameWithoutExtension(e.FullPath) Then
            Application.DoEvents()
            LastFileName = Path.GetFileNameWithoutExtension(e.FullPath)
            AddFileToViewBox(e.FullPath)
            RetrieveFile(e.FullPath)
            Thread.Sleep(100)
        End If
    End Sub

    Private Sub cbWatch_Click(sender As Object, e As EventArgs) Handles cbWatch.Click
        ' Black clears the red warning set when saving.
        Me.FSW1.EnableRaisingEvents = cbWatch.Checked
        cbWatch.ForeColor = Color.Black

    End Sub


    ''' <summary>
    ''' Inserts newest first and drops the bottom entry once there are more than 100. Sub-item 1
    ''' keeps the full path that lvFiles_MouseClick loads.
    ''' </summary>
    Private Sub AddFileToViewBox(ByVal Path As String)
        Dim NewInsert As New ListViewItem(System.IO.Path.GetFileNameWithoutExtension(Path))
        NewInsert.SubItems.Add(Path)
        lvFiles.Items.Insert(index:=0, item:=NewInsert)
        If lvFiles.Items.Count > 100 Then
            'delete last item
            lvFiles.Items.RemoveAt(index:=lvFiles.Items.Count - 1)
        End If

    End Sub

    Private Sub lvFiles_MouseClick(sender As Object, e As EventArgs) Handles lvFiles.MouseClick
        'get file path
        Dim Path = lvFiles.SelectedItems(0).SubItems(1).Text
        Application.UseWaitCursor = True
        RetrieveFile(Path)
        Application.UseWaitCursor = False
    End Sub
#End Region


    Private Sub Window_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ShowFilePath()

    End Sub

    Private Sub timerDisplay_Tick(sender As Object, e As EventArgs) Handles timerDisplay.Tick
        'fastest we ever want to turn digitizer is at 1 full frame in 8 ms, or 125 counts per second
        'set clock to pick up at least 2 full frames in times possible
        Dim PosCntTxt As String
        Dim PosCntValue As Double

        ' The first tick runs at 2000 ms, and then the timer switches to the faster 333 ms rate.
        If Me.timerDisplay.Interval = 2000 Then
            timerDisplay.Interval = 333
        End If

        ' While not monitoring, the live position is shown and the trigger packet is cleared.
        ' While monitoring, the trigger is checked against LogTime in seconds instead.
        If LedMonitorON.Tag <> True Then
            If Not Me.Simulate Then
                PosCntTxt = MR330.R001_PositionCount
                ' If parsing fails, PosCntValue is set to 0 and the readout shows 0.00.
                Double.TryParse(PosCntTxt, PosCntValue)
                ' Counts at or above half the full count are shifted down by the full count, so
                ' the absolute counter reads as a signed position on either side of zero.
                If PosCntValue < GlobalStuff.AbsoluteCountHalf Then
                    Me.lblPosCntr.Text = (PosCntValue * ScaleFactor).ToString("0.00")
                Else
                    Me.lblPosCntr.Text = ((PosCntValue - GlobalStuff.AbsoluteFullCount) * ScaleFactor).ToString("0.00")
                End If

            Else
                ' In simulation the slider level is treated as a raw count and goes through the
                ' same signed conversion.
                PosCntValue = SimLevel
                If PosCntValue < GlobalStuff.AbsoluteCountHalf Then
                    Me.lblPosCntr.Text = (PosCntValue * ScaleFactor).ToString("0.00")
                Else
                    Me.lblPosCntr.Text = ((PosCntValue - GlobalStuff.AbsoluteFullCount) * ScaleFactor).ToString("0.00")
                End If

            End If
            pktTrigger.Clear()
            ' The test positioning window mirrors the same text the main readout shows.
            TestPositioning.txtDisplay.Text = Me.lblPosCntr.Text


        Else
            'check for overflow
            If pktTrigger.CheckTrigger(CInt(My.Settings.LogTime / 1000)) Then
                ' Clicks btnStartMonitor, the start and stop control, once the trigger check
                ' reports true.
                Me.btnStartMonitor.PerformClick()
            End If
            PosCntValue = CDbl(lblPosCntr.Text)
        End If

        'display cpu
        Me.pbCPU.Value = CInt(Me.LoadCtr.NextValue)
        Me.lblCPUTime.Text = Me.pbCPU.Value.ToString.PadLeft(2) & "%"

        ' Shows the current clock time. This is why RetrieveFile stops this timer before writing
        ' the file's own time.
        DirectCast(Chart1.Annotations("anTime"), TextAnnotation).Text = LogToFile.GetNowDateString & "  -  " & LogToFile.GetNowTimeString

    End Sub

    Private Sub btnGetFiles_Click(sender As Object, e As EventArgs) Handles btnGetFiles.Click
        ' Only adds the chosen files to the list without loading them. Each is inserted at the
        ' top, so the last selected ends up first.
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.InitialDirectory = My.Settings.LogFilePath
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = My.Settings.FilePrefix
        OpenFileDialog1.Filter = "CSV File (*.csv)|*.csv"
        Dim FileName As String
        Dim files() As String
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            files = OpenFileDialog1.FileNames
            For Each FileName In files
                AddFileToViewBox(FileName)
            Next
        End If
    End Sub

    Private Sub btnFileDelete_Click(sender As Object, e As EventArgs) Handles btnFileDelete.Click
        ' Empties the list only; the files on disk stay.
        lvFiles.Items.Clear()
    End Sub

    Private Sub TestRepeatabilityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestRepeatabilityToolStripMenuItem.Click
        'force settings to set up settings
        My.Settings.LogTime = 30000
        My.Settings.PreTrigger = CInt(My.Settings.LogTime / 2)
        My.Settings.Trigger = 400
        My.Settings.YAxisPosMax = 1200
        My.Settings.YAxisPosMin = 0
        My.Settings.Save()
        LoadParameters()
        DispParamValues()
        SeriesPosition.Points.Clear()
        SeriesAccel.Points.Clear()
        SeriesVelocity.Points.Clear()
        ChartSetup()
        TestPositioning.Visible = True
    End Sub
End Class
