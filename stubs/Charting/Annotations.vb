' Stand-in for the annotations of System.Windows.Forms.DataVisualization.Charting (see Elements.vb):
' the kinds EvviZa adds to its chart, placed at their axis positions and drawn by Chart.vb.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public MustInherit Class Annotation
        Inherits ChartNamedElement
        Friend Owner As AnnotationCollection
        Public Property AxisX As Axis
        Public Property AxisY As Axis
        Public Property X As Double = Double.NaN
        Public Property Y As Double = Double.NaN
        Public Property Width As Double = Double.NaN
        Public Property Height As Double = Double.NaN
        Public Property IsSizeAlwaysRelative As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property LineWidth As Integer = 1
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property AllowMoving As Boolean
        Public Property AllowSelecting As Boolean
        Public Property AllowAnchorMoving As Boolean
        Public Property AnchorY As Double = Double.NaN
        Public Property ClipToChartArea As String = "NotSet"

        ''' <summary>Moves the annotation under all others.</summary>
        Public Sub SendToBack()
            If Owner Is Nothing Then Return
            Owner.Remove(Me)
            Owner.Insert(0, Me)
        End Sub
    End Class

    Public Class AnnotationCollection
        Inherits ChartNamedElementCollection(Of Annotation)

        Protected Overrides Sub InsertItem(index As Integer, item As Annotation)
            item.Owner = Me
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class TextAnnotation
        Inherits Annotation
        Public Property Text As String = ""
    End Class

    Public Class RectangleAnnotation
        Inherits TextAnnotation
    End Class

    Public Class ImageAnnotation
        Inherits Annotation
        ''' <summary>The name of an image in the chart's Images.</summary>
        Public Property Image As String = ""
    End Class

    Public Class LineAnnotation
        Inherits Annotation
        Public Property StartCap As LineAnchorCapStyle
        Public Property EndCap As LineAnchorCapStyle
    End Class

    Public Class HorizontalLineAnnotation
        Inherits LineAnnotation
    End Class

    Public Class VerticalLineAnnotation
        Inherits LineAnnotation
    End Class

    ''' <summary>Its annotations lie inside it, placed in percent of its own rectangle.</summary>
    Public Class AnnotationGroup
        Inherits Annotation
        Public ReadOnly Property Annotations As New AnnotationCollection
    End Class

End Namespace
