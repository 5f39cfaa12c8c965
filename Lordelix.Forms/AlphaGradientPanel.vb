Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary>
''' A panel painted with a gradient of its Colors, optionally rounded, bordered and with an image
''' in one of its corners.
''' </summary>
Public Class AlphaGradientPanel
    Inherits Panel

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Colors As New List(Of ColorWithAlpha)
    Public Property Gradient As Boolean = True
    Public Property GradientMode As LinearGradientMode = LinearGradientMode.Vertical
    Public Property GradientWrapMode As WrapMode = WrapMode.Tile
    ''' <summary>
    ''' The size of the gradient's tile; an empty size spans the whole panel.
    ''' </summary>
    Public Property GradientSize As Size = Size.Empty
    Public Property GradientOffset As Single = 1.0!
    Public Property Grayscale As Boolean
    Public Property Rounded As Boolean
    Public Property CornerRadius As Integer = 5
    Public Property Corners As Corner = Corner.All
    Public Property Border As Boolean
    Public Property BorderColor As Color = Color.Black
    Public Property ContentPadding As Padding = Padding.Empty
    Public Property Image As Image
    Public Property ImagePosition As ImagePosition = ImagePosition.TopRight
    Public Property ImagePadding As Padding = Padding.Empty
    Public Property ImageSize As Size = New Size(32, 32)
    ''' <summary>
    ''' The image's opacity in percent.
    ''' </summary>
    Public Property ImageAlpha As Integer = 100

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim bounds As New Rectangle(0, 0, Width - 1, Height - 1)
        If bounds.Width < 1 OrElse bounds.Height < 1 Then Return
        Using path As GraphicsPath = If(Rounded, DrawingHelper.RoundedRect(bounds, CornerRadius, Corners), DrawingHelper.RoundedRect(bounds, 0, 0))
            If Colors.Count > 0 Then
                Using brush As Brush = CreateBrush(bounds)
                    g.FillPath(brush, path)
                End Using
            End If
            If Border Then
                Using pen As New Pen(BorderColor)
                    g.DrawPath(pen, path)
                End Using
            End If
        End Using
        If Image IsNot Nothing Then DrawImage(g)
    End Sub

    Private Function CreateBrush(ByVal bounds As Rectangle) As Brush
        Dim shades As Color() = Colors.Select(Function(c) ToGray(c.Value)).ToArray()
        If Not Gradient OrElse shades.Length = 1 Then Return New SolidBrush(shades(0))
        Dim area As Rectangle = If(GradientSize.IsEmpty, bounds, New Rectangle(Point.Empty, GradientSize))
        Dim brush As New LinearGradientBrush(area, shades(0), shades(shades.Length - 1), GradientMode)
        Dim blend As New ColorBlend(shades.Length)
        blend.Colors = shades
        blend.Positions = Enumerable.Range(0, shades.Length).Select(Function(i) CSng(i / (shades.Length - 1))).ToArray()
        brush.InterpolationColors = blend
        brush.WrapMode = GradientWrapMode
        Return brush
    End Function

    Private Function ToGray(ByVal c As Color) As Color
        If Not Grayscale Then Return c
        Dim y As Integer = CInt(c.R * 0.3 + c.G * 0.59 + c.B * 0.11)
        Return Color.FromArgb(c.A, y, y, y)
    End Function

    Private Sub DrawImage(ByVal g As Graphics)
        Dim column As Integer = ImagePosition Mod 3
        Dim row As Integer = ImagePosition \ 3
        Dim x As Integer = {ImagePadding.Left, (Width - ImageSize.Width) \ 2, Width - ImageSize.Width - ImagePadding.Right}(column)
        Dim y As Integer = {ImagePadding.Top, (Height - ImageSize.Height) \ 2, Height - ImageSize.Height - ImagePadding.Bottom}(row)
        Dim matrix As New ColorMatrix()
        If Grayscale Then
            For i As Integer = 0 To 2
                matrix.Item(0, i) = 0.3!
                matrix.Item(1, i) = 0.59!
                matrix.Item(2, i) = 0.11!
            Next
        End If
        matrix.Matrix33 = ImageAlpha / 100.0!
        Using attributes As New ImageAttributes()
            attributes.SetColorMatrix(matrix)
            g.DrawImage(Image, New Rectangle(x, y, ImageSize.Width, ImageSize.Height), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel, attributes)
        End Using
    End Sub
End Class
