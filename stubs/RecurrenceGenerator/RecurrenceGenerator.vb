' Stand-in for the RecurrenceGenerator library: recurrence settings, the series-info string that
' stores a schedule, and the next occurrence of a schedule.
'
' The series info is this stand-in's own text: fields joined by ";", first the type letter (D, W, M,
' Y, H or R), then the start as yyyyMMddHHmm, the interval, then the pattern. For example:
'   D;203001150930;3;X                every 3 days at 09:30 (W in place of X: every weekday)
'   W;203001150930;2;0100100          every 2 weeks on the days flagged Sunday to Saturday
'   M;203001150930;1;D;31;0           every month on day 31 (a shorter month's last day), adjusted 0 days
'   M;203001150930;2;P;Last;Friday;-1 every 2 months on the last Friday, 1 day earlier
'   Y;203001150000;1;D;15;3           every year on 15 March
'   Y;203001150000;1;P;First;Monday;September;2  every year on the first Monday of September, 2 days later
'   H;203001150930;4                  every 4 hours from the start
'   R;203001150930;0;203002011200,203003011200   on the listed date-times
Imports System.Globalization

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

''' <summary>
''' A series made by one of the settings classes or read back from a series info: its occurrences
''' and the string that stores it.
''' </summary>
Public Class RecurrenceValues
    Private ReadOnly m_seriesInfo As String

    Friend Sub New(seriesInfo As String, values As List(Of DateTime))
        m_seriesInfo = seriesInfo
        Me.Values = values
    End Sub

    ''' <summary>
    ''' The listed date-times of a random series; for the other kinds, which have no end, the first
    ''' occurrences from the start.
    ''' </summary>
    Public ReadOnly Property Values As List(Of DateTime)

    ''' <summary>The string that stores the series; RecurrenceHelper reads it back.</summary>
    Public Function GetSeriesInfo() As String
        Return m_seriesInfo
    End Function
End Class

''' <summary>What a series info says, field by field, as the settings classes were given it.</summary>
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

    ''' <summary>The first possible occurrence; its time of day is the time of day of the series.</summary>
    Friend Property StartDate As DateTime

    ''' <summary>The date-times of a random series.</summary>
    Friend Property RandomDates As New List(Of DateTime)
End Class

''' <summary>A daily series from a start date and time, at that time of day.</summary>
Public Class DailyRecurrenceSettings
    Private ReadOnly m_startDate As DateTime

    Public Sub New(startDate As DateTime)
        m_startDate = startDate
    End Sub

    ''' <summary>Every everyXDays days from the start, or with Weekday every Monday to Friday.</summary>
    Public Function GetValues(everyXDays As Integer, Optional regenType As DailyRegenType = DailyRegenType.EveryXDays) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Daily, .StartDate = m_startDate,
                                                     .DailyRegenType = regenType, .DailyRegenEveryXDays = everyXDays})
    End Function
End Class

''' <summary>A weekly series from a start date and time, at that time of day.</summary>
Public Class WeeklyRecurrenceSettings
    Private ReadOnly m_startDate As DateTime

    Public Sub New(startDate As DateTime)
        m_startDate = startDate
    End Sub

    ''' <summary>
    ''' On the selected days of every everyXWeeks-th week (weeks run Sunday to Saturday), counted from
    ''' the week of the start.
    ''' </summary>
    Public Function GetValues(everyXWeeks As Integer, selectedDays As SelectedDayOfWeekValues) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Weekly, .StartDate = m_startDate,
                                                     .WeeklyRegenType = WeeklyRegenType.EveryXWeeks, .WeeklyRegenEveryXWeeks = everyXWeeks,
                                                     .WeeklySelectedDays = selectedDays})
    End Function
End Class

''' <summary>A monthly series from a start date and time, at that time of day.</summary>
Public Class MonthlyRecurrenceSettings
    Private ReadOnly m_startDate As DateTime

    Public Sub New(startDate As DateTime)
        m_startDate = startDate
    End Sub

    ''' <summary>Days added to (or, when negative, taken from) the date of each occurrence.</summary>
    Public Property AdjustmentValue As Integer

    ''' <summary>
    ''' On dayOfMonth (1 to 31; the last day of a shorter month) of every everyXMonths-th month,
    ''' counted from the month of the start.
    ''' </summary>
    Public Function GetValues(dayOfMonth As Integer, everyXMonths As Integer) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Monthly, .StartDate = m_startDate,
                                                     .MonthlyRegenType = MonthlyRegenType.SpecificDate, .MonthlyRegenerateOnSpecificDateDayValue = dayOfMonth,
                                                     .MonthlyRegenEveryXMonths = everyXMonths, .AdjustmentValue = AdjustmentValue})
    End Function

    ''' <summary>On the first to fourth or the last day of a kind (partTwo) of every everyXMonths-th month.</summary>
    Public Function GetValues(partOne As MonthlySpecificDatePartOne, partTwo As MonthlySpecificDatePartTwo, everyXMonths As Integer) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Monthly, .StartDate = m_startDate,
                                                     .MonthlyRegenType = MonthlyRegenType.TheSpecific, .MonthlySpecificDatePartOne = partOne,
                                                     .MonthlySpecificDatePartTwo = partTwo, .MonthlyRegenEveryXMonths = everyXMonths,
                                                     .AdjustmentValue = AdjustmentValue})
    End Function
End Class

''' <summary>A yearly series from a start date and time, at that time of day.</summary>
Public Class YearlyRecurrenceSettings
    Private ReadOnly m_startDate As DateTime

    Public Sub New(startDate As DateTime)
        m_startDate = startDate
    End Sub

    ''' <summary>Days added to (or, when negative, taken from) the date of each occurrence of a pattern.</summary>
    Public Property AdjustmentValue As Integer

    ''' <summary>Every year on day (1 to 31; the last day of a shorter month) of month (1 to 12).</summary>
    Public Function GetValues(day As Integer, month As Integer) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Yearly, .StartDate = m_startDate,
                                                     .YearlyRegenType = YearlyRegenType.SpecificDate, .SpecificDateDayValue = day,
                                                     .SpecificDateMonthValue = month})
    End Function

    ''' <summary>Every year on the first to fourth or the last day of a kind (partTwo) in month partThree.</summary>
    Public Function GetValues(partOne As YearlySpecificDatePartOne, partTwo As YearlySpecificDatePartTwo, partThree As YearlySpecificDatePartThree) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Yearly, .StartDate = m_startDate,
                                                     .YearlyRegenType = YearlyRegenType.TheSpecific, .YearlySpecificDatePartOne = partOne,
                                                     .YearlySpecificDatePartTwo = partTwo, .YearlySpecificDatePartThree = partThree,
                                                     .AdjustmentValue = AdjustmentValue})
    End Function
End Class

''' <summary>An hourly series: the start date and time, then every so many hours.</summary>
Public Class HourlyRecurrenceSettings
    Private ReadOnly m_startDate As DateTime

    Public Sub New(startDate As DateTime)
        m_startDate = startDate
    End Sub

    ''' <summary>At the start and every everyXHours hours after it.</summary>
    Public Function GetValues(everyXHours As Integer) As RecurrenceValues
        Return Series.Build(New RecurrenceInfo With {.RecurrenceType = RecurrenceType.Hourly, .StartDate = m_startDate,
                                                     .HourlyRegenType = HourlyRegenType.EveryXHours, .HourlyRegenEveryXHours = everyXHours})
    End Function
End Class

''' <summary>A series on listed date-times. The timer form only names the type; such series come stored.</summary>
Public Class RandomRecurrenceSettings
End Class

''' <summary>Reads series infos back: their fields, their occurrences and the next occurrence.</summary>
Public NotInheritable Class RecurrenceHelper
    Private Sub New()
    End Sub

    ''' <summary>The fields of a series info. Throws FormatException when the text is not one.</summary>
    Public Shared Function GetFriendlySeriesInfo(seriesInfo As String) As RecurrenceInfo
        Return Series.Parse(seriesInfo)
    End Function

    ''' <summary>The occurrences of a series info (see RecurrenceValues.Values).</summary>
    Public Shared Function GetRecurrenceValues(seriesInfo As String) As RecurrenceValues
        Return Series.Build(Series.Parse(seriesInfo))
    End Function

    ''' <summary>
    ''' The first occurrence later than both currentDate and now, as the short date and short time of
    ''' the current culture; "" when the series has none left, is empty or cannot be read.
    ''' </summary>
    Public Shared Function GetNextDateIfNotExpired(currentDate As DateTime, seriesInfo As String) As String
        If String.IsNullOrWhiteSpace(seriesInfo) Then Return ""
        Dim info As RecurrenceInfo
        Try
            info = Series.Parse(seriesInfo)
        Catch ex As FormatException
            Return ""
        End Try
        Dim after As DateTime = If(currentDate > DateTime.Now, currentDate, DateTime.Now)
        Dim nextDate As DateTime? = Series.NextOccurrence(info, after)
        If Not nextDate.HasValue Then Return ""
        Return nextDate.Value.ToShortDateString() & " " & nextDate.Value.ToShortTimeString()
    End Function
End Class

''' <summary>The series-info text and the date arithmetic behind the public classes.</summary>
Friend Module Series
    Private Const StampFormat As String = "yyyyMMddHHmm"
    Private Const TypeLetters As String = "DWMYHR"

    ''' <summary>How many occurrences Values holds for a series with no end.</summary>
    Private Const OpenEndedCount As Integer = 100

    ''' <summary>Checks the fields, then gives the string and the occurrences of the series.</summary>
    Friend Function Build(info As RecurrenceInfo) As RecurrenceValues
        Check(info)
        Dim values As New List(Of DateTime)
        If info.RecurrenceType = RecurrenceType.Random Then
            values.AddRange(info.RandomDates.OrderBy(Function(d) d))
        Else
            Dim occurrence As DateTime? = NextOccurrence(info, Nothing)
            While occurrence.HasValue AndAlso values.Count < OpenEndedCount
                values.Add(occurrence.Value)
                occurrence = NextOccurrence(info, occurrence)
            End While
        End If
        Return New RecurrenceValues(Format(info), values)
    End Function

    Private Function Interval(info As RecurrenceInfo) As Integer
        Select Case info.RecurrenceType
            Case RecurrenceType.Daily : Return info.DailyRegenEveryXDays
            Case RecurrenceType.Weekly : Return info.WeeklyRegenEveryXWeeks
            Case RecurrenceType.Monthly : Return info.MonthlyRegenEveryXMonths
            Case RecurrenceType.Hourly : Return info.HourlyRegenEveryXHours
            Case RecurrenceType.Yearly : Return 1
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Throws ArgumentException for a field no series can have.</summary>
    Private Sub Check(info As RecurrenceInfo)
        Dim fault As String = Nothing
        If Not [Enum].IsDefined(GetType(RecurrenceType), info.RecurrenceType) Then
            fault = "Unknown recurrence type."
        ElseIf info.RecurrenceType <> RecurrenceType.Random AndAlso Interval(info) < 1 Then
            fault = "The interval must be 1 or more."
        ElseIf info.RecurrenceType = RecurrenceType.Weekly AndAlso DayFlags(info.WeeklySelectedDays).IndexOf("1"c) < 0 Then
            fault = "At least one day of the week must be selected."
        ElseIf info.RecurrenceType = RecurrenceType.Monthly AndAlso info.MonthlyRegenType = MonthlyRegenType.SpecificDate AndAlso
                (info.MonthlyRegenerateOnSpecificDateDayValue < 1 OrElse info.MonthlyRegenerateOnSpecificDateDayValue > 31) Then
            fault = "The day of the month must be 1 to 31."
        ElseIf info.RecurrenceType = RecurrenceType.Yearly AndAlso info.YearlyRegenType = YearlyRegenType.SpecificDate AndAlso
                (info.SpecificDateDayValue < 1 OrElse info.SpecificDateDayValue > 31 OrElse info.SpecificDateMonthValue < 1 OrElse info.SpecificDateMonthValue > 12) Then
            fault = "The date must be a day 1 to 31 of a month 1 to 12."
        ElseIf Not ([Enum].IsDefined(GetType(MonthlySpecificDatePartOne), info.MonthlySpecificDatePartOne) AndAlso
                    [Enum].IsDefined(GetType(MonthlySpecificDatePartTwo), info.MonthlySpecificDatePartTwo) AndAlso
                    [Enum].IsDefined(GetType(YearlySpecificDatePartOne), info.YearlySpecificDatePartOne) AndAlso
                    [Enum].IsDefined(GetType(YearlySpecificDatePartTwo), info.YearlySpecificDatePartTwo)) OrElse
                (info.RecurrenceType = RecurrenceType.Yearly AndAlso info.YearlyRegenType = YearlyRegenType.TheSpecific AndAlso
                 Not [Enum].IsDefined(GetType(YearlySpecificDatePartThree), info.YearlySpecificDatePartThree)) Then
            fault = "The day pattern must name an occurrence, a kind of day and a month from the lists."
        End If
        If fault IsNot Nothing Then Throw New ArgumentException(fault)
    End Sub

    ''' <summary>Seven "0"/"1" flags, Sunday to Saturday.</summary>
    Private Function DayFlags(days As SelectedDayOfWeekValues) As String
        Return String.Concat({days.Sunday, days.Monday, days.Tuesday, days.Wednesday, days.Thursday, days.Friday, days.Saturday}.Select(Function(b) If(b, "1", "0")))
    End Function

    Private Function Stamp(d As DateTime) As String
        Return d.ToString(StampFormat, CultureInfo.InvariantCulture)
    End Function

    Private Function Format(info As RecurrenceInfo) As String
        Dim fields As New List(Of String) From {TypeLetters(CInt(info.RecurrenceType)).ToString(), Stamp(info.StartDate), CStr(Interval(info))}
        Select Case info.RecurrenceType
            Case RecurrenceType.Daily
                fields.Add(If(info.DailyRegenType = DailyRegenType.Weekday, "W", "X"))
            Case RecurrenceType.Weekly
                fields.Add(DayFlags(info.WeeklySelectedDays))
            Case RecurrenceType.Monthly
                If info.MonthlyRegenType = MonthlyRegenType.SpecificDate Then
                    fields.AddRange({"D", CStr(info.MonthlyRegenerateOnSpecificDateDayValue)})
                Else
                    fields.AddRange({"P", info.MonthlySpecificDatePartOne.ToString(), info.MonthlySpecificDatePartTwo.ToString()})
                End If
                fields.Add(CStr(info.AdjustmentValue))
            Case RecurrenceType.Yearly
                If info.YearlyRegenType = YearlyRegenType.SpecificDate Then
                    fields.AddRange({"D", CStr(info.SpecificDateDayValue), CStr(info.SpecificDateMonthValue)})
                Else
                    fields.AddRange({"P", info.YearlySpecificDatePartOne.ToString(), info.YearlySpecificDatePartTwo.ToString(), info.YearlySpecificDatePartThree.ToString(), CStr(info.AdjustmentValue)})
                End If
            Case RecurrenceType.Random
                fields.Add(String.Join(",", info.RandomDates.OrderBy(Function(d) d).Select(AddressOf Stamp)))
        End Select
        Return String.Join(";", fields)
    End Function

    ''' <summary>The fields of a series info; FormatException when the text is not one.</summary>
    Friend Function Parse(seriesInfo As String) As RecurrenceInfo
        Dim fields As String() = If(seriesInfo, "").Split(";"c).Select(Function(f) f.Trim()).ToArray()
        ' The fields each type needs at least: D, W, M, Y, H, R.
        Dim needed As Integer() = {4, 4, 6, 6, 3, 4}
        Dim typeIndex As Integer = If(fields(0).Length = 1, TypeLetters.IndexOf(Char.ToUpperInvariant(fields(0)(0))), -1)
        If typeIndex < 0 OrElse fields.Length < needed(Math.Max(typeIndex, 0)) Then
            Throw New FormatException("Not a series info: """ & seriesInfo & """.")
        End If
        Try
            Dim info As New RecurrenceInfo With {.RecurrenceType = CType(typeIndex, RecurrenceType), .StartDate = ParseStamp(fields(1))}
            Dim every As Integer = Integer.Parse(fields(2), CultureInfo.InvariantCulture)
            Dim pattern As String = If(fields.Length > 3, fields(3).ToUpperInvariant(), "")
            Select Case info.RecurrenceType
                Case RecurrenceType.Daily
                    info.DailyRegenEveryXDays = every
                    info.DailyRegenType = If(pattern = "W", DailyRegenType.Weekday, DailyRegenType.EveryXDays)
                Case RecurrenceType.Weekly
                    If pattern.Length <> 7 Then Throw New FormatException("A week needs 7 day flags.")
                    info.WeeklyRegenEveryXWeeks = every
                    info.WeeklySelectedDays = New SelectedDayOfWeekValues With {
                        .Sunday = pattern(0) = "1"c, .Monday = pattern(1) = "1"c, .Tuesday = pattern(2) = "1"c, .Wednesday = pattern(3) = "1"c,
                        .Thursday = pattern(4) = "1"c, .Friday = pattern(5) = "1"c, .Saturday = pattern(6) = "1"c}
                Case RecurrenceType.Monthly
                    info.MonthlyRegenEveryXMonths = every
                    If pattern = "D" Then
                        info.MonthlyRegenType = MonthlyRegenType.SpecificDate
                        info.MonthlyRegenerateOnSpecificDateDayValue = Integer.Parse(fields(4), CultureInfo.InvariantCulture)
                    Else
                        info.MonthlyRegenType = MonthlyRegenType.TheSpecific
                        info.MonthlySpecificDatePartOne = CType([Enum].Parse(GetType(MonthlySpecificDatePartOne), fields(4), True), MonthlySpecificDatePartOne)
                        info.MonthlySpecificDatePartTwo = CType([Enum].Parse(GetType(MonthlySpecificDatePartTwo), fields(5), True), MonthlySpecificDatePartTwo)
                    End If
                    info.AdjustmentValue = Integer.Parse(fields(fields.Length - 1), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture)
                Case RecurrenceType.Yearly
                    If pattern = "D" Then
                        info.YearlyRegenType = YearlyRegenType.SpecificDate
                        info.SpecificDateDayValue = Integer.Parse(fields(4), CultureInfo.InvariantCulture)
                        info.SpecificDateMonthValue = Integer.Parse(fields(5), CultureInfo.InvariantCulture)
                    Else
                        info.YearlyRegenType = YearlyRegenType.TheSpecific
                        info.YearlySpecificDatePartOne = CType([Enum].Parse(GetType(YearlySpecificDatePartOne), fields(4), True), YearlySpecificDatePartOne)
                        info.YearlySpecificDatePartTwo = CType([Enum].Parse(GetType(YearlySpecificDatePartTwo), fields(5), True), YearlySpecificDatePartTwo)
                        info.YearlySpecificDatePartThree = CType([Enum].Parse(GetType(YearlySpecificDatePartThree), fields(6), True), YearlySpecificDatePartThree)
                        info.AdjustmentValue = Integer.Parse(fields(7), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture)
                    End If
                Case RecurrenceType.Hourly
                    info.HourlyRegenEveryXHours = every
                Case RecurrenceType.Random
                    info.RandomRegenType = RandomRegenType.SpecificDates
                    info.RandomDates.AddRange(pattern.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(f) ParseStamp(f.Trim())))
            End Select
            Check(info)
            Return info
        Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is IndexOutOfRangeException
            Throw New FormatException("Not a series info: """ & seriesInfo & """. " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>A start or a random date-time: yyyyMMddHHmm, or yyyyMMdd for midnight.</summary>
    Private Function ParseStamp(text As String) As DateTime
        Return DateTime.ParseExact(text, {StampFormat, "yyyyMMdd"}, CultureInfo.InvariantCulture, DateTimeStyles.None)
    End Function

    ''' <summary>
    ''' The first occurrence, not before the start, that is later than after (with no after, the
    ''' first occurrence). It jumps to after rather than stepping from the start, so a series that
    ''' starts in year 1 costs no more than one that starts today. Nothing past the end of the calendar.
    ''' </summary>
    Friend Function NextOccurrence(info As RecurrenceInfo, after As DateTime?) As DateTime?
        Dim start As DateTime = info.StartDate
        ' Before the start, the start bounds the search.
        Dim bounded As Boolean = after.HasValue AndAlso after.Value >= start
        Dim later As Func(Of DateTime, Boolean) = Function(t) t >= start AndAlso (Not after.HasValue OrElse t > after.Value)
        Try
            Select Case info.RecurrenceType
                Case RecurrenceType.Hourly
                    If Not bounded Then Return start
                    Dim stepTicks As Long = TimeSpan.TicksPerHour * info.HourlyRegenEveryXHours
                    Return start.AddTicks(((after.Value - start).Ticks \ stepTicks + 1) * stepTicks)

                Case RecurrenceType.Daily
                    If info.DailyRegenType = DailyRegenType.Weekday Then
                        Return FirstDay(info, If(bounded, after.Value, start), 7, later,
                                        Function(d) d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday)
                    End If
                    If Not bounded Then Return start
                    Dim every As Integer = info.DailyRegenEveryXDays
                    Dim occurrence As DateTime = start.AddDays(CDbl((after.Value.Date - start.Date).Days \ every) * every)
                    Return If(occurrence > after.Value, occurrence, occurrence.AddDays(every))

                Case RecurrenceType.Weekly
                    ' Weeks run Sunday to Saturday; day 0 of the calendar (1 January of year 1) is a Monday.
                    Dim week As Func(Of DateTime, Long) = Function(d) (d.Ticks \ TimeSpan.TicksPerDay + 1) \ 7
                    Dim every As Integer = info.WeeklyRegenEveryXWeeks
                    Dim days As SelectedDayOfWeekValues = info.WeeklySelectedDays
                    Return FirstDay(info, If(bounded, after.Value, start), 7 * every + 7, later,
                                    Function(d) DayFlags(days)(CInt(d.DayOfWeek)) = "1"c AndAlso (week(d) - week(start)) Mod every = 0)

                Case RecurrenceType.Monthly, RecurrenceType.Yearly
                    Return NextInMonths(info, after, later)

                Case RecurrenceType.Random
                    Dim dates = info.RandomDates.Where(Function(d) Not after.HasValue OrElse d > after.Value).ToList()
                    If dates.Count > 0 Then Return dates.Min()
            End Select
        Catch ex As ArgumentOutOfRangeException
            ' The next one would fall outside the calendar (before year 1 or after 9999).
        End Try
        Return Nothing
    End Function

    ''' <summary>The first of days days from the date of from on which dayWanted holds, at the time of day of the series.</summary>
    Private Function FirstDay(info As RecurrenceInfo, from As DateTime, days As Integer, later As Func(Of DateTime, Boolean),
                              dayWanted As Func(Of DateTime, Boolean)) As DateTime?
        Dim day As DateTime = from.Date
        For i As Integer = 0 To days
            Dim occurrence As DateTime = day.Add(info.StartDate.TimeOfDay)
            If dayWanted(day) AndAlso later(occurrence) Then Return occurrence
            day = day.AddDays(1)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Monthly and yearly series: one occurrence in every interval-th month (yearly: in the month of
    ''' the pattern, every year), moved by the adjustment. The search starts a few months before
    ''' after, far enough back for any adjustment to carry an occurrence past it.
    ''' </summary>
    Private Function NextInMonths(info As RecurrenceInfo, after As DateTime?, later As Func(Of DateTime, Boolean)) As DateTime?
        Dim start As DateTime = info.StartDate
        Dim firstMonth As Integer
        Dim stepMonths As Integer
        If info.RecurrenceType = RecurrenceType.Monthly Then
            firstMonth = start.Year * 12 + start.Month - 1
            stepMonths = info.MonthlyRegenEveryXMonths
        Else
            Dim month As Integer = If(info.YearlyRegenType = YearlyRegenType.SpecificDate, info.SpecificDateMonthValue, CInt(info.YearlySpecificDatePartThree))
            firstMonth = start.Year * 12 + month - 1
            stepMonths = 12
        End If
        Dim k As Long = 0
        If after.HasValue Then
            Dim behind As Integer = after.Value.Year * 12 + after.Value.Month - 1 - firstMonth - (Math.Abs(info.AdjustmentValue) \ 28 + 1)
            If behind > 0 Then k = behind \ stepMonths
        End If
        Do
            Dim monthIndex As Long = firstMonth + k * stepMonths
            If monthIndex >= 10000 * 12 Then Return Nothing
            Dim occurrence As DateTime = DayInMonth(info, CInt(monthIndex \ 12), CInt(monthIndex Mod 12) + 1).AddDays(info.AdjustmentValue).Add(start.TimeOfDay)
            If later(occurrence) Then Return occurrence
            k += 1
        Loop
    End Function

    ''' <summary>The day of the pattern in one month, before any adjustment.</summary>
    Private Function DayInMonth(info As RecurrenceInfo, year As Integer, month As Integer) As DateTime
        Dim lastDay As Integer = DateTime.DaysInMonth(year, month)
        Dim which As Integer
        Dim kind As Integer
        If info.RecurrenceType = RecurrenceType.Monthly AndAlso info.MonthlyRegenType = MonthlyRegenType.SpecificDate Then
            Return New DateTime(year, month, Math.Min(info.MonthlyRegenerateOnSpecificDateDayValue, lastDay))
        ElseIf info.RecurrenceType = RecurrenceType.Yearly AndAlso info.YearlyRegenType = YearlyRegenType.SpecificDate Then
            Return New DateTime(year, month, Math.Min(info.SpecificDateDayValue, lastDay))
        ElseIf info.RecurrenceType = RecurrenceType.Monthly Then
            which = info.MonthlySpecificDatePartOne
            kind = info.MonthlySpecificDatePartTwo
        Else
            which = info.YearlySpecificDatePartOne
            kind = info.YearlySpecificDatePartTwo
        End If
        ' Every kind has at least four days in any month: days, weekdays, weekend days, each weekday.
        Dim matches As New List(Of DateTime)
        For day As Integer = 1 To lastDay
            Dim d As New DateTime(year, month, day)
            Dim weekend As Boolean = d.DayOfWeek = DayOfWeek.Saturday OrElse d.DayOfWeek = DayOfWeek.Sunday
            Select Case kind
                Case MonthlySpecificDatePartTwo.Day : matches.Add(d)
                Case MonthlySpecificDatePartTwo.Weekday : If Not weekend Then matches.Add(d)
                Case MonthlySpecificDatePartTwo.WeekendDay : If weekend Then matches.Add(d)
                Case Else : If CInt(d.DayOfWeek) = kind - MonthlySpecificDatePartTwo.Sunday Then matches.Add(d)
            End Select
        Next
        Return If(which = MonthlySpecificDatePartOne.Last, matches(matches.Count - 1), matches(which))
    End Function
End Module
