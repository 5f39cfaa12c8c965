''' <summary>
''' One colour of an AlphaGradientPanel's gradient; a change repaints the panel set as Parent.
''' </summary>
Public Class ColorWithAlpha
    Inherits Component

    Private m_color As Color = Color.White
    Private m_alpha As Integer = 255
    Private m_parent As Control

    Public Property Color() As Color
        Get
            Return m_color
        End Get
        Set(ByVal Value As Color)
            m_color = Value
            If m_parent IsNot Nothing Then m_parent.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 0 is transparent, 255 opaque.
    ''' </summary>
    Public Property Alpha() As Integer
        Get
            Return m_alpha
        End Get
        Set(ByVal Value As Integer)
            m_alpha = Value
            If m_parent IsNot Nothing Then m_parent.Invalidate()
        End Set
    End Property

    Public Property Parent() As Control
        Get
            Return m_parent
        End Get
        Set(ByVal Value As Control)
            m_parent = Value
        End Set
    End Property

    ''' <summary>
    ''' The colour as it is painted.
    ''' </summary>
    Friend ReadOnly Property Value() As Color
        Get
            Return Color.FromArgb(m_alpha, m_color)
        End Get
    End Property
End Class
