''' <summary>
''' The corners that DrawingHelper.RoundedRect rounds; 0 rounds none.
''' </summary>
<Flags()>
Public Enum Corner
    TopLeft = 1
    TopRight = 2
    BottomLeft = 4
    BottomRight = 8
    All = TopLeft Or TopRight Or BottomLeft Or BottomRight
End Enum

''' <summary>
''' Where AlphaGradientPanel draws its image: three rows of three places, left to right.
''' </summary>
Public Enum ImagePosition
    TopLeft
    TopCenter
    TopRight
    MiddleLeft
    MiddleCenter
    MiddleRight
    BottomLeft
    BottomCenter
    BottomRight
End Enum

''' <summary>
''' The colours DrawingHelper paints the custom check box with.
''' </summary>
Friend NotInheritable Class CustomCheckboxColors
    Public Shared ReadOnly CheckBoxBorder As Color = Color.FromArgb(28, 81, 128)
    Public Shared ReadOnly CheckBoxHoverLight As Color = Color.FromArgb(255, 240, 207)
    Public Shared ReadOnly CheckBoxHoverDark As Color = Color.FromArgb(248, 179, 48)
    Public Shared ReadOnly CheckBoxCheck As Color = Color.FromArgb(33, 161, 33)
End Class
