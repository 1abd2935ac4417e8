Imports System.Windows.Forms.DataVisualization.Charting
Imports MicControls
Imports System.Data.OleDb
Imports System.Timers
Imports WSMBS
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports MSGeneric
Imports AGauge10

Partial Public Class EvviZa
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Private YAxisMax As Integer 'Max Value of the Y axis
    Private YAxisMin As Integer  'Min Value of the Y axis

    Private SeriesVelocity As New Series
    Private SeriesAccel As New Series
    Private Series2 As New Series
    Private Series3 As New Series

#End Region

#Region "Chart & Annotation Setup"
    ''' <summary>
    ''' This rebuilds the whole chart and can run more than once; every collection is cleared before
    ''' it is filled. LogTime, SampleInterval, YAxisMin/YAxisMax, LogToFile and all five series must
    ''' be assigned before it runs.
    ''' </summary>
    Private Sub ChartSetup()
        'Remove all other chart areas (but keep one)
        Chart1.BeginInit()
        ' Clearing and re-adding fixes the series order and avoids duplicate series on a repeat
        ' call.
        Chart1.Series.Clear()
        Chart1.Series.Add(SeriesPosition)
        Chart1.Series.Add(SeriesVelocity)
        Chart1.Series.Add(SeriesAccel)
        Chart1.Series.Add(Series2)
        Chart1.Series.Add(Series3)

        ' Index 0 is kept and is renamed "BaseChart" below. Extra areas, including "ChartArea2"
        ' from an earlier run, are removed so CreateYAxis can add it again.
        Do Until Chart1.ChartAreas.Count <= 1
            Chart1.ChartAreas.RemoveAt(1)
        Loop

        Chart1.AntiAliasing = AntiAliasingStyles.None
        Chart1.TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.Normal

        'Set the Main Chart Title
        Chart1.Titles.Clear()
        Dim MainTitle As New Title(My.Settings.ChartTitle) 'Instatiate the Title class
        MainTitle.Name = "MainTitle" 'Name the title
        Chart1.Titles.Add(MainTitle) 'Add the title object to the title collection
        Chart1.Titles.Item("MainTitle").Font = New System.Drawing.Font("arial", 16)
        Chart1.Titles.Item("MainTitle").Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Chart1.Titles.Item("MainTitle").Position.X = 21
        Chart1.Titles.Item("MainTitle").Position.Y = 5

        ' Set Printing Options
        Chart1.Printing.PrintDocument.DefaultPageSettings.Landscape = True
        ' Margins are in hundredths of an inch: 0.5 in at the sides, 1 in at top and bottom.
        Chart1.Printing.PrintDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(50, 50, 100, 100)

        'Add the right click function
        Chart1.ContextMenuStrip = mnuGraphRightClick

        'Scrollbars inside the chart area
        Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = True
        ' This clears up to ten stacked zoom levels on each axis.
        Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset(10)
        Chart1.ChartAreas(0).AxisY.ScrollBar.IsPositionedInside = True
        Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset(10)

        With Chart1.ChartAreas(0)
            'Position area on page
            'Setup the chart area
            .Name = "BaseChart"
            .CursorX.AxisType = DataVisualization.Charting.AxisType.Primary
            .CursorX.AutoScroll = False
            .CursorX.IsUserEnabled = True
            .CursorX.LineColor = Color.Magenta
            .CursorX.LineDashStyle = ChartDashStyle.Solid

            .CursorY.AxisType = DataVisualization.Charting.AxisType.Primary
            .CursorY.AutoScroll = False
            .CursorY.IsUserEnabled = True
            ' The Y cursor moves in steps of 0.1 position units.
            .CursorY.Interval = 0.1
            .CursorY.LineColor = .CursorX.LineColor
            .CursorY.LineDashStyle = .CursorX.LineDashStyle
            '2018.08.27 - Set the position of the test area (chart) on the matrix
            .Position.X = 0
            .Position.Y = 11
            .Position.Width = 96
            .Position.Height = 89
            .AlignmentStyle = DataVisualization.Charting.AreaAlignmentStyles.Position
            'Setup the X Axis
            .AxisX.Title = "Time [s]"
            .AxisX.TitleAlignment = System.Drawing.StringAlignment.Far
            .AxisX.TitleFont = New System.Drawing.Font("Arial", 12)
            .BackColor = Color.LightSkyBlue

            .BackGradientStyle = GradientStyle.TopBottom

            '*********************
            ' Setup the time
            ' Originally from 0 to LogTime
            ' NOW: The length of the x-axis will be reduced to LogTime / SampleInterval
            ' (i.e. graph will be on data point basis
            ' 2015.04.22

            .AxisX.Minimum = 0
            ' The X axis counts samples, not time. For example, LogTime 5000 with SampleInterval
            ' 10 gives Maximum 500. MakeXAxisLabels turns the sample index back into seconds, so
            ' SampleInterval must be non-zero here.
            .AxisX.Maximum = LogTime / SampleInterval

            ' Ten grid divisions across the run; MakeXAxisLabels recomputes this from the view.
            .AxisX.Interval = .AxisX.Maximum / 10

            .AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount
            .AxisX.MajorGrid.Interval = .AxisX.Interval
            .AxisX.MajorTickMark.Interval = .AxisX.MajorGrid.Interval

            'Change the X axis cross  
            .AxisX.Crossing = 0
            .AxisX.IsLabelAutoFit = False
            ' Auto-fit is off so the rotated 14 pt labels keep their size and do not get
            ' re-angled.
            .AxisX.LabelStyle.Angle = -90
            .AxisX.LabelStyle.Font = New System.Drawing.Font("arial", 14)
            .AxisX.LabelStyle.ForeColor = Color.Black

            'Sets up the X2 Axis. This was used for higher resolution of the x axis.  Has been
            'replaced with mouse over tooltips
            .AxisX2.Maximum = 1000
            .AxisX2.Minimum = 0

            'Call the function to make the time labels on the X axis
            Call MakeXAxisLabels()

            'Axis Y (Position)
            .AxisY.Name = "Position" 'Name the position Axis

            ' This keeps the span at least 10 so the interval below is at least 1 and the
            ' "0"-formatted labels stay distinct. For example, 0..4 becomes 0..14 with interval
            ' 1.4. YAxisMax itself is changed, and only one +10 is applied.
            If YAxisMax - YAxisMin < 10 Then
                YAxisMax += 10
            End If

            .AxisY.Minimum = YAxisMin
            .AxisY.Maximum = YAxisMax

            .AxisY.Interval = (YAxisMax - YAxisMin) / 10
            .AxisY.MajorGrid.Interval = .AxisY.Interval
            .AxisY.MajorTickMark.Interval = .AxisY.Interval
            'Set the interval of the label, not the tick
            .AxisY.LabelStyle.Interval = .AxisY.Interval
            .AxisY.LabelStyle.Font = New System.Drawing.Font("arial", 12)
            .AxisY.LabelStyle.Format = "0"
            ' The X axis is drawn along the bottom of the position range.
            .AxisY.Crossing = YAxisMin

            'Axis Y2 (Velocity)
            .AxisY2.Name = "Velocity" 'Name the velocity y2 Axis
            .AxisY2.Maximum = My.Settings.YAxisVeloMax
            .AxisY2.Minimum = My.Settings.YAxisVeloMin
            .AxisY2.LabelStyle.Font = New System.Drawing.Font("arial", 12)
            .AxisY2.LabelStyle.ForeColor = Color.Green
        End With
        'Set position of chart to leave room for annotations
        Chart1.ChartAreas(0).InnerPlotPosition = New ElementPosition(7, 3, 85, 78)

        'Add a new Y Axis for the accel series.  
        CreateYAxis(Chart1, Chart1.ChartAreas.Item(0), Series2, SeriesAccel)

        Chart1.Annotations.Clear()
        ' ChartAreas(1) exists only because CreateYAxis ran just above; ChartSetup first removed
        ' every area but the first, so these annotations need that call to come first. Clearing
        ' the annotations beforehand keeps names like "yTitle" unique when ChartSetup runs again.
        With Chart1.ChartAreas(1)
            '2018.08.26 - Make text annotations
            Dim _TitleYAn As New TextAnnotation
            ' These annotations use the second area's scales: AxisX2 runs 0 to 1000 and AxisY 0 to
            ' 100. So X = 650 sits 65% across the plot, and Y = .AxisY.Maximum + 10 = 110 puts the
            ' title above the plotted range.
            _TitleYAn.AxisX = .AxisX2
            _TitleYAn.AxisY = .AxisY
            _TitleYAn.X = -70
            _TitleYAn.Y = .AxisY.Maximum + 10
            _TitleYAn.IsSizeAlwaysRelative = True
            _TitleYAn.Name = "yTitle"
            _TitleYAn.Text = "d[mm] | v[mm/s]"
            _TitleYAn.Alignment = System.Drawing.ContentAlignment.MiddleLeft
            _TitleYAn.BackColor = Color.White
            _TitleYAn.Font = New System.Drawing.Font("ARIAL", 12)
            'This in placed in chart area 1 so it shows over the Y marginals of chart area 0
            Chart1.Annotations.Add(_TitleYAn)
            Dim _TimeAn As New TextAnnotation
            _TimeAn.Name = "anTime"
            _TimeAn.AxisX = .AxisX2
            _TimeAn.AxisY = .AxisY
            _TimeAn.IsSizeAlwaysRelative = True
            _TimeAn.X = 650
            _TimeAn.Y = 106
            _TimeAn.Text = "Time: " & LogToFile.GetNowTimeString
            _TimeAn.BackColor = Color.White
            _TimeAn.Font = New System.Drawing.Font("ARIAL", 13, FontStyle.Bold)
            'This in placed in chart area 1 so it shows over the Y marginals of chart area 0
            Chart1.Annotations.Add(_TimeAn)
            Dim anSubject As New TextAnnotation
            anSubject.Name = "anSubject"
            anSubject.AxisX = .AxisX2
            anSubject.AxisY = .AxisY
            anSubject.IsSizeAlwaysRelative = True
            anSubject.X = 650
            anSubject.Y = 112
            anSubject.Text = My.Settings.Subject
            anSubject.BackColor = Color.White
            anSubject.Font = New System.Drawing.Font("ARIAL", 13)
            'This in placed in chart area 1 so it shows over the Y marginals of chart area 0
            Chart1.Annotations.Add(anSubject)
            Dim _LogoAn As New ImageAnnotation
            _LogoAn.Name = "anLogo1"
            _LogoAn.AxisX = .AxisX2
            _LogoAn.AxisY = .AxisY
            _LogoAn.IsSizeAlwaysRelative = True
            _LogoAn.X = 10
            _LogoAn.Y = .AxisY.Maximum + 20
            _LogoAn.Height = 7
            _LogoAn.Width = 5
            ' An image named "Logo1" must already be in Chart1.Images.
            _LogoAn.Image = Chart1.Images("Logo1").Name
            ' The logo shows only when the Logo setting is true.
            _LogoAn.Visible = My.Settings.Logo
            Chart1.Annotations.Add(_LogoAn)
            Dim _MLogoAn As New ImageAnnotation
            _MLogoAn.Name = "anMLogo"
            _MLogoAn.AxisX = .AxisX2
            _MLogoAn.AxisY = .AxisY
            _MLogoAn.IsSizeAlwaysRelative = True
            _MLogoAn.X = 810
            _MLogoAn.Y = .AxisY.Maximum + 20
            _MLogoAn.Height = 4.4
            _MLogoAn.Width = 14.5
            _MLogoAn.Image = Chart1.Images("MLogo2").Name
            Chart1.Annotations.Add(_MLogoAn)
            Dim _LogoSeal As New ImageAnnotation
            _LogoSeal.Name = "anGoldSeal"
            _LogoSeal.AxisX = .AxisX2
            _LogoSeal.AxisY = .AxisY
            _LogoSeal.IsSizeAlwaysRelative = True
            _LogoSeal.X = -85
            _LogoSeal.Y = .AxisY.Maximum + 20
            _LogoSeal.Height = 8
            _LogoSeal.Width = 5.3
            _LogoSeal.Image = Chart1.Images("GoldStandard").Name
            Chart1.Annotations.Add(_LogoSeal)

            'Add the measurement reference and cursor lines
            AddCursorAnnotation()
            AddAutoTestAnnotation()
        End With


        'Setup the series. 
        With SeriesPosition
            .Name = "Position"
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            .Color = Color.Red
            .BorderWidth = 2
            .Points.Clear()
            .Points.AddY(0)
        End With

        With SeriesVelocity
            .Name = "Velocity"
            .YAxisType = DataVisualization.Charting.AxisType.Secondary
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            .Color = Color.Green
            .BorderWidth = 2
            .Points.Clear()
            .Points.Add(0)
        End With

        With SeriesAccel
            .Name = "Acceleration"
            ' CreateYAxis has already moved this series into "ChartArea2", so Secondary here means
            ' that area's acceleration axis, not the velocity axis of the base area.
            .YAxisType = DataVisualization.Charting.AxisType.Secondary
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            .Color = Color.Blue
            .BorderWidth = 2
            .Points.Clear()
            .Points.Add(0)
        End With
        With Series2
            .Name = "Helper"
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            .Color = Color.Brown
            .BorderWidth = 2
            .Points.Clear()
        End With
        With Series3
            .Name = "Test"
            .YAxisType = DataVisualization.Charting.AxisType.Secondary
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            .Color = Color.Black
            .BorderWidth = 1
            .Points.Clear()
        End With
        Chart1.EndInit()
    End Sub
    Public Sub CreateYAxis(ByVal chart As Chart, ByVal area As ChartArea, _
                           ByVal seriesY1 As Series, ByVal seriesY2 As Series)
        ' Create another ChartArea and align it with area
        ' and make its inner part equal to inner part of area:
        Dim area2 As ChartArea = chart.ChartAreas.Add("ChartArea2")
        With area2
            .BackColor = Color.Transparent
            .BorderColor = Color.Transparent
            .Position.FromRectangleF(area.Position.ToRectangleF)

            ' This copies the inner plot set just before the CreateYAxis call, so both areas draw
            ' over the same rectangle. Set the base area's layout before calling this.
            .InnerPlotPosition.FromRectangleF(area.InnerPlotPosition.ToRectangleF)

            .AxisX.MajorGrid.Enabled = False
            .AxisX.MajorTickMark.Enabled = False
            .AxisX.LabelStyle.Enabled = False

            .AxisX.Minimum = 0
            .AxisX.Maximum = area.AxisX.Maximum
            .AxisX2.Minimum = 0
            .AxisX2.Maximum = 1000
            ' This always aligns with the first area by name ("BaseChart"), whatever area was
            ' passed in.
            .AlignWithChartArea = chart.ChartAreas(0).Name

            'Sets Y axis, other than Y2 or Accel to disabled
            .AxisY.MajorGrid.Enabled = False
            .AxisY.MajorTickMark.Enabled = False
            .AxisY.LabelStyle.Enabled = True
            .AxisY.Minimum = 0
            .AxisY.Maximum = 100
            .AxisY.LabelStyle.Interval = 10
            .AxisY.IsStartedFromZero = area.AxisY.IsStartedFromZero

            ' Set properties of the second axis for the second series:
            .AxisY2.Name = "Acceleration"
            .AxisY2.Title = "Acceleration [mm/s2]"
            .AxisY2.TitleFont = New Font("Arial", 12)
            .AxisY2.TitleForeColor = Color.Blue
            .AxisY2.TitleAlignment = StringAlignment.Near

            .AxisY2.LabelStyle.Font = New Font("Arial", 12)
            .AxisY2.LabelStyle.ForeColor = Color.Blue
            .AxisY2.Minimum = My.Settings.YAxisAccelMin
            .AxisY2.Maximum = My.Settings.YAxisAccelMax
            ' Ten label steps over the configured range; for -1000..1000 that is 200.
            .AxisY2.LabelStyle.Interval = (.AxisY2.Maximum - .AxisY2.Minimum) / 10
            .AxisY2.MajorGrid.Enabled = False

            ' Associate data series and chart areas:
            seriesY1.ChartArea = .Name
            seriesY2.ChartArea = .Name

            ' Two points at 0 and 100 span the whole 0..100 Y axis of this area.
            seriesY1.Points.AddY(0)
            seriesY1.Points.AddY(100)
        End With
    End Sub

#End Region

#Region "Standard Functions"

    Private Sub MakeXAxisLabelsOrig()
        'This was the original code for making x axis labels, that would label by time
        'Grab the main area of interest 1st chart area
        With Chart1.ChartAreas(0)
            Dim LabelStr As String
            Dim TimeVal As String

            Dim x As Integer
            Dim xLblPosition As Double
            Dim XTickMark As Double
            Dim XNumber As Double
            Dim LblOffsetTickMark As Double
            'Only add labels at major tick marks

            'Set the label format
            xLblPosition = .AxisX.Maximum / 9 'Position on the chart the label will be
            LblOffsetTickMark = .AxisX.Maximum / 10

            'CUSTOM LABELS:
            .AxisX.CustomLabels.Clear()

            'The tick mark will direct you to a non-converted data array number
            XTickMark = .AxisX.Maximum / .AxisX.Interval

            If XTickMark > 20 Then
                LabelStr = "0.0"
            Else
                LabelStr = "0"
            End If
            XNumber = 0
            For x = 0 To .AxisX.Maximum + 5 Step .AxisX.Interval
                'X Interval will tell us where the majors or minors are
                If x > 0 Then
                    XNumber += LogTime / XTickMark
                    TimeVal = (XNumber / 1000).ToString(LabelStr)
                Else
                    TimeVal = LabelStr
                End If

                .AxisX.CustomLabels.Add(x - xLblPosition,
                                       x + LblOffsetTickMark, TimeVal)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Labels follow the current scale view, so this has to run after AxisX.Maximum is set and
    ''' again whenever the view changes. Each label reads index * SampleInterval / 1000. For a
    ''' 0..500 view with SampleInterval 10, the eleven labels read 0.0, 0.5 ... 5.0.
    ''' </summary>
    Private Sub MakeXAxisLabels()
        Dim LabelStr As String = "0.0"

        With Chart1.ChartAreas(0)
            '2018.08.13 - This should be done first
            .AxisX.Interval = (.AxisX.ScaleView.ViewMaximum - _
                               .AxisX.ScaleView.ViewMinimum) / 10
            .AxisX.MajorGrid.Interval = .AxisX.Interval
            .AxisX.MajorTickMark.Interval = .AxisX.MajorGrid.Interval

            Dim LabelPosition, Interval As Double

            Interval = .AxisX.Interval

            ' When one grid step covers under 1000 (Interval * SampleInterval), labels get one
            ' decimal; otherwise whole numbers.
            If Interval * SampleInterval < 1000 Then
                LabelStr = "0.0"
            Else
                LabelStr = "0"
            End If

            .AxisX.CustomLabels.Clear()
            LabelPosition = .AxisX.ScaleView.ViewMinimum
            For x = 0 To 10
                Dim LabelVal As Double
                Dim TimeVal As String
                LabelVal = (LabelPosition * SampleInterval / 1000)
                TimeVal = (LabelVal).ToString(LabelStr)
                ' Each custom label spans one interval either side of LabelPosition, so its text
                ' is centred on the grid line at LabelPosition.
                .AxisX.CustomLabels.Add(LabelPosition - Interval, _
                                   LabelPosition + Interval, TimeVal)
                LabelPosition += Interval
            Next x
        End With

    End Sub
    Private Sub EnableZooming(ByVal EnableStatus As Boolean)
        'User enabled the cursor for data selection
        'User enables the zoom function
        Chart1.ChartAreas(0).CursorX.IsUserEnabled = EnableStatus
        Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = EnableStatus
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = EnableStatus
        ' The zoom and grab-data menu items follow the same state as the cursor.
        tsmnuZoom.Enabled = EnableStatus
        tsmnuGrabData.Enabled = EnableStatus

        ' A zero line width hides the X cursor while zooming is off.
        If EnableStatus = True Then
            Chart1.ChartAreas(0).CursorX.LineWidth = 1
        Else
            Chart1.ChartAreas(0).CursorX.LineWidth = 0
        End If
    End Sub
#End Region

#Region "Measurement Annotations"

    Private Sub AddCursorAnnotation()
        'Assign object to the Chart1 collection
        'Make the cursor line
        Dim HorLine As HorizontalLineAnnotation
        Dim VerLine As VerticalLineAnnotation
        Dim LineAnnotation As LineAnnotation

        Dim _rectTitle1 As RectangleAnnotation
        Dim _rectValue1 As RectangleAnnotation
        Dim _rectTitle2 As RectangleAnnotation
        Dim _rectValue2 As RectangleAnnotation
        Dim _Marginals As AnnotationGroup
        With Chart1.ChartAreas(0)
            'Add a horizontal line at the top of the graph
            HorLine = New HorizontalLineAnnotation
            HorLine.IsSizeAlwaysRelative = False
            HorLine.Name = "CursRefHor"
            'Horline and VerLine are straight lines, so are independent
            HorLine.AxisX = .AxisX
            HorLine.AxisY = .AxisY
            HorLine.LineWidth = 1
            HorLine.X = 0
            ' IsSizeAlwaysRelative is False, so Width and Height are in axis units. This line
            ' spans the full run, 5 units above the top of the position axis.
            HorLine.Width = .AxisX.Maximum
            HorLine.Y = .AxisY.Maximum + 5
            HorLine.LineDashStyle = ChartDashStyle.DashDot
            HorLine.LineColor = Color.Maroon
            HorLine.StartCap = LineAnchorCapStyle.None
            HorLine.EndCap = LineAnchorCapStyle.None
            Chart1.Annotations.Add(HorLine)
            'Add a vertical line that transects the horizontal line
            VerLine = New VerticalLineAnnotation
            VerLine.IsSizeAlwaysRelative = False
            VerLine.Name = "CursRefVer"
            VerLine.AxisX = .AxisX
            VerLine.AxisY = .AxisY
            VerLine.LineWidth = 1
            VerLine.Y = .AxisY.Minimum
            ' This spans the full position range at sample 0.
            VerLine.Height = .AxisY.Maximum - .AxisY.Minimum
            VerLine.X = 0
            VerLine.LineDashStyle = ChartDashStyle.DashDot
            VerLine.LineColor = Color.Maroon
            VerLine.StartCap = LineAnchorCapStyle.None
            VerLine.EndCap = LineAnchorCapStyle.None
            Chart1.Annotations.Add(VerLine)

            'Add the start and stop arrows
            LineAnnotation = New LineAnnotation
            LineAnnotation.IsSizeAlwaysRelative = False
            LineAnnotation.Name = "CursLine"
            LineAnnotation.AxisX = .AxisX
            LineAnnotation.AxisY = .AxisY
            LineAnnotation.LineWidth = 3
            LineAnnotation.Y = .AxisY.Minimum
            LineAnnotation.Height = .AxisY.Maximum
            LineAnnotation.X = .AxisY.Maximum + 10
            LineAnnotation.LineDashStyle = ChartDashStyle.Solid
            LineAnnotation.LineColor = Color.Maroon
            LineAnnotation.StartCap = LineAnchorCapStyle.Arrow
            LineAnnotation.EndCap = LineAnchorCapStyle.Arrow
            Chart1.Annotations.Add(LineAnnotation)
        End With
        'Add text box of information to be displayed.  Information will be continuosly updated
        'as the cursor is moved along the graph.
        With Chart1.ChartAreas(1)
            _Marginals = New AnnotationGroup
            _Marginals.Name = "anMeasGroup"
            _Marginals.Alignment = ContentAlignment.TopLeft
            _Marginals.IsSizeAlwaysRelative = False
            ' The group uses the second area's scales, so Width 400 is 40% of the plot width and Y
            ' = 100 - 12 = 88 places it near the top.
            _Marginals.AxisX = .AxisX2
            _Marginals.AxisY = .AxisY
            _Marginals.Height = 12
            _Marginals.Width = 400
            _Marginals.X = 5
            _Marginals.Y = .AxisY.Maximum - 12
            _Marginals.BackColor = Color.Wheat
            _Marginals.ForeColor = Color.Black
            _Marginals.Font = New Font("ARIAL", 11, FontStyle.Regular)
            _Marginals.LineWidth = 0

            _Marginals.AllowMoving = True
            _Marginals.AllowSelecting = True
            _Marginals.Visible = Me.Visible
            Chart1.Annotations.Add(_Marginals)
            ''Add the rectangle containing the measurement values
            _rectTitle1 = New RectangleAnnotation
            _rectTitle1.Alignment = ContentAlignment.TopRight
            _rectTitle1.IsSizeAlwaysRelative = False
            _rectTitle1.Height = 100
            _rectTitle1.Width = 35
            _rectTitle1.X = 0
            _rectTitle1.Y = 0
            _rectTitle1.Name = "anMeasureTitle1"
            _rectTitle1.Text = "Time[s] =" & vbCrLf & "  Y[mm] ="
            _rectTitle1.BackColor = _Marginals.BackColor
            _rectTitle1.ForeColor = _Marginals.ForeColor
            _rectTitle1.LineWidth = _Marginals.LineWidth
            _rectTitle1.Font = _Marginals.Font
            _Marginals.Annotations.Add(_rectTitle1)

            _rectValue1 = New RectangleAnnotation
            _rectValue1.Alignment = ContentAlignment.TopRight
            _rectValue1.IsSizeAlwaysRelative = False
            _rectValue1.Height = 100
            _rectValue1.Width = 25
            ' Each box starts where the previous one ends, placing them side by side at X = 0, 35,
            ' 60 and 75.
            _rectValue1.X = _rectTitle1.Width
            _rectValue1.Y = 0
            _rectValue1.Name = "anMeasureValue1"
            _rectValue1.Text = "12.23" & vbCrLf & "3.00"
            _rectValue1.BackColor = _Marginals.BackColor
            _rectValue1.ForeColor = _Marginals.ForeColor
            _rectValue1.LineWidth = _Marginals.LineWidth
            _rectValue1.Font = _Marginals.Font
            _Marginals.Annotations.Add(_rectValue1)

            _rectTitle2 = New RectangleAnnotation
            _rectTitle2.Alignment = ContentAlignment.TopRight
            _rectTitle2.IsSizeAlwaysRelative = False
            _rectTitle2.Height = 100
            _rectTitle2.Width = 15
            _rectTitle2.X = _rectValue1.X + _rectValue1.Width
            _rectTitle2.Y = 0
            _rectTitle2.Name = "anMeasureTitle2"
            _rectTitle2.Text = "dt =" & vbCrLf & "dy ="
            _rectTitle2.BackColor = _Marginals.BackColor
            _rectTitle2.ForeColor = _Marginals.ForeColor
            _rectTitle2.LineWidth = _Marginals.LineWidth
            _rectTitle2.Font = _Marginals.Font
            _Marginals.Annotations.Add(_rectTitle2)

            'Add rectangle to Marginals
            _rectValue2 = New RectangleAnnotation
            _rectValue2.Alignment = ContentAlignment.TopRight
            _rectValue2.IsSizeAlwaysRelative = False
            _rectValue2.Height = 100
            _rectValue2.Width = 30
            _rectValue2.X = _rectTitle2.X + _rectTitle2.Width
            _rectValue2.Y = 0
            _rectValue2.Name = "anMeasureValue2"
            _rectValue2.Text = "1.23" & vbCrLf & "3.00"
            _rectValue2.BackColor = _Marginals.BackColor
            _rectValue2.ForeColor = _Marginals.ForeColor
            _rectValue2.LineWidth = _Marginals.LineWidth
            _rectValue2.Font = _Marginals.Font
            _Marginals.Annotations.Add(_rectValue2)
            'Hide the measurement annotations
            MeasurementVisible(False)
        End With
    End Sub

#End Region

End Class
