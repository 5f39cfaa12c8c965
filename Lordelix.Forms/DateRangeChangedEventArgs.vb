''' <summary>
''' Carries a start and end date to handlers of a date-range change: the constructor fills both
''' fields, the properties read or replace them, and the delegate below gives the matching handler
''' signature.
''' </summary>
Public Class DateRangeChangedEventArgs
    Inherits System.EventArgs

    Dim m_startDate As Date
    Dim m_endDate As Date

    Public Property StartDate() As Date
        Get
            Return m_startDate
        End Get
        Set(ByVal Value As Date)
            m_startDate = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return m_endDate
        End Get
        Set(ByVal Value As Date)
            m_endDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Both dates are stored as given, so start may fall after end.
    ''' </summary>
    Public Sub New(ByVal startDate As DateTime, ByVal endDate As DateTime)
        MyBase.New()
        m_startDate = startDate
        m_endDate = endDate
    End Sub

End Class

Public Delegate Sub DateRangeChangedDelegate(ByVal sender As Object, ByVal e As DateRangeChangedEventArgs)
