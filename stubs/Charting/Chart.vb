' Stand-in for the Chart control of System.Windows.Forms.DataVisualization.Charting (see
' Elements.vb): it paints its areas, series, axes, titles and annotations plainly, and takes the
' mouse for the cursor, zooming, moving vertical lines and tool tips.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Private ReadOnly Chart As Chart

        Friend Sub New(chart As Chart)
            Me.Chart = chart
        End Sub

        Public Overloads Function Add(name As String) As ChartArea
            Dim area As New ChartArea(name)
            Add(area)
            Return area
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As ChartArea)
            item.Chart = Chart
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Series)
        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title)
        Public ReadOnly Property Annotations As New AnnotationCollection
        Public ReadOnly Property Images As New ChartNamedElementCollection(Of NamedImage)
        Public ReadOnly Property Printing As New PrintingManager
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property AntiAliasing As AntiAliasingStyles = AntiAliasingStyles.All
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality
        Public Property BackImageWrapMode As ChartImageWrapMode
        Public Property BorderlineDashStyle As ChartDashStyle
        Public Property BorderlineWidth As Integer = 1

        Public Event CursorPositionChanged As EventHandler(Of CursorEventArgs)
        Public Event AxisViewChanged As EventHandler(Of ViewEventArgs)
        Public Event AnnotationPositionChanging As EventHandler
        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Private ReadOnly Tip As New ToolTip
        Private LastTip As String = ""
        Private WithEvents Refresher As New Timer With {.Interval = 250}
        Private DragStart As Point?
        Private DragNow As Point
        Private Moving As VerticalLineAnnotation

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' The elements are plain objects, so the picture is brought up to date a few times a second.
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Refresher.Start()
        End Sub

        Private Sub Refresher_Tick(sender As Object, e As EventArgs) Handles Refresher.Tick
            If Visible Then Invalidate()
        End Sub

#Region "Layout"
        Friend Function AreaOf(s As Series) As ChartArea
            Dim area = ChartAreas.Find(s.ChartArea)
            If area Is Nothing AndAlso ChartAreas.Count > 0 Then area = ChartAreas(0)
            Return area
        End Function

        Private Shared Function Percent(r As RectangleF, p As ElementPosition) As RectangleF
            Return New RectangleF(r.X + r.Width * p.X / 100, r.Y + r.Height * p.Y / 100, r.Width * p.Width / 100, r.Height * p.Height / 100)
        End Function

        Friend Function PlotRect(area As ChartArea) As RectangleF
            Dim whole As New RectangleF(0, 0, ClientSize.Width, ClientSize.Height)
            Dim outer = If(area.Position.Auto, whole, Percent(whole, area.Position))
            Return Percent(outer, If(area.InnerPlotPosition.Auto, New ElementPosition(8, 5, 84, 85), area.InnerPlotPosition))
        End Function

        Private Function SizeInPixels(value As Double, axis As Axis, relative As Boolean, horizontal As Boolean) As Single
            If Double.IsNaN(value) Then Return 0
            If relative OrElse axis Is Nothing Then Return CSng(value / 100 * If(horizontal, ClientSize.Width, ClientSize.Height))
            Return CSng(value / axis.UnitsPerPixel(PlotRect(axis.Area)) * If(horizontal, 1, -1))
        End Function

        ''' <summary>The annotation's rectangle in pixels; for a line, from its start to its end.</summary>
        Private Function AnnotationRect(an As Annotation, g As Graphics) As RectangleF
            Dim x = If(Double.IsNaN(an.X), 0, an.X), y = If(Double.IsNaN(an.Y), 0, an.Y)
            Dim px = If(an.AxisX Is Nothing, CSng(x / 100 * ClientSize.Width), an.AxisX.ToPixel(x, PlotRect(an.AxisX.Area)))
            Dim py = If(an.AxisY Is Nothing, CSng(y / 100 * ClientSize.Height), an.AxisY.ToPixel(y, PlotRect(an.AxisY.Area)))
            Dim w = SizeInPixels(an.Width, an.AxisX, an.IsSizeAlwaysRelative, True)
            Dim h = SizeInPixels(an.Height, an.AxisY, an.IsSizeAlwaysRelative, False)
            If TypeOf an Is TextAnnotation AndAlso (Double.IsNaN(an.Width) OrElse Double.IsNaN(an.Height)) Then
                Dim size = g.MeasureString(DirectCast(an, TextAnnotation).Text, an.Font)
                w = size.Width + 4 : h = size.Height + 2
            End If
            Return New RectangleF(px, py, w, h)
        End Function

        Private Shared Function Normalized(r As RectangleF) As RectangleF
            Return RectangleF.FromLTRB(Math.Min(r.Left, r.Right), Math.Min(r.Top, r.Bottom), Math.Max(r.Left, r.Right), Math.Max(r.Top, r.Bottom))
        End Function

        Private Shared Function FirstInterval(ParamArray values As Double()) As Double
            For Each v In values
                If Not Double.IsNaN(v) AndAlso v > 0 Then Return v
            Next
            Return 1
        End Function
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics)
        End Sub

        ''' <summary>Paints the same picture as the screen into the bitmap.</summary>
        Public Shadows Sub DrawToBitmap(bitmap As Bitmap, targetBounds As Rectangle)
            Using g = Graphics.FromImage(bitmap)
                g.TranslateTransform(targetBounds.X, targetBounds.Y)
                g.FillRectangle(New SolidBrush(BackColor), 0, 0, Width, Height)
                Render(g)
            End Using
        End Sub

        Private Sub Render(g As Graphics)
            If AntiAliasing <> AntiAliasingStyles.None Then g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i = 0 To ChartAreas.Count - 1
                DrawArea(g, ChartAreas(i), If(i > 0, 45, 0))
            Next
            For Each t In Titles
                Using b As New SolidBrush(t.ForeColor)
                    If t.Position.Auto Then
                        Dim size = g.MeasureString(t.Text, t.Font)
                        g.DrawString(t.Text, t.Font, b, (ClientSize.Width - size.Width) / 2, 4)
                    Else
                        g.DrawString(t.Text, t.Font, b, t.Position.X / 100 * ClientSize.Width, t.Position.Y / 100 * ClientSize.Height)
                    End If
                End Using
            Next
            For Each an In Annotations.ToArray()
                If an.Visible Then DrawAnnotation(g, an)
            Next
            If DragStart.HasValue AndAlso ChartAreas.Count > 0 Then
                Dim plot = PlotRect(ChartAreas(0))
                Using b As New SolidBrush(Color.FromArgb(60, Color.Gray))
                    g.FillRectangle(b, Math.Min(DragStart.Value.X, DragNow.X), plot.Top, Math.Abs(DragNow.X - DragStart.Value.X), plot.Height)
                End Using
            End If
        End Sub

        Private Sub DrawArea(g As Graphics, area As ChartArea, offset As Integer)
            Dim plot = PlotRect(area)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            If area.BackColor.A > 0 Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If
            DrawGrid(g, area.AxisX, plot)
            DrawGrid(g, area.AxisY, plot)
            Dim usesY, usesY2 As Boolean
            g.SetClip(plot)
            For Each s In Series
                If AreaOf(s) IsNot area OrElse s.Points.Count = 0 Then Continue For
                Dim yAxis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                If s.YAxisType = AxisType.Secondary Then usesY2 = True Else usesY = True
                Dim first = Math.Max(0, CInt(Math.Floor(area.AxisX.ScaleView.ViewMinimum)))
                Dim last = Math.Min(s.Points.Count - 1, CInt(Math.Ceiling(area.AxisX.ScaleView.ViewMaximum)))
                If last - first < 1 Then Continue For
                Dim pts(last - first) As PointF
                For i = first To last
                    Dim y = Math.Max(-100000.0F, Math.Min(100000.0F, yAxis.ToPixel(s.Points(i).YValues(0), plot)))
                    pts(i - first) = New PointF(area.AxisX.ToPixel(i, plot), y)
                Next
                Using pen As New Pen(If(s.Color.IsEmpty, Color.Black, s.Color), s.BorderWidth)
                    g.DrawLines(pen, pts)
                End Using
            Next
            DrawCursor(g, area.CursorX, area.AxisX, plot)
            DrawCursor(g, area.CursorY, area.AxisY, plot)
            g.ResetClip()
            If area.BackColor.A > 0 Then g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height)
            If Series.Any(Function(s) AreaOf(s) Is area) Then DrawLabels(g, area.AxisX, plot, 0)
            If usesY Then DrawLabels(g, area.AxisY, plot, 0)
            If usesY2 Then DrawLabels(g, area.AxisY2, plot, offset)
        End Sub

        Private Sub DrawGrid(g As Graphics, axis As Axis, plot As RectangleF)
            If Not axis.MajorGrid.Enabled Then Return
            Dim vMin = axis.ScaleView.ViewMinimum, vMax = axis.ScaleView.ViewMaximum
            Dim interval = FirstInterval(axis.MajorGrid.Interval, axis.Interval, (vMax - vMin) / 10)
            If (vMax - vMin) / interval > 200 Then interval = (vMax - vMin) / 10
            Dim v = vMin
            While v <= vMax + interval / 1000
                Dim p = axis.ToPixel(v, plot)
                If axis.IsHorizontal Then g.DrawLine(Pens.LightGray, p, plot.Top, p, plot.Bottom) Else g.DrawLine(Pens.LightGray, plot.Left, p, plot.Right, p)
                v += interval
            End While
        End Sub

        Private Sub DrawCursor(g As Graphics, cursor As Cursor, axis As Axis, plot As RectangleF)
            If Double.IsNaN(cursor.Position) OrElse Double.IsInfinity(cursor.Position) OrElse cursor.LineWidth <= 0 Then Return
            Dim p = axis.ToPixel(cursor.Position, plot)
            Using pen As New Pen(cursor.LineColor, cursor.LineWidth)
                If axis.IsHorizontal Then g.DrawLine(pen, p, plot.Top, p, plot.Bottom) Else g.DrawLine(pen, plot.Left, p, plot.Right, p)
            End Using
        End Sub

        Private Sub DrawLabels(g As Graphics, axis As Axis, plot As RectangleF, offset As Integer)
            If Not axis.LabelStyle.Enabled OrElse axis.AxisName = AxisName.X2 Then Return
            Dim vMin = axis.ScaleView.ViewMinimum, vMax = axis.ScaleView.ViewMaximum
            Dim labels As New List(Of KeyValuePair(Of Double, String))
            If axis.CustomLabels.Count > 0 Then
                For Each l In axis.CustomLabels
                    labels.Add(New KeyValuePair(Of Double, String)((l.FromPosition + l.ToPosition) / 2, l.Text))
                Next
            Else
                Dim interval = FirstInterval(axis.LabelStyle.Interval, axis.Interval, (vMax - vMin) / 10)
                If (vMax - vMin) / interval > 200 Then interval = (vMax - vMin) / 10
                Dim v = vMin
                While v <= vMax + interval / 1000
                    labels.Add(New KeyValuePair(Of Double, String)(v, v.ToString(axis.LabelStyle.Format)))
                    v += interval
                End While
            End If
            Using b As New SolidBrush(axis.LabelStyle.ForeColor)
                For Each l In labels
                    If l.Key < vMin - 0.000001 OrElse l.Key > vMax + 0.000001 Then Continue For
                    Dim p = axis.ToPixel(l.Key, plot)
                    Dim size = g.MeasureString(l.Value, axis.LabelStyle.Font)
                    Select Case axis.AxisName
                        Case AxisName.X
                            If axis.LabelStyle.Angle <> 0 Then
                                Dim state = g.Save()
                                g.TranslateTransform(p, plot.Bottom + 3)
                                g.RotateTransform(axis.LabelStyle.Angle)
                                g.DrawString(l.Value, axis.LabelStyle.Font, b, -size.Width, -size.Height / 2)
                                g.Restore(state)
                            Else
                                g.DrawString(l.Value, axis.LabelStyle.Font, b, p - size.Width / 2, plot.Bottom + 3)
                            End If
                        Case AxisName.Y
                            g.DrawString(l.Value, axis.LabelStyle.Font, b, plot.Left - size.Width - 3, p - size.Height / 2)
                        Case AxisName.Y2
                            g.DrawString(l.Value, axis.LabelStyle.Font, b, plot.Right + 3 + offset, p - size.Height / 2)
                    End Select
                Next
                If axis.Title <> "" Then
                    Using tb As New SolidBrush(axis.TitleForeColor)
                        Dim size = g.MeasureString(axis.Title, axis.TitleFont)
                        If axis.IsHorizontal Then
                            g.DrawString(axis.Title, axis.TitleFont, tb, plot.Right - size.Width, ClientSize.Height - size.Height - 2)
                        Else
                            Dim state = g.Save()
                            g.TranslateTransform(If(axis.AxisName = AxisName.Y2, ClientSize.Width - size.Height - 2, 2), plot.Bottom)
                            g.RotateTransform(-90)
                            g.DrawString(axis.Title, axis.TitleFont, tb, 0, 0)
                            g.Restore(state)
                        End If
                    End Using
                End If
            End Using
        End Sub

        Private Sub DrawAnnotation(g As Graphics, an As Annotation)
            Dim r = AnnotationRect(an, g)
            Dim state = g.Save()
            Dim clip = ChartAreas.Find(an.ClipToChartArea)
            If clip IsNot Nothing Then g.SetClip(PlotRect(clip))
            If TypeOf an Is LineAnnotation Then
                If an.LineWidth > 0 Then
                    Using pen As New Pen(an.LineColor, an.LineWidth)
                        If an.LineDashStyle = ChartDashStyle.DashDot Then pen.DashStyle = Drawing2D.DashStyle.DashDot
                        If DirectCast(an, LineAnnotation).StartCap = LineAnchorCapStyle.Arrow Then pen.StartCap = Drawing2D.LineCap.ArrowAnchor
                        If DirectCast(an, LineAnnotation).EndCap = LineAnchorCapStyle.Arrow Then pen.EndCap = Drawing2D.LineCap.ArrowAnchor
                        Dim w = If(TypeOf an Is VerticalLineAnnotation, 0, r.Width), h = If(TypeOf an Is HorizontalLineAnnotation, 0, r.Height)
                        g.DrawLine(pen, r.X, r.Y, r.X + w, r.Y + h)
                    End Using
                End If
            ElseIf TypeOf an Is ImageAnnotation Then
                Dim image = Images.Find(DirectCast(an, ImageAnnotation).Image)
                If image IsNot Nothing AndAlso image.Image IsNot Nothing Then g.DrawImage(image.Image, Normalized(r))
            ElseIf TypeOf an Is AnnotationGroup Then
                r = Normalized(r)
                FillBox(g, an, r)
                For Each child In DirectCast(an, AnnotationGroup).Annotations
                    If Not child.Visible Then Continue For
                    Dim cr As New RectangleF(r.X + CSng(child.X / 100) * r.Width, r.Y + CSng(child.Y / 100) * r.Height,
                                             CSng(child.Width / 100) * r.Width, CSng(child.Height / 100) * r.Height)
                    FillBox(g, child, cr)
                Next
            Else
                FillBox(g, an, Normalized(r))
            End If
            g.Restore(state)
        End Sub

        Private Shared Sub FillBox(g As Graphics, an As Annotation, r As RectangleF)
            If Not an.BackColor.IsEmpty Then
                Using b As New SolidBrush(an.BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            If TypeOf an Is RectangleAnnotation AndAlso an.LineWidth > 0 Then
                Using pen As New Pen(an.LineColor, an.LineWidth)
                    g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
            If TypeOf an Is TextAnnotation Then
                Using b As New SolidBrush(an.ForeColor), format As New StringFormat
                    Dim a = CInt(an.Alignment)
                    format.Alignment = If((a And &H444) <> 0, StringAlignment.Far, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Near))
                    format.LineAlignment = If(a >= &H100, StringAlignment.Far, If(a >= &H10, StringAlignment.Center, StringAlignment.Near))
                    g.DrawString(DirectCast(an, TextAnnotation).Text, an.Font, b, r, format)
                End Using
            End If
        End Sub
#End Region

#Region "Mouse"
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim pt As New PointF(x, y)
            Using g = CreateGraphics()
                For i = Annotations.Count - 1 To 0 Step -1
                    Dim an = Annotations(i)
                    If Not an.Visible Then Continue For
                    Dim r = AnnotationRect(an, g)
                    Dim hit As Boolean
                    If TypeOf an Is LineAnnotation Then
                        ' A line is hit within 3 pixels of it.
                        Dim w = If(TypeOf an Is VerticalLineAnnotation, 0, r.Width), h = If(TypeOf an Is HorizontalLineAnnotation, 0, r.Height)
                        Dim length2 = w * w + h * h
                        Dim t = If(length2 = 0, 0, Math.Max(0, Math.Min(1, ((x - r.X) * w + (y - r.Y) * h) / length2)))
                        hit = Math.Abs(x - (r.X + t * w)) + Math.Abs(y - (r.Y + t * h)) <= 3
                    Else
                        r = Normalized(r)
                        r.Inflate(3, 3)
                        hit = r.Contains(pt)
                    End If
                    If hit Then Return New HitTestResult With {.ChartElementType = ChartElementType.Annotation, .[Object] = an}
                Next
            End Using
            For Each area In ChartAreas
                Dim plot = PlotRect(area)
                If Not plot.Contains(pt) Then Continue For
                For Each s In Series
                    If AreaOf(s) IsNot area Then Continue For
                    Dim index = CInt(Math.Round(area.AxisX.FromPixel(x, plot)))
                    If index < 0 OrElse index >= s.Points.Count Then Continue For
                    Dim yAxis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                    If Math.Abs(yAxis.ToPixel(s.Points(index).YValues(0), plot) - y) <= 5 Then
                        Return New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = s, .PointIndex = index}
                    End If
                Next
            Next
            If ChartAreas.Count > 0 Then
                Dim area = ChartAreas(0), plot = PlotRect(area)
                If y > plot.Bottom AndAlso x >= plot.Left AndAlso x <= plot.Right Then
                    Return New HitTestResult With {.ChartElementType = ChartElementType.AxisLabels, .Axis = area.AxisX}
                ElseIf y >= plot.Top AndAlso y <= plot.Bottom AndAlso (x < plot.Left OrElse x > plot.Right) Then
                    Return New HitTestResult With {.ChartElementType = ChartElementType.AxisLabels, .Axis = If(x < plot.Left, area.AxisY, area.AxisY2)}
                ElseIf plot.Contains(pt) Then
                    Return New HitTestResult With {.ChartElementType = ChartElementType.PlottingArea}
                End If
            End If
            Return New HitTestResult
        End Function

        ''' <summary>The movable vertical line within a few pixels of the point, if any.</summary>
        Private Function MovableLineAt(pt As Point) As VerticalLineAnnotation
            Using g = CreateGraphics()
                For Each an In Annotations
                    Dim line = TryCast(an, VerticalLineAnnotation)
                    If line Is Nothing OrElse Not line.Visible OrElse Not line.AllowMoving OrElse line.AxisX Is Nothing Then Continue For
                    Dim r = Normalized(AnnotationRect(line, g))
                    If Math.Abs(r.X - pt.X) <= 4 AndAlso pt.Y >= r.Top - 4 AndAlso pt.Y <= r.Bottom + 4 Then Return line
                Next
            End Using
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Moving = MovableLineAt(e.Location)
            If Moving Is Nothing Then DragStart = e.Location : DragNow = e.Location
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Moving IsNot Nothing Then
                Moving.X = Moving.AxisX.FromPixel(e.X, PlotRect(Moving.AxisX.Area))
                RaiseEvent AnnotationPositionChanging(Moving, EventArgs.Empty)
                Invalidate()
            ElseIf DragStart.HasValue Then
                DragNow = e.Location
                Invalidate()
            Else
                Dim hit = HitTest(e.X, e.Y)
                Dim text = ""
                If hit.ChartElementType = ChartElementType.DataPoint Then
                    Dim args As New ToolTipEventArgs(hit)
                    RaiseEvent GetToolTipText(Me, args)
                    text = args.Text
                End If
                If text <> LastTip Then
                    If text = "" Then Tip.Hide(Me) Else Tip.Show(text, Me, e.X + 12, e.Y + 12)
                    LastTip = text
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Moving IsNot Nothing Then
                Moving = Nothing
                Return
            End If
            If Not DragStart.HasValue OrElse ChartAreas.Count = 0 Then Return
            Dim start = DragStart.Value
            DragStart = Nothing
            Dim area = ChartAreas(0), plot = PlotRect(area)
            If Math.Abs(e.X - start.X) > 3 AndAlso area.CursorX.IsUserSelectionEnabled AndAlso area.AxisX.ScaleView.Zoomable Then
                area.AxisX.ScaleView.Zoom(area.AxisX.FromPixel(start.X, plot), area.AxisX.FromPixel(e.X, plot))
                RaiseEvent AxisViewChanged(Me, New ViewEventArgs(area.AxisX))
            ElseIf area.CursorX.IsUserEnabled AndAlso plot.Contains(e.Location) Then
                area.CursorX.Position = Snap(area.AxisX.FromPixel(e.X, plot), area.CursorX.Interval)
                area.CursorY.Position = Snap(area.AxisY.FromPixel(e.Y, plot), area.CursorY.Interval)
                RaiseEvent CursorPositionChanged(Me, New CursorEventArgs(area.AxisX, area.CursorX.Position))
            End If
            Invalidate()
        End Sub

        Private Shared Function Snap(value As Double, interval As Double) As Double
            If interval <= 0 OrElse Double.IsNaN(interval) Then Return value
            Return Math.Round(value / interval) * interval
        End Function
#End Region

    End Class

End Namespace
