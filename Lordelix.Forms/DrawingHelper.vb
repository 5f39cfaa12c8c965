' Builds GDI+ shapes for custom-drawn controls: a closed GraphicsPath outlining a rectangle with a
' chosen set of rounded corners, and a checkbox painted in layers. Every other RoundedRect
' overload converts its arguments to a RectangleF and forwards to the first one. DrawCheckBox
' paints the background, then an optional hover frame, then the state mark, so each later layer
' sits on top of the earlier ones. A helper also floors a Double to an Integer.
#Region "Imports"

Imports System.Drawing.Drawing2D

#End Region

Friend Class DrawingHelper
    ''' <summary>
    ''' Return GraphicsPath with rounded Corners
    ''' </summary>
	Public Shared Function RoundedRect(ByVal rect As RectangleF, Optional ByVal cornerradius As Integer = 5, Optional ByVal roundedcorners As Corner = Corner.All) As GraphicsPath
		Dim path As New GraphicsPath()

		Dim x As Single = rect.X
		Dim y As Single = rect.Y
		Dim width As Single = rect.Width
		Dim height As Single = rect.Height
        ' The radius is clamped to half the shorter side, so two opposite arcs never overlap. For
        ' example, a 30x8 rectangle with radius 5 gets min(5, floor(8/2)) = 4.
        Dim radius As Integer = CInt(Math.Min(cornerradius, Math.Floor(Math.Min(width, height) / 2)))

		path.StartFigure()
        ' Corner is tested as bit flags. A square corner is drawn as two lines through the corner
        ' point, ending radius away from it, so the side lines that follow still join up exactly
        ' as they would after an arc.
        If (roundedcorners And Corner.TopLeft) <> 0 Then
            ' GDI+ angles run clockwise from the positive x axis. Sweeping 90 degrees from 180
            ' goes from the left side to the top, ending at (x + radius, y).
            path.AddArc(New RectangleF(x, y, 2 * radius, 2 * radius), 180, 90)
        Else
            path.AddLine(New PointF(x, y + radius), New PointF(x, y))
            path.AddLine(New PointF(x, y), New PointF(x + radius, y))
        End If
        path.AddLine(New PointF(x + radius, y), New PointF(x + width - radius, y))
        If (roundedcorners And Corner.TopRight) <> 0 Then
            path.AddArc(New RectangleF(x + width - 2 * radius, y, 2 * radius, 2 * radius), 270, 90)
        Else
            path.AddLine(New PointF(x + width - radius, y), New PointF(x + width, y))
            path.AddLine(New PointF(x + width, y), New PointF(x + width, y + radius))
        End If
        path.AddLine(New PointF(x + width, y + radius), New PointF(x + width, y + height - radius))
        If (roundedcorners And Corner.BottomRight) <> 0 Then
            path.AddArc(New RectangleF(x + width - 2 * radius, y + height - 2 * radius, 2 * radius, 2 * radius), 0, 90)
        Else
            path.AddLine(New PointF(x + width, y + height - radius), New PointF(x + width, y + height))
            path.AddLine(New PointF(x + width, y + height), New PointF(x + width - radius, y + height))
        End If
        path.AddLine(New PointF(x + width - radius, y + height), New PointF(x + radius, y + height))
        If (roundedcorners And Corner.BottomLeft) <> 0 Then
            path.AddArc(New RectangleF(x, y + height - 2 * radius, 2 * radius, 2 * radius), 90, 90)
        Else
            path.AddLine(New PointF(x + radius, y + height), New PointF(x, y + height))
            path.AddLine(New PointF(x, y + height), New PointF(x, y + height - radius))
        End If
        path.AddLine(New PointF(x, y + height - radius), New PointF(x, y + radius))

        ' CloseFigure marks the outline as closed, so the last segment joins the first one cleanly
        ' when the path is stroked.
        path.CloseFigure()
        Return path
	End Function
    ''' <summary>
    ''' Shortcut
    ''' </summary>
	Public Shared Function RoundedRect(ByVal location As Point, ByVal size As Size, Optional ByVal cornerradius As Integer = 5, Optional ByVal roundedcorners As Corner = Corner.All) As GraphicsPath
		Return RoundedRect(New RectangleF(location.X, location.Y, size.Width, size.Height), cornerradius, roundedcorners)
    End Function
    ''' <summary>
    ''' Shortcut
    ''' </summary>
	Public Shared Function RoundedRect(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, Optional ByVal cornerradius As Integer = 5, Optional ByVal roundedcorners As Corner = Corner.All) As GraphicsPath
		Return RoundedRect(New RectangleF(x, y, width, height), cornerradius, roundedcorners)
    End Function
    ''' <summary>
    ''' Shortcut
    ''' </summary>
    Public Shared Function RoundedRect(ByVal rect As Rectangle, Optional ByVal cornerradius As Integer = 5, Optional ByVal roundedcorners As Corner = Corner.All) As GraphicsPath
        Return RoundedRect(New RectangleF(rect.Left, rect.Top, rect.Width, rect.Height), cornerradius, roundedcorners)
    End Function
    ''' <summary>
    ''' Shortcut
    ''' </summary>
    Public Shared Function RoundedRect(ByVal location As PointF, ByVal size As SizeF, Optional ByVal cornerradius As Integer = 5, Optional ByVal roundedcorners As Corner = Corner.All) As GraphicsPath
        Return RoundedRect(New RectangleF(location.X, location.Y, size.Width, size.Height), cornerradius, roundedcorners)
    End Function

#Region "CheckBox"

    ''' <summary>
    ''' The order matters: the hover frame is drawn over the background, and the state mark is drawn
    ''' over both.
    ''' </summary>
    Public Shared Sub DrawCheckBox(ByVal graph As Graphics, ByVal rect As Rectangle, ByVal hot As Boolean, ByVal state As CheckState)
        ' Draw the background color of checkbox
        DrawCheckBackground(graph, rect)

        ' When Mouse hover check
        If hot.Equals(True) Then
            DrawCheckHot(graph, rect)
        End If
        ' Draw the Current State
        DrawCheckState(graph, rect, state)
    End Sub
    Private Shared Sub DrawCheckBackground(ByVal graph As Graphics, ByVal rect As Rectangle)
        Dim brush As LinearGradientBrush = New LinearGradientBrush(rect, SystemColors.ControlLightLight, SystemColors.ControlDark, LinearGradientMode.ForwardDiagonal)
        ' The gradient is reshaped into a bell curve focused at its start at half strength,
        ' instead of a straight two-colour ramp.
        brush.SetSigmaBellShape(0.0F, 0.5F)
        Dim pen As Pen = New Pen(CustomCheckboxColors.CheckBoxBorder, 1)

        graph.FillRectangle(brush, rect)
        graph.DrawRectangle(pen, rect)

        brush.Dispose()
        pen.Dispose()
    End Sub
    Private Shared Sub DrawCheckHot(ByVal graph As Graphics, ByVal rect As Rectangle)
        Dim brush As LinearGradientBrush = New LinearGradientBrush(rect, CustomCheckboxColors.CheckBoxHoverLight, CustomCheckboxColors.CheckBoxHoverDark, LinearGradientMode.ForwardDiagonal)
        ' At the midpoint the blend is already 70% of the way to the dark hover colour, so the
        ' dark colour dominates the second half.
        Dim factors As Single() = {0.0F, 0.7F, 1.0F}
        Dim positions As Single() = {0.0F, 0.5F, 1.0F}

        Dim cBlend As Blend = New Blend
        cBlend.Factors = factors
        cBlend.Positions = positions
        brush.Blend = cBlend

        Dim pen As Pen = New Pen(brush, 1)
        ' The two frames are inset 1 and 2 pixels, so they sit just inside the border drawn by
        ' DrawCheckBackground.
        Dim rectA As Rectangle = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)
        Dim rectB As Rectangle = New Rectangle(rect.X + 2, rect.Y + 2, rect.Width - 4, rect.Height - 4)

        graph.DrawRectangles(pen, {rectA, rectB})

        brush.Dispose()
        pen.Dispose()
    End Sub
    Private Shared Sub DrawCheckState(ByVal graph As Graphics, ByVal rect As Rectangle, ByVal state As CheckState)
        Dim pen As Pen
        Dim points As PointF()

        Select Case state
                'Check
            Case CheckState.Checked
                pen = New Pen(CustomCheckboxColors.CheckBoxCheck, 1)
                ' The offsets are fixed and do not scale with rect. The nine points form three
                ' stacked strokes, (3,5)-(5,7)-(9,3), then (9,4)-(5,8)-(3,6), then
                ' (3,7)-(5,9)-(9,5), which give a tick three pixels thick.
                points = {New PointF(rect.X + 3, rect.Y + 5), New PointF(rect.X + 5, rect.Y + 7), New PointF(rect.X + 9, rect.Y + 3), New PointF(rect.X + 9, rect.Y + 4), New PointF(rect.X + 5, rect.Y + 8), New PointF(rect.X + 3, rect.Y + 6), New PointF(rect.X + 3, rect.Y + 7), New PointF(rect.X + 5, rect.Y + 9), New PointF(rect.X + 9, rect.Y + 5)}
                graph.DrawLines(pen, points)
                pen.Dispose()
                'Indeterminate
            Case CheckState.Indeterminate
                Dim brush As Brush = New SolidBrush(CustomCheckboxColors.CheckBoxCheck)
                ' For a 13x13 box at (0,0), this fills an 8x8 square covering pixels 3 to 10. That
                ' leaves a two-pixel gap on each side inside the border.
                Dim rectA As Rectangle = New Rectangle(rect.X + 3, rect.Y + 3, rect.Width - 5, rect.Height - 5)
                graph.FillRectangle(brush, rectA)
                brush.Dispose()
                'Unchecked
            Case CheckState.Unchecked

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' The value is floored toward negative infinity rather than rounded as CInt would: 2.7 gives 2
    ''' and -2.3 gives -3. New Decimal throws OverflowException for NaN, infinity or out-of-range
    ''' values, and Decimal.ToInt32 throws it for results outside the Integer range.
    ''' </summary>
    Public Shared Function ToInt32(value As Double) As Integer
        Dim d As Decimal = New Decimal(value)
        Return Decimal.ToInt32(Decimal.Floor(d))
    End Function
End Class
