' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono copy is an empty shell
' and of which no registry serves a .NET Framework build: the chart's elements that EvviZa uses,
' with only the members it calls. Chart.vb draws them.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AntiAliasingStyles
        None
        Text
        Graphics
        All
    End Enum
    Public Enum TextAntiAliasingQuality
        Normal
        High
        SystemDefault
    End Enum
    Public Enum ChartImageWrapMode
        Tile
        TileFlipX
        TileFlipXY
        TileFlipY
        Unscaled
        Scaled
    End Enum
    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum
    Public Enum AxisType
        Primary
        Secondary
    End Enum
    Public Enum AxisName
        X
        Y
        X2
        Y2
    End Enum
    Public Enum AreaAlignmentStyles
        None = 0
        Position = 1
        PlotPosition = 2
        AxesView = 4
        Cursor = 8
        All = 15
    End Enum
    Public Enum GradientStyle
        None
        LeftRight
        TopBottom
        Center
        DiagonalLeft
        DiagonalRight
        HorizontalCenter
        VerticalCenter
    End Enum
    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum
    Public Enum SeriesChartType
        Point
        FastPoint
        Line
        FastLine
    End Enum
    Public Enum LineAnchorCapStyle
        None
        Arrow
        Diamond
        Square
        Round
    End Enum
    Public Enum ChartElementType
        [Nothing]
        PlottingArea
        Axis
        AxisLabels
        DataPoint
        Annotation
    End Enum

    ''' <summary>A rectangle in percent of its container; setting any part of it ends Auto.</summary>
    Public Class ElementPosition
        Private _X, _Y, _Width, _Height As Single
        Public Property Auto As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            FromRectangleF(New RectangleF(x, y, width, height))
        End Sub

        Public Property X As Single
            Get
                Return _X
            End Get
            Set(value As Single)
                _X = value : Auto = False
            End Set
        End Property
        Public Property Y As Single
            Get
                Return _Y
            End Get
            Set(value As Single)
                _Y = value : Auto = False
            End Set
        End Property
        Public Property Width As Single
            Get
                Return _Width
            End Get
            Set(value As Single)
                _Width = value : Auto = False
            End Set
        End Property
        Public Property Height As Single
            Get
                Return _Height
            End Get
            Set(value As Single)
                _Height = value : Auto = False
            End Set
        End Property

        Public Sub FromRectangleF(rect As RectangleF)
            _X = rect.X : _Y = rect.Y : _Width = rect.Width : _Height = rect.Height
            Auto = False
        End Sub

        Public Function ToRectangleF() As RectangleF
            Return New RectangleF(_X, _Y, _Width, _Height)
        End Function
    End Class

    ''' <summary>The base of the named elements, so that their collections find them by name.</summary>
    Public MustInherit Class ChartNamedElement
        Public Overridable Property Name As String = ""
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each e In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("No element named '" & name & "'.")
            End Get
        End Property

        Friend Function Find(name As String) As T
            For Each e In Me
                If e.Name = name Then Return e
            Next
            Return Nothing
        End Function
    End Class

    Public Class LabelStyle
        Public Property Angle As Integer
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ForeColor As Color = Color.Black
        Public Property Interval As Double = Double.NaN
        Public Property Format As String = ""
        Public Property Enabled As Boolean = True
    End Class

    Public Class Grid
        Public Property Interval As Double = Double.NaN
        Public Property Enabled As Boolean = True
    End Class

    Public Class TickMark
        Inherits Grid
    End Class

    Public Class AxisScrollBar
        Public Property IsPositionedInside As Boolean = True
    End Class

    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String
    End Class

    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)

        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim label As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(label)
            Return label
        End Function
    End Class

    ''' <summary>The shown part of an axis: its own range unless zoomed; each Zoom is kept on a stack.</summary>
    Public Class AxisScaleView
        Private ReadOnly Owner As Axis
        Private ReadOnly Zooms As New Stack(Of Double())
        Public Property Zoomable As Boolean = True

        Friend Sub New(owner As Axis)
            Me.Owner = owner
        End Sub

        Public Sub Zoom(viewStart As Double, viewEnd As Double)
            Zooms.Push({Math.Min(viewStart, viewEnd), Math.Max(viewStart, viewEnd)})
        End Sub

        Public Sub ZoomReset(numberOfViews As Integer)
            For i = 1 To numberOfViews
                If Zooms.Count = 0 Then Exit For
                Zooms.Pop()
            Next
        End Sub

        Public ReadOnly Property IsZoomed As Boolean
            Get
                Return Zooms.Count > 0
            End Get
        End Property

        Public ReadOnly Property ViewMinimum As Double
            Get
                Return If(IsZoomed, Zooms.Peek()(0), Owner.RangeMinimum)
            End Get
        End Property

        Public ReadOnly Property ViewMaximum As Double
            Get
                Return If(IsZoomed, Zooms.Peek()(1), Owner.RangeMaximum)
            End Get
        End Property
    End Class

    Public Class Axis
        Inherits ChartNamedElement
        Friend ReadOnly Area As ChartArea
        Public ReadOnly Property AxisName As AxisName
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property Crossing As Double = Double.NaN
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property TitleFont As Font = New Font("Microsoft Sans Serif", 8)
        Public Property TitleForeColor As Color = Color.Black
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsStartedFromZero As Boolean = True
        Public Property IntervalAutoMode As IntervalAutoMode
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public ReadOnly Property ScaleView As AxisScaleView

        Friend Sub New(area As ChartArea, name As AxisName)
            Me.Area = area
            AxisName = name
            Me.Name = name.ToString()
            ScaleView = New AxisScaleView(Me)
        End Sub

        Friend ReadOnly Property IsHorizontal As Boolean
            Get
                Return AxisName = AxisName.X OrElse AxisName = AxisName.X2
            End Get
        End Property

        ''' <summary>The axis range: the aligned area's view (it follows that area's zoom), else Minimum and Maximum where set, else the data's.</summary>
        Friend ReadOnly Property RangeMinimum As Double
            Get
                Dim aligned = Area.AlignedAxis(Me)
                If aligned IsNot Nothing Then Return aligned.ScaleView.ViewMinimum
                If Not Double.IsNaN(Minimum) Then Return Minimum
                Return Area.DataRange(Me)(0)
            End Get
        End Property

        Friend ReadOnly Property RangeMaximum As Double
            Get
                Dim aligned = Area.AlignedAxis(Me)
                If aligned IsNot Nothing Then Return aligned.ScaleView.ViewMaximum
                If Not Double.IsNaN(Maximum) Then Return Maximum
                Return Area.DataRange(Me)(1)
            End Get
        End Property

        ''' <summary>Where a value of this axis lies in pixels, inside the given plot rectangle.</summary>
        Friend Function ToPixel(value As Double, plot As RectangleF) As Single
            Dim vMin = ScaleView.ViewMinimum, vMax = ScaleView.ViewMaximum
            Dim span = If(vMax > vMin, vMax - vMin, 1)
            If IsHorizontal Then Return CSng(plot.Left + (value - vMin) / span * plot.Width)
            Return CSng(plot.Bottom - (value - vMin) / span * plot.Height)
        End Function

        Friend Function FromPixel(pixel As Single, plot As RectangleF) As Double
            Dim vMin = ScaleView.ViewMinimum, vMax = ScaleView.ViewMaximum
            If IsHorizontal Then Return vMin + (pixel - plot.Left) / plot.Width * (vMax - vMin)
            Return vMin + (plot.Bottom - pixel) / plot.Height * (vMax - vMin)
        End Function

        ''' <summary>Units of this axis in one pixel.</summary>
        Friend Function UnitsPerPixel(plot As RectangleF) As Double
            Dim span = ScaleView.ViewMaximum - ScaleView.ViewMinimum
            Return span / If(IsHorizontal, plot.Width, plot.Height)
        End Function
    End Class

    Public Class Cursor
        Public Property AxisType As AxisType
        Public Property AutoScroll As Boolean = True
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property LineColor As Color = Color.Red
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LineWidth As Integer = 1
        Public Property Interval As Double = 1
        Public Property Position As Double = Double.NaN
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Friend Chart As Chart
        Public ReadOnly Property Position As New ElementPosition
        Public Property InnerPlotPosition As New ElementPosition
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisX2 As Axis
        Public ReadOnly Property AxisY2 As Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
        Public Property BackColor As Color = Color.Transparent
        Public Property BorderColor As Color = Color.Black
        Public Property BackGradientStyle As GradientStyle
        Public Property AlignmentStyle As AreaAlignmentStyles = AreaAlignmentStyles.All
        Public Property AlignWithChartArea As String = "NotSet"

        Public Sub New()
            AxisX = New Axis(Me, AxisName.X)
            AxisY = New Axis(Me, AxisName.Y)
            AxisX2 = New Axis(Me, AxisName.X2)
            AxisY2 = New Axis(Me, AxisName.Y2)
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        ''' <summary>The area's name; renaming it moves the series that were drawn in it along.</summary>
        Public Overrides Property Name As String
            Get
                Return MyBase.Name
            End Get
            Set(value As String)
                If Chart IsNot Nothing Then
                    For Each s In Chart.Series
                        If s.ChartArea = MyBase.Name Then s.ChartArea = value
                    Next
                End If
                MyBase.Name = value
            End Set
        End Property

        ''' <summary>The horizontal axis of the area this one is aligned with, for an X axis with no range of its own.</summary>
        Friend Function AlignedAxis(axis As Axis) As Axis
            If Chart Is Nothing OrElse Not axis.IsHorizontal Then Return Nothing
            Dim other = Chart.ChartAreas.Find(AlignWithChartArea)
            If other Is Nothing OrElse other Is Me Then Return Nothing
            Return If(axis.AxisName = AxisName.X, other.AxisX, other.AxisX2)
        End Function

        ''' <summary>The range of the points drawn against an axis: X is the point index.</summary>
        Friend Function DataRange(axis As Axis) As Double()
            Dim lo = Double.MaxValue, hi = Double.MinValue
            If Chart IsNot Nothing Then
                For Each s In Chart.Series
                    If Chart.AreaOf(s) IsNot Me Then Continue For
                    If axis.IsHorizontal Then
                        lo = Math.Min(lo, 0) : hi = Math.Max(hi, s.Points.Count - 1)
                    ElseIf (axis.AxisName = AxisName.Y2) = (s.YAxisType = AxisType.Secondary) Then
                        For Each p In s.Points
                            lo = Math.Min(lo, p.YValues(0)) : hi = Math.Max(hi, p.YValues(0))
                        Next
                    End If
                Next
            End If
            If lo > hi Then Return {0, 100}
            If hi = lo Then hi = lo + 1
            Return {lo, hi}
        End Function
    End Class

    Public Class DataPoint
        Public Property YValues As Double() = {0}

        Public Sub SetValueY(ParamArray yValue As Object())
            YValues = Array.ConvertAll(yValue, Function(v) Convert.ToDouble(v))
        End Sub
    End Class

    ''' <summary>A series' points; a point's X is its index.</summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.YValues = y}
            Add(p)
            Return p
        End Function

        Public Function AddY(yValue As Object) As Integer
            Add(New DataPoint With {.YValues = {Convert.ToDouble(yValue)}})
            Return Count - 1
        End Function

        Public Sub DataBindY(yValues As IEnumerable)
            Clear()
            For Each v In yValues
                AddY(v)
            Next
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property XAxisType As AxisType
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ForeColor As Color = Color.Black
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public ReadOnly Property Position As New ElementPosition

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class NamedImage
        Inherits ChartNamedElement
        Public Property Image As Image

        Public Sub New(name As String, image As Image)
            Me.Name = name
            Me.Image = image
        End Sub
    End Class

    Public Class PrintingManager
        Public ReadOnly Property PrintDocument As New Drawing.Printing.PrintDocument
    End Class

    Public Class BorderSkin
        Public Property BackImageWrapMode As ChartImageWrapMode
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property PointIndex As Integer = -1
        Public Property Series As Series
        Public Property Axis As Axis
        Public Property [Object] As Object
    End Class

    Public Class CursorEventArgs
        Inherits EventArgs
        Public ReadOnly Property Axis As Axis
        Public Property NewPosition As Double

        Public Sub New(axis As Axis, newPosition As Double)
            Me.Axis = axis : Me.NewPosition = newPosition
        End Sub
    End Class

    Public Class ViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Axis As Axis

        Public Sub New(axis As Axis)
            Me.Axis = axis
        End Sub
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        Public ReadOnly Property HitTestResult As HitTestResult
        Public Property Text As String = ""

        Public Sub New(result As HitTestResult)
            HitTestResult = result
        End Sub
    End Class

End Namespace
