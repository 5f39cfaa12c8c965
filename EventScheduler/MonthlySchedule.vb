' Computes the next run time of a monthly schedule at m_startTime's time of day, storing it in the
' base fields m_lastTime and m_nextTime. An advance goes one month from today, and a refresh
' changes m_nextTime only when it has already passed.
Imports System.Xml.Serialization

''' <summary>
''' Schedule to be invoked every month specific time
''' </summary>
<Serializable()>
<XmlRootAttribute("MonthlySchedule")>
Public Class MonthlySchedule : Inherits Schedule

#Region "Constructor"
    Sub New()
        MyBase.New("MonthlySchedule", Now.AddSeconds(60), ScheduleType.Monthly)
    End Sub

    Sub New(ByVal name As String, ByVal startTime As DateTime)
        MyBase.New(name, startTime, ScheduleType.Monthly)
    End Sub
#End Region

#Region "Methods"
    ''' <inheritdoc />
    Friend Overrides Sub CalculateNextInvokeTime(Optional ByVal RefreshOnly As Boolean = False)
        If Not RefreshOnly Then
            m_lastTime = Now
            m_nextTime = Now.Date.Add(m_startTime.TimeOfDay).AddMonths(1)
        Else
            If m_nextTime < Now Then
                If Now.TimeOfDay > m_startTime.TimeOfDay Then
                    ' AddMonths clamps to the end of the month, so a time on Jan 31 lands on Feb
                    ' 28 or 29.
                    m_nextTime = Now.Date.Add(m_startTime.TimeOfDay).AddMonths(1)
                Else
                    m_nextTime = Now.Date.Add(m_startTime.TimeOfDay)
                End If
            End If
        End If
    End Sub
#End Region

End Class
