' Fills the rule-editing form from the rule object held in m_rule when the form loads. The Load
' handler first asks helper routines to fill the fixed and Outlook-derived dropdowns. It then
' copies each rule property into its tab's controls and builds a keyed dictionary of the monitored
' folders. Each helper reads m_rule, so they are called only after the handler has confirmed a
' rule is present. Errors in the handler and in the helpers that trap them are reported in a
' message box that names the failing routine rather than being thrown.
Option Strict Off
Option Explicit On

Imports C1.Win.C1List
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports InfoBox.clsInfoBox
Imports SaveAsPDFPro.SaveAsPDFShared
Imports ElnetoInterfaceEngine.IEngineAPI
Imports ElnetoShared.CYSUtil
Imports ElnetoShared.CFolder

Partial Public Class frmEditRule
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Uses unstructured error handling: errorLine is bumped before each stage so the handler's
    ''' message identifies the last stage reached (for example 12 means the folder list was being
    ''' built). Any error skips everything after the failing statement, including the reset of
    ''' m_initializing and the TopLevel/Activate calls at the end.
    ''' </summary>
    Private Sub frmEditRule_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        Dim colMonitoredFolders As COutlookFolders
        Dim icolMonitoredFolders As COutlookFolder
        Dim j As Integer
        Dim errorLine As Integer
        Dim folderItem As CFolder
        Dim key As String

        YSUtil_SetTheme(Me)
        errorLine = 2

        ' Raised for the whole time the controls are being filled and lowered again near the end
        ' of the handler, so control values set below happen while this flag is True.
        m_initializing = True

        ' With Option Strict Off the string returned by GetSetting is converted to Boolean for the
        ' comparison; a missing key yields the default "False", which hides the tab. A stored
        ' value that cannot convert to Boolean raises an error and jumps to ErrHandler.
        If GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "CustomActionVisable", "False") = True Then
            C1DockingTabPage7.TabVisible = True
        Else
            C1DockingTabPage7.TabVisible = False
        End If

        ' Resets the form's result and state flags so each showing of the form starts from Cancel
        ' with no save or close in progress.
        m_result = MsgBoxResult.Cancel
        m_saving = False
        m_formClosing = False
        m_warningPromptWanted = False

        ' Without a rule only the message is shown; control then falls through to the common tail
        ' below, so the form still opens with empty controls.
        If m_rule Is Nothing Then
            MsgBox("No rule selected for editing.", MsgBoxStyle.OkOnly, "Save As PDF Pro")
        Else
            ' The dropdown item lists are filled before the rule values are copied in, so the
            ' later .Text assignments can match an existing item. Each helper also sets its own
            ' .Text from m_rule.
            errorLine = 4

            ' set the parameters for the Actions tab
            Call LoadActionsCategoriesSuccessful()
            ' Same Outlook category source as the successful-category list, but filling the
            ' failure dropdown.
            Call LoadActionsCategoriesFailure()
            Call LoadActionsAutoPrintProRules()
            Call LoadActionsExecuteBuiltInCommand() ' Execute Built-in Command = Move or Copy
            ' Set the params for the Email tab
            Call LoadEmailSettingsCompressionLevels()
            Call LoadEmailSettingsHeaderStyles()
            Call LoadEmailSettingsPageNumberPosition() ' top, center, bottom
            Call LoadEmailSettingsPageNumbersAlignment() ' left, center, right
            Call LoadEmailSettingsPDFVersions() 'set contents data for PDF Version dropdown 
            Call LoadPDFFileOptionsIncludeEmailPosition()
            ' Set the parameters for the portfolio tab
            Call LoadPortfolioSettingsPDFPortfolioLayout()
            ' Set params for custom watermarks
            Call LoadWatermarkLeft()
            Call LoadWatermarkCenter()
            Call LoadWatermarkRight()
            Call LoadWatermarkFont()

            errorLine = 6

            chkEnabled.Checked = m_rule.Enabled
            txtRuleName.Text = m_rule.Tag
            txtDateCreated.Text = m_rule.DateCreated
            txtDateLastModified.Text = m_rule.DateModified
            errorLine = 8
            ' This literal equals DateTime.MinValue, the value an unassigned Date holds, so a rule
            ' that has never run shows "Never" instead of that date.
            If m_rule.DateLastUsed = CDate("1/1/0001 12:00:00 AM") Then
                txtDateLastUsed.Text = "Never"
            Else
                txtDateLastUsed.Text = m_rule.DateLastUsed
            End If

            chkEnabledTimedRuleWanted.Checked = m_rule.EnabledTimedRuleWanted
            If m_rule.EnabledTimedRuleWanted Then
                ' Timer details are computed only for timed rules; the label keeps its designer
                ' text otherwise.
                errorLine = 10
                ' A timer configuration form is created only to reuse its occurrence calculation.
                ' Rule must be assigned before GetFirstOccurrence is called, and the form is never
                ' shown.
                Dim x As New frmTimerConfiguration
                x.Rule = m_rule
                lblRuleTimerNextOccurrence.Text = x.GetFirstOccurrence(m_rule.ConditionSeriesInfo)
            End If

            errorLine = 12
            ' Rebuilds the folder list from scratch each load so repeated showings of the form do
            ' not append duplicates.
            With lstFolderName
                .ColumnHeaders = False

                .ExtendRightColumn = True

                ' clear any values that might currently be in the list of folders
                .ClearItems()

                ' put the folders the user wants to monitor in the folders list   
                colMonitoredFolders = m_rule.MonitoredFolderList
                Dim itemCount As Integer
                itemCount = colMonitoredFolders.Count

                ' A fresh dictionary replaces any previous one, so it always mirrors exactly the
                ' folders listed in lstFolderName after this loop.
                m_synchronizeFolderList = New Dictionary(Of String, CFolder)

                ' The folder collection is indexed from 0 here, so the loop runs 0 to Count - 1.
                ' An empty collection gives itemCount 0, the loop body never runs, and the
                ' dictionary stays empty.
                For j = 0 To itemCount - 1
                    icolMonitoredFolders = colMonitoredFolders.Item(j)

                    ' The full path is preferred for display. A folder whose FullPathName is empty
                    ' falls back to its short Name so the row is never blank.
                    If icolMonitoredFolders.FullPathName = "" Then
                        .AddItem(icolMonitoredFolders.Name)
                    Else
                        .AddItem(icolMonitoredFolders.FullPathName)
                    End If

                    folderItem = New CFolder
                    folderItem.Name = icolMonitoredFolders.Name
                    folderItem.StoreId = icolMonitoredFolders.StoreId
                    folderItem.EntryId = icolMonitoredFolders.EntryId
                    ' The key joins the entry and store identifiers with a colon, e.g. entry "E1"
                    ' in store "S2" gives "E1:S2". Two monitored folders with the same pair make
                    ' Dictionary.Add throw, which sends control to ErrHandler and stops the rest
                    ' of the load.
                    key = folderItem.EntryId & ":" & folderItem.StoreId
                    m_synchronizeFolderList.Add(key, folderItem)
                    folderItem = Nothing

                    icolMonitoredFolders = Nothing
                Next j
            End With

            ' Rules whose tag marks them as toolbar, options-button or batch-processing rules get
            ' the folder group disabled, so their monitored folders are shown but cannot be
            ' edited. Or does not short-circuit, so all three Contains calls run.
            If m_rule.Tag.Contains("(toolbar button)") Or m_rule.Tag.Contains("(options button)") Or
            m_rule.Tag.Contains("Batch Processing Rule") = True Then
                grpFoldersToMonitor.Enabled = False
            End If

            errorLine = 14

            ' now to the filter options
            If m_rule.ConditionTypeAllWanted Then
                ' When all emails are wanted, the subject, body, To and sender filter controls are
                ' left untouched rather than loaded from the rule.
                optFilterAllEmails.Checked = True
            Else
                optFilterOnlyThose.Checked = True
                chkFilterSubject.Checked = m_rule.ConditionTypeSubjectWanted
                txtFilterSubject.Text = m_rule.ConditionSubjectValue
                chkFilterBody.Checked = m_rule.ConditionTypeBodyWanted
                txtFilterBody.Text = m_rule.ConditionBodyValue
                chkFilterTo.Checked = m_rule.ConditionTypeToWanted
                txtFilterTo.Text = m_rule.ConditionToValue
                chkFilterSender.Checked = m_rule.ConditionTypeSenderWanted
                txtFilterSender.Text = m_rule.ConditionSenderValue
            End If

            errorLine = 16
            ' now for the second tab
            txtPDFFileOptionsSaveFolder.Text = m_rule.PDFFileOptionsSaveFolder
            chkPDFFileOptionsSaveAllAsOneWanted.Checked = m_rule.PDFFileOptionsSaveAllAsOneWanted
            chkPDFFileOptionsMonolithicFileWanted.Checked = m_rule.PDFFileOptionsMonolithicFileWanted
            txtPDFFileOptionsMonothicFileName.Text = m_rule.PDFFileOptionsMonolithicFileName
            chkPDFFileOptionsSaveEmailWanted.Checked = m_rule.PDFFileOptionsSaveEmailWanted
            txtPDFFileOptionsSaveAttachmentsFolder.Text = m_rule.PDFFileOptionsSaveAttachmentsFolder
            chkPDFFileOptionsSaveAttachmentsWanted.Checked = m_rule.PDFFileOptionsSaveAttachmentsWanted
            chkPDFFileOptionsIncludeEmailWithAttachments.Checked = m_rule.PDFFileOptionsIncludeEmailWithAttachments
            cboPDFFileOptionsIncludeEmailPosition.Text = m_rule.PDFFileOptionsIncludeEmailPosition
            chkPDFFileOptionsPortfolioWanted.Checked = m_rule.PDFFileOptionsPortfolioWanted
            chkPDFFileOptionsAutomaticRenameWanted.Checked = m_rule.PDFFileOptionsRenameWanted
            chkPDFFileOptionsAutomaticFoldersWanted.Checked = m_rule.PDFFileOptionsFolderWanted

            chkPDFFileOptionsNativeAttachmentsAlwaysWanted.Checked = m_rule.PDFFileOptionsNativeAttachmentsAlwaysWanted

            chkPDFFileOptionsSaveAsPDFWanted.Checked = m_rule.PDFFileOptionsSaveAsPDFFormatWanted
            chkPDFFileOptionsSaveAsTIFWanted.Checked = m_rule.PDFFileOptionsSaveAsTIFFormatWanted
            chkPromptBeforeFolderSaveWanted.Checked = m_rule.PDFFileOptionsPromptBeforeFolderSaveWanted
            chkPromptBeforeSaveAttachmentsWanted.Checked = m_rule.PDFFileOptionsPromptBeforeFolderSaveAttachmentsWanted
            chkPromptBeforeSavePortfolioWanted.Checked = m_rule.PDFFileOptionsPromptBeforeFolderSavePortfolioWanted

            ' now for the email tab
            chkEmailSettingsIncludeHeaderWanted.Checked = m_rule.EmailSettingsIncludeHeaderWanted
            cboEmailSettingsHeaderStyle.Text = m_rule.EmailSettingsHeaderStyle
            chkEmailSettingsPageNumbersWanted.Checked = m_rule.EmailSettingsPageNumbersWanted
            cboEmailSettingsPageNumberPosition.Text = m_rule.EmailSettingsPageNumberPosition
            cboEmailSettingsPageNumbersAlignment.Text = m_rule.EmailSettingsPageNumbersAlignment
            chkEmailSettingsIncludeAccountNameWanted.Checked = m_rule.EmailSettingsIncludeAccountNameWanted

            ' set the setting for the paper size wanted for printing the PDF
            If m_rule.EmailSettingsPaperSizeLetter = Word.WdPaperSize.wdPaperLetter Then
                optEmailSettingsPaperSizeLetter.Checked = True
                optEmailSettingsPaperSizeA4.Checked = False
            Else
                optEmailSettingsPaperSizeLetter.Checked = False
                optEmailSettingsPaperSizeA4.Checked = True
            End If

            cboEmailSettingsCompressionLevel.Text = m_rule.EmailSettingsCompressionLevel
            cboEmailSettingsPDFVersion.Text = m_rule.EmailSettingsPDFVersion

            errorLine = 18
            ' now for the portfolio settings tab
            txtPortfolioSettingsPDFPortfolioFileName.Text = m_rule.PortfolioSettingsPDFPortfolioFileName
            cboPortfolioSettingsPDFPortfolioLayout.Text = m_rule.PortfolioSettingsPDFPortfolioLayout
            txtPortfolioSettingsPassword.Text = m_rule.PortfolioSettingsPassword

            errorLine = 20
            ' load the actions values
            If m_rule.Tag = "Windows Monolithic Conversion (options button)" Or
                m_rule.Tag = "Windows PDF Portfolio Conversion (options button)" Then
                ' default to a user-created, custom action for the toolbar buttons.
                ' disable all parameters that do not apply to custom actions
                chkActionsMoveToFolderWanted.Enabled = False
                txtActionsMoveToFolder.Enabled = False
                cmdActionsMoveToFolder.Enabled = False
                chkActionsCategorySuccessfulWanted.Enabled = False
                chkActionsCategoryFailureWanted.Enabled = False
                cboActionsCategoriesSuccessful.Enabled = False
                cboActionsCategoryFailure.Enabled = False
                optActionsExecuteBuiltIn.Enabled = False
                optActionsExecuteCustom.Enabled = False
                chkActionsPrintWanted.Enabled = False
                cboActionsAutoPrintProRules.Enabled = False
                'set the only wanted setting active
                chkActionsExecuteProgramWanted.Checked = m_rule.ActionsExecuteProgramWanted
                ' The custom/built-in option pair and their text fields are filled only when
                ' program execution is wanted. Otherwise they keep their designer defaults.
                If m_rule.ActionsExecuteProgramWanted Then
                    If m_rule.ActionsExecuteCustomWanted Then
                        optActionsExecuteCustom.Checked = True
                        optActionsExecuteBuiltIn.Checked = False
                        txtActionsExecuteCustom.Text = m_rule.ActionsExecuteCustom
                    Else
                        optActionsExecuteCustom.Checked = False
                        optActionsExecuteBuiltIn.Checked = True
                        cboActionsExecuteBuiltInCommand.Text = m_rule.ActionsExecuteBuiltInCommand
                        txtActionsExecuteBuiltInFolder.Text = m_rule.ActionsExecuteBuiltInFolder
                    End If
                End If
            Else
                ' Normal rules load the full Actions tab. The move folder name is copied only when
                ' moving is wanted, leaving the box as designed otherwise.
                chkActionsMoveToFolderWanted.Checked = m_rule.ActionsMoveToFolderWanted
                If m_rule.ActionsMoveToFolderWanted Then
                    txtActionsMoveToFolder.Text = m_rule.ActionsMoveToFolderName
                End If
                chkActionsExecuteProgramWanted.Checked = m_rule.ActionsExecuteProgramWanted
                If m_rule.ActionsExecuteProgramWanted Then
                    If m_rule.ActionsExecuteCustomWanted Then
                        optActionsExecuteCustom.Checked = True
                        optActionsExecuteBuiltIn.Checked = False
                        txtActionsExecuteCustom.Text = m_rule.ActionsExecuteCustom
                    Else
                        optActionsExecuteCustom.Checked = False
                        optActionsExecuteBuiltIn.Checked = True
                        cboActionsExecuteBuiltInCommand.Text = m_rule.ActionsExecuteBuiltInCommand
                        txtActionsExecuteBuiltInFolder.Text = m_rule.ActionsExecuteBuiltInFolder
                    End If
                End If
                chkActionsCategorySuccessfulWanted.Checked = m_rule.ActionsCategorySuccessfulWanted
                cboActionsCategoriesSuccessful.Text = m_rule.ActionsCategoriesSuccessful

                chkActionsCategoryFailureWanted.Checked = m_rule.ActionsCategoryFailureWanted
                cboActionsCategoryFailure.Text = m_rule.ActionsCategoriesFailure

                ' Any post-process status other than MarkAsRead selects Mark As Unread, so one of
                ' the two options is always checked.
                If m_rule.ActionsPostProcessEmail = OutlookEmailProcessingStatus.MarkAsRead Then
                    optActionsPostProcessMarkAsRead.Checked = True
                    optActionsPostProcessMarkAsUnread.Checked = False
                Else
                    optActionsPostProcessMarkAsRead.Checked = False
                    optActionsPostProcessMarkAsUnread.Checked = True
                End If

                chkActionsPrintWanted.Checked = m_rule.ActionsPrintWanted

                ' The print rule text is applied only when printing is wanted, which matches
                ' LoadActionsAutoPrintProRules filling that list only in the same case.
                If m_rule.ActionsPrintWanted Then
                    cboActionsAutoPrintProRules.Text = m_rule.ActionsAutoPrintProRule
                End If
            End If

            chkActionsWatermarkFooterWanted.Checked = m_rule.ActionsWatermarkFooterWanted

            ' A font saved in the rule but absent from the dropdown is appended first, so the
            ' .Text assignment below can display it instead of losing the value.
            If FindItemInComboBox(Me.cboActionsWatermarkFooterFont, m_rule.ActionsWatermarkFooterFont) = False Then
                cboActionsWatermarkFooterFont.Items.Add(m_rule.ActionsWatermarkFooterFont)
            End If

            cboActionsWatermarkFooterFont.Text = m_rule.ActionsWatermarkFooterFont
            cboActionsWatermarkFooterFontSize.Text = m_rule.ActionsWatermarkFooterFontSize
            txtActionsWatermarkFooterCustomText1.Text = m_rule.ActionsWatermarkFooterCustomText1
            txtActionsWatermarkFooterCustomText2.Text = m_rule.ActionsWatermarkFooterCustomText2
            chkdActionsWatermarkFooterFontBold.Checked = m_rule.ActionsWatermarkFooterFontBold
            chkActionsWatermarkFooterFontItalic.Checked = m_rule.ActionsWatermarkFooterFontItalic

            ' Bates numbering, exception handling and custom action settings are loaded for every
            ' rule regardless of which Actions branch ran above.
            chkIncrementBates.Checked = m_rule.PDFFileOptionsIncrementBatesAttachments
            txtBates.Text = m_rule.PDFFileOptionsBates

            chkExceptionsMoveWanted.Checked = m_rule.ExceptionsMoveWanted
            txtExceptionsMoveFolder.Text = m_rule.ExceptionsMoveToFolderName
            chkExceptionsIncludeFailedAttachmentsWanted.Checked = m_rule.ExceptionsIncludeFailedAttachmentsWanted

            chkCustomActionsWanted.Checked = m_rule.CustomActionsWanted
            chkCustomActionsDebuggingWanted.Checked = m_rule.CustomActionsDebuggingWanted
            txtCustomActionsURL.Text = m_rule.CustomActionsURL
            txtCustomActionsInsertClaimURL.Text = m_rule.CustomActionsInsertClaimURL
            txtCustomActionsSystemID.Text = m_rule.CustomActionsSystemID
            txtCustomActionsUserID.Text = m_rule.CustomActionsUserID
            txtCustomActionsPassword.Text = m_rule.CustomActionsPassword
            txtCustomActionsErrorEmailAddress.Text = m_rule.CustomActionsErrorEmailAddress

        End If

        ' Code from here runs whether or not a rule was present.
        errorLine = 22
        ' Always opens on the first tab.
        vsIndexTab1.SelectedIndex = 0

        ' OK starts enabled only for a new rule and disabled when an existing rule is opened.
        cmdOk.Enabled = m_ruleIsNew

        ' start with false by default here.  the OK button press event will toggle
        ' this flag if and only if the rule was disabled during editing
        m_justDisabledTheRule = False

        m_initializing = False

        errorLine = 24

        'set the form as top level, timer thread can call when needed
        TopLevel = True
        ' The form is made top-level, repainted and brought to the front after loading, since the
        ' surrounding comment notes it can be shown from a timer thread.
        Refresh()
        Activate()
        Exit Sub

ErrHandler:

        ' Reports the last stage marker reached together with the runtime error text. The error is
        ' not rethrown, so the form still opens in whatever partially loaded state the failure
        ' left it.
        YSUtil_MsgBox("Error occurred at line " & errorLine & ". Reason: " & Err.Description, MsgBoxStyle.OkOnly, "SaveAsPDFProProp.frmEditRule.Load")

    End Sub

    ''' <summary>
    ''' Fills the successful-category dropdown with "(none)" followed by every category defined in
    ''' the Outlook MAPI namespace, then selects "(none)". Load later overwrites the selection from
    ''' the rule.
    ''' </summary>
    Private Sub LoadActionsCategoriesSuccessful()
        On Error GoTo ErrHandler

        ' Cleared first so the fixed "(none)" entry stays at index 0, ahead of every Outlook
        ' category.
        cboActionsCategoriesSuccessful.ClearItems()

        cboActionsCategoriesSuccessful.AddItem("(none)")

        Dim ns As Outlook.NameSpace
        ns = m_olApp.GetNamespace("MAPI")

        ' first get the collection of categories
        Dim categories As Outlook.Categories
        categories = ns.Categories

        ' now populate dropdowns with any assigned categories (skipping over #1 which is (none))

        Dim i As Integer

        ' iterate through all item in Categories collection
        Dim category As Outlook.Category
        ' The Outlook Categories collection is 1-based, so the loop runs 1 to Count. With no
        ' categories defined, only "(none)" is listed.
        For i = 1 To categories.Count
            category = categories.Item(i)
            cboActionsCategoriesSuccessful.AddItem(category.Name)
            ' Each COM reference is dropped as soon as its name is read, and the collection and
            ' namespace are released the same way below.
            category = Nothing
        Next i

        ' set the first item in the list to be the selected value (which will be the (none) option)
        cboActionsCategoriesSuccessful.SelectedIndex = 0

        categories = Nothing
        ns = Nothing

        Exit Sub

ErrHandler:

        ' On failure the dropdown keeps whatever entries were added before the error, and nothing
        ' is selected if the error came before the selection line.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFPro.LoadActionCategoriesSuccessful")

    End Sub

    ''' <summary>
    ''' Same procedure as the successful-category loader, but for the failure dropdown: "(none)" at
    ''' index 0, then the Outlook categories in collection order, with "(none)" selected.
    ''' </summary>
    Private Sub LoadActionsCategoriesFailure()
        On Error GoTo ErrHandler

        cboActionsCategoryFailure.ClearItems()

        cboActionsCategoryFailure.AddItem("(none)")

        Dim ns As Outlook.NameSpace
        ns = m_olApp.GetNamespace("MAPI")

        ' first get the collection of categories
        Dim categories As Outlook.Categories
        categories = ns.Categories

        ' now populate dropdowns with any assigned categories (skipping over #1 which is (none))

        Dim i As Integer

        ' iterate through all item in Categories collection
        Dim category As Outlook.Category
        ' The Outlook Categories collection is 1-based, so the loop runs 1 to Count. With no
        ' categories defined, only "(none)" is listed.
        For i = 1 To categories.Count
            category = categories.Item(i)
            cboActionsCategoryFailure.AddItem(category.Name)
            category = Nothing
        Next i

        ' set the first item in the list to be the selected value (which will be the (none) option)
        cboActionsCategoryFailure.SelectedIndex = 0

        categories = Nothing
        ns = Nothing

        Exit Sub

ErrHandler:

        ' Errors are reported under this routine's name, leaving the failure dropdown partly
        ' filled.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFPro.LoadActionsCategoriesFailure")

    End Sub

    ''' <summary>
    ''' Offers the two positions, "before" and "after", for placing the email relative to its
    ''' attachments and selects the rule's stored value. There is no error trap, so a failure here
    ''' propagates to Load's handler.
    ''' </summary>
    Private Sub LoadPDFFileOptionsIncludeEmailPosition()

        ' AddItem data mode lets the list be filled item by item with AddItem instead of from a
        ' bound data source.
        cboPDFFileOptionsIncludeEmailPosition.DataMode = DataModeEnum.AddItem
        cboPDFFileOptionsIncludeEmailPosition.ExtendRightColumn = True
        cboPDFFileOptionsIncludeEmailPosition.ClearItems()
        cboPDFFileOptionsIncludeEmailPosition.AddItem("before")
        cboPDFFileOptionsIncludeEmailPosition.AddItem("after")
        cboPDFFileOptionsIncludeEmailPosition.Text = m_rule.PDFFileOptionsIncludeEmailPosition

    End Sub

    ''' <summary>
    ''' Two fixed header styles are offered. The rule's stored text is then applied as the current
    ''' value.
    ''' </summary>
    Private Sub LoadEmailSettingsHeaderStyles()

        cboEmailSettingsHeaderStyle.ClearItems()
        cboEmailSettingsHeaderStyle.AddItem("recipient names only (Outlook default)")
        cboEmailSettingsHeaderStyle.AddItem("recipient names with email addresses")
        cboEmailSettingsHeaderStyle.Text = m_rule.EmailSettingsHeaderStyle

    End Sub

    ''' <summary>
    ''' Lists Left, Center and Right as the page-number alignments and applies the rule's stored
    ''' alignment.
    ''' </summary>
    Private Sub LoadEmailSettingsPageNumbersAlignment()

        cboEmailSettingsPageNumbersAlignment.ClearItems()
        cboEmailSettingsPageNumbersAlignment.AddItem("Left")
        cboEmailSettingsPageNumbersAlignment.AddItem("Center")
        cboEmailSettingsPageNumbersAlignment.AddItem("Right")
        cboEmailSettingsPageNumbersAlignment.Text = m_rule.EmailSettingsPageNumbersAlignment

    End Sub

    ''' <summary>
    ''' Lists Top, Center and Bottom as the page-number positions and applies the rule's stored
    ''' position.
    ''' </summary>
    Private Sub LoadEmailSettingsPageNumberPosition()

        cboEmailSettingsPageNumberPosition.ClearItems()
        cboEmailSettingsPageNumberPosition.AddItem("Top")
        cboEmailSettingsPageNumberPosition.AddItem("Center")
        cboEmailSettingsPageNumberPosition.AddItem("Bottom")
        cboEmailSettingsPageNumberPosition.Text = m_rule.EmailSettingsPageNumberPosition

    End Sub

    ''' <summary>
    ''' The five compression choices are listed in the order shown, with "Default" first, and the
    ''' rule's stored level is then applied as text.
    ''' </summary>
    Private Sub LoadEmailSettingsCompressionLevels()

        cboEmailSettingsCompressionLevel.DataMode = DataModeEnum.AddItem
        cboEmailSettingsCompressionLevel.ExtendRightColumn = True
        cboEmailSettingsCompressionLevel.ClearItems()
        cboEmailSettingsCompressionLevel.AddItem("Default")
        cboEmailSettingsCompressionLevel.AddItem("Best")
        cboEmailSettingsCompressionLevel.AddItem("Normal")
        cboEmailSettingsCompressionLevel.AddItem("Low")
        cboEmailSettingsCompressionLevel.AddItem("Lowest")
        cboEmailSettingsCompressionLevel.Text = m_rule.EmailSettingsCompressionLevel

    End Sub

    ''' <summary>
    ''' The left, center and right footer dropdowns each get the same eight field choices, from
    ''' "-None-" through the two custom texts. Each slot then selects the rule's stored value for
    ''' that slot.
    ''' </summary>
    Private Sub LoadWatermarkLeft()

        cboActionsWatermarkFooterLeft.ClearItems()
        cboActionsWatermarkFooterLeft.AddItem("-None-")
        cboActionsWatermarkFooterLeft.AddItem("Filename")
        cboActionsWatermarkFooterLeft.AddItem("Filename + Ext")
        cboActionsWatermarkFooterLeft.AddItem("Page Number")
        cboActionsWatermarkFooterLeft.AddItem("Page Text + Page Number")
        cboActionsWatermarkFooterLeft.AddItem("Bates Number")
        cboActionsWatermarkFooterLeft.AddItem("Custom Text 1")
        cboActionsWatermarkFooterLeft.AddItem("Custom Text 2")
        cboActionsWatermarkFooterLeft.Text = m_rule.ActionsWatermarkFooterLeft

    End Sub

    ''' <summary>
    ''' Same eight footer choices as the left slot, with the rule's center value selected.
    ''' </summary>
    Private Sub LoadWatermarkCenter()

        cboActionsWatermarkFooterCenter.ClearItems()
        cboActionsWatermarkFooterCenter.AddItem("-None-")
        cboActionsWatermarkFooterCenter.AddItem("Filename")
        cboActionsWatermarkFooterCenter.AddItem("Filename + ext")
        cboActionsWatermarkFooterCenter.AddItem("Page Number")
        cboActionsWatermarkFooterCenter.AddItem("Page Text + Page Number")
        cboActionsWatermarkFooterCenter.AddItem("Bates Number")
        cboActionsWatermarkFooterCenter.AddItem("Custom Text 1")
        cboActionsWatermarkFooterCenter.AddItem("Custom Text 2")
        cboActionsWatermarkFooterCenter.Text = m_rule.ActionsWatermarkFooterCenter

    End Sub

    ''' <summary>
    ''' Same eight footer choices as the center slot, with the rule's right value selected.
    ''' </summary>
    Private Sub LoadWatermarkRight()

        cboActionsWatermarkFooterRight.ClearItems()
        cboActionsWatermarkFooterRight.AddItem("-None-")
        cboActionsWatermarkFooterRight.AddItem("Filename")
        cboActionsWatermarkFooterRight.AddItem("Filename + ext")
        cboActionsWatermarkFooterRight.AddItem("Page Number")
        cboActionsWatermarkFooterRight.AddItem("Page Text + Page Number")
        cboActionsWatermarkFooterRight.AddItem("Bates Number")
        cboActionsWatermarkFooterRight.AddItem("Custom Text 1")
        cboActionsWatermarkFooterRight.AddItem("Custom Text 2")
        cboActionsWatermarkFooterRight.Text = m_rule.ActionsWatermarkFooterRight

    End Sub

    ''' <summary>
    ''' Offers "Default" plus versions 1.4, 1.5 and 1.6, then applies the rule's stored version
    ''' text.
    ''' </summary>
    Private Sub LoadEmailSettingsPDFVersions()

        cboEmailSettingsPDFVersion.DataMode = DataModeEnum.AddItem
        cboEmailSettingsPDFVersion.ExtendRightColumn = True
        cboEmailSettingsPDFVersion.ClearItems()
        cboEmailSettingsPDFVersion.AddItem("Default")

        ' At this time, version 1.7 is only available as a paid download from Adobe

        cboEmailSettingsPDFVersion.AddItem("v1.4")
        cboEmailSettingsPDFVersion.AddItem("v1.5")
        cboEmailSettingsPDFVersion.AddItem("v1.6")
        cboEmailSettingsPDFVersion.Text = m_rule.EmailSettingsPDFVersion

    End Sub

    ''' <summary>
    ''' The built-in program action offers only Copy and Move. The rule's command is applied
    ''' afterwards, and Load sets it again when the built-in option is in use.
    ''' </summary>
    Private Sub LoadActionsExecuteBuiltInCommand()

        cboActionsExecuteBuiltInCommand.DataMode = DataModeEnum.AddItem
        cboActionsExecuteBuiltInCommand.ExtendRightColumn = True
        cboActionsExecuteBuiltInCommand.ClearItems()
        cboActionsExecuteBuiltInCommand.AddItem("Copy")
        cboActionsExecuteBuiltInCommand.AddItem("Move")
        cboActionsExecuteBuiltInCommand.Text = m_rule.ActionsExecuteBuiltInCommand

    End Sub

    ''' <summary>
    ''' Offers the Tile, Details and Hidden portfolio layouts and selects the rule's stored layout.
    ''' </summary>
    Private Sub LoadPortfolioSettingsPDFPortfolioLayout()

        cboPortfolioSettingsPDFPortfolioLayout.DataMode = DataModeEnum.AddItem
        cboPortfolioSettingsPDFPortfolioLayout.ExtendRightColumn = True
        cboPortfolioSettingsPDFPortfolioLayout.ClearItems()
        cboPortfolioSettingsPDFPortfolioLayout.AddItem("Tile")
        cboPortfolioSettingsPDFPortfolioLayout.AddItem("Details")
        cboPortfolioSettingsPDFPortfolioLayout.AddItem("Hidden")
        cboPortfolioSettingsPDFPortfolioLayout.Text = m_rule.PortfolioSettingsPDFPortfolioLayout

    End Sub

    ''' <summary>
    ''' Positions the font and size dropdowns on the rule's values through FindItemInComboBox, whose
    ''' Boolean result is ignored here. Load later handles an unlisted font by adding it. The bold,
    ''' italic, slot and custom-text values set here are assigned again later in Load.
    ''' </summary>
    Private Sub LoadWatermarkFont()

        FindItemInComboBox(cboActionsWatermarkFooterFont, m_rule.ActionsWatermarkFooterFont)
        FindItemInComboBox(cboActionsWatermarkFooterFontSize, m_rule.ActionsWatermarkFooterFontSize)
        chkdActionsWatermarkFooterFontBold.Checked = m_rule.ActionsWatermarkFooterFontBold
        chkActionsWatermarkFooterFontItalic.Checked = m_rule.ActionsWatermarkFooterFontItalic
        cboActionsWatermarkFooterLeft.Text = m_rule.ActionsWatermarkFooterLeft
        cboActionsWatermarkFooterCenter.Text = m_rule.ActionsWatermarkFooterCenter
        cboActionsWatermarkFooterRight.Text = m_rule.ActionsWatermarkFooterRight
        txtActionsWatermarkFooterCustomText1.Text = m_rule.ActionsWatermarkFooterCustomText1
        txtActionsWatermarkFooterCustomText2.Text = m_rule.ActionsWatermarkFooterCustomText2

    End Sub

    ''' <summary>
    ''' Fills the print-rule dropdown from the list another module reports, but only when the rule
    ''' wants printing. When printing is off the dropdown is neither cleared nor filled.
    ''' </summary>
    Private Sub LoadActionsAutoPrintProRules()

        Dim sResult As String

        Dim arrSeparator() As String = {";"}

        On Error GoTo ErrHandler

        Dim arrItems() As String
        Dim i As Integer
        Dim sItem As String
        Dim iErrorLine As Integer

        iErrorLine = 2

        ' iErrorLine is bumped at each stage so the message in ErrHandler shows how far the
        ' routine got.
        If m_rule.ActionsPrintWanted Then

            iErrorLine = 4

            With cboActionsAutoPrintProRules
                .DataMode = DataModeEnum.AddItem
                .ExtendRightColumn = True
                .ClearItems()
            End With

            iErrorLine = 6
            ' The engine is asked for the named module's rule list. The literal reply "error"
            ' means no list is available, and the dropdown is left cleared.
            sResult = m_engine.YSSendMessageToModule("AutoPrintPro", "List")
            If sResult <> "error" Then

                iErrorLine = 8

                ' parse out the list of rules and set the return to the array so each value can be written to the dropdown
                arrItems = sResult.Split(arrSeparator, StringSplitOptions.RemoveEmptyEntries)

                iErrorLine = 10
                ' move through the array adding each element to the dropdown
                For i = 1 To arrItems.Length
                    sItem = arrItems(i - 1)
                    cboActionsAutoPrintProRules.AddItem(sItem.Trim)
                Next

                iErrorLine = 12
                ' A rule with no print rule chosen shows a prompt as the dropdown text instead of
                ' a blank.
                If m_rule.ActionsAutoPrintProRule = "" Then
                    cboActionsAutoPrintProRules.Text = "Choose an Auto Print Pro rule"
                Else
                    cboActionsAutoPrintProRules.Text = m_rule.ActionsAutoPrintProRule
                End If
            End If
        End If

        Exit Sub

ErrHandler:

        ' Errors are reported with the stage marker and not rethrown, so Load continues with the
        ' next helper.
        YSUtil_MsgBox("Error occurred at line " & iErrorLine & ".  Reason: " & Err.Description, , "SaveAsPDFProProp.LoadAutoPrintProRules")

    End Sub

#End Region

End Class
