' Dialog that edits a rule's repeat schedule, with one tab page each for Daily, Weekly, Monthly,
' Yearly, Hourly and Random. The Load handler decodes Rule.ConditionSeriesInfo through
' RecurrenceGenerator and fills the matching page. The OK handler goes the other way: it encodes
' the checked page's controls into a new series string and a next-occurrence value and stores both
' on the same Rule. All handlers share the m_initializing flag. While it is True, changes made by
' code neither enable OK nor trigger the mutual clearing of the repeat check boxes. SetDirty
' therefore enables OK only for changes made after Load has finished.
Imports ElnetoShared.CYSUtil
Imports SaveAsPDFPro.SaveAsPDFShared.GlobalShared

''' <summary>
''' Rule must be assigned before the form is shown, because Load reads it once and never re-reads
''' it.
''' </summary>
Public Class frmTimerConfiguration

#Region "Class Variables - Private"

    ''' <summary>
    ''' Starts True and stays True until the normal end of Load, so events raised while the form is
    ''' being built are ignored. The repeat check-box handlers also set it briefly while they clear
    ''' the other boxes.
    ''' </summary>
    Private m_initializing As Boolean = True
#End Region

#Region "Properties - Public"
    ''' <summary>
    ''' Load reads it to fill the controls and OK writes it. When it is Nothing, the form opens with
    ''' today's defaults and OK closes without storing anything.
    ''' </summary>
    Public Property Rule() As SaveAsPDFPro.SaveAsPDFShared.CRule
#End Region

#Region "Form Level Routines - Private"

    ''' <summary>
    ''' Called by nearly every change handler. It is the only place OK gets enabled, and it does
    ''' nothing while m_initializing is True.
    ''' </summary>
    Private Sub SetDirty()
        If m_initializing = False Then
            cmdOk.Enabled = True
        End If
    End Sub
#End Region

#Region "Event Routines - Private"
    ''' <summary>
    ''' Keeps Daily exclusive among Daily, Monthly, Yearly and Hourly. Checking it clears the other
    ''' three, but unchecking it changes nothing, so all four can end up clear and OK then refuses.
    ''' The flag is raised during the clearing so the cleared boxes' handlers skip this logic and
    ''' their SetDirty calls stay silent.
    ''' </summary>
    Private Sub chkRepeatDaily_CheckedStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRepeatDaily.CheckStateChanged
        If m_initializing = False Then
            If chkRepeatDaily.Checked = True Then
                m_initializing = True
                chkRepeatMonthly.Checked = False
                chkRepeatYearly.Checked = False
                chkRepeatHourly.Checked = False
                m_initializing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same exclusivity rule as the Daily handler, with Monthly as the box that is kept.
    ''' </summary>
    Private Sub chkRepeatMonthly_CheckStateChanged(sender As Object, e As EventArgs) Handles chkRepeatMonthly.CheckStateChanged
        If m_initializing = False Then
            If chkRepeatMonthly.Checked = True Then
                m_initializing = True
                chkRepeatDaily.Checked = False
                chkRepeatYearly.Checked = False
                chkRepeatHourly.Checked = False
                m_initializing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same exclusivity rule as the Daily handler, with Yearly as the box that is kept.
    ''' </summary>
    Private Sub chkRepeatYearly_CheckedStateChanged(sender As Object, e As EventArgs) Handles chkRepeatYearly.CheckStateChanged
        If m_initializing = False Then
            If chkRepeatYearly.Checked = True Then
                m_initializing = True
                chkRepeatDaily.Checked = False
                chkRepeatMonthly.Checked = False
                chkRepeatHourly.Checked = False
                m_initializing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same exclusivity rule as the Daily handler, with Hourly as the box that is kept.
    ''' </summary>
    Private Sub chkRepeatHourly_CheckedStateChanged(sender As Object, e As EventArgs) Handles chkRepeatHourly.CheckStateChanged
        If m_initializing = False Then
            If chkRepeatHourly.Checked = True Then
                m_initializing = True
                chkRepeatDaily.Checked = False
                chkRepeatMonthly.Checked = False
                chkRepeatYearly.Checked = False
                m_initializing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every tab change is logged, including the ones Load makes. Only changes made after loading
    ''' reset Label2's colour to black.
    ''' </summary>
    Private Sub TabInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabInterval.SelectedIndexChanged
        WriteToLog("SelectedIndexChanged", "SelectedIndex: " & TabInterval.SelectedIndex)
        If m_initializing = False Then
            m_initializing = True
            Label2.ForeColor = Color.Black
            m_initializing = False
        End If
    End Sub

    ''' <summary>
    ''' Opening a month-day list selects its option button, so the pattern being edited becomes the
    ''' one GetSeriesInfo reads. The other DropDown handlers below do the same for their own groups.
    ''' </summary>
    Private Sub cboMonthDay_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthDay.DropDown
        optMonthDay.Checked = True
    End Sub

    Private Sub cboMonthWeekday_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthWeekday.DropDown
        optMonthWeekday.Checked = True
    End Sub

    Private Sub cboMonthWeekdayOccurrence_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthWeekdayOccurrence.DropDown
        optMonthWeekday.Checked = True
    End Sub

    Private Sub cboYearDate_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDate.DropDown
        optYearDate.Checked = True
    End Sub

    Private Sub cboYearDateMonth_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDateMonth.DropDown
        optYearDate.Checked = True
    End Sub

    Private Sub cboYearDayMonth_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDayMonth.DropDown
        optYearDay.Checked = True
    End Sub

    Private Sub cboYearDayOccurrence_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDayOccurrence.DropDown
        optYearDay.Checked = True
    End Sub

    Private Sub cboYearWeekday_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearWeekday.DropDown
        optYearDay.Checked = True
    End Sub

    ''' <summary>
    ''' A new selection also activates its option button and enables OK. LoadComboBoxes sets these
    ''' indexes too, so these handlers also run during loading. SetDirty ignores those calls, and
    ''' the Rule branch of Load later sets whichever option buttons it needs.
    ''' </summary>
    Private Sub cboMonthDay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthDay.SelectedIndexChanged
        optMonthDay.Checked = True
        SetDirty()
    End Sub

    Private Sub cboMonthWeekday_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthWeekday.SelectedIndexChanged
        optMonthWeekday.Checked = True
        SetDirty()
    End Sub

    Private Sub cboMonthWeekdayOccurrence_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthWeekdayOccurrence.SelectedIndexChanged
        optMonthWeekday.Checked = True
        SetDirty()
    End Sub

    Private Sub cboYearDate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDate.SelectedIndexChanged
        optYearDate.Checked = True
        SetDirty()
    End Sub

    Private Sub cboYearDateMonth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDateMonth.SelectedIndexChanged
        optYearDate.Checked = True
        SetDirty()
    End Sub

    Private Sub cboYearDayMonth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDayMonth.SelectedIndexChanged
        optYearDay.Checked = True
        SetDirty()
    End Sub

    Private Sub cboYearDayOccurrence_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearDayOccurrence.SelectedIndexChanged
        optYearDay.Checked = True
        SetDirty()
    End Sub

    Private Sub cboYearWeekday_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYearWeekday.SelectedIndexChanged
        optYearDay.Checked = True
        SetDirty()
    End Sub

    ''' <summary>
    ''' Rule is written only when an interval is checked and Rule is set. The dialog then closes
    ''' with OK; after the "must be selected" message it stays open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Const CurrentMethod As String = "SaveAsPDFPro.frmEditOnSchedule.Ok"
        On Error GoTo ErrorHandler
        Dim lastLineNumber As Integer = 2

        ' If more than one repeat box is checked, GetSeriesInfo uses the first one in its order:
        ' Daily, Weekly, Monthly, Yearly, Hourly.
        If (chkRepeatDaily.Checked Or chkRepeatWeekly.Checked Or chkRepeatMonthly.Checked Or chkRepeatYearly.Checked Or chkRepeatHourly.Checked) Then
            lastLineNumber = 6
            lastLineNumber = 8
            lastLineNumber = 12
            If Rule IsNot Nothing Then
                lastLineNumber = 14
                ' The series info is written first because the next occurrence is computed from
                ' the stored string. A non-numeric count or adjustment makes GetSeriesInfo throw
                ' before the assignment, so Rule keeps its old value and ErrorHandler reports the
                ' failure.
                Rule.ConditionSeriesInfo = GetSeriesInfo()

                lastLineNumber = 16
                ' GetFirstOccurrence handles its own errors. After one it shows messages and
                ' returns Nothing, and that Nothing is stored as it is.
                Rule.TimedRuleNextOccurrence = GetFirstOccurrence(Rule.ConditionSeriesInfo)

                lastLineNumber = 18
            End If
        Else
            MsgBox("A Repeat Interval (Daily, Weekly, Monthly, Yearly, Hourly or Random) must be selected.", vbOKOnly, "Save As PDF Pro")
            Exit Sub
        End If
        ' OK is reported even when Rule was Nothing and nothing was stored.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        Exit Sub

' Shows the last progress marker and the error text. The dialog stays open and DialogResult is not
' set to OK.
ErrorHandler:
        Dim msg As String
        msg = "Error occurred at line " & lastLineNumber & ".  Reason: " & Err.Description
        YSUtil_MsgBox(msg, MsgBoxResult.Ok, CurrentMethod)
    End Sub

    ''' <summary>
    ''' Closes without touching Rule.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmTimerConfiguration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Const CurrentMethod As String = "SaveAsPDFPro.frmTimerConfiguration.Load"
        On Error GoTo ErrorHandler
        ' The theme is applied before the flag is raised, and any error from here on jumps to
        ' ErrorHandler.
        YSUtil_SetTheme(Me)

        ' Suppresses SetDirty and the exclusion handlers while the controls are filled. Only the
        ' normal end of this method clears it again.
        m_initializing = True
        LoadComboBoxes()
        Dim interval As Integer
        interval = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "TimerInterval", 5)

        ' These defaults remain when Rule is Nothing or holds an empty series string: first tab,
        ' both adjustments at 0, every count at 1.
        TabInterval.SelectedIndex = 0
        txtMonthlyAdjustment.Text = "0"
        txtYearlyAdjustment.Text = "0"
        txtDailyOccurrence.Text = "1"
        txtWeekOccurrence.Text = "1"
        txtMonthOccurrence.Text = "1"
        txtHourlyOccurrence.Text = "1"

        If Rule IsNot Nothing Then
            Dim seriesInfo As String = Rule.ConditionSeriesInfo

            If seriesInfo <> "" Then
                ' The stored string is decoded once, and each branch below reverses the encoding
                ' done in GetSeriesInfo. The tabs are selected by index: 0 Daily, 1 Weekly, 2
                ' Monthly, 3 Yearly, 4 Hourly, 5 Random.
                Dim recurrenceInfo As RecurrenceGenerator.RecurrenceInfo = RecurrenceGenerator.RecurrenceHelper.GetFriendlySeriesInfo(seriesInfo)
                If recurrenceInfo.RecurrenceType = RecurrenceGenerator.RecurrenceType.Daily Then
                    chkRepeatDaily.Checked = True
                    TabInterval.SelectedIndex = 0
                    ' Weekday mode sets only the option button; the day count keeps its default of
                    ' 1.
                    If recurrenceInfo.DailyRegenType = RecurrenceGenerator.DailyRegenType.Weekday Then
                        optDailyWeekday.Checked = True
                    ElseIf recurrenceInfo.DailyRegenType = RecurrenceGenerator.DailyRegenType.EveryXDays Then
                        optDailyDay.Checked = True
                        txtDailyOccurrence.Text = recurrenceInfo.DailyRegenEveryXDays
                    End If
                ElseIf recurrenceInfo.RecurrenceType = RecurrenceGenerator.RecurrenceType.Weekly Then
                    chkRepeatWeekly.Checked = True
                    TabInterval.SelectedIndex = 1

                    ' Each selected day is restored to its own check box, and the week count goes
                    ' into its text box.
                    If recurrenceInfo.WeeklyRegenType = RecurrenceGenerator.WeeklyRegenType.EveryXWeeks Then
                        txtWeekOccurrence.Text = recurrenceInfo.WeeklyRegenEveryXWeeks
                        chkWeekSunday.Checked = recurrenceInfo.WeeklySelectedDays.Sunday
                        chkWeekMonday.Checked = recurrenceInfo.WeeklySelectedDays.Monday
                        chkWeekTuesday.Checked = recurrenceInfo.WeeklySelectedDays.Tuesday
                        chkWeekWednesday.Checked = recurrenceInfo.WeeklySelectedDays.Wednesday
                        chkWeekThursday.Checked = recurrenceInfo.WeeklySelectedDays.Thursday
                        chkWeekFriday.Checked = recurrenceInfo.WeeklySelectedDays.Friday
                        chkWeekSaturday.Checked = recurrenceInfo.WeeklySelectedDays.Saturday
                    End If
                ElseIf recurrenceInfo.RecurrenceType = RecurrenceGenerator.RecurrenceType.Monthly Then

                    chkRepeatMonthly.Checked = True
                    TabInterval.SelectedIndex = 2
                    If recurrenceInfo.MonthlyRegenType = RecurrenceGenerator.MonthlyRegenType.SpecificDate Then
                        optMonthDay.Checked = True
                        ' Sets the list's text rather than its index. A stored day from 1 to 31
                        ' matches one of the items added by LoadMonthDay.
                        cboMonthDay.Text = recurrenceInfo.MonthlyRegenerateOnSpecificDateDayValue
                        txtMonthOccurrence.Text = recurrenceInfo.MonthlyRegenEveryXMonths
                    ElseIf recurrenceInfo.MonthlyRegenType = RecurrenceGenerator.MonthlyRegenType.TheSpecific Then
                        optMonthWeekday.Checked = True
                        ' The enum values go straight into SelectedIndex, reversing the casts in
                        ' GetSeriesInfo, so the list order must match the enum numbering.
                        cboMonthWeekdayOccurrence.SelectedIndex = recurrenceInfo.MonthlySpecificDatePartOne
                        cboMonthWeekday.SelectedIndex = recurrenceInfo.MonthlySpecificDatePartTwo
                        txtMonthOccurrence.Text = recurrenceInfo.MonthlyRegenEveryXMonths
                        txtMonthlyAdjustment.Text = recurrenceInfo.AdjustmentValue
                    End If

                ElseIf recurrenceInfo.RecurrenceType = RecurrenceGenerator.RecurrenceType.Yearly Then
                    chkRepeatYearly.Checked = True
                    TabInterval.SelectedIndex = 3
                    If recurrenceInfo.YearlyRegenType = RecurrenceGenerator.YearlyRegenType.SpecificDate Then
                        optYearDate.Checked = True
                        ' Day and month are 1-based in the series but 0-based in the lists. For
                        ' example, 25 December gives indexes 24 and 11, reversing the +1 in
                        ' GetSeriesInfo.
                        cboYearDate.SelectedIndex = recurrenceInfo.SpecificDateDayValue - 1
                        cboYearDateMonth.SelectedIndex = recurrenceInfo.SpecificDateMonthValue - 1
                    ElseIf recurrenceInfo.YearlyRegenType = RecurrenceGenerator.YearlyRegenType.TheSpecific Then
                        optYearDay.Checked = True
                        ' The yearly pattern parts are restored by assigning their enum names as
                        ' list text.
                        cboYearDayOccurrence.Text = recurrenceInfo.YearlySpecificDatePartOne.ToString
                        cboYearWeekday.Text = recurrenceInfo.YearlySpecificDatePartTwo.ToString
                        cboYearDayMonth.Text = recurrenceInfo.YearlySpecificDatePartThree.ToString
                        txtYearlyAdjustment.Text = recurrenceInfo.AdjustmentValue
                    End If
                ElseIf recurrenceInfo.RecurrenceType = RecurrenceGenerator.RecurrenceType.Hourly Then
                    chkRepeatHourly.Checked = True
                    TabInterval.SelectedIndex = 4
                    If recurrenceInfo.HourlyRegenType = RecurrenceGenerator.HourlyRegenType.EveryXHours Then
                        txtHourlyOccurrence.Text = recurrenceInfo.HourlyRegenEveryXHours
                    End If

                ElseIf recurrenceInfo.RecurrenceType = RecurrenceGenerator.RecurrenceType.Random Then
                    ' Random has no repeat check box, so only its tab is selected.
                    TabInterval.SelectedIndex = 5

                    WriteToLog("frmEditOneSchedule.Load", "RegenType: " & recurrenceInfo.RandomRegenType.ToString)

                    If recurrenceInfo.RandomRegenType = RecurrenceGenerator.RandomRegenType.SpecificDates Then
                        Dim previousTitle As String = ""
                        Dim randomRecurrenceValues As RecurrenceGenerator.RecurrenceValues = RecurrenceGenerator.RecurrenceHelper.GetRecurrenceValues(seriesInfo)
                        If randomRecurrenceValues Is Nothing Then
                            WriteToLog("frmEditOneSchedule.Load", "Warning: randomRecurrenceValues is Nothing!")
                        End If
                        Dim randomDateValues As List(Of DateTime) = randomRecurrenceValues.Values
                        If randomRecurrenceValues Is Nothing Then
                            WriteToLog("frmEditOneSchedule.Load", "Warning: randomDateValues is Nothing!")
                        End If
                        WriteToLog("frmEditOneSchedule.Load", "Values.Count: " & randomDateValues.Count)

                        For i As Integer = 1 To randomDateValues.Count
                            Dim recurrenceDate As DateTime = randomDateValues(i - 1)
                            previousTitle = previousTitle & recurrenceDate.ToShortDateString & " " & recurrenceDate.ToShortTimeString & vbCrLf
                        Next

                    End If

                Else
                    ' An unknown type is reported, and the form still opens with the defaults.
                    Dim msg As String = "Error occurred.  Unrecognized recurrence type: " & recurrenceInfo.RecurrenceType
                    YSUtil_MsgBox(msg, MsgBoxResult.Ok, CurrentMethod)
                End If
            End If

        End If
        ' The form is centred before the flag drops, so only changes made after this point count
        ' as edits.
        YSUtil_CenterForm(Me)
        m_initializing = False
        Exit Sub

' Shows the failure and skips the rest of loading.
ErrorHandler:
        Dim errorMessage As String = "Error occurred loading form.  Reason: " & Err.Description
        YSUtil_MsgBox(errorMessage, MsgBoxResult.Ok, CurrentMethod)
    End Sub

    ''' <summary>
    ''' Fills every pattern list and preselects today's day, weekday and month. Because setting an
    ''' index fires the list's SelectedIndexChanged handler, the related option buttons get checked
    ''' as a side effect.
    ''' </summary>
    Private Sub LoadComboBoxes()
        Const CurrentMethod As String = "SaveAsPDFPro.LoadComboBoxes"
        On Error GoTo ErrorHandler
        LoadMonthDay()

        LoadMonthWeekdayOccurrence()

        LoadMonthWeekday()

        LoadYearDate()

        LoadYearDateMonth()

        LoadYearDayOccurrence()

        LoadYearWeekday()

        LoadYearDayMonth()
        Exit Sub

ErrorHandler:
        Dim msg As String = "Error occurred.  Reason: " & Err.Description
        YSUtil_MsgBox(msg, MsgBoxResult.Ok, CurrentMethod)
    End Sub

    ''' <summary>
    ''' Lists the days 1 to 31 and selects today's day. selectedIndex holds the day number, so on
    ''' the 15th the item "15" at index 14 is chosen. All 31 entries are listed whatever the length
    ''' of the month.
    ''' </summary>
    Private Sub LoadMonthDay()
        Dim now As DateTime = DateAndTime.Now
        Dim dayOfMonth As Integer = now.Day
        Dim selectedIndex As Integer
        cboMonthDay.Items.Clear()
        For i As Integer = 1 To 31
            cboMonthDay.Items.Add(CStr(i))
            If i = dayOfMonth Then
                selectedIndex = i
            End If
        Next
        cboMonthDay.SelectedIndex = selectedIndex - 1
    End Sub

    ''' <summary>
    ''' GetSeriesInfo casts the index to MonthlySpecificDatePartOne, so "first" through "last" map
    ''' to the enum values numbered 0 to 4.
    ''' </summary>
    Private Sub LoadMonthWeekdayOccurrence()
        cboMonthWeekdayOccurrence.Items.Clear()
        cboMonthWeekdayOccurrence.Items.Add("first")
        cboMonthWeekdayOccurrence.Items.Add("second")
        cboMonthWeekdayOccurrence.Items.Add("third")
        cboMonthWeekdayOccurrence.Items.Add("fourth")
        cboMonthWeekdayOccurrence.Items.Add("last")
        cboMonthWeekdayOccurrence.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Three generic entries come before the seven weekday names, which are in the current culture
    ''' and start on Sunday. Today's weekday therefore lands at index weekday + 2. On a Wednesday,
    ''' Weekday returns 4, the count right after adding that name is 7, and index 6 is selected.
    ''' </summary>
    Private Sub LoadMonthWeekday()
        Dim currentWeekday As Integer = DateAndTime.Weekday(Date.Today, vbSunday)
        Dim selectedIndex As Integer
        cboMonthWeekday.Items.Clear()
        cboMonthWeekday.Items.Add("day")
        cboMonthWeekday.Items.Add("weekday")
        cboMonthWeekday.Items.Add("weekend day")
        For i As Integer = 1 To 7
            cboMonthWeekday.Items.Add(DateAndTime.WeekdayName(i, False, vbSunday))
            If currentWeekday = i Then
                selectedIndex = cboMonthWeekday.Items.Count
            End If
        Next
        cboMonthWeekday.SelectedIndex = selectedIndex - 1
    End Sub

    ''' <summary>
    ''' Same approach as LoadMonthDay: 31 entries, with today's day selected at index day - 1.
    ''' </summary>
    Private Sub LoadYearDate()
        Dim now As DateTime = DateAndTime.Now
        Dim i As Integer
        Dim dayOfMonth As Integer = now.Day
        Dim selectedIndex As Integer
        cboYearDate.Items.Clear()
        For i = 1 To 31
            cboYearDate.Items.Add(CStr(i))
            If i = dayOfMonth Then
                selectedIndex = i
            End If
        Next
        cboYearDate.SelectedIndex = selectedIndex - 1
    End Sub

    ''' <summary>
    ''' Month names come from the current culture. Today's month is selected at index month - 1, so
    ''' in March that is index 2.
    ''' </summary>
    Private Sub LoadYearDateMonth()
        Dim currentMonth As Integer = DateAndTime.Month(Date.Today)
        Dim selectedIndex As Integer
        cboYearDateMonth.Items.Clear()
        For i As Integer = 1 To 12
            cboYearDateMonth.Items.Add(DateAndTime.MonthName(i))
            If currentMonth = i Then
                selectedIndex = i
            End If
        Next
        cboYearDateMonth.SelectedIndex = selectedIndex - 1
    End Sub

    ''' <summary>
    ''' Same order as the monthly occurrence list, because GetSeriesInfo casts this index to
    ''' YearlySpecificDatePartOne.
    ''' </summary>
    Private Sub LoadYearDayOccurrence()
        cboYearDayOccurrence.Items.Clear()
        cboYearDayOccurrence.Items.Add("first")
        cboYearDayOccurrence.Items.Add("second")
        cboYearDayOccurrence.Items.Add("third")
        cboYearDayOccurrence.Items.Add("fourth")
        cboYearDayOccurrence.Items.Add("last")
        cboYearDayOccurrence.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same layout as LoadMonthWeekday: three generic entries followed by the weekdays starting on
    ''' Sunday, with today at index weekday + 2.
    ''' </summary>
    Private Sub LoadYearWeekday()
        Dim currentWeekday As Integer = DateAndTime.Weekday(Date.Today, vbSunday)
        Dim selectedIndex As Integer
        cboYearWeekday.Items.Clear()
        cboYearWeekday.Items.Add("day")
        cboYearWeekday.Items.Add("weekday")
        cboYearWeekday.Items.Add("weekend day")
        For i As Integer = 1 To 7
            cboYearWeekday.Items.Add(DateAndTime.WeekdayName(i, False, vbSunday))
            If currentWeekday = i Then
                selectedIndex = cboYearWeekday.Items.Count
            End If
        Next
        cboYearWeekday.SelectedIndex = selectedIndex - 1
    End Sub

    ''' <summary>
    ''' GetSeriesInfo adds 1 to this index, so January is stored as 1.
    ''' </summary>
    Private Sub LoadYearDayMonth()
        Dim currentMonth As Integer = DateAndTime.Month(Date.Today)
        Dim selectedIndex As Integer
        cboYearDayMonth.Items.Clear()
        For i As Integer = 1 To 12
            cboYearDayMonth.Items.Add(DateAndTime.MonthName(i))
            If currentMonth = i Then
                selectedIndex = i
            End If
        Next
        cboYearDayMonth.SelectedIndex = selectedIndex - 1
    End Sub

    Private Function PrepareFilename(ByVal path As String, ByVal suggestedFileName As String) As String
        On Error GoTo ErrorHandler
        Dim filepath As String
        Dim preparedFilepath As String
        Dim lastLineNumber As Integer = 2
        filepath = path + suggestedFileName
        lastLineNumber = 4
        preparedFilepath = filepath
        Dim i As Integer = 1
        lastLineNumber = 6
        Do While Dir(filepath, FileAttribute.Normal) <> ""
            lastLineNumber = 8
            Dim filename As String = suggestedFileName
            Dim pos As Integer
            Dim namepart As String
            Dim extpart As String
            pos = InStrRev(filename, ".")
            If pos = 0 Then
                filepath = path + suggestedFileName + "-" + CStr(i)
            Else
                namepart = Mid(filename, 1, pos - 1)
                extpart = Mid(filename, pos, Len(filename) - pos + 1)
                filepath = path + namepart + "-" + CStr(i) + extpart
            End If
            i = i + 1
            lastLineNumber = 10
        Loop
        Return filepath

ErrorHandler:
        Dim msg As String = "Error occurred.  LastLineNumber: " & lastLineNumber & "; Reason: " & Err.Description
        YSUtil_MsgBox(msg, CType(0, MsgBoxResult), "SaveAsPDFPro.PrepareFilename")
        Err.Clear()
        Return preparedFilepath
    End Function

    ''' <summary>
    ''' Builds a start moment from startDate's date and startTime's clock time. If that moment is
    ''' still in the future, it is returned as a short date plus a short time. Otherwise
    ''' RecurrenceHelper.GetNextDateIfNotExpired is asked for the next date in seriesInfo.
    ''' </summary>
    Public Function GetFirstOccurrence(ByVal seriesInfo As String) As String
        Const CurrentMethod As String = "SaveAsPDFPro.GetFirstOccurrence"
        Dim startDate As DateTime
        Dim startTime As DateTime
        On Error GoTo ErrorHandler
        Dim nextOccurrence As DateTime = New DateTime(startDate.Year, startDate.Month, startDate.Day, startTime.Hour, startTime.Minute, startTime.Second)
        If nextOccurrence > DateAndTime.Now Then
            Return nextOccurrence.ToShortDateString & " " & nextOccurrence.ToShortTimeString
        End If
        Return RecurrenceGenerator.RecurrenceHelper.GetNextDateIfNotExpired(nextOccurrence, seriesInfo)

' Shows the error and then the inputs. The function then ends without a value, so the caller gets
' Nothing.
ErrorHandler:
        Dim msg As String = "Error occurred.  Reason: " & Err.Description
        YSUtil_MsgBox(msg, MsgBoxResult.Ok, CurrentMethod)
        msg = "Parameters: " & nextOccurrence & "; " & seriesInfo
        YSUtil_MsgBox(msg, MsgBoxResult.Ok, CurrentMethod)
    End Function

    ''' <summary>
    ''' Reads the first checked repeat box in the order Daily, Weekly, Monthly, Yearly, Hourly and
    ''' builds the matching RecurrenceGenerator settings from that tab. It returns the series string
    ''' from the values those settings generate. Text boxes are converted to Integer implicitly, so
    ''' text such as "abc" throws an exception to the caller.
    ''' </summary>
    Private Function GetSeriesInfo() As String
        Dim dailyRecurrence As RecurrenceGenerator.DailyRecurrenceSettings = Nothing
        Dim weeklyRecurrence As RecurrenceGenerator.WeeklyRecurrenceSettings = Nothing
        Dim monthlyRecurrence As RecurrenceGenerator.MonthlyRecurrenceSettings = Nothing
        Dim yearlyRecurrence As RecurrenceGenerator.YearlyRecurrenceSettings = Nothing
        Dim randomRecurrence As RecurrenceGenerator.RandomRecurrenceSettings = Nothing
        Dim hourlyRecurrence As RecurrenceGenerator.HourlyRecurrenceSettings = Nothing
        Dim recurrenceValues As RecurrenceGenerator.RecurrenceValues = Nothing
        Dim regenDateTime As DateTime
        Dim selectedDate As DateTime
        Dim selectedEndDate As DateTime
        Dim selectedDays As New RecurrenceGenerator.SelectedDayOfWeekValues

        Dim customDate As New DateTime
        Dim repeatNum As Integer
        Dim adjustment As Integer
        Dim monthlyPatternPartOne As RecurrenceGenerator.MonthlySpecificDatePartOne
        Dim monthlyPatternPartTwo As RecurrenceGenerator.MonthlySpecificDatePartTwo
        Dim delimiter As String() = {vbCrLf}

        If chkRepeatDaily.Checked = True Then
            regenDateTime = dtpDailyTime.Value
            ' Seconds are dropped so the series starts on a whole minute. For example, a picker
            ' value of 14:30:47 becomes 14:30:00 on the same date.
            selectedDate = New DateTime(regenDateTime.Year, regenDateTime.Month, regenDateTime.Day, regenDateTime.Hour, regenDateTime.Minute, 0)
            dailyRecurrence = New RecurrenceGenerator.DailyRecurrenceSettings(selectedDate)

            If optDailyDay.Checked = True Then
                repeatNum = txtDailyOccurrence.Text
                recurrenceValues = dailyRecurrence.GetValues(repeatNum)

            Else
                ' Weekday mode always passes an interval of 1 together with the Weekday
                ' regeneration type.
                recurrenceValues = dailyRecurrence.GetValues(1, RecurrenceGenerator.DailyRegenType.Weekday)
            End If

        ElseIf chkRepeatWeekly.Checked = True Then
            regenDateTime = dtpWeekyTime.Value
            selectedDate = New DateTime(regenDateTime.Year, regenDateTime.Month, regenDateTime.Day, regenDateTime.Hour, regenDateTime.Minute, 0)
            weeklyRecurrence = New RecurrenceGenerator.WeeklyRecurrenceSettings(selectedDate)
            Dim everyXWeeks As Integer
            ' Each day box is copied as it is. If no box is checked, an all-false set is passed to
            ' GetValues.
            selectedDays = New RecurrenceGenerator.SelectedDayOfWeekValues
            selectedDays.Monday = chkWeekMonday.Checked
            selectedDays.Tuesday = chkWeekTuesday.Checked
            selectedDays.Wednesday = chkWeekWednesday.Checked
            selectedDays.Thursday = chkWeekThursday.Checked
            selectedDays.Friday = chkWeekFriday.Checked
            selectedDays.Saturday = chkWeekSaturday.Checked
            selectedDays.Sunday = chkWeekSunday.Checked

            everyXWeeks = txtWeekOccurrence.Text
            recurrenceValues = weeklyRecurrence.GetValues(everyXWeeks, selectedDays)

        ElseIf chkRepeatMonthly.Checked = True Then
            regenDateTime = dtpMonthyTime.Value
            selectedDate = New DateTime(regenDateTime.Year, regenDateTime.Month, regenDateTime.Day, regenDateTime.Hour, regenDateTime.Minute, 0)
            monthlyRecurrence = New RecurrenceGenerator.MonthlyRecurrenceSettings(selectedDate)
            If optMonthDay.Checked = True Then
                Dim monthOccurrence As Integer
                Dim dayOfMonth As Integer
                monthOccurrence = txtMonthOccurrence.Text
                ' Takes the list text, not the index, so "15" converts to day 15, repeating every
                ' monthOccurrence months.
                dayOfMonth = cboMonthDay.Text
                recurrenceValues = monthlyRecurrence.GetValues(dayOfMonth, monthOccurrence)
            Else
                Dim monthOccurrence As Integer
                monthOccurrence = txtMonthOccurrence.Text
                ' The list indexes are cast straight to the pattern enums.
                ' LoadMonthWeekdayOccurrence and LoadMonthWeekday fix the order of the items.
                monthlyPatternPartOne = cboMonthWeekdayOccurrence.SelectedIndex
                monthlyPatternPartTwo = cboMonthWeekday.SelectedIndex
                adjustment = txtMonthlyAdjustment.Text
                ' The adjustment is placed on the settings object before GetValues is called.
                monthlyRecurrence.AdjustmentValue = adjustment
                recurrenceValues = monthlyRecurrence.GetValues(monthlyPatternPartOne, monthlyPatternPartTwo, monthOccurrence)
            End If

        ElseIf chkRepeatYearly.Checked = True Then
            ' The yearly page has no time picker, so the series starts at midnight today.
            selectedDate = DateTime.Today
            yearlyRecurrence = New RecurrenceGenerator.YearlyRecurrenceSettings(selectedDate)

            If optYearDate.Checked = True Then
                ' The lists are 0-based, so 1 March is indexes 0 and 2, which become day 1 and
                ' month 3.
                Dim day As Integer = cboYearDate.SelectedIndex + 1
                Dim month As Integer = cboYearDateMonth.SelectedIndex + 1
                recurrenceValues = yearlyRecurrence.GetValues(day, month)

            Else
                Dim yearlyPatternPartOne As RecurrenceGenerator.YearlySpecificDatePartOne
                Dim yearlyPatternPartTwo As RecurrenceGenerator.YearlySpecificDatePartTwo
                Dim yearlyPatternPartThree As RecurrenceGenerator.YearlySpecificDatePartThree

                yearlyPatternPartOne = cboYearDayOccurrence.SelectedIndex
                yearlyPatternPartTwo = cboYearWeekday.SelectedIndex
                ' Only the month part gets +1. The occurrence and weekday parts stay as raw
                ' 0-based indexes cast to their enums.
                yearlyPatternPartThree = cboYearDayMonth.SelectedIndex + 1
                adjustment = txtYearlyAdjustment.Text
                yearlyRecurrence.AdjustmentValue = adjustment
                recurrenceValues = yearlyRecurrence.GetValues(yearlyPatternPartOne, yearlyPatternPartTwo, yearlyPatternPartThree)

            End If
        ElseIf chkRepeatHourly.Checked = True Then
            regenDateTime = dtpHourlyTime.Value
            selectedDate = New DateTime(regenDateTime.Year, regenDateTime.Month, regenDateTime.Day, regenDateTime.Hour, regenDateTime.Minute, 0)
            hourlyRecurrence = New RecurrenceGenerator.HourlyRecurrenceSettings(selectedDate)

            ' The hourly count gives the number of hours between occurrences, starting from the
            ' picker's minute.
            repeatNum = txtHourlyOccurrence.Text
            recurrenceValues = hourlyRecurrence.GetValues(repeatNum)

        Else
            MsgBox("A Repeat Interval (Daily, Weekly, Monthly, Yearly, Hourly or Random) must be selected.", vbOKOnly, "Save As PDF Pro")
        End If

        ' Only the branch that ran has produced recurrenceValues, and its series string becomes
        ' the result.
        Dim seriesInfo As String = recurrenceValues.GetSeriesInfo
        GetSeriesInfo = seriesInfo

        dailyRecurrence = Nothing
        selectedDays = New RecurrenceGenerator.SelectedDayOfWeekValues
        weeklyRecurrence = Nothing
        monthlyRecurrence = Nothing
        yearlyRecurrence = Nothing
        randomRecurrence = Nothing
        hourlyRecurrence = Nothing
        recurrenceValues = Nothing

        regenDateTime = Nothing
        selectedDate = Nothing
        selectedEndDate = Nothing
        customDate = Nothing
    End Function

    ''' <summary>
    ''' Typing a daily count also selects the every-N-days option, so the count is the one that gets
    ''' used.
    ''' </summary>
    Private Sub txtDailyOccurrence_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDailyOccurrence.TextChanged
        optDailyDay.Checked = True
        SetDirty()

    End Sub

    Private Sub txtWeekOccurrence_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeekOccurrence.TextChanged
        optDailyWeekday.Checked = True
        SetDirty()

    End Sub

    ''' <summary>
    ''' Escape is turned into a Cancel click, which closes the form. The character is written back
    ''' unchanged, and a zero character is marked as handled.
    ''' </summary>
    Private Sub frmEditOneSchedule_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = System.Windows.Forms.Keys.Escape Then
            cmdCancel_Click(cmdCancel, New System.EventArgs())
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' This handler and the remaining ones below only call SetDirty, so any of these changes made
    ''' after Load enables OK.
    ''' </summary>
    Private Sub chkRepeatDaily_CheckedChanged(sender As Object, e As EventArgs) Handles chkRepeatDaily.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkRepeatHourly_CheckedChanged(sender As Object, e As EventArgs) Handles chkRepeatHourly.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtHourlyOccurrence_TextChanged(sender As Object, e As EventArgs) Handles txtHourlyOccurrence.TextChanged
        SetDirty()
    End Sub

    Private Sub chkRepeatYearly_CheckedChanged(sender As Object, e As EventArgs) Handles chkRepeatYearly.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optYearDate_CheckedChanged(sender As Object, e As EventArgs) Handles optYearDate.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optYearDay_CheckedChanged(sender As Object, e As EventArgs) Handles optYearDay.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtYearlyAdjustment_TextChanged(sender As Object, e As EventArgs) Handles txtYearlyAdjustment.TextChanged
        SetDirty()
    End Sub

    Private Sub chkRepeatMonthly_CheckedChanged(sender As Object, e As EventArgs) Handles chkRepeatMonthly.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtMonthOccurrence_TextChanged(sender As Object, e As EventArgs) Handles txtMonthOccurrence.TextChanged
        SetDirty()
    End Sub

    Private Sub optMonthDay_CheckedChanged(sender As Object, e As EventArgs) Handles optMonthDay.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optMonthWeekday_CheckedChanged(sender As Object, e As EventArgs) Handles optMonthWeekday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtMonthlyAdjustment_TextChanged(sender As Object, e As EventArgs) Handles txtMonthlyAdjustment.TextChanged
        SetDirty()
    End Sub

    Private Sub chkRepeatWeekly_CheckedChanged(sender As Object, e As EventArgs) Handles chkRepeatWeekly.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkWeekMonday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekMonday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkWeekTuesday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekTuesday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkWeekWednesday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekWednesday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkWeekThursday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekThursday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkWeekFriday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekFriday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkWeekSaturday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekSaturday.CheckedChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Clicking the weekly page itself also counts as a change.
    ''' </summary>
    Private Sub TabPageWeekly_Click(sender As Object, e As EventArgs) Handles TabPageWeekly.Click
        SetDirty()
    End Sub

    Private Sub chkWeekSunday_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeekSunday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optDailyDay_CheckedChanged(sender As Object, e As EventArgs) Handles optDailyDay.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optDailyWeekday_CheckedChanged(sender As Object, e As EventArgs) Handles optDailyWeekday.CheckedChanged
        SetDirty()
    End Sub

    Private Sub dtpHourlyTime_ValueChanged(sender As Object, e As EventArgs) Handles dtpHourlyTime.ValueChanged
        SetDirty()
    End Sub
#End Region
End Class
