' Computes the next run time of a schedule that repeats every Interval seconds, storing it in the
' base fields m_lastTime and m_nextTime. After an advance or after a refresh of a missed time, the
' result is moved into the m_fromTime to m_toTime window. It is then pushed forward a whole day at
' a time while CanInvokeOnNextWeekDay returns False.
Imports System.Xml.Serialization

''' <summary>
''' Interval schedule with time range
''' </summary>
<Serializable()>
<XmlRootAttribute("IntervalSchedule")>
Public Class IntervalSchedule : Inherits Schedule

#Region "Constructor"
    Sub New()
        MyBase.New("IntervalSchedule", Now.AddSeconds(60), ScheduleType.Interval)
    End Sub

    Sub New(ByVal name As String, ByVal startTime As DateTime, ByVal secs As Integer)
        MyBase.New(name, startTime, ScheduleType.Interval)
        Interval = secs
    End Sub

    Sub New(ByVal name As String,
            ByVal startTime As DateTime,
            ByVal secs As Integer,
            ByVal fromTime As TimeSpan,
            ByVal toTime As TimeSpan)

        MyBase.New(name, startTime, ScheduleType.Interval)
        m_fromTime = fromTime
        m_toTime = toTime
        Interval = secs
    End Sub
#End Region

#Region "Methods"
    ''' <inheritdoc/>
    Friend Overrides Sub CalculateNextInvokeTime(Optional ByVal RefreshOnly As Boolean = False)
        If Not RefreshOnly Then
            m_lastTime = Now
            m_nextTime = m_lastTime.AddSeconds(Interval)
        Else
            If m_nextTime < Now Then
                If m_startTime.TimeOfDay > Now.TimeOfDay Then
                    m_nextTime = m_startTime
                Else
                    m_nextTime = Now.AddSeconds(Interval)
                End If
            End If
        End If

        If Not IsInvokeTimeInTimeRange() Then
            If m_nextTime.TimeOfDay < m_fromTime Then
                ' Before the window, move forward to m_fromTime on the same day.
                m_nextTime = m_nextTime.AddSeconds(m_fromTime.TotalSeconds - m_nextTime.TimeOfDay.TotalSeconds)
            Else
                ' Past the window, jump to the next day's m_fromTime plus one second. For example,
                ' 23:00 with a from time of 08:00 adds 3600 + 28800 + 1 = 32401 s, giving
                ' 08:00:01.
                m_nextTime = m_nextTime.AddSeconds(86400 - m_nextTime.TimeOfDay.TotalSeconds + m_fromTime.TotalSeconds + 1)
            End If
        End If

        While Not CanInvokeOnNextWeekDay()
            m_nextTime = m_nextTime.AddDays(1)
        End While

    End Sub
#End Region
End Class
