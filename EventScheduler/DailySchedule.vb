Imports System.Xml.Serialization

''' <summary>
''' Schedule to be invoked every day specific time
''' </summary>
<Serializable()>
<XmlRootAttribute("DailySchedule")>
Public Class DailySchedule : Inherits Schedule

#Region "Constructor"
    Sub New()
        MyBase.New("DailySchedule", Now.AddSeconds(60), ScheduleType.Daily)
    End Sub

    Sub New(ByVal name As String, ByVal startTime As DateTime)
        MyBase.New(name, startTime, ScheduleType.Daily)
    End Sub
#End Region

#Region "Methods"
    Friend Overrides Sub CalculateNextInvokeTime(Optional ByVal RefreshOnly As Boolean = False)
        If Not RefreshOnly Then
            m_lastTime = Now
            ' After a run the next time is tomorrow at the start time of day; the date part of
            ' startTime is not used.
            m_nextTime = Now.Date.Add(m_startTime.TimeOfDay).AddDays(1)
        Else
            If m_nextTime < Now Then
                ' Example with start 09:00: a missed time refreshed at 10:00 goes to tomorrow
                ' 09:00, one refreshed at 08:00 goes to today 09:00.
                If Now.TimeOfDay > m_startTime.TimeOfDay Then
                    m_nextTime = Now.Date.Add(m_startTime.TimeOfDay).AddDays(1)
                Else
                    m_nextTime = Now.Date.Add(m_startTime.TimeOfDay)
                End If
            End If
        End If

        ' Skips disallowed weekdays one day at a time, keeping the time of day.
        While Not CanInvokeOnNextWeekDay()
            m_nextTime = m_nextTime.AddDays(1)
        End While

    End Sub
#End Region

End Class
