Imports System.IO
Imports System.Windows.Forms
Imports SaveAsPDFPro.SaveAsPDFShared
Imports SaveAsPDFProProp
Imports Xunit

''' <summary>The rule editor, opened from the rules grid as the page's users open it.</summary>
Public Class EditRuleTests

    ''' <summary>Opens the grid from the page and the editor on its first rule.</summary>
    Private Shared Function EditFirstRule(window As Form) As frmEditRule
        ' This takes two steps: ShowRules opens the grid from the page, and the grid overload
        ' opens the editor.
        Return EditFirstRule(ShowRules(window))
    End Function

    Private Shared Function EditFirstRule(grid As frmGridRules) As frmEditRule
        ' Row 1 is the first rule, because row 0 is the grid header.
        SelectRows(grid, 1)
        ' OpenEditor presses cmdEdit and returns the editor form that opens.
        Return OpenEditor(grid, "cmdEdit")
    End Function

    ''' <summary>Ticks (or clears) a check box or radio button.</summary>
    Private Shared Sub Tick(editor As Form, name As String, Optional value As Boolean = True)
        Dim control = Find.Control(Of Control)(editor, name)
        ' Anything that is not a CheckBox is cast to RadioButton, so a name of any other control
        ' type fails with an invalid cast.
        If TypeOf control Is CheckBox Then DirectCast(control, CheckBox).Checked = value Else DirectCast(control, RadioButton).Checked = value
    End Sub

    Private Shared Function Ticked(editor As Form, ParamArray names As String()) As Boolean()
        ' Checked is read late-bound through CallByName, so check boxes and radio buttons can be
        ' mixed in one call.
        Return names.Select(Function(n) CBool(CallByName(Find.Control(Of Control)(editor, n), "Checked", CallType.Get))).ToArray()
    End Function

    Private Shared Function Texts(editor As Form, ParamArray names As String()) As String()
        ' Text is defined on Control, so text boxes, combos and read-only fields are all read the
        ' same way.
        Return names.Select(Function(n) Find.Control(Of Control)(editor, n).Text).ToArray()
    End Function

    Private Shared Sub SetText(editor As Form, name As String, value As String)
        Find.Control(Of Control)(editor, name).Text = value
    End Sub

    <Fact>
    Public Sub TheEditorOpensOnGeneralWithTheRuleInEveryControl()
        Using sandbox As New Sandbox()
            Dim rule = NewRule(1, "Invoices")
            rule.DateLastUsed = New Date(2024, 6, 2, 8, 0, 0)
            ' With all-mail off and sender on, the editor should tick 'only those' and the sender
            ' box and fill in the sender value.
            rule.ConditionTypeAllWanted = False
            rule.ConditionTypeSenderWanted = True
            rule.ConditionSenderValue = "billing@"
            rule.PDFFileOptionsSaveFolder = "/tmp/pdf/"
            ' The rename flag drives chkPDFFileOptionsAutomaticRenameWanted in the ticks checked
            ' below.
            rule.PDFFileOptionsRenameWanted = True
            ' A4 stored in the field with Letter in its name must tick the A4 option.
            rule.EmailSettingsPaperSizeLetter = Microsoft.Office.Interop.Word.WdPaperSize.wdPaperA4
            rule.PortfolioSettingsPDFPortfolioLayout = "Details"
            rule.ActionsExecuteProgramWanted = True
            rule.ActionsExecuteCustomWanted = True
            rule.ActionsExecuteCustom = "/usr/bin/stamp %1"
            ' Mark-as-unread must tick its post-processing option, the last entry in the ticks
            ' below.
            rule.ActionsPostProcessEmail = OutlookEmailProcessingStatus.MarkAsUnread
            rule.ActionsWatermarkFooterFont = "Verdana"
            rule.ActionsWatermarkFooterFontSize = "12"
            rule.ExceptionsMoveToFolderName = "\\Mailbox\Failed"
            StoreRules(rule)
            Using window = sandbox.ShowPage()
                Dim editor = EditFirstRule(window)
                ' The docking tab is found here as a TabControl, and index 0 is the page the
                ' editor opens on.
                Assert.Equal(0, Find.Control(Of TabControl)(editor, "vsIndexTab1").SelectedIndex)
                ' Ok starts off, because loading the rule into the controls is not a change.
                Assert.False(Find.Control(Of Button)(editor, "cmdOk").Enabled)
                ' The dates are compared with CStr of the rule's values, so the boxes must show
                ' that same default formatting.
                Assert.Equal({"Invoices", CStr(rule.DateCreated), CStr(rule.DateLastUsed), "billing@", "/tmp/pdf/", "Details", "/usr/bin/stamp %1", "\\Mailbox\Failed"},
                             Texts(editor, "txtRuleName", "txtDateCreated", "txtDateLastUsed", "txtFilterSender", "txtPDFFileOptionsSaveFolder",
                                   "cboPortfolioSettingsPDFPortfolioLayout", "txtActionsExecuteCustom", "txtExceptionsMoveFolder"))
                Assert.Equal("\\Mailbox\Inbox", Find.Control(Of ListBox)(editor, "lstFolderName").Items(0))
                ' The save-all-as-one tick and the cleared save-email tick come from NewRule's
                ' rule, which this test leaves untouched.
                Assert.Equal({True, True, True, True, False, True, True, True},
                             Ticked(editor, "chkEnabled", "optFilterOnlyThose", "chkFilterSender", "chkPDFFileOptionsSaveAllAsOneWanted", "chkPDFFileOptionsSaveEmailWanted",
                                    "chkPDFFileOptionsAutomaticRenameWanted", "optEmailSettingsPaperSizeA4", "optActionsPostProcessMarkAsUnread"))
                Dim toolbar = Find.Control(Of ToolStrip)(editor, "ToolStrip1")
                ' Font and size sit on the editor's toolbar, so they are reached through
                ' ToolStrip.Items by name and not as form controls.
                Assert.Equal({"Verdana", "12"}, {toolbar.Items("cboActionsWatermarkFooterFont").Text, toolbar.Items("cboActionsWatermarkFooterFontSize").Text})
                ' The Custom Actions tab shows only when the CustomActionVisable setting is True.
                Assert.DoesNotContain(Find.Control(Of TabControl)(editor, "vsIndexTab1").TabPages.Cast(Of TabPage), Function(p) p.Name = "C1DockingTabPage7")
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OkShowsWhatIsMissingAndStoresOnlyACompleteRule()
        Using sandbox As New Sandbox()
            Dim rule = NewRule(1, "Invoices")
            ' A disabled rule draws the 'disabled' warning at every OK below, and each one is
            ' answered before the next check runs.
            rule.Enabled = False
            ' With no monitored folders, a later OK warns about this once the disabled warning is
            ' accepted.
            rule.MonitoredFolderList.Clear()
            StoreRules(rule)
            Dim said As New List(Of String)
            Using window = sandbox.ShowPage(), driver As New ModalDriver()
                Dim editor = EditFirstRule(window)
                Dim ok = Find.Control(Of Button)(editor, "cmdOk")
                ' Subject is ticked with an empty value, so the first OK stops at the subject
                ' message before any other check.
                Tick(editor, "chkFilterSubject")
                ' Reply answers the box and records its text in said, so the order of the messages
                ' can be checked at the end.
                driver.Reply("Save As PDF Pro", "OK", said)
                ok.PerformClick()
                SetText(editor, "txtFilterSubject", "invoice")
                ' With the subject filled in, the disabled warning comes first, and No stops the
                ' save there.
                driver.Reply("Save As PDF Pro", "No", said)
                ok.PerformClick()
                ' Yes goes past the disabled warning. The next check, no folders, is answered OK
                ' and stops the save.
                driver.Reply("Save As PDF Pro", "Yes", said).Reply("Save As PDF Pro", "OK", said)
                ok.PerformClick()
                ' The folder picker is accepted as it opens, which adds Inbox, as the stored
                ' folder name below shows.
                driver.Click("Select the folder to monitor", "OK")
                Press(editor, "cmdChooseSingleFolder")
                ' With save-all-as-one off and save-email off, nothing in the 'What To Save' area
                ' is ticked, so that check fails next.
                Tick(editor, "chkPDFFileOptionsSaveAllAsOneWanted", False)
                driver.Reply("Save As PDF Pro", "Yes", said).Reply("Save As PDF Pro", "OK", said)
                ok.PerformClick()
                Tick(editor, "chkPDFFileOptionsSaveEmailWanted")
                ' Save-email settles the previous check. A timed rule with no recurrence set is
                ' now the thing that stops the save.
                Tick(editor, "chkEnabledTimedRuleWanted")
                driver.Reply("Save As PDF Pro", "Yes", said).Reply("Save As PDF Pro", "OK", said)
                ok.PerformClick()
                ' There have been five OK presses so far, and none of them has stored the rule.
                Assert.False(StoredRules()(0).ConditionTypeSubjectWanted)

                Tick(editor, "chkEnabledTimedRuleWanted", False)
                driver.Reply("Save As PDF Pro", "Yes", said).Reply("Save As PDF Pro", "OK", said)
                ' Now every check passes: Yes to the disabled warning and OK to the restart
                ' notice, and then the rule is stored.
                ok.PerformClick()

                driver.Check()
                Dim off = "You are saving a rule that is disabled."
                Dim expected = {"A Subject condition was indicated", off, off, "You are saving a rule that does not monitor any folders.", off,
                                "At least one checkbox in the 'What To Save As PDF' area", off, "Timer configuration is enable but is not set.", off, "Outlook must be restarted"}
                ' Ten boxes in all: 1 subject, 1 disabled answered No, then four rounds of the
                ' disabled warning plus one more box each.
                Assert.Equal(expected.Length, said.Count)
                For i = 0 To said.Count - 1
                    ' StartsWith is used because each message goes on past these opening words.
                    Assert.StartsWith(expected(i), said(i))
                Next
                ' Storing the rule closes and disposes the editor.
                Assert.True(editor.IsDisposed)
                Dim stored = StoredRules()(0)
                ' Enabled stays off, because answering Yes to the warning saves the rule disabled.
                Assert.True(stored.ConditionTypeSubjectWanted AndAlso stored.PDFFileOptionsSaveEmailWanted AndAlso Not stored.Enabled)
                Assert.Equal({"invoice", "Inbox"}, {stored.ConditionSubjectValue, stored.MonitoredFolderList(0).Name})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OkStoresAnUntickedTimedRule()
        Using sandbox As New Sandbox()
            Dim rule = NewRule(1, "Invoices")
            rule.EnabledTimedRuleWanted = True
            ' A real hourly series is set, so the timed part of the rule is complete and only the
            ' tick is being tested.
            rule.ConditionSeriesInfo = New RecurrenceGenerator.HourlyRecurrenceSettings(#1/1/2000#).GetValues(7).GetSeriesInfo()
            StoreRules(rule)
            Using window = sandbox.ShowPage()
                Dim editor = EditFirstRule(window)
                Tick(editor, "chkEnabledTimedRuleWanted", False)
                Press(editor, "cmdOk")
                ' Unticking the timed rule must reach the store as False.
                Assert.False(StoredRules()(0).EnabledTimedRuleWanted)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OkStoresTheOptionsOfEveryTab()
        Using sandbox As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            ' With this setting the Custom Actions tab is shown, so its user ID box is part of
            ' what OK stores.
            sandbox.SetSetting("CustomActionVisable", "True")
            Using window = sandbox.ShowPage()
                Dim editor = EditFirstRule(window)
                For Each name In {"chkFilterTo", "chkPDFFileOptionsMonolithicFileWanted", "chkPDFFileOptionsAutomaticFoldersWanted", "optEmailSettingsPaperSizeA4",
                                  "chkActionsExecuteProgramWanted", "optActionsExecuteBuiltIn", "optActionsPostProcessMarkAsUnread", "chkExceptionsIncludeFailedAttachmentsWanted"}
                    ' Option buttons are ticked through Tick as well, and ticking one clears its
                    ' group's other options.
                    Tick(editor, name)
                Next
                ' This is cleared after Monolithic has been ticked. The assertion below expects OK
                ' to store it as ticked again.
                Tick(editor, "chkPDFFileOptionsSaveAllAsOneWanted", False)
                For Each pair In {"txtFilterTo=accounts@", "txtPDFFileOptionsSaveAttachmentsFolder=/tmp/att", "cboEmailSettingsPDFVersion=v1.5",
                                  "txtPortfolioSettingsPDFPortfolioFileName=/tmp/book.pdf", "cboActionsExecuteBuiltInCommand=Move", "txtActionsExecuteBuiltInFolder=/srv/archive",
                                  "cboActionsWatermarkFooterLeft=Bates Number", "txtBates=00000100", "txtCustomActionsUserID=clerk"}
                    ' Each pair is split on '=', so no name or value in this list may contain an
                    ' equals sign.
                    SetText(editor, pair.Split("="c)(0), pair.Split("="c)(1))
                Next
                Press(editor, "cmdOk")

                ' Ticking To turns all-mail off, and the built-in option turns custom execution
                ' off, which is why two of these values are False.
                Dim stored = StoredRules()(0)
                ' Monolithic alone also ticks "one PDF per email" again.
                Assert.Equal({True, False, True, True, True, True, False, True},
                             {stored.ConditionTypeToWanted, stored.ConditionTypeAllWanted, stored.PDFFileOptionsMonolithicFileWanted, stored.PDFFileOptionsSaveAllAsOneWanted,
                              stored.PDFFileOptionsFolderWanted, stored.ActionsExecuteProgramWanted, stored.ActionsExecuteCustomWanted, stored.ExceptionsIncludeFailedAttachmentsWanted})
                ' The attachments folder is stored with a trailing separator added, and the other
                ' texts are stored as typed.
                Assert.Equal({"accounts@", "/tmp/att" & Path.DirectorySeparatorChar, "v1.5", "/tmp/book.pdf", "Move", "/srv/archive", "Bates Number", "00000100", "clerk"},
                             {stored.ConditionToValue, stored.PDFFileOptionsSaveAttachmentsFolder, stored.EmailSettingsPDFVersion, stored.PortfolioSettingsPDFPortfolioFileName,
                              stored.ActionsExecuteBuiltInCommand, stored.ActionsExecuteBuiltInFolder, stored.ActionsWatermarkFooterLeft, stored.PDFFileOptionsBates, stored.CustomActionsUserID})
                Assert.Equal(Microsoft.Office.Interop.Word.WdPaperSize.wdPaperA4, stored.EmailSettingsPaperSizeLetter)
                Assert.Equal(OutlookEmailProcessingStatus.MarkAsUnread, stored.ActionsPostProcessEmail)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ClosingWithChangesAsksWhetherToSaveThem()
        Using sandbox As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            Using window = sandbox.ShowPage(), driver As New ModalDriver()
                Dim editor = EditFirstRule(window)
                SetText(editor, "txtRuleName", "Bills")
                ' Cancel on the save question keeps the editor open with its edits.
                driver.Click("Save As PDF Pro", "Cancel")
                Press(editor, "cmdCancel")
                Assert.False(editor.IsDisposed, "Cancel at Save changes? keeps the editor")
                ' No discards the edits and closes the editor, and the stored name stays as
                ' before.
                driver.Click("Save As PDF Pro", "No")
                Press(editor, "cmdCancel")
                Assert.True(editor.IsDisposed)
                Assert.Equal("Invoices", StoredRules()(0).Tag)

                ' The grid form is still open after the editor closes, so the second edit starts
                ' from it.
                editor = EditFirstRule(OpenForm(Of frmGridRules)())
                SetText(editor, "txtRuleName", "Bills")
                ' Body is ticked with no text, so the save fails its check.
                Tick(editor, "chkFilterBody")
                ' The answers are Yes to save, then OK on the failed-check message. The editor
                ' stays open and nothing is stored.
                driver.Click("Save As PDF Pro", "Yes").Click("Save As PDF Pro", "OK")
                ' Closing the form asks the same save question as cmdCancel.
                editor.Close()
                Assert.False(editor.IsDisposed, "a failed check keeps the editor")
                Assert.Equal("Invoices", StoredRules()(0).Tag)

                Tick(editor, "chkFilterBody", False)
                ' With the body unticked the check passes, so Yes saves the rule and closes the
                ' editor.
                driver.Click("Save As PDF Pro", "Yes")
                editor.Close()
                driver.Check()
                Assert.True(editor.IsDisposed)
                Assert.Equal("Bills", StoredRules()(0).Tag)
                ' The grid's Add button is enabled again once the editor is gone.
                Assert.True(Find.Control(Of Button)(OpenForm(Of frmGridRules)(), "cmdAdd").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ClearForgetsWhenTheRuleWasLastUsed()
        Using sandbox As New Sandbox()
            Dim rule = NewRule(1, "Invoices")
            rule.DateLastUsed = New Date(2024, 6, 2, 8, 0, 0)
            StoreRules(rule)
            Using window = sandbox.ShowPage()
                Dim editor = EditFirstRule(window)
                ' Clearing sets DateLastUsed to Date.MinValue and shows 'Never', and it counts as
                ' a change, so Ok turns on.
                Press(editor, "cmdClearLastUsed")
                Assert.Equal("Last Used: Never", Texts(editor, "txtDateLastUsed")(0))
                Assert.Equal(Date.MinValue, editor.Rule.DateLastUsed)
                Assert.True(Find.Control(Of Button)(editor, "cmdOk").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxesFromTheChosenFolderOrFile()
        Using sandbox As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            ' This is the folder that every folder browser below is expected to return.
            Dim pdfs = Directory.CreateDirectory(Path.Combine(sandbox.Folder, "pdfs")).FullName
            Dim program = Path.Combine(sandbox.Folder, "stamp.sh")
            File.WriteAllText(program, "")
            ' These MRU settings make the save-folder and execute-folder browsers start in pdfs,
            ' so pressing OK picks that folder.
            sandbox.SetSetting("SaveMRUFolder", pdfs)
            sandbox.SetSetting("SaveMRUExecuteFolder", pdfs)
            Using window = sandbox.ShowPage(), driver As New ModalDriver()
                Dim editor = EditFirstRule(window)
                ' The attachments box remembers what is typed in it, and its Browse starts there.
                SetText(editor, "txtPDFFileOptionsSaveAttachmentsFolder", sandbox.Mailbox)
                ' OK is queued before each press, because each Browse For Folder dialog is modal.
                For Each button In {"cmdPDFFileOptionsSaveFolder", "cmdPDFFileOptionsAttachmentsSaveFolder", "cmdActionsExecuteBuiltInFolder"}
                    driver.Click("Browse For Folder", "OK")
                    Press(editor, button)
                Next
                ' File dialogs are matched by their title, and ChooseFile enters the path and
                ' accepts it.
                driver.Answer("Create or choose the single large PDF", Sub(f) ModalDriver.ChooseFile(f, Path.Combine(pdfs, "all.pdf")))
                Press(editor, "cmdPDFFileOptionsMonolithicFileWanted")
                driver.Answer("Create or choose the Portfolio PDF", Sub(f) ModalDriver.ChooseFile(f, Path.Combine(pdfs, "book.pdf")))
                Press(editor, "cmdPortfolioSettingsChooseFile")
                ' The program chooser is matched by an empty title.
                driver.Answer("", Sub(f) ModalDriver.ChooseFile(f, program))
                Press(editor, "cmdActionsExecuteCustom")

                driver.Check()
                Dim slash = Path.DirectorySeparatorChar
                ' The two save folders get a trailing separator and the built-in folder does not.
                ' The program is stored with ' %1' appended.
                Assert.Equal({pdfs & slash, sandbox.Mailbox & slash, pdfs, Path.Combine(pdfs, "all.pdf"), Path.Combine(pdfs, "book.pdf"), program & " %1"},
                             Texts(editor, "txtPDFFileOptionsSaveFolder", "txtPDFFileOptionsSaveAttachmentsFolder", "txtActionsExecuteBuiltInFolder",
                                   "txtPDFFileOptionsMonothicFileName", "txtPortfolioSettingsPDFPortfolioFileName", "txtActionsExecuteCustom"))
                ' The two file choosers store the full chosen file path in their MRU settings, not
                ' just the folder.
                Assert.Equal({Path.Combine(pdfs, "all.pdf"), Path.Combine(pdfs, "book.pdf")}, {sandbox.Setting("SaveMRUMonolithicFolder"), sandbox.Setting("SaveMRUPortfolioFolder")})
            End Using
        End Using
    End Sub

    ''' <summary>Chooses DejaVu Sans (or the first font), Bold, 16 in Mono's font dialog and presses OK.</summary>
    Private Shared Function ChooseFont(dialog As Form) As String
        ' The lists are told apart by what they hold rather than by their names.
        Dim lists = ModalDriver.AllControls(dialog).OfType(Of ListBox)().ToList()
        ' The only list holding 'Bold' is the style list. Single fails if the dialog has none or
        ' several such lists.
        Dim styles = lists.Single(Function(l) l.FindStringExact("Bold") >= 0)
        ' The size list is the other list that holds '16'.
        Dim sizes = lists.Single(Function(l) l IsNot styles AndAlso l.FindStringExact("16") >= 0)
        Dim fonts = lists.Except({styles, sizes}).Single()
        ' FindStringExact gives -1 when DejaVu Sans is missing, and Math.Max turns that into the
        ' first font.
        fonts.SelectedIndex = Math.Max(0, fonts.FindStringExact("DejaVu Sans"))
        styles.SelectedItem = "Bold"
        sizes.SelectedItem = "16"
        ModalDriver.ClickButton(dialog, "OK")
        ' The name is returned so the test can compare the toolbar with the font actually picked.
        Return CStr(fonts.SelectedItem)
    End Function

    <Fact>
    Public Sub TheFontButtonTakesTheChosenWatermarkFont()
        Using sandbox As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            Using window = sandbox.ShowPage(), driver As New ModalDriver()
                Dim editor = EditFirstRule(window)
                Dim chosen As String = Nothing
                driver.Answer("Font", Sub(f) chosen = ChooseFont(f))
                Dim toolbar = Find.Control(Of ToolStrip)(editor, "ToolStrip1")
                ' The toolbar button opens the font dialog modally, and the Answer above fills it
                ' in.
                toolbar.Items("ToolStripBtnFont").PerformClick()

                driver.Check()
                Assert.Equal({chosen, "16"}, {toolbar.Items("cboActionsWatermarkFooterFont").Text, toolbar.Items("cboActionsWatermarkFooterFontSize").Text})
                ' Bold chosen in the dialog ticks the toolbar's bold toggle.
                Assert.True(DirectCast(toolbar.Items("chkdActionsWatermarkFooterFontBold"), ToolStripButton).Checked)
                Press(editor, "cmdOk")
                ' OK stores the font, the size and the bold flag from the toolbar.
                Assert.Equal({chosen, "16"}, {StoredRules()(0).ActionsWatermarkFooterFont, StoredRules()(0).ActionsWatermarkFooterFontSize})
                Assert.True(StoredRules()(0).ActionsWatermarkFooterFontBold)
            End Using
        End Using
    End Sub
End Class
