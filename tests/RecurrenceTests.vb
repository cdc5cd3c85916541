Imports RecurrenceGenerator
Imports Xunit

''' <summary>The next-occurrence rules of the schedules the Timer Configuration dialog stores.</summary>
Public Class RecurrenceTests

    ''' <summary>The next occurrence after a given moment (later than now), as the dialog's caller shows it.</summary>
    Private Shared Function NextAfter(series As RecurrenceValues, after As DateTime) As String
        Return RecurrenceHelper.GetNextDateIfNotExpired(after, series.GetSeriesInfo())
    End Function

    Private Shared Function Text(d As DateTime) As String
        Return d.ToShortDateString() & " " & d.ToShortTimeString()
    End Function

    <Fact>
    Public Sub TheNextOccurrenceKeepsTheTimeOfDayAndStepsByTheInterval()
        Dim everyTwoDays = New DailyRecurrenceSettings(#1/1/2031 9:30#).GetValues(2)
        Assert.Equal(Text(#1/3/2031 9:30#), NextAfter(everyTwoDays, #1/3/2031 9:29#))
        Assert.Equal(Text(#1/5/2031 9:30#), NextAfter(everyTwoDays, #1/3/2031 9:30#))
        ' 3 January 2031 is a Friday.
        Dim weekdays = New DailyRecurrenceSettings(#1/1/2031 8:00#).GetValues(1, DailyRegenType.Weekday)
        Assert.Equal(Text(#1/6/2031 8:00#), NextAfter(weekdays, #1/3/2031 8:00#))
        ' 35 h 45 min after the start: the next multiple of 5 hours is the 40th hour.
        Dim everyFiveHours = New HourlyRecurrenceSettings(#1/1/2031 0:15#).GetValues(5)
        Assert.Equal(Text(#1/2/2031 16:15#), NextAfter(everyFiveHours, #1/2/2031 12:00#))
        ' Every second week (Sunday to Saturday) from the week of Tuesday 7 January: Monday and Friday.
        Dim days As New SelectedDayOfWeekValues With {.Monday = True, .Friday = True}
        Dim fortnightly = New WeeklyRecurrenceSettings(#1/7/2031 7:00#).GetValues(2, days)
        Assert.Equal({#1/10/2031 7:00#, #1/20/2031 7:00#, #1/24/2031 7:00#}, fortnightly.Values.Take(3))
    End Sub

    <Fact>
    Public Sub ADayPastTheEndOfAMonthFallsOnItsLastDay()
        Dim day31 = New MonthlyRecurrenceSettings(#1/15/2031 10:00#).GetValues(31, 1)
        Assert.Equal({#1/31/2031 10:00#, #2/28/2031 10:00#, #3/31/2031 10:00#, #4/30/2031 10:00#}, day31.Values.Take(4))
        Dim leapDay = New YearlyRecurrenceSettings(DateTime.MinValue).GetValues(29, 2)
        Assert.Equal(Text(#2/28/2031#), NextAfter(leapDay, #3/1/2030#))
        Assert.Equal(Text(#2/29/2032#), NextAfter(leapDay, #3/1/2031#))
    End Sub

    <Fact>
    Public Sub TheAdjustmentMovesEachOccurrenceAcrossMonthEnds()
        Dim settings As New MonthlyRecurrenceSettings(#1/1/2031 9:00#) With {.AdjustmentValue = -1}
        ' The last Fridays of 2031 begin 31 January, 28 February, 28 March.
        Dim beforeLastFriday = settings.GetValues(MonthlySpecificDatePartOne.Last, MonthlySpecificDatePartTwo.Friday, 1)
        Assert.Equal({#1/30/2031 9:00#, #2/27/2031 9:00#, #3/27/2031 9:00#}, beforeLastFriday.Values.Take(3))
        ' A day before the 1st is the last day of the month before.
        Assert.Equal(Text(#3/31/2031 9:00#), NextAfter(settings.GetValues(1, 1), #3/30/2031 12:00#))
        settings.AdjustmentValue = 3
        Assert.Equal(Text(#3/3/2031 9:00#), NextAfter(settings.GetValues(31, 1), #2/4/2031#))
    End Sub

    <Fact>
    Public Sub ASeriesThatCannotBeReadHasNoNextOccurrence()
        Assert.Equal("", RecurrenceHelper.GetNextDateIfNotExpired(DateTime.MinValue, ""))
        Assert.Equal("", RecurrenceHelper.GetNextDateIfNotExpired(DateTime.MinValue, "D;tomorrow;1;X"))
    End Sub
End Class
