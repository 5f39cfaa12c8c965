' Computes the next run time of a weekly schedule at m_startTime's time of day, storing it in the
' base fields m_lastTime and m_nextTime. An advance goes seven days from today, and a refresh
' changes m_nextTime only once it has passed.
Imports System.Xml.Serialization

''' <summary>
''' Weekly schedule
''' </summary>
<Serializable()>
<XmlRootAttribute("WeeklySchedule")>
Public Class WeeklySchedule : Inherits Schedule

#Region "Constructor"
    Sub New()
        MyBase.New("WeeklySchedule", Now.AddSeconds(60), ScheduleType.Weekly)
    End Sub

    Sub New(ByVal name As String, ByVal startTime As DateTime)
        MyBase.New(name, startTime, ScheduleType.Weekly)
    End Sub
#End Region

#Region "Methods"
    ''' <inheritdoc />
    Friend Overrides Sub CalculateNextInvokeTime(Optional ByVal RefreshOnly As Boolean = False)
        If Not RefreshOnly Then
            m_lastTime = Now
            m_nextTime = Now.Date.Add(m_startTime.TimeOfDay).AddDays(7)
        Else
            If m_nextTime < Now Then
                ' Example with a start of 09:00: a missed time refreshed at 10:00 goes to 09:00
                ' seven days later, and one refreshed at 08:00 goes to 09:00 today.
                If Now.TimeOfDay > m_startTime.TimeOfDay Then
                    m_nextTime = Now.Date.Add(m_startTime.TimeOfDay).AddDays(7)
                Else
                    m_nextTime = Now.Date.Add(m_startTime.TimeOfDay)
                End If
            End If
        End If
    End Sub
#End Region

End Class
