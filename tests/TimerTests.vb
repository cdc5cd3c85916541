Imports System.Windows.Forms
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>
''' Timed rules: the page's toolbar-button "Edit..." opens the rule editor; its "Schedule" opens the
''' Timer Configuration dialog on the edited rule.
''' </summary>
Public Class TimerTests

    ''' <summary>
    ''' One run of the rule editor from the page: the answers given to the editor, its Schedule dialogs
    ''' and their message boxes, in order.
    ''' </summary>
    Private Class EditorRun
        Implements IDisposable

        ''' <summary>
        ''' Answers are matched strictly in queue order, so every Dialog call must come before Run,
        ''' which queues the editor's closing answers last.
        ''' </summary>
        Public ReadOnly Driver As New ModalDriver()
        ''' <summary>The editor's "Next Timer" label on opening, then after each Schedule dialog.</summary>
        Public ReadOnly Labels As New List(Of String)
        ''' <summary>
        ''' Each editor answer sets this to the editor's Rule, so after Run it holds the rule as the
        ''' editor had it when Cancel closed it, with the dialogs' changes.
        ''' </summary>
        Public Rule As CRule

        ''' <summary>The editor opens Schedule; action then works the dialog and presses OK or Cancel.</summary>
        Public Sub Dialog(action As Action(Of Form))
            ' Each Dialog queues two answers: the editor, once it is again the newest modal
            ' window, records its label and opens Schedule, and the dialog then gets the given
            ' action. After the dialog closes the editor is on top again, ready for the next
            ' queued editor answer.
            Driver.Answer("Add/Edit Rule", Sub(f)
                                               Rule = DirectCast(f, frmEditRule).Rule
                                               Labels.Add(Find.Control(Of Control)(f, "lblRuleTimerNextOccurrence").Text)
                                               Press(f, "cmdTimerConfiguration")
                                           End Sub)
            Driver.Answer("Timer Configuration", action)
        End Sub

        ''' <summary>Edit... on the page, then the answers; the editor is closed without saving.</summary>
        Public Sub Run(box As Sandbox, asksToSave As Boolean)
            ' The last editor answer records the label once more and cancels; callers pass
            ' asksToSave True when the dialogs changed the rule, so the Save As PDF Pro prompt
            ' after Cancel is answered No.
            Driver.Answer("Add/Edit Rule", Sub(f)
                                               Rule = DirectCast(f, frmEditRule).Rule
                                               Labels.Add(Find.Control(Of Control)(f, "lblRuleTimerNextOccurrence").Text)
                                               Press(f, "cmdCancel")
                                           End Sub)
            If asksToSave Then Driver.Click("Save As PDF Pro", "No")
            ' The editor runs modally inside this click, while the driver's timer answers each
            ' window from the message loop; the page is disposed only after the editor has closed.
            Using window = box.ShowPage()
                Press(window, "cmdEditToolbarButtonSaveAsPDF")
            End Using
            ' Check fails the test if an answer threw, went unused, or a window had to be
            ' dismissed.
            Driver.Check()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Driver.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Types Escape in control as the keyboard delivers it: the character message goes to the
    ''' control, which offers it to its form's key preview first.
    ''' </summary>
    Private Shared Sub PressEscape(control As Control)
        Dim keyMessage = Message.Create(control.Handle, &H102, New IntPtr(Keys.Escape), IntPtr.Zero)
        ' ProcessKeyMessage is not public, so it is reached by reflection, and invoking it runs
        ' synchronously, so the dialog reacts before the answer returns.
        GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(control, New Object() {keyMessage})
    End Sub

    ''' <summary>
    ''' These helpers throw unless the form holds exactly one control of that name, and DirectCast
    ''' fails if that control is not of the expected type.
    ''' </summary>
    Private Shared Function Check(form As Form, name As String) As CheckBox
        Return Find.Control(Of CheckBox)(form, name)
    End Function

    Private Shared Function Opt(form As Form, name As String) As RadioButton
        Return Find.Control(Of RadioButton)(form, name)
    End Function

    Private Shared Function Box(form As Form, name As String) As TextBox
        Return Find.Control(Of TextBox)(form, name)
    End Function

    Private Shared Function Combo(form As Form, name As String) As ComboBox
        Return Find.Control(Of ComboBox)(form, name)
    End Function

    ''' <summary>Sets a time-only picker to midnight of its own date, which has passed already today.</summary>
    Private Shared Sub Midnight(form As Form, name As String)
        Dim picker = Find.Control(Of DateTimePicker)(form, name)
        ' Keeping the picker's date but zeroing its time puts today's slot in the past, so the
        ' tests expect the first occurrence after today.
        picker.Value = picker.Value.Date
    End Sub

    Private Shared Function Shown(d As DateTime) As String
        ' The expected label is built from the current culture's short date and time and compared
        ' character for character with the editor's.
        Return "Next Timer: " & d.ToShortDateString() & " " & d.ToShortTimeString()
    End Function

    ''' <summary>The date in a "Next Timer: " label.</summary>
    Private Shared Function ShownDate(label As String) As DateTime
        ' Parses with the current culture, the counterpart of Shown.
        Return DateTime.Parse(label.Substring("Next Timer: ".Length))
    End Function

    ''' <summary>The first day after today that is one of days, at midnight.</summary>
    Private Shared Function NextDay(ParamArray days As DayOfWeek()) As DateTime
        ' Starting from tomorrow skips today even when it matches: on a Wednesday,
        ' NextDay(Wednesday) gives the Wednesday a week later.
        Dim d = Date.Today.AddDays(1)
        While Not days.Contains(d.DayOfWeek)
            d = d.AddDays(1)
        End While
        Return d
    End Function

    <Fact>
    Public Sub DailyEveryThreeDaysThenEveryWeekdayIsStoredShownAndRestored()
        Using sandbox As New Sandbox(), run As New EditorRun()
            Dim restored As New List(Of Boolean)
            run.Dialog(Sub(f)
                           ' Every three days at midnight, in a series starting today, so the next
                           ' occurrence is three days on.
                           Check(f, "chkRepeatDaily").Checked = True
                           Midnight(f, "dtpDailyTime")
                           Box(f, "txtDailyOccurrence").Text = "3"
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           ' The reopened dialog must show the stored schedule: daily, optDailyDay
                           ' chosen, every 3.
                           restored.Add(Check(f, "chkRepeatDaily").Checked AndAlso Opt(f, "optDailyDay").Checked AndAlso Box(f, "txtDailyOccurrence").Text = "3")
                           Midnight(f, "dtpDailyTime")
                           ' Switching to every weekday replaces the three-day interval.
                           Opt(f, "optDailyWeekday").Checked = True
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored.Add(Check(f, "chkRepeatDaily").Checked AndAlso Opt(f, "optDailyWeekday").Checked)
                           Press(f, "cmdCancel")
                       End Sub)
            ' The rule was changed, so closing the editor is expected to bring the save prompt.
            run.Run(sandbox, True)

            ' Labels(0) is taken on opening, so Labels(1) and Labels(2) follow the first and
            ' second Schedule dialogs.
            Assert.Equal(Shown(Date.Today.AddDays(3)), run.Labels(1))
            ' From a Friday or Saturday the next weekday is Monday; on other days it is tomorrow.
            Assert.Equal(Shown(NextDay(DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday)), run.Labels(2))
            Assert.Equal({True, True}, restored)
            ' Labels(2) must match the rule's next occurrence behind the prefix, using the rule
            ' held at the final Cancel.
            Assert.Equal(run.Labels(2), "Next Timer: " & run.Rule.TimedRuleNextOccurrence)
        End Using
    End Sub

    <Fact>
    Public Sub WeeklyDaysAreStoredAndTickingOnlySaturdayCanBeSaved()
        Using sandbox As New Sandbox(), run As New EditorRun()
            Dim restored As New List(Of String)
            ' Seven characters, Sunday first: a ticked day gives its initial and any other a dash,
            ' so Wednesday alone gives ---W---.
            Dim days = Function(f As Form) String.Concat({"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}.Select(Function(d) If(Check(f, "chkWeek" & d).Checked, d(0), "-"c)))
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatWeekly").Checked = True
                           Midnight(f, "dtpWeekyTime")
                           Check(f, "chkWeekWednesday").Checked = True
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           ' Expected "True 1 ---W---": weekly is still ticked, the occurrence box
                           ' reads 1 and only Wednesday is set.
                           restored.Add(Check(f, "chkRepeatWeekly").Checked & " " & Box(f, "txtWeekOccurrence").Text & " " & days(f))
                           Midnight(f, "dtpWeekyTime")
                           ' Saturday is added to Wednesday, so the reopened dialog must show
                           ' ---W--S.
                           Check(f, "chkWeekSaturday").Checked = True
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored.Add(days(f))
                           Press(f, "cmdCancel")
                       End Sub)
            run.Run(sandbox, True)

            ' Weekly on Wednesday at midnight gives the first Wednesday after today, a week away
            ' when today is Wednesday.
            Assert.Equal(Shown(NextDay(DayOfWeek.Wednesday)), run.Labels(1))
            Assert.Equal(Shown(NextDay(DayOfWeek.Wednesday, DayOfWeek.Saturday)), run.Labels(2))
            Assert.Equal({"True 1 ---W---", "---W--S"}, restored)
        End Using
    End Sub

    <Fact>
    Public Sub MonthlyOnDay31ThenOnTheLastFridayLessADayIsStoredShownAndRestored()
        Using sandbox As New Sandbox(), run As New EditorRun()
            Dim restored As New List(Of String)
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatMonthly").Checked = True
                           Midnight(f, "dtpMonthyTime")
                           ' Index 30 of the day list reads back as 31.
                           Combo(f, "cboMonthDay").SelectedIndex = 30
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored.Add(Opt(f, "optMonthDay").Checked & " " & Combo(f, "cboMonthDay").Text & " " & Box(f, "txtMonthOccurrence").Text)
                           Midnight(f, "dtpMonthyTime")
                           ' By the assertion below, index 4 reads "last" and index 8 of the
                           ' weekday list reads Friday's name in the current culture.
                           Combo(f, "cboMonthWeekdayOccurrence").SelectedIndex = 4
                           Combo(f, "cboMonthWeekday").SelectedIndex = 8
                           ' An adjustment of -1 moves each occurrence one day earlier, to the
                           ' Thursday before the last Friday.
                           Box(f, "txtMonthlyAdjustment").Text = "-1"
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored.Add(Opt(f, "optMonthWeekday").Checked & " " & Combo(f, "cboMonthWeekdayOccurrence").Text & " " &
                                        Combo(f, "cboMonthWeekday").Text & " " & Box(f, "txtMonthlyAdjustment").Text)
                           Press(f, "cmdCancel")
                       End Sub)
            run.Run(sandbox, True)

            ' Day 31 falls on the last day of shorter months.
            Dim monthEnd = New DateTime(Date.Today.Year, Date.Today.Month, 1).AddMonths(1).AddDays(-1)
            ' If the month's last day is still ahead it is expected, otherwise the end of next
            ' month. On 30 April, monthEnd is today, so 1 May plus a month less a day gives 31
            ' May.
            Assert.Equal(Shown(If(monthEnd > Date.Today, monthEnd, monthEnd.AddDays(1).AddMonths(1).AddDays(-1))), run.Labels(1))
            ' The day before the month's last Friday.
            Dim thursday = ShownDate(run.Labels(2))
            ' The shown date must lie after now and within a month and a day.
            Assert.True(thursday > Date.Now AndAlso thursday < Date.Now.AddMonths(1).AddDays(1), run.Labels(2))
            Assert.Equal(DayOfWeek.Friday, thursday.AddDays(1).DayOfWeek)
            ' A week later is already in another month, which makes that Friday the month's last.
            Assert.NotEqual(thursday.AddDays(1).Month, thursday.AddDays(8).Month)
            Assert.Equal({"True 31 1", "True last " & WeekdayName(6, False, FirstDayOfWeek.Sunday) & " -1"}, restored)
        End Using
    End Sub

    <Fact>
    Public Sub YearlyOnADateThenOnTheFirstMondayOfSeptemberIsStoredShownAndRestored()
        Using sandbox As New Sandbox(), run As New EditorRun()
            Dim restored As New List(Of String)
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatYearly").Checked = True
                           ' The expectation below reads index 0 of both lists as 1 January, shown
                           ' on next year's date.
                           Combo(f, "cboYearDate").SelectedIndex = 0
                           Combo(f, "cboYearDateMonth").SelectedIndex = 0
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored.Add(Opt(f, "optYearDate").Checked & " " & Combo(f, "cboYearDate").SelectedIndex & " " & Combo(f, "cboYearDateMonth").SelectedIndex)
                           ' By the assertion below these read as the first Monday of September,
                           ' moved two days later.
                           Combo(f, "cboYearDayOccurrence").SelectedIndex = 0
                           Combo(f, "cboYearWeekday").SelectedIndex = 4
                           Combo(f, "cboYearDayMonth").SelectedIndex = 8
                           Box(f, "txtYearlyAdjustment").Text = "2"
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored.Add(Opt(f, "optYearDay").Checked & " " & Combo(f, "cboYearDayOccurrence").SelectedIndex & " " &
                                        Combo(f, "cboYearWeekday").SelectedIndex & " " & Combo(f, "cboYearDayMonth").SelectedIndex & " " & Box(f, "txtYearlyAdjustment").Text)
                           Press(f, "cmdCancel")
                       End Sub)
            run.Run(sandbox, True)

            Assert.Equal(Shown(New DateTime(Date.Today.Year + 1, 1, 1)), run.Labels(1))
            Dim occurrence = ShownDate(run.Labels(2))
            Assert.True(occurrence > Date.Now AndAlso occurrence < Date.Now.AddYears(1), run.Labels(2))
            ' Two days after the first Monday, by the adjustment; the series starts today.
            Dim monday = occurrence.AddDays(-2)
            ' Stepping back the two adjustment days must land on a Monday in September, within its
            ' first seven days.
            Assert.Equal({DayOfWeek.Monday, 9, True}, {CObj(monday.DayOfWeek), monday.Month, monday.Day <= 7})
            Assert.Equal({"True 0 0", "True 0 4 8 2"}, restored)
            ' The series' first generated value must not lie before today.
            Assert.True(RecurrenceGenerator.RecurrenceHelper.GetRecurrenceValues(run.Rule.ConditionSeriesInfo).Values(0) >= Date.Today)
        End Using
    End Sub

    <Fact>
    Public Sub HourlyFromAStartDateIsStoredShownAndRestored()
        Using sandbox As New Sandbox(), run As New EditorRun()
            Dim restored As String = Nothing
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatHourly").Checked = True
                           ' The series starts at midnight on 1 January 2000 and repeats every
                           ' five hours.
                           Find.Control(Of DateTimePicker)(f, "dtpHourlyTime").Value = New DateTime(2000, 1, 1, 0, 0, 0)
                           Box(f, "txtHourlyOccurrence").Text = "5"
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           restored = Check(f, "chkRepeatHourly").Checked & " " & Box(f, "txtHourlyOccurrence").Text
                           Press(f, "cmdCancel")
                       End Sub)
            run.Run(sandbox, True)

            Dim expected = New DateTime(2000, 1, 1)
            ' The loop steps five hours at a time from the start until past now; at 07:00 on 1
            ' January 2000 it would stop at 10:00.
            While expected <= Date.Now
                expected = expected.AddHours(5)
            End While
            Assert.Equal(Shown(expected), run.Labels(1))
            Assert.Equal("True 5", restored)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningATimedRuleShowsItsNextOccurrence()
        Using sandbox As New Sandbox(), run As New EditorRun()
            ' A stored timed rule with the tag that the toolbar button's Edit... opens, repeating
            ' every seven hours from 1 January 2000.
            StoreRules(New CRule With {.RuleId = 1, .Tag = "Save As PDF (toolbar button)", .Enabled = True, .EnabledTimedRuleWanted = True,
                                       .ConditionSeriesInfo = New RecurrenceGenerator.HourlyRecurrenceSettings(#1/1/2000#).GetValues(7).GetSeriesInfo()})
            ' Nothing changes, so no save prompt is expected when the editor is cancelled.
            run.Run(sandbox, False)

            Dim expected = #1/1/2000#
            While expected <= Date.Now
                expected = expected.AddHours(7)
            End While
            ' On opening, the label is expected without the "Next Timer: " prefix, so the prefix
            ' is added to Labels(0) here.
            Assert.Equal(Shown(expected), "Next Timer: " & run.Labels(0))
        End Using
    End Sub

    <Fact>
    Public Sub CancelEscapeAndOkWithNoIntervalLeaveTheScheduleAsItWas()
        Using sandbox As New Sandbox(), run As New EditorRun()
            Dim stillOpen As Boolean
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatDaily").Checked = True
                           Box(f, "txtDailyOccurrence").Text = "2"
                           ' This is the one schedule that is kept: daily, every two days.
                           Press(f, "cmdOk")
                       End Sub)
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatHourly").Checked = True
                           ' Ticking hourly and then cancelling must discard the change.
                           Press(f, "cmdCancel")
                       End Sub)
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatHourly").Checked = True
                           ' Escape in the interval box must close the dialog without applying
                           ' hourly.
                           PressEscape(Box(f, "txtHourlyOccurrence"))
                       End Sub)
            run.Dialog(Sub(f)
                           Check(f, "chkRepeatDaily").Checked = False
                           ' With nothing ticked, OK must not close the dialog: the message box is
                           ' answered OK, and the next Timer Configuration answer meets the same
                           ' dialog, since no editor answer comes between.
                           Press(f, "cmdOk")
                       End Sub)
            run.Driver.Click("Save As PDF Pro", "OK")
            run.Driver.Answer("Timer Configuration", Sub(f)
                                                         stillOpen = True
                                                         Press(f, "cmdCancel")
                                                     End Sub)
            run.Run(sandbox, True)

            ' The schedule is still daily every two days after the cancel, the escape and the
            ' refused OK.
            Dim info = RecurrenceGenerator.RecurrenceHelper.GetFriendlySeriesInfo(run.Rule.ConditionSeriesInfo)
            Assert.Equal({RecurrenceGenerator.RecurrenceType.Daily, 2}, {CObj(info.RecurrenceType), info.DailyRegenEveryXDays})
            ' The labels after the first dialog are all equal, so none of the later three dialogs
            ' changed the shown next occurrence.
            Assert.Single(run.Labels.Skip(1).Distinct())
            Assert.True(stillOpen)
        End Using
    End Sub
End Class
