' Part of the EvviZa form that handles the measurement chart, its menus and the analysis of a
' recorded position trace. The analysis path runs from processData, which pads the position series
' to LogTime / SampleInterval points and copies it into DataOutput, to CalculateAndDrawGraph. That
' method smooths the position, derives velocity and acceleration into DataVelo and DataAccel,
' plots all three and reports statistics between the detected start and end of movement. The
' result is then logged along with a PNG of the chart and results panel. Dragging the
' AutoStartLine and AutoEndLine annotations re-runs the same statistics over the range they mark,
' and the clipboard and print actions read the same series.
Imports System.Drawing
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.Ports


Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Threading
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging


Partial Public Class EvviZa
    Inherits System.Windows.Forms.Form

    '''<summary>Draw invisible annotations on graph</summary>
    Private Sub AddAutoTestAnnotation()
        ' Builds three annotations: a horizontal helper named "VeloHor" and two draggable vertical
        ' markers, AutoStartLine and AutoEndLine, which the position-changing handler reads back
        ' as sample positions.
        Dim area As ChartArea = Chart1.ChartAreas(0)
        Dim Helper As HorizontalLineAnnotation


        ' The helper has zero width at X 0 and sits 5 units above AxisY's maximum, measured on
        ' AxisY2, so it draws no visible segment.
        Helper = New HorizontalLineAnnotation()
        Helper.IsSizeAlwaysRelative = False
        Helper.Name = "VeloHor"
        Helper.AxisX = area.AxisX
        Helper.AxisY = area.AxisY2
        Helper.LineWidth = 2
        Helper.X = 0
        Helper.Width = 0
        Helper.Y = area.AxisY.Maximum + 5
        Helper.LineDashStyle = ChartDashStyle.Solid
        Helper.LineColor = Color.Brown
        Helper.StartCap = LineAnchorCapStyle.None
        Helper.EndCap = LineAnchorCapStyle.None
        Chart1.Annotations.Add(Helper)

        ' IsSizeAlwaysRelative False makes X, Y and Height axis values rather than percentages, so
        ' the marker's X can be used directly as a sample position.
        AutoStartLine = New VerticalLineAnnotation()
        AutoStartLine.Name = "AutoStartLine"
        AutoStartLine.IsSizeAlwaysRelative = False
        AutoStartLine.AxisX = Chart1.ChartAreas(0).AxisX
        AutoStartLine.AxisY = area.AxisY
        AutoStartLine.LineWidth = 2
        ' The marker covers half of AxisY's maximum and is anchored at a quarter of it, so it
        ' stays inside the plot at the axis range present when this runs.
        AutoStartLine.Height = area.AxisY.Maximum / 2
        ' Starting at X -500 keeps the marker left of any non-negative sample position until the
        ' user drags it in.
        AutoStartLine.X = -500
        AutoStartLine.Y = area.AxisY.Maximum / 4
        AutoStartLine.AllowAnchorMoving = False
        AutoStartLine.AnchorY = AutoStartLine.Y
        AutoStartLine.LineDashStyle = ChartDashStyle.Solid
        AutoStartLine.LineColor = Color.Brown
        AutoStartLine.StartCap = LineAnchorCapStyle.None
        AutoStartLine.EndCap = LineAnchorCapStyle.None
        ' AllowMoving lets the user drag the marker, and each drag raises
        ' AnnotationPositionChanging.
        AutoStartLine.AllowMoving = True
        AutoStartLine.ClipToChartArea = Chart1.ChartAreas(0).Name
        Chart1.Annotations.Add(AutoStartLine)

        ' The end marker is configured like the start marker, except it leaves AllowAnchorMoving
        ' and AnchorY at their defaults.
        AutoEndLine = New VerticalLineAnnotation()
        AutoEndLine.Name = "AutoEndLine"
        AutoEndLine.IsSizeAlwaysRelative = False
        AutoEndLine.AxisX = Chart1.ChartAreas(0).AxisX
        AutoEndLine.AxisY = area.AxisY
        AutoEndLine.LineWidth = 2
        AutoEndLine.Height = area.AxisY.Maximum / 2
        AutoEndLine.X = -500
        AutoEndLine.Y = area.AxisY.Maximum / 4
        AutoEndLine.LineDashStyle = ChartDashStyle.Solid
        AutoEndLine.LineColor = Color.Brown
        AutoEndLine.StartCap = LineAnchorCapStyle.None
        AutoEndLine.EndCap = LineAnchorCapStyle.None
        AutoEndLine.AllowMoving = True
        AutoEndLine.ClipToChartArea = Chart1.ChartAreas(0).Name
        Chart1.Annotations.Add(AutoEndLine)

        area = Nothing

    End Sub
    '''<summary>Fill graph Series with data</summary>
    Private Sub FillSeries(ByVal DataPoints As Double(), ByVal ToSeries As Series)
        ' Overwrites existing points in place instead of rebuilding the series, and never removes
        ' points. Example: with 5 existing points and 3 values, points 0 to 2 get the values and 3
        ' to 4 are set to 0. With 3 points and 5 values, points 0 to 2 are overwritten and 2 new
        ' points are appended.
        Dim i, j As Integer

        'Fill the Series with data. 
        'Avoiding series.addrange as it requires conversion of Array to IEnumerable.
        If DataPoints.Count < ToSeries.Points.Count Then
            For i = 0 To DataPoints.Count - 1
                ToSeries.Points(i).SetValueY(DataPoints(i))
            Next i
            ' After the loop, i is one past its last value, which is DataPoints.Count, so the next
            ' loop starts at the first point not yet written.
            j = i
            For i = j To ToSeries.Points.Count - 1
                ToSeries.Points(i).SetValueY(0)
            Next i
        Else
            For i = 0 To ToSeries.Points.Count - 1
                ToSeries.Points(i).SetValueY(DataPoints(i))
            Next i
            j = i
            For i = j To DataPoints.Count - 1
                ToSeries.Points.AddY(DataPoints(i))
            Next
        End If

    End Sub
    '''<summary>Clear/Empty graph Series</summary>
    Private Sub ClearSeries()
        Dim i As Integer

        ' Only the position series is zeroed, and its point count stays unchanged.
        For i = 0 To SeriesPosition.Points.Count - 1
            SeriesPosition.Points(i).SetValueY(0)
        Next i

    End Sub
    Private Sub Chart1_AnnotationPositionChanging(sender As Object, e As EventArgs) _
        Handles Chart1.AnnotationPositionChanging
        ' Only the vertical markers trigger a recalculation. Both markers' X values are read every
        ' time, whichever one moved, and CInt rounds them to whole sample positions.
        If TypeOf sender Is VerticalLineAnnotation Then
            ReportPositionStatistics(DataOutput, CInt(AutoStartLine.X), CInt(AutoEndLine.X))
            ReportVelocityStatistics(DataOutput, DataVelo, CInt(AutoStartLine.X), CInt(AutoEndLine.X))
            ReportAccelStatistics(DataOutput, DataAccel, CInt(AutoStartLine.X), CInt(AutoEndLine.X))
        End If
    End Sub

    Private Sub Chart1_GetToolTipText(sender As Object, e As ToolTipEventArgs) _
        Handles Chart1.GetToolTipText
        Dim TimeUnits As Double
        Dim i As Integer

        ' SampleInterval is in milliseconds, so a point's time in seconds is its index times
        ' SampleInterval / 1000. Example: with a 2 ms interval, point 1500 shows 3.0 s.
        TimeUnits = SampleInterval / 1000
        If e.HitTestResult.ChartElementType = ChartElementType.DataPoint Then
            i = e.HitTestResult.PointIndex
            Dim dp = e.HitTestResult.Series.Points(i)
            Dim Amp As Double = dp.YValues(0)
            ' Series with other names leave the tooltip text unchanged.
            If e.HitTestResult.Series.Name = "Position" Then
                e.Text = "Position" & vbCrLf & Amp.ToString("0.00") & "mm at " & (i * TimeUnits).ToString("0.0") & "s"
            ElseIf e.HitTestResult.Series.Name = "Velocity" Then
                e.Text = "Velocity" & vbCrLf & Amp.ToString("0.0") & "mm/s at " & (i * TimeUnits).ToString("0.0") & "s"
            ElseIf e.HitTestResult.Series.Name = "Acceleration" Then
                e.Text = "Acceleration" & vbCrLf & Amp.ToString("0.0") & "mm/s2  at " & (i * TimeUnits).ToString("0.0") & "s"
            End If
        End If
    End Sub

    Private Sub Chart1_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Chart1.MouseDown
        Dim res As HitTestResult = Chart1.HitTest(e.X, e.Y)
        ' Right-clicking an annotation only beeps.
        If res.ChartElementType = ChartElementType.Annotation And e.Button = Windows.Forms.MouseButtons.Right Then
            Beep()
        End If
    End Sub
    '''<summary>Event handler for double-clicking the graph</summary>
    '''<remarks>Debug messages added for future use</remarks>
    Private Sub Chart1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Chart1.MouseDoubleClick
        Dim result As HitTestResult = Chart1.HitTest(e.X, e.Y)
        If result.ChartElementType = ChartElementType.Axis Then
            Debug.WriteLine(result.Axis.Name)
        ElseIf result.ChartElementType = ChartElementType.AxisLabels Then
            Debug.WriteLine(result.Axis.Name)
        End If
    End Sub
    '''<summary>Display selected parameters specified in Dialog Box</summary>
    Private Sub DispParamValues()

        lblParams.Text = "Window Time:" & vbCrLf &
        "Sampling:" & vbCrLf &
        "Resolution:"

        ' LogTime is held in milliseconds and shown in seconds, so 5000 displays as "5s".
        lblParamValues.Text = (LogTime / 1000.0).ToString & "s" & vbCrLf &
        SampleInterval.ToString("0.00") & "ms" & vbCrLf &
        ScaleFactor.ToString("0.000") & "mm"

        ShowFilePath()

    End Sub
    Private Sub ShowFilePath()
        Dim Maxchr As Integer
        Dim PathFile As String

        ' Allows about one character per 8 pixels of form width beyond 150. Example: a width of
        ' 950 gives 100 characters.
        Maxchr = (Me.Width - 150) / 8
        If LogFilePath.Length > Maxchr Then
            ' A long path keeps its first three characters and its last Maxchr characters, with "
            ' ...  " between them.
            PathFile = LogFilePath.Substring(0, 3) & "  ...  " &
            LogFilePath.Substring(LogFilePath.Length - Maxchr, Maxchr)
        Else
            PathFile = LogFilePath
        End If

        If My.Settings.Mode = OpMode.Analyzer Then
            lblFilePath.Text = "Path Watched:  " & PathFile
        Else
            lblFilePath.Text = "Log File Path:  " & PathFile
        End If

    End Sub

    Private Sub mnuSetupParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParameters.Click

        ' Static keeps the access code between openings of the dialog, so it is handed back to
        ' each new dialog.
        Static AccessCode As String = ""
        Dim DialogParam As New frmParameters()

        DialogParam.AccessCode = AccessCode

        ' Current settings are saved before the dialog opens. They are read back with
        ' LoadParameters only when the dialog returns OK.
        SaveSettings()

        DialogParam.SetMR330 = MR330
        DialogParam.HrdwrInterval = HrdwrTimeIntvl

        If DialogParam.ShowDialog(Me) = DialogResult.OK Then
            LoadParameters()
            DispParamValues()
            ' New parameters can change the sample count and scaling, so all three series are
            ' emptied before ChartSetup rebuilds the chart.
            SeriesPosition.Points.Clear()
            SeriesAccel.Points.Clear()
            SeriesVelocity.Points.Clear()
            ChartSetup()
        End If

        AccessCode = DialogParam.AccessCode

        ' The restart question is asked whether or not the dialog returned OK.
        If DialogParam.RestartRequired Then
            If MsgBox("Changing the Mode requires the program to restart." & vbCrLf &
                      "Do you want to restart?",
                      MsgBoxStyle.YesNo, "Restart Required") = MsgBoxResult.Yes Then
                Application.Restart()
            End If
        End If

    End Sub

    Private Sub mnuDefaultPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDefaultPath.Click

        FolderBrowserDialog1.SelectedPath = LogFilePath
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The file watcher is pointed at the new folder at once, and the label and stored
            ' settings follow.
            LogFilePath = FolderBrowserDialog1.SelectedPath
            FSW1.Path = LogFilePath

            DispParamValues()
            SaveSettings()
        End If

    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        printdocument1.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = printdocument1
        If PrintPreviewDialog1.ShowDialog() = DialogResult.OK Then
            printdocument1.Print()
        End If

    End Sub

    Private Sub mnuPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageSetup.Click

        printdocument1.DefaultPageSettings.Landscape = True
        PageSetupDialog1.Document = printdocument1
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
            printdocument1.PrinterSettings = PageSetupDialog1.PrinterSettings
            ' StandardPrintController prints without the progress dialog. Printing starts as soon
            ' as page setup is confirmed.
            printdocument1.PrintController = New Drawing.Printing.StandardPrintController
            printdocument1.Print()
        End If

    End Sub

    Dim WithEvents printdocument1 As New Drawing.Printing.PrintDocument

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printdocument1.PrintPage
        Dim Image As Drawing.Bitmap
        Dim r As Double

        'Create Image
        Image = GetCombineWindows()
        ' Keeps the image's aspect ratio at a fixed width of 800. Example: a 1200 by 600 image is
        ' drawn 800 by 400, with its top-left corner at 150,150.
        r = Image.Height / Image.Width

        e.Graphics.DrawImage(Image, 150, 150, 800, CInt(800 * r))
        ' GetCombineWindows hands ownership of the bitmap to the caller, so it is disposed here
        ' after drawing.
        Image.Dispose()

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        ' Lines are thickened to 3 for the printout and set back to 2 once Print returns.
        SeriesPosition.BorderWidth = 3
        SeriesVelocity.BorderWidth = 3
        SeriesAccel.BorderWidth = 3
        Chart1.Invalidate()

        printdocument1.DefaultPageSettings.Landscape = True
        printdocument1.PrintController = New Drawing.Printing.StandardPrintController
        printdocument1.Print()

        SeriesPosition.BorderWidth = 2
        SeriesVelocity.BorderWidth = 2
        SeriesAccel.BorderWidth = 2
        Chart1.Invalidate()

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub mnuSetupEncoder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupEncoder.Click
        Dim frmZapper As ZapView
        Dim frmZappy As Zappy

        ' The display timer is stopped while an encoder dialog is open, so it does not run while
        ' that dialog is in use, and it is restarted afterwards.
        timerDisplay.Stop()
        System.Threading.Thread.Sleep(100)

        If My.Settings.Device = Devices.MR330 Then
            frmZapper = New ZapView()
            frmZapper.MR330 = MR330
            frmZapper.ShowDialog()
        ElseIf My.Settings.Device = Devices.MR320 Then
            ' For this device the port is closed, and its name and baud rate are handed to the
            ' Zappy dialog. When the dialog closes, Initport reopens it.
            MR330.Close()
            System.Threading.Thread.Sleep(50)
            frmZappy = New Zappy
            frmZappy.ComPort = MR330.ComPortName
            frmZappy.Baudrate = MR330.Baudrate
            frmZappy.ShowDialog()
            Application.DoEvents()
            System.Threading.Thread.Sleep(50)
            Application.DoEvents()
            MR330.Initport()  'Wakeup
            System.Threading.Thread.Sleep(50)
        End If
        System.Threading.Thread.Sleep(100)
        timerDisplay.Start()

    End Sub

    Private Sub tsmnuGrabData_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsmnuGrabData.Click
        Dim strWriteCSV As IO.StringWriter = New IO.StringWriter
        Dim StartIndex, i, PointCount As Integer
        Dim Area As ChartArea
        Dim TText As String
        Dim Tchar As String
        Dim PvtTime() As String
        Dim LogTimeStart As Double
        Dim ProgressBar As frmWait
        Dim ViewMax As Integer
        Dim OrigTime As Date

        Me.Refresh()
        Application.DoEvents()

        Area = Chart1.ChartAreas(0)
        ' The capture time is read from the anTime annotation. Apostrophes and spaces are removed,
        ' and the text is split on '.', ':' and '-' into at most six parts, read as day, month,
        ' year, hour, minute and second.
        TText = CType(Chart1.Annotations("anTime"), TextAnnotation).Text
        TText = TText.Replace("'", " ")
        TText = TText.Replace(" ", "")
        Tchar = ".:-"
        PvtTime = TText.Split(Tchar.ToCharArray, 6)
        Try
            OrigTime = New DateTime(PvtTime(2), PvtTime(1), PvtTime(0), PvtTime(3), PvtTime(4), PvtTime(5))
        Catch ex As Exception
            ' Any text that does not parse falls back to the current time.
            OrigTime = Now
        End Try

        ' When zoomed, only the visible range is copied, and its start time is offset by
        ' StartIndex * SampleInterval milliseconds. Otherwise the full axis range is copied from
        ' time 0.
        If Area.AxisX.ScaleView.IsZoomed Then
            StartIndex = Area.AxisX.ScaleView.ViewMinimum
            ViewMax = Area.AxisX.ScaleView.ViewMaximum
            LogTimeStart = StartIndex * SampleInterval
        Else
            StartIndex = Area.AxisX.Minimum
            ViewMax = Area.AxisX.Maximum
            LogTimeStart = 0
        End If
        PointCount = ViewMax - StartIndex
        ' The TimeSpan constructor takes whole milliseconds, so LogTimeStart is converted to an
        ' Integer here.
        OrigTime = OrigTime.Add(New System.TimeSpan(0, 0, 0, 0, LogTimeStart))

        strWriteCSV.WriteLine(Chart1.Titles(0).Text)
        strWriteCSV.WriteLine("Subject" & vbTab & CType(Chart1.Annotations("anSubject"), TextAnnotation).Text)
        ' The note is added only for spans of 1000 points or fewer.
        If (ViewMax - StartIndex) <= 1000 Then
            strWriteCSV.WriteLine("NOTE: For full sampling time resolution load the *.CSV file into the graph.")
        End If
        strWriteCSV.WriteLine("Time Captured" & vbTab & CType(Chart1.Annotations("anTime"), TextAnnotation).Text)
        strWriteCSV.WriteLine("Date" & vbTab & OrigTime.ToShortDateString)
        strWriteCSV.WriteLine("Time Start Graph" & vbTab & OrigTime.ToLongTimeString)
        strWriteCSV.WriteLine("Time [ms]" & vbTab & "Position [mm]" & vbTab & "Velocity [mm/s]" & vbTab & "Acceleration [mm/s2]")
        Area = Nothing
        TText = strWriteCSV.ToString

        ProgressBar = New frmWait
        ProgressBar.pbWait.Minimum = StartIndex
        ProgressBar.pbWait.Maximum = ViewMax
        ProgressBar.lblDatapoints.Text = "Processing " & (ViewMax - StartIndex).ToString & "Data Points"

        ' The progress window appears only for more than 10000 points, but it is always created
        ' and closed.
        If PointCount > 10000 Then
            ProgressBar.Show()
        End If
        Application.DoEvents()

        ' ViewMax is capped at the last point index, and the loop stops one short of it. Each row
        ' is tab-separated, with its time advancing by SampleInterval.
        If ViewMax >= SeriesPosition.Points.Count Then
            ViewMax = SeriesPosition.Points.Count - 1
        End If
        For i = StartIndex To ViewMax - 1
            strWriteCSV.WriteLine("{0:0.00}" & vbTab & "{1:0.000}" & vbTab &
                                  "{2:0.000}" & vbTab & "{3:0.000}",
                                  LogTimeStart, SeriesPosition.Points(i).YValues(0),
                                  SeriesVelocity.Points(i).YValues(0),
                                  SeriesAccel.Points(i).YValues(0))
            LogTimeStart = LogTimeStart + SampleInterval
            ProgressBar.pbWait.Value = i
        Next


        ProgressBar.Close()

        ' The whole text, header and rows, is placed on the clipboard; nothing is written to disk.
        Clipboard.SetText(strWriteCSV.ToString)


    End Sub

    Private Sub tbSimLevel_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSimLevel.Scroll

        TrigSim = tbSimLevel.Value

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim AboutBox As frmAboutBox = New frmAboutBox()
        AboutBox.ShowDialog()
    End Sub


    Private Sub GetBasePath()

        BasePath = AppDomain.CurrentDomain.BaseDirectory
        Dim mid As Integer

        ' When running from a build output folder, BasePath is cut back to the folder that holds
        ' "bin", keeping the trailing backslash. Example: "C:\App\bin\Debug\" becomes "C:\App\". A
        ' match at index 0 is ignored.
        mid = BasePath.IndexOf("\bin\", StringComparison.CurrentCultureIgnoreCase)
        If mid > 0 Then
            BasePath = BasePath.Substring(0, mid + 1)
        End If
    End Sub

    Private Sub mnuInstructions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInstructions.Click
        Try
            ' Opens the PDF reader on BasePath's Documents folder with the hint "inst". Any
            ' failure is only reported in a message box.
            pdf = New frmPDFReader
            pdf.SetNameHint = "inst"
            pdf.SetPathName = BasePath & "Documents\"
            pdf.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PositionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionToolStripMenuItem.Click
        ' MeasureSelector picks the series measured: 0 for position, 1 for velocity and 2 for
        ' acceleration. The stored cursor values are then re-evaluated against it.
        MeasureSelector = 0
        MeasurementValues(MVXabs, MVYabs, MVXrel, MVYrel)
    End Sub

    Private Sub VelocityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VelocityToolStripMenuItem.Click
        MeasureSelector = 1
        MeasurementValues(MVXabs, MVYabs, MVXrel, MVYrel)
    End Sub

    Private Sub AccelerationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccelerationToolStripMenuItem.Click
        MeasureSelector = 2
        MeasurementValues(MVXabs, MVYabs, MVXrel, MVYrel)
    End Sub

    Private Function GetCombineWindows() As Bitmap
        ' Places the chart on the left and the results panel on the right. The panel is stretched
        ' to the chart's height, and the caller must dispose the returned bitmap.
        Dim BmpTable As New Bitmap(pnlResults.Width + 1, pnlResults.Height + 1)
        Dim BmpGraph As New Bitmap(Chart1.Width + 1, Chart1.Height + 1)
        Dim BmpCombined As New Bitmap(pnlResults.Width + Chart1.Width + 2, Chart1.Height + 1)
        Dim objGraphics As Graphics

        pnlResults.DrawToBitmap(BmpTable, pnlResults.ClientRectangle())
        Chart1.DrawToBitmap(BmpGraph, Chart1.ClientRectangle())
        objGraphics = Graphics.FromImage(BmpCombined)
        objGraphics.DrawImage(BmpGraph, 0, 0, BmpGraph.Width, BmpGraph.Height)
        objGraphics.DrawImage(BmpTable, BmpGraph.Width, 0, BmpTable.Width, BmpGraph.Height)
        objGraphics.Dispose()
        BmpTable.Dispose()
        BmpGraph.Dispose()

        Return BmpCombined

    End Function

    Private Sub CalculateAndDrawGraph()

        ' The order matters. Raw position is plotted, then smoothed into DataVelo, which is turned
        ' into velocity in place. Velocity is smoothed into DataAccel, turned into acceleration in
        ' place, and passed through sFilter.SavgolFilter before plotting.
        SeriesPosition.Points.DataBindY(DataOutput)
        MakeAverage(DataOutput, DataVelo, My.Settings.SmoothPosition) ' Position Filter
        CalcVelocity(DataVelo, DataVelo)
        SeriesVelocity.Points.DataBindY(DataVelo)
        MakeAverage(DataVelo, DataAccel, My.Settings.SmoothVelocity) ' Velocity Filter
        CalcAcceleration(DataAccel, DataAccel)
        DataAccel = sFilter.SavgolFilter(DataAccel, My.Settings.SGFilter)
        SeriesAccel.Points.DataBindY(DataAccel)
        Application.DoEvents()


        ' Report statistics after scanning event.
        EventStart = FindStartMovement(DataAccel)
        EventLast = FindLastMovement(DataAccel)
        ReportPositionStatistics(DataOutput, EventStart, EventLast)
        ReportVelocityStatistics(DataOutput, DataVelo, (EventLast - EventStart) * 0.1 + EventStart, EventLast - (EventLast - EventStart) * 0.1)
        ReportAccelStatistics(DataOutput, DataAccel, EventStart, EventLast)


    End Sub

    Private Sub processData(ByVal TimeOccurred As Date)
        Dim Count, i As Integer

        ' In Analyzer mode a cancelled save dialog aborts the whole analysis and logging.
        If My.Settings.Mode = OpMode.Analyzer Then
            SaveFileDialog1.InitialDirectory = My.Settings.LogFilePath
            SaveFileDialog1.Filter = "Comma Delimited File File (*.csv)|*.csv"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.OverwritePrompt = True
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If
        Application.DoEvents()


        Count = SeriesPosition.Points.Count
        ' Pads the series with zeros to LogTime / SampleInterval points. Count ends as the larger
        ' of the existing and target counts. Example: 5000 ms at 2 ms gives 2500 points.
        For Count = Count To CInt(LogTime / SampleInterval) - 1
            SeriesPosition.Points.AddY(0.0)
        Next Count

        ' The four arrays are sized to match the series, since MakeAverage and the velocity and
        ' acceleration steps write into them by index.
        Array.Resize(DataOutput, Count)
        Array.Resize(DataVelo, Count)
        Array.Resize(DataAccel, Count)
        Array.Resize(DataSavGol, Count)

        For i = 0 To SeriesPosition.Points.Count - 1
            DataOutput(i) = SeriesPosition.Points(i).YValues(0)
        Next i

        ' Filters Position, Calculates velocity and Acceleration; Plot all three
        CalculateAndDrawGraph()
        Application.DoEvents()

        Try
            LogToFile.SaveMeasurements(DataOutput, DataVelo, DataAccel, LogTime, TimeOccurred)

            ' The PNG goes next to the log file, named after it with "p" appended.
            Using Combined As Bitmap = GetCombineWindows()
                Combined.Save(My.Settings.LogFilePath & "/" & LogToFile.GetFileName & "p" & ".png", ImageFormat.Png)
            End Using
        Catch ex As Exception
            ' On failure the monitor is stopped by clicking its button, unless its text is already
            ' "Start", and then the error is shown.
            Beep()
            If btnStartMonitor.Text <> "Start" Then btnStartMonitor.PerformClick()
            MsgBox(ex.Message.ToString, vbOKCancel, "Error")
        End Try

    End Sub

    Private Sub SaveData(ByVal TimeOccurred As DateTime)


        processData(TimeOccurred)

    End Sub

    ''' <summary>
    ''' Moving average over Avgnum points. DataOut must already be at least as long as DataSource.
    ''' </summary>
    Private Sub MakeAverage(ByVal DataSource() As Double, ByRef DataOut() As Double, ByVal Avgnum As Integer)
        Dim TmpSmth(DataSource.Length - 1) As Double
        Dim Average As Double
        Dim i, avg, WindowEnd, CenterOffset As Integer

        ' Sums are read from this copy, so results written to DataOut cannot feed back into later
        ' windows, even if both arrays are the same.
        Array.Copy(DataSource, TmpSmth, DataSource.Length)

        WindowEnd = Avgnum - 1
        ' The average goes to the window's centre: offset 1 for Avgnum 3, 2 for 5 and 3 for 7.
        CenterOffset = Avgnum \ 2
        ' Example: with 10 points and Avgnum 3, i runs 0 to 6 and fills DataOut 1 to 7, each the
        ' mean of the three points centred on it.
        For i = 0 To TmpSmth.Length - Avgnum - 1
            Average = 0
            For avg = i To i + WindowEnd
                Average = Average + TmpSmth(avg)
            Next
            DataOut(i + CenterOffset) = Average / Avgnum
        Next

        ' The first loop leaves i one past its last value, Length - Avgnum, so avg is the last
        ' index it wrote; every later slot copies that value. Example: 10 points, Avgnum 4, give
        ' the last written index 7, and slots 7 to 9 all hold it.
        avg = i + CenterOffset - 1
        For i = avg To DataOut.Length - 1
            DataOut(i) = DataOut(avg)
        Next

        ' The first CenterOffset slots never get a window of their own, so they repeat the first
        ' averaged value.
        For i = 0 To CenterOffset
            DataOut(i) = DataOut(CenterOffset)
        Next

    End Sub

End Class
