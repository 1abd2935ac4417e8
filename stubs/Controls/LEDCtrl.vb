' Stand-in for MicControls.LEDCtrl, an outside lamp control that no registry serves:
' a round lamp lit in its colour while Value is True and dark while False.
Namespace MicControls

    Public Class LEDCtrl
        Inherits Control

        Public Enum Colors
            Green
        End Enum

        Private _Value As Boolean
        Private _Color As Colors = Colors.Green

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property ColorSelection As Colors
            Get
                Return _Color
            End Get
            Set(value As Colors)
                _Color = value
                Invalidate()
            End Set
        End Property

        Public Property Value As Boolean
            Get
                Return _Value
            End Get
            Set(value As Boolean)
                _Value = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The colour the lamp shows now: its own when lit, a dark grey when off.</summary>
        Private ReadOnly Property LampColor As Color
            Get
                If Not _Value Then Return Color.DimGray
                Return Color.FromName(_Color.ToString())
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(1, 1, Width - 3, Height - 3)
            Using b As New SolidBrush(LampColor)
                e.Graphics.FillEllipse(b, r)
            End Using
            e.Graphics.DrawEllipse(Pens.Black, r)
        End Sub
    End Class

End Namespace
