Imports System.Drawing.Drawing2D

''' <summary>
''' A button drawn as a rounded glossy pill; greyed when disabled.
''' </summary>
Public Class GlassButton
    Inherits Button

    Private m_hot As Boolean

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
        ForeColor = Color.White
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        m_hot = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        m_hot = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        If Parent IsNot Nothing Then InvokePaintBackground(Me, e)
        Dim bounds As New Rectangle(0, 0, Width - 1, Height - 1)
        If bounds.Width < 2 OrElse bounds.Height < 2 Then Return
        Dim radius As Integer = Math.Min(6, bounds.Height \ 2)
        Dim body As Color = If(Enabled, If(m_hot, Color.FromArgb(40, 80, 160), Color.FromArgb(20, 40, 110)), Color.Gray)
        Using path As GraphicsPath = DrawingHelper.RoundedRect(bounds, radius)
            Using brush As New SolidBrush(body)
                g.FillPath(brush, path)
            End Using
            Dim upper As New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height \ 2)
            Using gloss As GraphicsPath = DrawingHelper.RoundedRect(upper, radius, Corner.TopLeft Or Corner.TopRight)
                Using shine As New LinearGradientBrush(New Rectangle(upper.X, upper.Y, upper.Width, upper.Height + 1), Color.FromArgb(150, Color.White), Color.FromArgb(30, Color.White), LinearGradientMode.Vertical)
                    g.FillPath(shine, gloss)
                End Using
            End Using
            Using pen As New Pen(Color.FromArgb(If(Focused, 255, 160), Color.Black))
                g.DrawPath(pen, path)
            End Using
        End Using
        TextRenderer.DrawText(g, Text, Font, bounds, If(Enabled, ForeColor, Color.Gainsboro), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.HidePrefix)
    End Sub
End Class
