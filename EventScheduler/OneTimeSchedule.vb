' Defines a schedule that runs once. Its constructor moves a start time that is already past to
' one minute from now.
Imports System.Xml.Serialization

''' <summary>
''' One time only schedule
''' </summary>
<Serializable()>
<XmlRootAttribute("OneTimeSchedule")>
Public Class OneTimeSchedule : Inherits Schedule

    Sub New()
        MyBase.New("OneTimeSchedule", Now.AddSeconds(60), ScheduleType.RunOnce)
    End Sub

    Sub New(ByVal name As String, ByVal startTime As DateTime)
        MyBase.New(name, startTime, ScheduleType.RunOnce)
        If m_startTime < Now Then
            m_startTime = Now.AddSeconds(60)
        End If
    End Sub

    ''' <inheritdocs/>
    Friend Overrides Sub CalculateNextInvokeTime(Optional ByVal RefreshOnly As Boolean = False)
        ' After each call, m_nextTime is one minute after the call.
        m_lastTime = Now
        m_nextTime = m_lastTime.AddSeconds(60)
    End Sub
End Class
