' Copies the rule editor's controls into m_rule when the user confirms, and marks the form dirty
' as the user edits it. cmdOk_Click checks the filter texts, the enabled state, the monitored
' folders, the save types and the timer in that order, and stops with a message box at the first
' check that fails. It then adjusts the rule name and save choices, copies every tab into m_rule,
' raises AllDone with Ok and closes the form. The folder-picker buttons rebuild lstFolderName from
' m_synchronizeFolderList, and the OK handler later pairs each dictionary entry with the list row
' at the same index, so the two must stay in the same order. Most other handlers only call
' SetDirty, but some also keep two save-type checkboxes from both being checked, store
' most-recently-used paths with SaveSetting, or set m_warningPromptWanted and
' m_justDisabledTheRule, which the OK handler reads.
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports ElnetoShared
Imports Microsoft.Office.Interop
Imports System.Timers
Imports SaveAsPDFPro.SaveAsPDFShared
Imports C1.Win.C1List

Partial Public Class frmEditRule
    Inherits Form

    ''' <summary>
    ''' Every validation exit returns before m_rule is touched, so a rejected save leaves the rule
    ''' as it was. Once copying starts, each assignment goes straight into m_rule, and a runtime
    ''' error jumps to ErrorHandler with the fields already written keeping their new values.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Row index into lstFolderName for the folder loop further down; it starts at 0 and is
        ' advanced once per dictionary entry.
        Dim i As Integer
        On Error GoTo ErrorHandler
        ' intStep marks how far the save got, from 2 up to 30, but the error message in this
        ' handler does not include it.
        Dim intStep As Integer
        intStep = 2
        ' The condition texts are checked only when "only those" filtering is selected. With "all
        ' emails" selected, a ticked condition with an empty text is allowed and is not copied
        ' later.
        If optFilterOnlyThose.Checked Then


            ' Trim makes a text of spaces count as empty. Only the first failing condition is
            ' reported, in the order Subject, Body, From, To/CC.
            If chkFilterSubject.Checked And (Trim(txtFilterSubject.Text) = "") Then
                MsgBox("A Subject condition was indicated but there is no Subject text.  Enter the Subject text or clear the 'If Subject Contains' checkbox.",,
                       "Save As PDF Pro")
                Exit Sub
            ElseIf chkFilterBody.Checked And (Trim(txtFilterBody.Text) = "") Then
                MsgBox("A Body condition was indicated but there is no Body text.  Enter the Body text or clear the 'If Body Contains' checkbox.",,
                       "Save As PDF Pro")
                Exit Sub
            ElseIf chkFilterSender.Checked And (Trim(txtFilterSender.Text) = "") Then
                MsgBox("A From name/address condition was indicated but there are no From recipients or text.  Enter the From name (or address) or clear the 'If From Contains' checkbox.",,
                       "Save As PDF Pro")
                Exit Sub
            ElseIf chkFilterTo.Checked And (Trim(txtFilterTo.Text) = "") Then
                MsgBox("A To Or CC condition was indicated but there are no To Or CC recipients or text.  Enter the To Or CC text or clear the 'If To Or CC Contains' checkbox.",,
                       "Save As PDF Pro")
                Exit Sub
            End If
        End If

        intStep = 4
        ' m_justDisabledTheRule is True when the last change to chkEnabled in this session
        ' unchecked it. In that case the user has just disabled the rule, so the confirmation is
        ' skipped; it is asked only when the box is unchecked without such a change.
        If chkEnabled.Checked = False And m_justDisabledTheRule = False Then
            Dim msgResult = MsgBox("You are saving a rule that is disabled.  Are you sure you want to do this?",
                                   MsgBoxStyle.YesNoCancel, "Save As PDF Pro")
            ' Both No and Cancel abandon the save.
            If Not msgResult = MsgBoxResult.Yes Then Exit Sub
        End If
        intStep = 6
        Dim iResult As MsgBoxResult = MsgBoxResult.Yes

        Dim ruleName = txtRuleName.Text
        GlobalShared.WriteToLog("cmdOk.Click", "About to save rule '" & ruleName & "'")
        ' Toolbar, options and batch rules skip the folder check because they carry one of these
        ' name markers. Every other rule must monitor at least one folder.
        If ruleName.Contains("(toolbar button)") Or ruleName.Contains("(options button)") Or ruleName.Contains("Batch Processing Rule") Then
        Else
            ' The check runs only when the dictionary exists and has no entries. A dictionary that
            ' is Nothing passes this test.
            If m_synchronizeFolderList IsNot Nothing AndAlso m_synchronizeFolderList.Count = 0 Then
                iResult = MsgBox("You are saving a rule that does not monitor any folders.  Choose at least one folder first.",, "Save As PDF Pro")
                Exit Sub
            End If
        End If


        'First check for an unwanted condition that would result in no activity, no save, nothing
        intStep = 8
        ' All five save types must be unchecked to fail. An Indeterminate checkbox does not count
        ' as unchecked, so it lets the save go on.
        If chkPDFFileOptionsSaveAllAsOneWanted.CheckState = CheckState.Unchecked And
                chkPDFFileOptionsMonolithicFileWanted.CheckState = CheckState.Unchecked And
                chkPDFFileOptionsSaveEmailWanted.CheckState = CheckState.Unchecked And
                chkPDFFileOptionsSaveAttachmentsWanted.CheckState = CheckState.Unchecked And
                chkPDFFileOptionsPortfolioWanted.CheckState = CheckState.Unchecked Then
            iResult = MsgBox("At least one checkbox in the 'What To Save As PDF' area of the PDF File Options tab must be selected.",,
                             "Save As PDF Pro")
            Exit Sub
        ElseIf chkEnabledTimedRuleWanted.CheckState = CheckState.Checked Then

            ' A timed rule needs timer settings already stored in Rule.ConditionSeriesInfo. This
            ' is reached only when some save type is checked, because it sits in the ElseIf
            ' branch.
            If Rule.ConditionSeriesInfo = "" Then
                iResult = MsgBox("Timer configuration is enable but is not set. Click Timer Configuration or disable Timed Rule.",, "Save As PDF Pro")
                Exit Sub
            Else
                ' This sets the flag on Rule at once. m_rule's flag is copied from the checkbox
                ' separately further down.
                Rule.EnabledTimedRuleWanted = True
            End If

        End If

        'A single file or a portfolio needs at least one of the other save types;
        'fall back to 'save all as one' when none is chosen
        intStep = 10
        ' A single file or a portfolio is not enough alone. For example, with only Monolithic
        ' checked, Save All As One is checked here. That fires its CheckedChanged handler, which
        ' clears Save Email (already clear) and calls SetDirty.
        If chkPDFFileOptionsMonolithicFileWanted.Checked Or chkPDFFileOptionsPortfolioWanted.Checked Then
            If chkPDFFileOptionsSaveAllAsOneWanted.Checked Or chkPDFFileOptionsSaveEmailWanted.Checked Or chkPDFFileOptionsSaveAttachmentsWanted.Checked Then
            Else
                chkPDFFileOptionsSaveAllAsOneWanted.Checked = True
            End If
        End If

        'Require if a toolbar button
        intStep = 12
        ' m_rule.Tag holds the name saved last time, because Tag is set from txtRuleName further
        ' down. A rule that was saved as a toolbar button gets its suffix back if the user edited
        ' it out: "Invoices" becomes "Invoices (toolbar button)".
        If m_rule.Tag.Contains("(toolbar button)") Then
            If txtRuleName.Text.Contains("(toolbar button)") Then
            Else
                txtRuleName.Text = txtRuleName.Text & " (toolbar button)"
            End If

        End If

        'Prompt before saving
        If m_warningPromptWanted Or m_ruleIsNew Then
            ' This is only a notice shown with an OK button, and saving continues after it. It
            ' appears for a new rule or after the folder selection changed in this session.
            MsgBox("Outlook must be restarted in order to monitor these folders.",, "Save As PDF Pro")
        End If

        intStep = 14
        m_rule.Enabled = chkEnabled.Checked
        m_rule.EnabledTimedRuleWanted = chkEnabledTimedRuleWanted.Checked
        m_rule.Tag = txtRuleName.Text
        ' The date text is converted with the current culture's rules. Text that cannot be read as
        ' a date raises an error and sends control to ErrorHandler part way through the save.
        m_rule.DateCreated = CType(txtDateCreated.Text, Date)
        m_rule.DateModified = Now
        ' This resets the last-used date to Date.MinValue on every save, even for rules that have
        ' been used before.
        m_rule.DateLastUsed = CType("1/1/0001 12:00:00 AM", Date)

        'Populate the monitored folders array
        intStep = 16


        'Start clean
        m_rule.MonitoredFolderList = Nothing

        ' A new collection is built on each save, so folders removed in the picker do not survive
        ' from the previous MonitoredFolderList.
        Dim monitoredFolderList = New COutlookFolders
        Dim folderEntry As KeyValuePair(Of String, CFolder)
        Dim folder As CFolder
        Dim olFolder As COutlookFolder  'folder being saved
        ' Each entry keeps its Name, StoreId and EntryId from the dictionary. The path comes from
        ' the list row at index i, which matches only because both pickers fill lstFolderName by
        ' walking the same dictionary in the same order.
        For Each folderEntry In m_synchronizeFolderList
            folder = folderEntry.Value

            olFolder = New COutlookFolder
            olFolder.Name = folder.Name
            olFolder.StoreId = folder.StoreId
            olFolder.EntryId = folder.EntryId
            ' The full path comes from the displayed list text, column 0, not from the CFolder
            ' entry.
            olFolder.FullPathName = lstFolderName.GetItemText(i, 0)
            monitoredFolderList.Add(olFolder)
            olFolder = Nothing
            i = i + 1

        Next
        ' The rule is given the finished collection only after every folder has been added. An
        ' error inside the loop leaves MonitoredFolderList as Nothing.
        m_rule.MonitoredFolderList = monitoredFolderList


        'The rule conditions
        intStep = 18
        ' With "all emails" chosen, only the flag changes. The stored subject, body, To and sender
        ' conditions keep their earlier values and come back if filtering is turned on again.
        If optFilterAllEmails.Checked Then
            m_rule.ConditionTypeAllWanted = True
        Else
            m_rule.ConditionTypeAllWanted = False
            m_rule.ConditionTypeSubjectWanted = chkFilterSubject.Checked
            m_rule.ConditionSubjectValue = txtFilterSubject.Text
            m_rule.ConditionTypeBodyWanted = chkFilterBody.Checked
            m_rule.ConditionBodyValue = txtFilterBody.Text
            m_rule.ConditionTypeToWanted = chkFilterTo.Checked
            m_rule.ConditionToValue = txtFilterTo.Text
            m_rule.ConditionTypeSenderWanted = chkFilterSender.Checked
            m_rule.ConditionSenderValue = txtFilterSender.Text
        End If


        'The PDF File Options values
        intStep = 20
        m_rule.PDFFileOptionsSaveFolder = CYSUtil.YSUtil_FixPath(txtPDFFileOptionsSaveFolder.Text)
        m_rule.PDFFileOptionsSaveAllAsOneWanted = chkPDFFileOptionsSaveAllAsOneWanted.Checked
        m_rule.PDFFileOptionsMonolithicFileWanted = chkPDFFileOptionsMonolithicFileWanted.Checked
        m_rule.PDFFileOptionsMonolithicFileName = txtPDFFileOptionsMonothicFileName.Text
        m_rule.PDFFileOptionsSaveEmailWanted = chkPDFFileOptionsSaveEmailWanted.Checked
        m_rule.PDFFileOptionsSaveAttachmentsFolder = CYSUtil.YSUtil_FixPath(txtPDFFileOptionsSaveAttachmentsFolder.Text)
        m_rule.PDFFileOptionsSaveAttachmentsWanted = chkPDFFileOptionsSaveAttachmentsWanted.Checked
        m_rule.PDFFileOptionsIncludeEmailWithAttachments = chkPDFFileOptionsIncludeEmailWithAttachments.Checked
        m_rule.PDFFileOptionsIncludeEmailPosition = cboPDFFileOptionsIncludeEmailPosition.Text
        m_rule.PDFFileOptionsPortfolioWanted = chkPDFFileOptionsPortfolioWanted.Checked
        m_rule.PDFFileOptionsRenameWanted = chkPDFFileOptionsAutomaticRenameWanted.Checked
        m_rule.PDFFileOptionsFolderWanted = chkPDFFileOptionsAutomaticFoldersWanted.Checked
        m_rule.PDFFileOptionsNativeAttachmentsAlwaysWanted = chkPDFFileOptionsNativeAttachmentsAlwaysWanted.Checked
        m_rule.PDFFileOptionsSaveAsPDFFormatWanted = chkPDFFileOptionsSaveAsPDFWanted.Checked
        m_rule.PDFFileOptionsSaveAsTIFFormatWanted = chkPDFFileOptionsSaveAsTIFWanted.Checked
        m_rule.PDFFileOptionsPromptBeforeFolderSaveWanted = chkPromptBeforeFolderSaveWanted.Checked
        m_rule.PDFFileOptionsPromptBeforeFolderSaveAttachmentsWanted = chkPromptBeforeSaveAttachmentsWanted.Checked
        m_rule.PDFFileOptionsPromptBeforeFolderSavePortfolioWanted = chkPromptBeforeSavePortfolioWanted.Checked

        'The Email Settings values
        intStep = 22
        m_rule.EmailSettingsIncludeHeaderWanted = chkEmailSettingsIncludeHeaderWanted.Checked
        m_rule.EmailSettingsHeaderStyle = cboEmailSettingsHeaderStyle.Text
        m_rule.EmailSettingsPageNumbersWanted = chkEmailSettingsPageNumbersWanted.Checked
        m_rule.EmailSettingsPageNumberPosition = cboEmailSettingsPageNumberPosition.Text
        m_rule.EmailSettingsPageNumbersAlignment = cboEmailSettingsPageNumbersAlignment.Text
        m_rule.EmailSettingsIncludeAccountNameWanted = chkEmailSettingsIncludeAccountNameWanted.Checked
        ' Any state other than Letter checked saves A4.
        If optEmailSettingsPaperSizeLetter.Checked Then
            m_rule.EmailSettingsPaperSizeLetter = Word.WdPaperSize.wdPaperLetter
        Else
            m_rule.EmailSettingsPaperSizeLetter = Word.WdPaperSize.wdPaperA4
        End If
        m_rule.EmailSettingsCompressionLevel = cboEmailSettingsCompressionLevel.Text
        m_rule.EmailSettingsPDFVersion = cboEmailSettingsPDFVersion.Text

        'The Portfolio Settings values
        intStep = 24
        m_rule.PortfolioSettingsPDFPortfolioFileName = txtPortfolioSettingsPDFPortfolioFileName.Text
        m_rule.PortfolioSettingsPDFPortfolioLayout = cboPortfolioSettingsPDFPortfolioLayout.Text
        m_rule.PortfolioSettingsPassword = txtPortfolioSettingsPassword.Text

        'The Actions values
        intStep = 26
        m_rule.ActionsMoveToFolderWanted = chkActionsMoveToFolderWanted.Checked
        ' The folder name is saved only when the move is wanted. Otherwise the previously stored
        ' name stays in the rule.
        If m_rule.ActionsMoveToFolderWanted Then m_rule.ActionsMoveToFolderName = txtActionsMoveToFolder.Text
        m_rule.ActionsExecuteProgramWanted = chkActionsExecuteProgramWanted.Checked
        ' Only the chosen program option is written. With Custom selected, the built-in command
        ' and folder keep their old values, and the reverse is also true; with the option off,
        ' none of them change.
        If m_rule.ActionsExecuteProgramWanted Then
            m_rule.ActionsExecuteCustomWanted = optActionsExecuteCustom.Checked
            If optActionsExecuteCustom.Checked Then
                m_rule.ActionsExecuteCustom = txtActionsExecuteCustom.Text
            Else
                m_rule.ActionsExecuteBuiltInCommand = cboActionsExecuteBuiltInCommand.Text
                m_rule.ActionsExecuteBuiltInFolder = txtActionsExecuteBuiltInFolder.Text
            End If
        End If
        m_rule.ActionsCategorySuccessfulWanted = chkActionsCategorySuccessfulWanted.Checked
        m_rule.ActionsCategoriesSuccessful = cboActionsCategoriesSuccessful.Text
        m_rule.ActionsCategoryFailureWanted = chkActionsCategoryFailureWanted.Checked
        m_rule.ActionsCategoriesFailure = cboActionsCategoryFailure.Text
        ' Post-processing is a two-way choice, so any state other than Mark As Read saves Mark As
        ' Unread.
        If optActionsPostProcessMarkAsRead.Checked Then
            m_rule.ActionsPostProcessEmail = OutlookEmailProcessingStatus.MarkAsRead
        Else
            m_rule.ActionsPostProcessEmail = OutlookEmailProcessingStatus.MarkAsUnread
        End If
        m_rule.ActionsPrintWanted = chkActionsPrintWanted.Checked
        m_rule.ActionsAutoPrintProRule = cboActionsAutoPrintProRules.Text
        m_rule.ActionsWatermarkFooterWanted = chkActionsWatermarkFooterWanted.Checked
        m_rule.ActionsWatermarkFooterLeft = cboActionsWatermarkFooterLeft.Text
        m_rule.ActionsWatermarkFooterCenter = cboActionsWatermarkFooterCenter.Text
        m_rule.ActionsWatermarkFooterRight = cboActionsWatermarkFooterRight.Text
        m_rule.ActionsWatermarkFooterFont = cboActionsWatermarkFooterFont.Text
        m_rule.ActionsWatermarkFooterFontSize = cboActionsWatermarkFooterFontSize.Text
        m_rule.ActionsWatermarkFooterCustomText1 = txtActionsWatermarkFooterCustomText1.Text
        m_rule.ActionsWatermarkFooterCustomText2 = txtActionsWatermarkFooterCustomText2.Text
        m_rule.ActionsWatermarkFooterFontBold = chkdActionsWatermarkFooterFontBold.Checked
        m_rule.ActionsWatermarkFooterFontItalic = chkActionsWatermarkFooterFontItalic.Checked


        'The Custom Actions values
        m_rule.PDFFileOptionsIncrementBatesAttachments = chkIncrementBates.Checked
        ' The Bates text is stored as typed, with no check on its format.
        m_rule.PDFFileOptionsBates = txtBates.Text

        m_rule.CustomActionsWanted = chkCustomActionsWanted.Checked
        m_rule.CustomActionsDebuggingWanted = chkCustomActionsDebuggingWanted.Checked
        m_rule.CustomActionsURL = txtCustomActionsURL.Text
        m_rule.CustomActionsInsertClaimURL = txtCustomActionsInsertClaimURL.Text
        m_rule.CustomActionsSystemID = txtCustomActionsSystemID.Text
        m_rule.CustomActionsUserID = txtCustomActionsUserID.Text
        m_rule.CustomActionsPassword = txtCustomActionsPassword.Text
        m_rule.CustomActionsErrorEmailAddress = txtCustomActionsErrorEmailAddress.Text

        'The Exceptions values
        intStep = 28
        m_rule.ExceptionsMoveWanted = chkExceptionsMoveWanted.Checked
        m_rule.ExceptionsMoveToFolderName = txtExceptionsMoveFolder.Text
        m_rule.ExceptionsIncludeFailedAttachmentsWanted = chkExceptionsIncludeFailedAttachmentsWanted.Checked

        'All done; this rule edit is finished
        intStep = 30
        ' m_saving is True only while the AllDone handlers and the Close call run, and it is reset
        ' afterwards.
        m_saving = True
        m_result = MsgBoxResult.Ok
        RaiseEvent AllDone(m_result)
        ' When the form is already closing, Close is not called again from here.
        If Not m_formClosing Then
            Me.Close()
        End If
        m_saving = False
        ' This skips the error handler on the normal path.
        Exit Sub

ErrorHandler:
        ' The user sees two messages: one through YSUtil_MsgBox with a caption naming this
        ' handler, then a plain MsgBox with the same reason. The form stays open and AllDone is
        ' not raised.
        CYSUtil.YSUtil_MsgBox("Error occurred saving rule.  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDFProProp.frmEditRule.Ok")
        MsgBox("Error occurred saving rule.  Reason: " & Err.Description,, "Process MSG Now")
    End Sub
    ''' <summary>
    ''' This records the direction of the last toggle, which cmdOk_Click reads to decide whether to
    ''' confirm saving a disabled rule.
    ''' </summary>
    Private Sub chkEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnabled.CheckedChanged
        SetDirty()
        If chkEnabled.Checked = False Then
            m_justDisabledTheRule = True
        Else
            m_justDisabledTheRule = False
        End If
    End Sub
    ''' <summary>
    ''' Rule Name Control Events
    ''' </summary>
    Private Sub txtRuleName_TextChanged(sender As Object, e As EventArgs) Handles txtRuleName.TextChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Folder choice control events
    ''' </summary>
    Private Sub cmdChooseSingleFolder_Click(sender As Object, e As EventArgs) Handles cmdChooseSingleFolder.Click
        ' The pick and list-rebuild steps mirror cmdChooseMultiFolder_Click. Here the second
        ' argument to PickOutlookFolders is False, the title differs, a missing folder is logged,
        ' and intStep is reported on error.
        On Error GoTo ErrorHandler
        Dim intStep = 2
        Dim pf = New CExtendedMAPIProperties
        Dim strTitle = "Select the folder to monitor:"
        ' m_synchronizeFolderList is passed to the picker. The list below is rebuilt from that
        ' dictionary only when the picker returns True; on False nothing on the form changes.
        Dim foldersPicked = pf.PickOutlookFolders(m_olApp, False, m_synchronizeFolderList, strTitle, "")
        pf = Nothing

        If foldersPicked Then

            intStep = 4
            'Fill the monitored folders list
            lstFolderName.ClearItems()
            ' The rows are added in the dictionary's enumeration order, and cmdOk_Click relies on
            ' that order to pair rows with entries.
            For Each foundFolderKey As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
                intStep = 6
                Dim foundFolder = foundFolderKey.Value
                Dim folderName = foundFolder.Name
                Dim entryId = foundFolder.EntryId
                Dim storeId = foundFolder.StoreId
                intStep = 8
                Dim olFolder = New COutlookFolder
                olFolder.EntryId = entryId
                olFolder.StoreId = storeId
                ' The fetched folder is used only to detect and log a folder that cannot be
                ' resolved. The row is still added, using whatever FullPathName holds after the
                ' call.
                Dim olMAPIFolder = olFolder.FetchOutlookFolder(m_olApp)
                If olMAPIFolder Is Nothing Then
                    GlobalShared.WriteToLog("cmdChooseSingleFolder", "Warning: Mapifolder is nothing")
                    GlobalShared.WriteToLog("cmdChooseSingleFolder", "EntryId: " & entryId)
                End If
                intStep = 10
                ' This replaces the Name read from the dictionary, so the list shows the full path
                ' text used later as FullPathName.
                folderName = olFolder.FullPathName
                olMAPIFolder = Nothing
                olFolder = Nothing
                lstFolderName.AddItem(folderName)
            Next

            ' Setting this makes cmdOk_Click show the restart notice at save.
            m_warningPromptWanted = True
            SetDirty()

        End If
        Exit Sub

ErrorHandler:
        ' intStep tells which phase failed: 2 is the picker, 6 reading the entry, 8 fetching the
        ' folder, 10 adding the row.
        CYSUtil.YSUtil_MsgBox("Error occurred at line " & intStep & ".  Reason: " & Err.Description,
                              0, "SaveAsPDFPro.ChooseSingleFolderClick")
    End Sub
    Private Sub cmdChooseMultiFolder_Click(sender As Object, e As EventArgs) Handles cmdChooseMultiFolder.Click
        On Error GoTo ErrorHandler
        Dim pf = New CExtendedMAPIProperties
        Dim strTitle = "Select the folders to monitor:"
        ' The second argument is True here, and the dictionary is passed to the picker as in the
        ' single-folder handler.
        Dim foldersPicked = pf.PickOutlookFolders(m_olApp, True, m_synchronizeFolderList, strTitle, "")
        pf = Nothing

        'Do the work of retrieving info if the selection returned True
        If foldersPicked Then

            ' The list is cleared only after a successful pick, so a cancelled pick keeps the
            ' current rows.
            lstFolderName.ClearItems()

            ' Fill the folder list and the synchronized folder info list with this new information
            For Each foundFolderKey As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
                Dim found_folder = foundFolderKey.Value
                Dim strFolderName = found_folder.Name
                Dim strEntryId = found_folder.EntryId
                Dim strStoreId = found_folder.StoreId
                Dim olfolder = New COutlookFolder
                olfolder.EntryId = strEntryId
                olfolder.StoreId = strStoreId
                Dim olMAPIFolder = olfolder.FetchOutlookFolder(m_olApp)
                ' A folder that cannot be resolved is not logged here; its row is added with
                ' whatever FullPathName holds.
                strFolderName = olfolder.FullPathName
                olMAPIFolder = Nothing
                olfolder = Nothing
                lstFolderName.AddItem(strFolderName)
            Next

            m_warningPromptWanted = True
            SetDirty()
        End If
        Exit Sub

ErrorHandler:
        ' This message does not say which step failed.
        CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, 0, "SaveAsPDFPro.ChooseMultiFolderClick")
    End Sub
    ''' <summary>
    ''' During initialization the form is marked dirty, but the restart notice is not armed.
    ''' </summary>
    Private Sub lstFolderName_TextChanged(sender As Object, e As EventArgs) Handles lstFolderName.TextChanged
        SetDirty()
        If m_initializing = False Then
            m_warningPromptWanted = True
        End If
    End Sub
    ''' <summary>
    ''' Rule Condition Tab Control Events
    ''' </summary>
    Private Sub optFilterAllEmails_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterAllEmails.CheckedChanged
        SetDirty()
    End Sub
    Private Sub optFilterOnlyThose_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterOnlyThose.CheckedChanged
        SetDirty()
    End Sub
    ''' <summary>
    ''' Outside initialization, ticking a condition switches to "only those" filtering, which fires
    ''' that option's handler, and moves focus to the text box. Unticking never switches back to
    ''' "all emails".
    ''' </summary>
    Private Sub chkFilterSubject_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterSubject.CheckedChanged
        If m_initializing = False And chkFilterSubject.CheckState = CheckState.Checked Then
            optFilterOnlyThose.Checked = True
            txtFilterSubject.Focus()
        End If
        SetDirty()
    End Sub

    Private Sub txtFilterSubject_TextChanged(sender As Object, e As EventArgs) Handles txtFilterSubject.TextChanged
        SetDirty()
    End Sub
    ''' <summary>
    ''' This follows the same pattern as the Subject condition, for the sender text.
    ''' </summary>
    Private Sub chkFilterSender_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterSender.CheckedChanged
        If m_initializing = False And chkFilterSender.CheckState = CheckState.Checked Then
            optFilterOnlyThose.Checked = True
            txtFilterSender.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub txtFilterSender_TextChanged(sender As Object, e As EventArgs) Handles txtFilterSender.TextChanged
        SetDirty()
    End Sub
    ''' <summary>
    ''' This follows the same pattern as the Subject condition, for the body text.
    ''' </summary>
    Private Sub chkFilterBody_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterBody.CheckedChanged
        If m_initializing = False And chkFilterBody.CheckState = CheckState.Checked Then
            optFilterOnlyThose.Checked = True
            txtFilterBody.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub txtFilterBody_TextChanged(sender As Object, e As EventArgs) Handles txtFilterBody.TextChanged
        SetDirty()
    End Sub
    ''' <summary>
    ''' This follows the same pattern as the Subject condition, for the To/CC text.
    ''' </summary>
    Private Sub chkFilterTo_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterTo.CheckedChanged
        If m_initializing = False And chkFilterTo.CheckState = CheckState.Checked Then
            optFilterOnlyThose.Checked = True
            txtFilterTo.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub txtFilterTo_TextChanged(sender As Object, e As EventArgs) Handles txtFilterTo.TextChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' PDF File Options Tab Control Events
    ''' </summary>
    Private Sub txtPDFFileOptionsSaveFolder_TextChanged(sender As Object, e As EventArgs) Handles txtPDFFileOptionsSaveFolder.TextChanged
        SetDirty()
        ' SaveSetting writes the text to the Visual Basic settings store under the app title on
        ' every change, including changes made by code. The last folder typed is kept even if the
        ' rule is not saved.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUFolder", txtPDFFileOptionsSaveFolder.Text)
    End Sub
    Private Sub txtPDFFileOptionsSaveAttachmentsFolder_TextChanged(sender As Object, e As EventArgs) Handles txtPDFFileOptionsSaveAttachmentsFolder.TextChanged
        SetDirty()
        ' This stores the attachments folder the same way, under its own key.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUAttachmentsFolder", txtPDFFileOptionsSaveAttachmentsFolder.Text)
    End Sub
    Private Sub chkPDFFileOptionsSaveAllAsOneWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsSaveAllAsOneWanted.CheckedChanged
        ' Save All As One and Save Email exclude each other. Clearing the other box fires its
        ' handler, but an unchecked box clears nothing, so the two handlers do not loop.
        If chkPDFFileOptionsSaveAllAsOneWanted.Checked = True Then
            chkPDFFileOptionsSaveEmailWanted.Checked = False
        End If
        SetDirty()
    End Sub
    Private Sub chkPDFFileOptionsMonolithicFileWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsMonolithicFileWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub txtPDFFileOptionsMonothicFileName_TextChanged(sender As Object, e As EventArgs) Handles txtPDFFileOptionsMonothicFileName.TextChanged
        SetDirty()
        ' The monolithic file name text is stored under the SaveMRUMonolithicFolder key.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUMonolithicFolder", txtPDFFileOptionsMonothicFileName.Text)
    End Sub
    Private Sub chkPDFFileOptionsSaveEmailWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsSaveEmailWanted.CheckedChanged
        ' This is the mirror of the Save All As One handler.
        If chkPDFFileOptionsSaveEmailWanted.Checked = True Then
            chkPDFFileOptionsSaveAllAsOneWanted.Checked = False
        End If
        SetDirty()
    End Sub
    Private Sub chkPDFFileOptionsSaveAttachmentsWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsSaveAttachmentsWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub chkPDFFileOptionsIncludeEmailWithAttachments_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsIncludeEmailWithAttachments.CheckedChanged
        SetDirty()
    End Sub
    Private Sub cboPDFFileOptionsIncludeEmailPosition_TextChanged(sender As Object, e As EventArgs) Handles cboPDFFileOptionsIncludeEmailPosition.TextChanged
        SetDirty()

    End Sub
    Private Sub chkPDFFileOptionsPortfolioWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsPortfolioWanted.CheckedChanged
        SetDirty()

    End Sub
    Private Sub chkPDFFileOptionsAutomaticRenameWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsAutomaticRenameWanted.CheckedChanged
        If chkPDFFileOptionsAutomaticRenameWanted.Checked Then
            ' Unlike most options, this writes to Rule on each toggle, before OK. m_rule's copy is
            ' set separately from the checkbox at save.
            Rule.PDFFileOptionsRenameWanted = True
        Else
            Rule.PDFFileOptionsRenameWanted = False
        End If

        SetDirty()
    End Sub
    Private Sub ChkPDFFileOptionsAutomaticFoldersWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsAutomaticFoldersWanted.CheckedChanged
        ' This writes to Rule immediately, like the rename option.
        If chkPDFFileOptionsAutomaticFoldersWanted.Checked Then
            Rule.PDFFileOptionsFolderWanted = True
        Else
            Rule.PDFFileOptionsFolderWanted = False
        End If
        SetDirty()
    End Sub
    Private Sub chkPDFFileOptionsNativeAttachmentsAlwaysWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPDFFileOptionsNativeAttachmentsAlwaysWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub chkPDFFileOptionsSaveAsPDFWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsSaveAsPDFWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub chkPDFFileOptionsSaveAsTIFWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFFileOptionsSaveAsTIFWanted.CheckedChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Email Settings Tab Control Events
    ''' </summary>
    Private Sub chkEmailSettingsIncludeHeaderWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmailSettingsIncludeHeaderWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub cboEmailSettingsHeaderStyle_TextChanged(sender As Object, e As EventArgs) Handles cboEmailSettingsHeaderStyle.TextChanged
        SetDirty()
    End Sub
    Private Sub chkEmailSettingsPageNumbersWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmailSettingsPageNumbersWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub cboEmailSettingsPageNumberPosition_TextChanged(sender As Object, e As EventArgs) Handles cboEmailSettingsPageNumberPosition.TextChanged
        SetDirty()
    End Sub
    Private Sub cboEmailSettingsPageNumbersAlignment_TextChanged(sender As Object, e As EventArgs) Handles cboEmailSettingsPageNumbersAlignment.TextChanged
        SetDirty()
    End Sub
    Private Sub chkEmailSettingsIncludeAccountNameWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmailSettingsIncludeAccountNameWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub optEmailSettingsPaperSizeLetter_CheckedChanged(sender As Object, e As EventArgs) Handles optEmailSettingsPaperSizeLetter.CheckedChanged
        ' Switching paper size fires both radio buttons' handlers, so SetDirty runs twice for one
        ' change.
        SetDirty()
    End Sub
    Private Sub optEmailSettingsPaperSizeA4_CheckedChanged(sender As Object, e As EventArgs) Handles optEmailSettingsPaperSizeA4.CheckedChanged
        SetDirty()
    End Sub
    Private Sub cboEmailSettingsCompressionLevel_TextChanged(sender As Object, e As EventArgs) Handles cboEmailSettingsCompressionLevel.TextChanged
        SetDirty()
    End Sub
    Private Sub cboEmailSettingsPDFVersion_TextChanged(sender As Object, e As EventArgs) Handles cboEmailSettingsPDFVersion.TextChanged
        SetDirty()
    End Sub
    ''' <summary>
    ''' Portfolio Settings Tab Control Events
    ''' </summary>
    Private Sub txtPortfolioSettingsPDFPortfolioFileName_TextChanged(sender As Object, e As EventArgs) Handles txtPortfolioSettingsPDFPortfolioFileName.TextChanged
        SetDirty()
        ' The portfolio file name is stored on every change under the SaveMRUPortfolioFolder key.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUPortfolioFolder", txtPortfolioSettingsPDFPortfolioFileName.Text)
    End Sub
    Private Sub cboPortfolioSettingsPDFPortfolioLayout_TextChanged(sender As Object, e As EventArgs) Handles cboPortfolioSettingsPDFPortfolioLayout.TextChanged
        SetDirty()
    End Sub
    Private Sub txtPortfolioSettingsPassword_TextChanged(sender As Object, e As EventArgs) Handles txtPortfolioSettingsPassword.TextChanged
        SetDirty()
    End Sub
    ''' <summary>
    ''' Actions Tab Control Events
    ''' </summary>
    Private Sub chkActionsMoveToFolderWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkActionsMoveToFolderWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub chkPromptBeforeFolderSaveWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPromptBeforeFolderSaveWanted.CheckedChanged
        ' These three prompt checkboxes are saved into the PDFFileOptionsPromptBefore fields by
        ' cmdOk_Click.
        SetDirty()
    End Sub
    Private Sub chkPromptBeforeSaveAttachmentsWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPromptBeforeSaveAttachmentsWanted.CheckedChanged
        SetDirty()
    End Sub
    Private Sub chkPromptBeforeSavePortfolioWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPromptBeforeSavePortfolioWanted.CheckedChanged
        SetDirty()
    End Sub

End Class
