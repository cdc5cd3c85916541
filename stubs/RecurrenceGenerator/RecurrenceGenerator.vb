' Stand-in for the RecurrenceGenerator library: recurrence settings, the series-info string that
' stores a schedule, and the next occurrence of a schedule.
' SKELETON: the types and members the timer form calls; the date arithmetic is still to be written.

Public Enum RecurrenceType
    Daily
    Weekly
    Monthly
    Yearly
    Hourly
    Random
End Enum

Public Enum DailyRegenType
    EveryXDays
    Weekday
End Enum

Public Enum WeeklyRegenType
    EveryXWeeks
End Enum

Public Enum MonthlyRegenType
    SpecificDate
    TheSpecific
End Enum

Public Enum YearlyRegenType
    SpecificDate
    TheSpecific
End Enum

Public Enum HourlyRegenType
    EveryXHours
End Enum

Public Enum RandomRegenType
    SpecificDates
End Enum

''' <summary>Which occurrence in the month: the combo lists' order, first to last.</summary>
Public Enum MonthlySpecificDatePartOne
    First
    Second
    Third
    Fourth
    Last
End Enum

''' <summary>What kind of day: the combo lists' order, day, weekday, weekend day, then Sunday to Saturday.</summary>
Public Enum MonthlySpecificDatePartTwo
    Day
    Weekday
    WeekendDay
    Sunday
    Monday
    Tuesday
    Wednesday
    Thursday
    Friday
    Saturday
End Enum

Public Enum YearlySpecificDatePartOne
    First
    Second
    Third
    Fourth
    Last
End Enum

Public Enum YearlySpecificDatePartTwo
    Day
    Weekday
    WeekendDay
    Sunday
    Monday
    Tuesday
    Wednesday
    Thursday
    Friday
    Saturday
End Enum

Public Enum YearlySpecificDatePartThree
    January = 1
    February
    March
    April
    May
    June
    July
    August
    September
    October
    November
    December
End Enum

Public Structure SelectedDayOfWeekValues
    Public Sunday As Boolean
    Public Monday As Boolean
    Public Tuesday As Boolean
    Public Wednesday As Boolean
    Public Thursday As Boolean
    Public Friday As Boolean
    Public Saturday As Boolean
End Structure

Public Class RecurrenceValues
    Public ReadOnly Property Values As New List(Of DateTime)

    Public Function GetSeriesInfo() As String
        Throw New NotImplementedException()
    End Function
End Class

Public Class RecurrenceInfo
    Public Property RecurrenceType As RecurrenceType
    Public Property DailyRegenType As DailyRegenType
    Public Property DailyRegenEveryXDays As Integer
    Public Property WeeklyRegenType As WeeklyRegenType
    Public Property WeeklyRegenEveryXWeeks As Integer
    Public Property WeeklySelectedDays As SelectedDayOfWeekValues
    Public Property MonthlyRegenType As MonthlyRegenType
    Public Property MonthlyRegenerateOnSpecificDateDayValue As Integer
    Public Property MonthlyRegenEveryXMonths As Integer
    Public Property MonthlySpecificDatePartOne As MonthlySpecificDatePartOne
    Public Property MonthlySpecificDatePartTwo As MonthlySpecificDatePartTwo
    Public Property AdjustmentValue As Integer
    Public Property YearlyRegenType As YearlyRegenType
    Public Property SpecificDateDayValue As Integer
    Public Property SpecificDateMonthValue As Integer
    Public Property YearlySpecificDatePartOne As YearlySpecificDatePartOne
    Public Property YearlySpecificDatePartTwo As YearlySpecificDatePartTwo
    Public Property YearlySpecificDatePartThree As YearlySpecificDatePartThree
    Public Property HourlyRegenType As HourlyRegenType
    Public Property HourlyRegenEveryXHours As Integer
    Public Property RandomRegenType As RandomRegenType
End Class

Public Class DailyRecurrenceSettings
    Public Sub New(startDate As DateTime)
    End Sub

    Public Function GetValues(everyXDays As Integer, Optional regenType As DailyRegenType = DailyRegenType.EveryXDays) As RecurrenceValues
        Throw New NotImplementedException()
    End Function
End Class

Public Class WeeklyRecurrenceSettings
    Public Sub New(startDate As DateTime)
    End Sub

    Public Function GetValues(everyXWeeks As Integer, selectedDays As SelectedDayOfWeekValues) As RecurrenceValues
        Throw New NotImplementedException()
    End Function
End Class

Public Class MonthlyRecurrenceSettings
    Public Sub New(startDate As DateTime)
    End Sub

    Public Property AdjustmentValue As Integer

    Public Function GetValues(dayOfMonth As Integer, everyXMonths As Integer) As RecurrenceValues
        Throw New NotImplementedException()
    End Function

    Public Function GetValues(partOne As MonthlySpecificDatePartOne, partTwo As MonthlySpecificDatePartTwo, everyXMonths As Integer) As RecurrenceValues
        Throw New NotImplementedException()
    End Function
End Class

Public Class YearlyRecurrenceSettings
    Public Sub New(startDate As DateTime)
    End Sub

    Public Function GetValues(day As Integer, month As Integer) As RecurrenceValues
        Throw New NotImplementedException()
    End Function

    Public Function GetValues(partOne As YearlySpecificDatePartOne, partTwo As YearlySpecificDatePartTwo, partThree As YearlySpecificDatePartThree) As RecurrenceValues
        Throw New NotImplementedException()
    End Function
End Class

Public Class HourlyRecurrenceSettings
    Public Sub New(startDate As DateTime)
    End Sub

    Public Function GetValues(everyXHours As Integer) As RecurrenceValues
        Throw New NotImplementedException()
    End Function
End Class

Public Class RandomRecurrenceSettings
End Class

Public NotInheritable Class RecurrenceHelper
    Private Sub New()
    End Sub

    Public Shared Function GetFriendlySeriesInfo(seriesInfo As String) As RecurrenceInfo
        Throw New NotImplementedException()
    End Function

    Public Shared Function GetRecurrenceValues(seriesInfo As String) As RecurrenceValues
        Throw New NotImplementedException()
    End Function

    Public Shared Function GetNextDateIfNotExpired(currentDate As DateTime, seriesInfo As String) As String
        Throw New NotImplementedException()
    End Function
End Class
