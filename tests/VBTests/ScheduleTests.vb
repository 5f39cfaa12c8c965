''' <summary>
''' Next run rules of each schedule type. Times are taken days ahead of now, so that the rules that
''' keep a future time are the ones tested, whatever the clock says.
''' </summary>
Public Class ScheduleTests

    Private Shared ReadOnly Ahead As Date = Date.Today.AddDays(7)

    Private Shared Function Window(ByVal nextTime As Date) As IntervalSchedule
        Dim sc As New IntervalSchedule("w", Ahead, 600, New TimeSpan(8, 0, 0), New TimeSpan(18, 0, 0))
        sc.NextInvokeTime = nextTime
        Return sc
    End Function

    <Fact>
    Public Sub Interval_RunsEveryIntervalWithinItsWindowAndDays()
        Dim sc As New IntervalSchedule("i", Date.Now, 600)
        sc.CalculateNextInvokeTime()
        Assert.InRange((sc.NextInvokeTime - Date.Now).TotalSeconds, 595, 600)
        Assert.Equal(Date.Today, sc.BeginValidTime)
        Assert.Equal(Date.Today.AddSeconds(86399), sc.EndValidTime)

        Dim before As IntervalSchedule = Window(Ahead.AddHours(6.5))
        before.CalculateNextInvokeTime(True)
        Assert.Equal(Ahead.AddHours(8), before.NextInvokeTime)

        Dim after As IntervalSchedule = Window(Ahead.AddHours(23))
        after.CalculateNextInvokeTime(True)
        Assert.Equal(Ahead.AddDays(1).AddHours(8).AddSeconds(1), after.NextInvokeTime)

        Dim days As IntervalSchedule = Window(Ahead.AddHours(9))
        days.WeekDays = New Boolean(6) {}
        days.WeekDays(Ahead.AddDays(2).DayOfWeek) = True
        days.CalculateNextInvokeTime(True)
        Assert.Equal(Ahead.AddDays(2).AddHours(9), days.NextInvokeTime)

        Dim none As IntervalSchedule = Window(Ahead.AddHours(9))
        none.WeekDays = New Boolean(6) {}
        none.CalculateNextInvokeTime(True)
        Assert.Equal(Ahead.AddHours(9), none.NextInvokeTime)
    End Sub

    <Fact>
    Public Sub Daily_MissedTimeGoesToTheNextStartTimeOnAnAllowedDay()
        Dim sc As New DailySchedule("d", Date.Today)
        sc.NextInvokeTime = Date.Today.AddDays(-2)
        sc.CalculateNextInvokeTime(True)
        Assert.Equal(Date.Today.AddDays(1), sc.NextInvokeTime)

        sc.StartTime = Date.Today.AddHours(9)
        sc.NextInvokeTime = Date.Today.AddDays(-2).AddHours(8)
        sc.WeekDays = New Boolean(6) {}
        sc.WeekDays(Date.Today.AddDays(3).DayOfWeek) = True
        sc.CalculateNextInvokeTime(True)
        Assert.Equal(Date.Today.AddDays(3).AddHours(9), sc.NextInvokeTime)

        sc.CalculateNextInvokeTime()
        Assert.Equal(Date.Today.AddDays(3).AddHours(9), sc.NextInvokeTime)
        Assert.Equal(Date.Today, sc.LastInvokeTime.Date)
    End Sub

    <Fact>
    Public Sub WeeklyMonthlyAndOneTime_AfterARun()
        Dim weekly As New WeeklySchedule("w", Date.Today.AddDays(-30).AddHours(7))
        weekly.CalculateNextInvokeTime()
        Assert.Equal(Date.Today.AddDays(7).AddHours(7), weekly.NextInvokeTime)

        Dim monthly As New MonthlySchedule("m", Date.Today.AddDays(-30).AddHours(7))
        monthly.CalculateNextInvokeTime()
        Assert.Equal(Date.Today.AddMonths(1).AddHours(7), monthly.NextInvokeTime)
        monthly.NextInvokeTime = Date.Today.AddDays(-1)
        monthly.CalculateNextInvokeTime(True)
        Dim expected As Date = If(Date.Now.TimeOfDay > TimeSpan.FromHours(7), Date.Today.AddHours(7).AddMonths(1), Date.Today.AddHours(7))
        Assert.Equal(expected, monthly.NextInvokeTime)

        Dim once As New OneTimeSchedule("o", Date.Now.AddDays(-1))
        Assert.InRange((once.NextInvokeTime - Date.Now).TotalSeconds, 55, 60)
    End Sub

    <Fact>
    Public Sub ArrayToString_JoinsNamesAndValues()
        Assert.Equal("A: 1, B: x", ActionParameter.ArrayToString({New ActionParameter("A", 1), New ActionParameter("B", "x")}))
        Assert.Equal("", ActionParameter.ArrayToString(New ActionParameter() {}))
    End Sub

    Private Class LoggingAction
        Inherits ActionBase
        Public Sub Write(ByVal message As String, ByVal type As EventLogEntryType)
            WriteLogEntry(message, type)
        End Sub
    End Class

    <Fact>
    Public Sub WriteLogEntry_WithoutALogThrowsOnlyForErrors()
        Dim action As New LoggingAction
        action.Write("fine", EventLogEntryType.Information)
        Dim ex As Exception = Assert.Throws(Of Exception)(Sub() action.Write("broken", EventLogEntryType.Error))
        Assert.Equal("Error: [broken]", ex.Message)
    End Sub
End Class
