' Stand-in for MicGauges.AGauge, an outside dial control that no registry serves: the properties
' ZapView's designer sets, drawn plainly as a dial from MinValue to MaxValue with its needle at Value.
Namespace MicGauges

    Public Class AGauge
        Inherits Control

        Public Enum NeedleColorEnum
            Gray
            Red
            Green
            Blue
            Yellow
            Violet
            Magenta
        End Enum

        Private _Value As Single

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Value As Single
            Get
                Return _Value
            End Get
            Set(value As Single)
                _Value = Math.Min(MaxValue, Math.Max(MinValue, value))
                Invalidate()
            End Set
        End Property

        Public Property MinValue As Single
        Public Property MaxValue As Single = 100
        Public Property Center As Point = New Point(100, 100)
        Public Property BaseArcColor As Color = Color.Gray
        Public Property BaseArcRadius As Integer = 80
        Public Property BaseArcStart As Integer = 135
        Public Property BaseArcSweep As Integer = 270
        Public Property BaseArcWidth As Integer = 1
        Public Property Cap_Idx As Byte
        Public Property CapColors As Color()
        Public Property CapPosition As Point
        Public Property CapsPosition As Point()
        Public Property CapsText As String()
        Public Property CapText As String
        Public Property NeedleColor1 As NeedleColorEnum
        Public Property NeedleColor2 As Color = Color.DimGray
        Public Property NeedleRadius As Integer = 80
        Public Property NeedleType As Integer
        Public Property NeedleWidth As Integer = 2
        Public Property Range_Idx As Byte
        Public Property RangeColor As Color
        Public Property RangeEnabled As Boolean
        Public Property RangeEndValue As Single
        Public Property RangeInnerRadius As Integer
        Public Property RangeOuterRadius As Integer
        Public Property RangesColor As Color()
        Public Property RangesEnabled As Boolean()
        Public Property RangesEndValue As Single()
        Public Property RangesInnerRadius As Integer()
        Public Property RangesOuterRadius As Integer()
        Public Property RangesStartValue As Single()
        Public Property RangeStartValue As Single
        Public Property ScaleLinesInterColor As Color
        Public Property ScaleLinesInterInnerRadius As Integer
        Public Property ScaleLinesInterOuterRadius As Integer
        Public Property ScaleLinesInterWidth As Integer
        Public Property ScaleLinesMajorColor As Color = Color.Black
        Public Property ScaleLinesMajorInnerRadius As Integer = 70
        Public Property ScaleLinesMajorOuterRadius As Integer = 80
        Public Property ScaleLinesMajorStepValue As Single = 10
        Public Property ScaleLinesMajorWidth As Integer = 2
        Public Property ScaleLinesMinorColor As Color
        Public Property ScaleLinesMinorInnerRadius As Integer
        Public Property ScaleLinesMinorNumOf As Integer
        Public Property ScaleLinesMinorOuterRadius As Integer
        Public Property ScaleLinesMinorWidth As Integer
        Public Property ScaleNumbersColor As Color = Color.Black
        Public Property ScaleNumbersFormat As String
        Public Property ScaleNumbersOrigin As Integer
        Public Property ScaleNumbersRadius As Integer = 95
        Public Property ScaleNumbersRotation As Integer
        Public Property ScaleNumbersStartScaleLine As Integer
        Public Property ScaleNumbersStepScaleLines As Integer

        Private Function PointAt(v As Single, radius As Integer) As PointF
            Dim span = If(MaxValue > MinValue, MaxValue - MinValue, 1)
            Dim a = (BaseArcStart + (v - MinValue) / span * BaseArcSweep) * Math.PI / 180
            Return New PointF(CSng(Center.X + radius * Math.Cos(a)), CSng(Center.Y + radius * Math.Sin(a)))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using pen As New Pen(BaseArcColor, BaseArcWidth)
                g.DrawArc(pen, Center.X - BaseArcRadius, Center.Y - BaseArcRadius, 2 * BaseArcRadius, 2 * BaseArcRadius, BaseArcStart, BaseArcSweep)
            End Using
            If ScaleLinesMajorStepValue > 0 Then
                Using pen As New Pen(ScaleLinesMajorColor, ScaleLinesMajorWidth), brush As New SolidBrush(ScaleNumbersColor)
                    Dim v = MinValue
                    While v <= MaxValue
                        g.DrawLine(pen, PointAt(v, ScaleLinesMajorInnerRadius), PointAt(v, ScaleLinesMajorOuterRadius))
                        Dim text = v.ToString(ScaleNumbersFormat)
                        Dim size = g.MeasureString(text, Font)
                        Dim p = PointAt(v, ScaleNumbersRadius)
                        g.DrawString(text, Font, brush, p.X - size.Width / 2, p.Y - size.Height / 2)
                        v += ScaleLinesMajorStepValue
                    End While
                End Using
            End If
            Using pen As New Pen(NeedleColor2, NeedleWidth)
                g.DrawLine(pen, New PointF(Center.X, Center.Y), PointAt(_Value, NeedleRadius))
            End Using
            g.FillEllipse(Brushes.Black, Center.X - 4, Center.Y - 4, 8, 8)
        End Sub
    End Class

End Namespace
