''' <summary>
''' Shows the saved rules in a grid and lets the user add, copy, edit and delete them, writing the
''' rules file after each confirmed change. Load first builds and fills the grid, then copies the
''' rules file to a backup named with today's date; Cancel copies that backup back over the rules
''' file, or deletes the file if there was none at load. Add and Edit open frmEditRule without
''' blocking and leave the rule in m_rule, the new-or-existing choice in m_addingNewRule and a
''' target row in m_scrollToRow. The editor's AllDone event reads these fields, saves on OK, and
''' reloads the grid. Engine must be set before Add runs, because its setter supplies the Outlook
''' application used to find the Inbox.
''' </summary>
Public Class frmGridRules

    '=========================================================================
    'Grid Column Numbers
    '=========================================================================

    Private Const m_colRuleId As Integer = 0
    Private Const m_colEnabled As Integer = 1
    Private Const m_colTag As Integer = 2
    Private Const m_colDateCreated As Integer = 3
    Private Const m_colDateLastUsed As Integer = 4
    Private Const m_colFolderName As Integer = 5
    Private Const m_colConditions As Integer = 6
    Private Const m_colActions As Integer = 7
    ''' <summary>
    ''' m_colFirst and m_colLast bound the column range; InitializeGrid sets Cols.Count to m_colLast
    ''' + 1, which is 7 + 1 = 8 columns, so a column added after Actions also needs m_colLast moved.
    ''' </summary>
    Private Const m_colFirst As Integer = m_colRuleId
    Private Const m_colLast As Integer = m_colActions

    Private m_engine As ElnetoInterfaceEngine.IEngineAPI
    ''' <summary>
    ''' The setter reads olApp from the new engine at once, so assigning Nothing raises a
    ''' NullReferenceException. The same engine is handed to each frmEditRule that Add or Edit
    ''' opens.
    ''' </summary>
    Public Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            Return m_engine
        End Get
        Set(ByVal value As ElnetoInterfaceEngine.IEngineAPI)
            m_engine = value
            m_olApp = m_engine.olApp
        End Set
    End Property

    Private m_langStrings As Dictionary(Of String, String)
    ''' <summary>
    ''' Passed unchanged to the edit form on each Add and Edit; this form does not read it itself.
    ''' </summary>
    Public Property LangStrings() As Dictionary(Of String, String)
        Get
            Return m_langStrings
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            m_langStrings = value
        End Set
    End Property

    Private m_olApp As Microsoft.Office.Interop.Outlook.Application

    ''' <summary>
    ''' Created anew and reloaded from the rules file by every FillGrid call. Its lookups use
    ''' zero-based ids, while the grid shows each RuleId plus one.
    ''' </summary>
    Private m_rules As SaveAsPDFPro.SaveAsPDFShared.CRules
    ''' <summary>
    ''' The rule being added, edited or deleted. Add and Edit set it, AllDone adds or saves it and
    ''' then clears it, and Delete reuses it as a loop variable.
    ''' </summary>
    Private m_rule As SaveAsPDFPro.SaveAsPDFShared.CRule
    ''' <summary>
    ''' Source rule for the next Add; Copy/Add fills it, and cmdAdd_Click copies it into the new
    ''' rule and then clears it, so a later plain Add uses the defaults.
    ''' </summary>
    Private m_copyAddRule As SaveAsPDFPro.SaveAsPDFShared.CRule

    ''' <summary>
    ''' Declared WithEvents so that m_frmEditRule_AllDone receives the editor's result.
    ''' </summary>
    Private WithEvents m_frmEditRule As frmEditRule

    ''' <summary>
    ''' Grid row to bring into view after a save. Add stores Rows.Count - 2 and Edit stores RowSel;
    ''' ScrollEditedRowIntoView adds 2 to it.
    ''' </summary>
    Private m_scrollToRow As Integer
    ''' <summary>
    ''' Tells AllDone whether m_rule must be added to m_rules before saving (True from Add) or is
    ''' already in it (False from Edit).
    ''' </summary>
    Private m_addingNewRule As Boolean
    ' The copy of the rules file that Load made, and whether there was no rules file to copy.
    Private m_backupFile As String
    ''' <summary>
    ''' When the rules file was missing, m_backupFile stays Nothing, File.Exists on Nothing returns
    ''' False, and Cancel takes the delete branch instead.
    ''' </summary>
    Private m_rulesFileMissingAtLoad As Boolean

    ''' <summary>
    ''' Saves every column width except Rule Id, which InitializeGrid always sets to 30. These go
    ''' under the same keys InitializeGrid reads, and this runs for OK, Cancel and the window's
    ''' close box alike.
    ''' </summary>
    Private Sub frmGridRules_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesEnabled", grdRules.Cols(m_colEnabled).Width)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesTag", grdRules.Cols(m_colTag).Width)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesDateCreated", grdRules.Cols(m_colDateCreated).Width)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesDateLastUsed", grdRules.Cols(m_colDateLastUsed).Width)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesFolderName", grdRules.Cols(m_colFolderName).Width)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesConditions", grdRules.Cols(m_colConditions).Width)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "WidthGridRulesActions", grdRules.Cols(m_colActions).Width)
    End Sub

    ''' <summary>
    ''' Each confirmed edit and delete has already called m_rules.Save, so OK only has to close and
    ''' keep the file as it stands.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' lineNumber records how far the restore got, so the error message can report the step that
    ''' failed.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Dim lineNumber As Integer = 2

        'Cancel any changes necessary

        On Error GoTo Err_Handler

        ' The restore runs only while the OK button is enabled; otherwise Cancel just closes.
        If Me.cmdOk.Enabled Then
            lineNumber = 4

            Dim ActualFile As String = SaveAsPDFPro.SaveAsPDFShared.CRules.FetchRulesLocation()
            ' The backup is the one Load made, so a restore finds it on any later day too. When
            ' Load could not make it, the rules file is left as it is.
            Dim BackupFile As String = m_backupFile

            lineNumber = 6
            If System.IO.File.Exists(BackupFile) Then
                lineNumber = 8
                ' Overwrites the current rules file, dropping every add, edit and delete saved
                ' since the window opened.
                System.IO.File.Copy(BackupFile, ActualFile, True)
            ElseIf m_rulesFileMissingAtLoad Then
                lineNumber = 10
                ' There was no rules file when the window opened, so removing the file returns to
                ' that state. File.Delete does not fail when the file is already gone.
                System.IO.File.Delete(ActualFile)
            End If
        End If

        ' Reached only when no error occurred; after an error the handler shows the message and
        ' the form stays open.
        Me.Close()

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred at line " & lineNumber & ".  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFPro.frmGridRules.Load")
    End Sub

    ''' <summary>
    ''' Builds and fills the grid first, then records whether a rules file exists and backs it up.
    ''' The backup must exist before any change, because each later change is saved to the file at
    ''' once.
    ''' </summary>
    Private Sub frmGridRules_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lineNumber As Integer

        On Error GoTo Err_Handler

        ElnetoShared.CYSUtil.YSUtil_SetTheme(Me)

        lineNumber = 2
        InitializeGrid()

        FillGrid()

        lineNumber = 4

        Dim ActualFile As String = SaveAsPDFPro.SaveAsPDFShared.CRules.FetchRulesLocation()
        ' Recorded before any edit can create the file, so Cancel can tell a file that existed at
        ' load from one created in this session.
        m_rulesFileMissingAtLoad = Not System.IO.File.Exists(ActualFile)
        If Not m_rulesFileMissingAtLoad Then
            lineNumber = 6
            ' The name contains only today's date in yyyy-MM-dd form. Opening the window twice on
            ' one day overwrites that day's backup with the file as it is at the second opening.
            Dim BackupFile As String = "Save As PDF Pro Rules Backup - " & DateTime.Today.ToString("yyyy-MM-dd") & ".xml"
            ' The folder string and the file name are joined without adding a separator.
            BackupFile = ElnetoShared.CYSUtil.YSUtil_GetAppDataFolder() & BackupFile

            lineNumber = 8
            System.IO.File.Copy(ActualFile, BackupFile, True)
            ' Set only after the copy succeeds. If the copy fails, the handler shows the message
            ' and m_backupFile keeps its earlier value, Nothing on the first load, so Cancel
            ' leaves the file alone.
            m_backupFile = BackupFile

        End If


        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred at line " & lineNumber & ".  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFPro.frmGridRules.Load")
    End Sub

    ''' <summary>
    ''' Resets the grid to the 8 columns and one fixed header row with no data rows, and restores
    ''' saved widths with per-column defaults. AllDone and Delete call it before FillGrid so that
    ''' stale rows are dropped.
    ''' </summary>
    Private Sub InitializeGrid()
        On Error GoTo Err_Handler

        grdRules.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        grdRules.Cols.Count = m_colLast + 1
        grdRules.Rows.Count = 1
        grdRules.Rows.Fixed = 1

        grdRules.Cols(m_colRuleId).Caption = "Rule Id"
        grdRules.Cols(m_colRuleId).Name = "RuleId"
        grdRules.Cols(m_colRuleId).Visible = True
        grdRules.Cols(m_colRuleId).DataType = GetType(Integer)
        grdRules.Cols(m_colRuleId).Width = 30
        grdRules.Cols(m_colRuleId).AllowEditing = False

        grdRules.Cols(m_colEnabled).Caption = "Enabled"
        grdRules.Cols(m_colEnabled).Name = "Enabled"
        grdRules.Cols(m_colEnabled).Visible = True
        grdRules.Cols(m_colEnabled).DataType = GetType(Boolean)
        ' GetSetting returns the default (here 50) when FormClosing has never saved this key.
        grdRules.Cols(m_colEnabled).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesEnabled", 50)
        grdRules.Cols(m_colEnabled).AllowEditing = False

        grdRules.Cols(m_colTag).Caption = "Name/Description"
        grdRules.Cols(m_colTag).Name = "Tag"
        grdRules.Cols(m_colTag).Visible = True
        grdRules.Cols(m_colTag).DataType = GetType(String)
        grdRules.Cols(m_colTag).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesTag", 100)
        grdRules.Cols(m_colTag).AllowEditing = False

        grdRules.Cols(m_colDateCreated).Caption = "Date Created"
        grdRules.Cols(m_colDateCreated).Name = "DateCreated"
        grdRules.Cols(m_colDateCreated).Visible = True
        grdRules.Cols(m_colDateCreated).DataType = GetType(String)
        grdRules.Cols(m_colDateCreated).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesDateCreated", 100)
        grdRules.Cols(m_colDateCreated).AllowEditing = False

        grdRules.Cols(m_colDateLastUsed).Caption = "Date Last Used"
        grdRules.Cols(m_colDateLastUsed).Name = "DateLastUsed"
        grdRules.Cols(m_colDateLastUsed).Visible = True
        grdRules.Cols(m_colDateLastUsed).DataType = GetType(String)
        grdRules.Cols(m_colDateLastUsed).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesDateLastUsed", 100)
        grdRules.Cols(m_colDateLastUsed).AllowEditing = False

        grdRules.Cols(m_colFolderName).Caption = "Folder(s)"
        grdRules.Cols(m_colFolderName).Name = "Folder"
        grdRules.Cols(m_colFolderName).Visible = True
        grdRules.Cols(m_colFolderName).DataType = GetType(String)
        grdRules.Cols(m_colFolderName).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesFolderName", 150)
        grdRules.Cols(m_colFolderName).AllowEditing = False

        grdRules.Cols(m_colConditions).Caption = "Conditions"
        grdRules.Cols(m_colConditions).Name = "Conditions"
        grdRules.Cols(m_colConditions).Visible = True
        grdRules.Cols(m_colConditions).DataType = GetType(String)
        grdRules.Cols(m_colConditions).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesConditions", 250)
        grdRules.Cols(m_colConditions).AllowEditing = False

        grdRules.Cols(m_colActions).Caption = "Actions"
        grdRules.Cols(m_colActions).Name = "Actions"
        grdRules.Cols(m_colActions).Visible = True
        grdRules.Cols(m_colActions).DataType = GetType(String)
        grdRules.Cols(m_colActions).Width = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "WidthGridRulesActions", 250)
        grdRules.Cols(m_colActions).AllowEditing = False

        ' Row height comes from the GridRowHeight setting, which this form never writes, so the
        ' default is the menu height minus 3. FillGrid's AutoSizeRows later adjusts each row to
        ' its content.
        grdRules.Rows.DefaultSize = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "SaveAsPDFPro", "GridRowHeight", SystemInformation.MenuHeight - 3)
        ' Stretches the last column, Actions, to fill any spare width on the right.
        grdRules.ExtendLastCol = True

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred.  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFProfrmGridRules.InitializeGrid")
    End Sub


    ''' <summary>
    ''' Replaces m_rules with a fresh load from the file and writes one grid row per rule. If the
    ''' load fails, only a message is shown and the row count is not changed here. The return value
    ''' is True on success and False, the default, when the error handler exits.
    ''' </summary>
    Private Function FillGrid() As Boolean
        On Error GoTo Err_Handler

        If IsNothing(m_rules) = False Then
            m_rules = Nothing
        End If

        m_rules = New SaveAsPDFPro.SaveAsPDFShared.CRules
        If m_rules.Load() = False Then
            MsgBox("Could not load the rules.", vbOKOnly, "Save As PDF Pro")
        Else
            ' One row per rule plus the header; with 3 rules Rows.Count is 4 and rule index 0 goes
            ' in row 1.
            grdRules.Rows.Count = m_rules.Count() + 1
            Dim rule As SaveAsPDFPro.SaveAsPDFShared.CRule
            For ruleIndex = 0 To m_rules.Count() - 1
                rule = m_rules.Item(ruleIndex)
                Dim row As Integer = ruleIndex + 1
                ' Shows the zero-based index as it fills; the text is replaced by "Status: Ready"
                ' after the loop.
                lblStatus.Text() = "Rule Count: " & ruleIndex
                lblStatus.Refresh()

                ' Shown one-based: a RuleId of 0 appears as 1, and every handler subtracts 1 again
                ' before calling Find or RemoveByRuleId.
                grdRules(row, m_colRuleId) = rule.RuleId + 1
                grdRules(row, m_colEnabled) = rule.Enabled
                grdRules(row, m_colTag) = rule.Tag
                grdRules(row, m_colDateCreated) = rule.DateCreated
                ' A DateLastUsed equal to 1/1/0001 is shown as the word Never, not as a date.
                If rule.DateLastUsed = CDate("1/1/0001 12:00:00 AM") Then
                    grdRules(row, m_colDateLastUsed) = "Never"
                Else
                    grdRules(row, m_colDateLastUsed) = rule.DateLastUsed
                End If
                grdRules(row, m_colFolderName) = rule.MonitoredFolderListAsText()
                grdRules(row, m_colConditions) = rule.ConditionsAsText
                grdRules(row, m_colActions) = rule.ActionsAsText

                rule = Nothing
            Next ruleIndex
        End If

        cmdAdd.Enabled = True
        ' Edit, Delete, Copy/Add and Multi-rule edit need at least one data row; Add is always
        ' available.
        If grdRules.Rows.Count > 1 Then
            cmdEdit.Enabled = True
            cmdDelete.Enabled = True
            cmdCopyAdd.Enabled = True
            cmdMultiRuleEdit.Enabled = True
        Else
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
            cmdCopyAdd.Enabled = False
            cmdMultiRuleEdit.Enabled = False
        End If
        lblStatus.Text = "Status: Ready"

        grdRules.AutoSizeRows()
        grdRules.Refresh()


        Return True

Err_Handler:
        Dim errMsg As String = "Error occurred.  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFProfrmGridRules.FillGrid")
        Exit Function
    End Function

    ''' <summary>
    ''' Disables every button until the editor reports back through AllDone, so only one rule can be
    ''' open at a time. DoEvents repaints the disabled buttons before the new rule is built.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        On Error GoTo Err_Handler

        Dim lineNumber As Integer = 2

        cmdAdd.Enabled = False
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        cmdCopyAdd.Enabled = False
        cmdMultiRuleEdit.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        lineNumber = 4

        'create the new rule
        m_rule = New SaveAsPDFPro.SaveAsPDFShared.CRule
        ' The id is the current rule count plus one: with 3 rules the new rule gets RuleId 4,
        ' which the grid will show as 5.
        m_rule.RuleId = m_rules.Count() + 1

        'initial values
        If IsNothing(m_copyAddRule) Then
            'set defaults
            m_rule.Tag = "Rule " & m_rule.RuleId
            m_rule.Enabled = True
            m_rule.DateCreated = Now
            m_rule.DateModified = Now
            m_rule.ConditionTypeAllWanted = True
            m_rule.PDFFileOptionsSaveAllAsOneWanted = True

            'set default folder 'inbox'
            Dim inboxFolder As SaveAsPDFPro.SaveAsPDFShared.COutlookFolder = New SaveAsPDFPro.SaveAsPDFShared.COutlookFolder
            inboxFolder.Name = "Inbox"
            ' Needs m_olApp, which exists only after Engine has been set.
            Dim inboxMapiFolder As Microsoft.Office.Interop.Outlook.MAPIFolder = inboxFolder.FetchOutlookFolder(m_olApp)
            m_rule.MonitoredFolderList.Add(inboxFolder)

            'set default for Failure category
            m_rule.ActionsCategoryFailureWanted = True
            ' New rules start with the Failure category action on, using "Red Category".
            m_rule.ActionsCategoriesFailure = "Red Category"
        Else
            'use the copy/add rule
            m_copyAddRule.CopyRuleTo(m_rule)
            ' Cleared at once so that the copied rule is used for this Add only.
            m_copyAddRule = Nothing
        End If
        ' With 4 grid rows (3 rules) this stores 2; ScrollEditedRowIntoView adds 2 to get 4, which
        ' is the new rule's row once the grid has been refilled with 5 rows.
        m_scrollToRow = grdRules.Rows.Count - 2

        lineNumber = 6

        'We are creating a new rule.  Ensure it gets added to the existing rules.
        m_addingNewRule = True

        'show the edit rules form
        If m_frmEditRule Is Nothing Then m_frmEditRule = New frmEditRule
        ' AllDone sets m_frmEditRule to Nothing, so each Add normally builds a new editor. Show
        ' does not block, and the result arrives later through AllDone.
        m_frmEditRule.LangStrings = m_langStrings
        m_frmEditRule.Engine = m_engine
        m_frmEditRule.Rule = m_rule
        m_frmEditRule.RuleIsNew = True
        m_frmEditRule.Show()

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred at line number " & lineNumber & ".  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFProProp.frmGridRules.cmdAdd")
    End Sub

    ''' <summary>
    ''' Walks the selection from its last entry and leaves after the first pass, so only one
    ''' selected rule is copied. A row showing id 5 is found with Find(4) and then passed to
    ''' cmdAdd_Click through m_copyAddRule.
    ''' </summary>
    Private Sub cmdCopyAdd_Click(sender As Object, e As EventArgs) Handles cmdCopyAdd.Click
        On Error GoTo Err_Handler


        Dim selectedRows As C1.Win.C1FlexGrid.RowCollection = grdRules.Rows.Selected
        If selectedRows.Count > 0 Then
            Dim x As Integer
            For x = selectedRows.Count - 1 To 0 Step -1
                Dim row As C1.Win.C1FlexGrid.Row = selectedRows(x)
                Dim displayedRuleId As Integer = row(m_colRuleId)

                'Copy the selected rule.  It will needs to be added and the new description edited
                m_copyAddRule = m_rules.Find(displayedRuleId - 1)
                cmdAdd_Click(sender, e)

                row = Nothing
                Exit For

            Next x
        Else
            MsgBox("One rule must be selected to be copied before continuing.", vbOKOnly, "Save As PDF Pro")
        End If
        selectedRows = Nothing

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred.  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFProProp.cmdCopyAdd.Click")
    End Sub


    Private Sub grdRules_DoubleClick(sender As Object, e As EventArgs) Handles grdRules.DoubleClick
        ' Edit is disabled while the edit form is open, and a double-click must not bypass that.
        If cmdEdit.Enabled Then cmdEdit_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Edits the rule on the selected row. A locked rule is refused before the buttons are
    ''' disabled, so the grid stays usable after the message.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Dim lineNumber As Integer

        On Error GoTo Err_Handler

        'Get the selected rule id
        Dim displayedRuleId As Integer = grdRules(grdRules.RowSel, m_colRuleId)

        ' ScrollEditedRowIntoView later adds 2, so editing row 3 aims at row 5, clamped to the
        ' last row.
        m_scrollToRow = grdRules.RowSel

        'Find the rule and get it ready to edit
        m_rule = m_rules.Find(displayedRuleId - 1)
        If m_rule.RuleLocked Then
            MsgBox("This rule is locked.  Please choose another rule.", vbOKOnly, "Locked Rule")
            Exit Sub
        End If

        cmdAdd.Enabled = False
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        cmdCopyAdd.Enabled = False
        cmdMultiRuleEdit.Enabled = False

        m_addingNewRule = False

        'show the edit rules form
        If m_frmEditRule Is Nothing Then m_frmEditRule = New frmEditRule
        m_frmEditRule.Engine = m_engine
        m_frmEditRule.LangStrings = m_langStrings
        m_frmEditRule.Rule = m_rule
        m_frmEditRule.RuleIsNew = False
        m_frmEditRule.Show()

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred at line number " & lineNumber & ".  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFProProp.frmGridRules.cmdAdd")
    End Sub

    ''' <summary>
    ''' Runs when the editor finishes. It restores the buttons, then saves and rebuilds the grid on
    ''' OK, or rereads the saved rules otherwise.
    ''' </summary>
    Private Sub m_frmEditRule_AllDone(results As MsgBoxResult) Handles m_frmEditRule.AllDone
        On Error GoTo Err_Handler

        cmdAdd.Enabled = True
        If grdRules.Rows.Count > 1 Then
            cmdEdit.Enabled = True
            cmdDelete.Enabled = True
            cmdCopyAdd.Enabled = True
            cmdMultiRuleEdit.Enabled = True
        End If

        If results = MsgBoxResult.Ok Then
            If m_addingNewRule = True Then
                ' Only a new rule is added; an edited rule is already an entry in m_rules and
                ' changed in place, so Save writes it either way.
                m_rules.Add(m_rule)
            End If
            m_rules.Save()
            InitializeGrid()
            FillGrid()
            ScrollEditedRowIntoView()
        Else
            ' The editor changes some options of the rule in place, so a cancelled edit drops
            ' them by reading the rules again as saved.
            FillGrid()
        End If

        ' Dropping both references makes the next Add or Edit build a new editor and a new m_rule.
        m_frmEditRule = Nothing
        m_rule = Nothing

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred. Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "TEO.frmGridRules.Done")
    End Sub

    ''' <summary>
    ''' Moves m_scrollToRow two rows further down, keeps it within the grid, and scrolls only when
    ''' the target is past row 2. Example: 6 rows and a target of 5 gives 7, which is clamped to 5,
    ''' and ShowCell(5, 0) is called.
    ''' </summary>
    Private Sub ScrollEditedRowIntoView()
        On Error GoTo Err_Handler

        Dim lineNumber As Integer

        m_scrollToRow += 2

        lineNumber = 0
        ' Clamps to the last row; the first grid row index is 0, so Rows.Count - 1 is the highest
        ' valid row.
        If m_scrollToRow >= grdRules.Rows.Count Then
            lineNumber += 10
            m_scrollToRow = grdRules.Rows.Count - 1
        End If

        If m_scrollToRow > 2 Then
            lineNumber += 2
            grdRules.ShowCell(m_scrollToRow, m_colFirst)
        End If

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred at line " & lineNumber & ".  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, Nothing, "SaveAsPDFPro.frmGrdRules.ScrollEditedRowIntoView")
        errMsg = "More information: Grid Rows=>" & grdRules.Rows.Count & "; row to scroll to: " & m_scrollToRow
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, Nothing, "SaveAsPDFPro.frmGrdRules.ScrollEditedRowIntoView")

    End Sub

    ''' <summary>
    ''' Deletes every selected rule except locked ones and ones whose Tag contains "(toolbar
    ''' button)", which are skipped with a message each. Only a Yes answer deletes; No and Cancel do
    ''' nothing.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim lineNumber As Integer = 2

        On Error GoTo Err_Handler

        Dim selectedRows As C1.Win.C1FlexGrid.RowCollection = grdRules.Rows.Selected

        If selectedRows.Count > 0 Then
            Dim results As MsgBoxResult

            lineNumber = 4
            results = MsgBox("Are you sure you want to delete the selected rules?", MsgBoxStyle.YesNoCancel, "Confirm Delete")

            lineNumber = 6
            If results = MsgBoxResult.Yes Then
                lineNumber = 8
                Dim x As Integer
                ' The grid is not refilled until the loop ends, so each selected row still holds
                ' the id it showed when the loop began.
                For x = selectedRows.Count - 1 To 0 Step -1
                    lineNumber = 10
                    Dim row As C1.Win.C1FlexGrid.Row = selectedRows(x)

                    lineNumber = 12
                    Dim displayedRuleId As Integer = row(m_colRuleId)

                    lineNumber = 14
                    m_rule = m_rules.Find(displayedRuleId - 1)

                    lineNumber = 16
                    If m_rule.RuleLocked Then
                        lineNumber = 18
                        MsgBox("This rule is locked.  Please choose another rule.", vbOKOnly, "Locked Rule")
                    ElseIf m_rule.Tag.Contains("(toolbar button)") Then
                        'can't delete reserved toolbar button rule
                        MsgBox("This rule is for a toolbar button.  Please choose another rule.", vbOKOnly, "Locked Rule")
                    Else
                        lineNumber = 20
                        m_rules.RemoveByRuleId(displayedRuleId - 1)
                    End If

                    lineNumber = 22
                    row = Nothing
                Next x
                lineNumber = 24
                ' Saved once after all removals, then the grid is rebuilt from the file.
                m_rules.Save()

                InitializeGrid()
                FillGrid()

                lineNumber = 16
                If grdRules.Rows.Count = 1 Then
                    cmdEdit.Enabled = False
                    cmdDelete.Enabled = False
                    cmdCopyAdd.Enabled = False
                    cmdMultiRuleEdit.Enabled = False
                End If
            End If
        End If

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred at line " & lineNumber & ".  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, Nothing, "SaveAsPDFProProp.frmGridRules.cmdDelete")

    End Sub

    ''' <summary>
    ''' Follows the same steps as Copy/Add: takes the last selected rule, places it in m_copyAddRule
    ''' and runs cmdAdd_Click, which opens the editor for a new copy of it.
    ''' </summary>
    Private Sub cmdMultiRuleEdit_Click(sender As Object, e As EventArgs) Handles cmdMultiRuleEdit.Click
        On Error GoTo Err_Handler


        Dim selectedRows As C1.Win.C1FlexGrid.RowCollection = grdRules.Rows.Selected
        If selectedRows.Count > 0 Then
            Dim x As Integer
            For x = selectedRows.Count - 1 To 0 Step -1
                Dim row As C1.Win.C1FlexGrid.Row = selectedRows(x)
                Dim displayedRuleId As Integer = row(m_colRuleId)

                'Copy the selected rule.  It will needs to be added and the new description edited
                m_copyAddRule = m_rules.Find(displayedRuleId - 1)
                cmdAdd_Click(sender, e)

                row = Nothing
                Exit For

            Next x
        Else
            MsgBox("One rule must be selected to be copied before continuing.", vbOKOnly, "Save As PDF Pro")
        End If
        selectedRows = Nothing

        Exit Sub

Err_Handler:
        Dim errMsg As String = "Error occurred.  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(errMsg, MsgBoxResult.Ok, "SaveAsPDFProProp.cmdMultiRuleEdit.Click")
    End Sub

    ''' <summary>
    ''' Each button's MouseEnter puts a hint in the status label, and its MouseLeave puts back
    ''' "Status: Ready", the same text FillGrid leaves.
    ''' </summary>
    Private Sub cmdAdd_MouseEnter(sender As Object, e As EventArgs) Handles cmdAdd.MouseEnter
        Me.lblStatus.Text() = "Adds a new Save rule"
    End Sub

    Private Sub cmdAdd_MouseLeave(sender As Object, e As EventArgs) Handles cmdAdd.MouseLeave
        Me.lblStatus.Text() = "Status: Ready"
    End Sub

    Private Sub cmdEdit_MouseEnter(sender As Object, e As EventArgs) Handles cmdEdit.MouseEnter
        Me.lblStatus.Text() = "Edit an existing rule"
    End Sub

    Private Sub cmdEdit_MouseLeave(sender As Object, e As EventArgs) Handles cmdEdit.MouseLeave
        Me.lblStatus.Text() = "Status: Ready"
    End Sub


    Private Sub cmdDelete_MouseEnter(sender As Object, e As EventArgs) Handles cmdDelete.MouseEnter
        Me.lblStatus.Text() = "Delete one or more rules - select multiple rules with Ctrl+Click"
    End Sub

    Private Sub cmdDelete_MouseLeave(sender As Object, e As EventArgs) Handles cmdDelete.MouseLeave
        Me.lblStatus.Text() = "Status: Ready"
    End Sub

    Private Sub cmdCopyAdd_MouseEnter(sender As Object, e As EventArgs) Handles cmdCopyAdd.MouseEnter
        Me.lblStatus.Text() = "Creates a new rule based on the currently selected rule"
    End Sub

    Private Sub cmdCopyAdd_MouseLeave(sender As Object, e As EventArgs) Handles cmdCopyAdd.MouseLeave
        Me.lblStatus.Text() = "Status: Ready"
    End Sub
    Private Sub cmdMultiRuleEdit_MouseEnter(sender As Object, e As EventArgs) Handles cmdMultiRuleEdit.MouseEnter
        Me.lblStatus.Text() = "Change the folder for one or more rules - select multiple rules with Ctrl+Click"
    End Sub

    Private Sub cmdMultiRuleEdit_MouseLeave(sender As Object, e As EventArgs) Handles cmdMultiRuleEdit.MouseLeave
        Me.lblStatus.Text() = "Status: Ready"
    End Sub
End Class
