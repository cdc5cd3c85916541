' Event handlers for the rule editor's Actions, PDF file options, Exceptions, watermark footer,
' timer and custom actions controls, all working against the rule held in m_rule. Most handlers
' only call SetDirty, so any edit flags the rule as changed without copying the control's value
' into m_rule at that moment. The picker buttons follow two patterns. Outlook folder pickers write
' the folder path, EntryID and StoreID straight into m_rule. Windows folder and file pickers
' remember the last choice through GetSetting/SaveSetting under the app title and the
' "SaveAsPDFPro" section, falling back to the app data folder. The three file pickers share
' OpenFileDialog1, so each one resets every dialog property it relies on before calling
' ShowDialog.
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports ElnetoShared

Partial Public Class frmEditRule
    Inherits System.Windows.Forms.Form

#Region "Private Member Constants"

#End Region

    ''' <summary>
    ''' Signature for a callback that receives the MsgBoxResult chosen in a message box.
    ''' </summary>
    Public Delegate Sub AllDoneEventHandler(ByVal results As MsgBoxResult)

    ''' <summary>
    ''' Lets the user pick the Outlook folder that processed items are moved to. PickFolder returns
    ''' Nothing on Cancel, and then neither m_rule nor the text box changes.
    ''' </summary>
    Private Sub cmdActionsMoveToFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdActionsMoveToFolder.Click
        On Error GoTo HandleError
        Dim outlookNamespace As Outlook.NameSpace
        Dim myFolder As Outlook.MAPIFolder

        ' The picker is opened on the MAPI namespace of m_olApp, so only folders visible to that
        ' Outlook session can be chosen.
        outlookNamespace = m_olApp.GetNamespace("MAPI")
        myFolder = outlookNamespace.PickFolder()

        If Not (myFolder Is Nothing) Then
            ' The path is kept for display, while EntryID and StoreID together identify the folder
            ' in its store. All three are written so the three fields stay consistent with each
            ' other. Assigning the text box below also raises its TextChanged handler, which calls
            ' SetDirty as well.
            m_rule.ActionsMoveToFolderName = myFolder.FolderPath
            m_rule.ActionsMoveToFolderEntryId = myFolder.EntryID
            m_rule.ActionsMoveToFolderStoreId = myFolder.StoreID
            txtActionsMoveToFolder.Text = myFolder.FolderPath
            SetDirty()
        End If
        ' The references to the COM folder and namespace objects are dropped once the three values
        ' have been copied out.
        myFolder = Nothing
        outlookNamespace = Nothing

        Exit Sub
HandleError:
        ' Any failure, such as a property read throwing, ends up here with only a message. Fields
        ' already assigned to m_rule before the failure keep their new values.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDFProProp.frmEditRule.cmdActionsMoveToFolder")
    End Sub

    ''' <summary>
    ''' TextChanged fires for typing and for code assignments alike, including the one made by the
    ''' folder picker above.
    ''' </summary>
    Private Sub txtActionsMoveToFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActionsMoveToFolder.TextChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' This handler and the one-line handlers that follow only flag the rule as changed. The value
    ''' of the control is not written to m_rule here.
    ''' </summary>
    Private Sub chkActionsExecuteProgramWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActionsExecuteProgramWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optActionsExecuteCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optActionsExecuteCustom.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtActionsExecuteCustom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActionsExecuteCustom.TextChanged
        SetDirty()
    End Sub

    Private Sub optActionsExecuteBuiltIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optActionsExecuteBuiltIn.CheckedChanged
        SetDirty()
    End Sub

    Private Sub cboActionsExecuteBuiltInCommand_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsExecuteBuiltInCommand.TextChanged
        SetDirty()
    End Sub

    Private Sub txtActionsExecuteBuiltInFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActionsExecuteBuiltInFolder.TextChanged
        SetDirty()
    End Sub

    Private Sub chkActionsCategorySuccessfulWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActionsCategorySuccessfulWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub cboActionsCategoriesSuccessful_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsCategoriesSuccessful.TextChanged
        SetDirty()
    End Sub

    Private Sub chkActionsCategoryFailureWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActionsCategoryFailureWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub cboActionsCategoryFailure_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsCategoryFailure.TextChanged
        SetDirty()
    End Sub

    Private Sub optActionsPostProcessMarkAsRead_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optActionsPostProcessMarkAsRead.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optActionsPostProcessMarkAsUnread_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optActionsPostProcessMarkAsUnread.CheckedChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Unlike the other check boxes, this one writes its state to m_rule immediately. The AutoPrint
    ''' rules list is loaded only when printing is switched on; unchecking leaves the combo box as
    ''' it is.
    ''' </summary>
    Private Sub chkActionsPrintWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActionsPrintWanted.CheckedChanged
        SetDirty()

        If chkActionsPrintWanted.Checked = True Then
            m_rule.ActionsPrintWanted = True
            LoadActionsAutoPrintProRules()
        Else
            m_rule.ActionsPrintWanted = False
        End If
    End Sub

    Private Sub cboActionsAutoPrintProRules_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsAutoPrintProRules.TextChanged
        SetDirty()
    End Sub

    Private Sub cboActionsWatermarkFooterFont_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboActionsWatermarkFooterFont.TextChanged
        SetDirty()
    End Sub

    Private Sub cboActionsWatermarkFooterFontSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsWatermarkFooterFontSize.TextChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Bold and italic react to Click rather than CheckedChanged, so only user clicks mark the rule
    ''' dirty from here.
    ''' </summary>
    Private Sub chkdActionsWatermarkFooterFontBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdActionsWatermarkFooterFontBold.Click
        SetDirty()
    End Sub

    Private Sub chkActionsWatermarkFooterFontItalic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActionsWatermarkFooterFontItalic.Click
        SetDirty()
    End Sub

    Private Sub cboActionsWatermarkFooterLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsWatermarkFooterLeft.TextChanged
        SetDirty()
    End Sub

    Private Sub cboActionsWatermarkFooterCenter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsWatermarkFooterCenter.TextChanged
        SetDirty()
    End Sub

    Private Sub cboActionsWatermarkFooterRight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionsWatermarkFooterRight.TextChanged
        SetDirty()
    End Sub

    Private Sub txtActionsWatermarkFooterCustomText1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActionsWatermarkFooterCustomText1.TextChanged
        SetDirty()
    End Sub

    Private Sub txtActionsWatermarkFooterCustomText2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActionsWatermarkFooterCustomText2.TextChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' This box and the increment check box are also refilled from m_rule after the rename or
    ''' folder options dialog closes with OK, and that refill passes through these handlers too.
    ''' </summary>
    Private Sub txtBates_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBates.TextChanged
        SetDirty()
    End Sub

    Private Sub chkIncrementBates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncrementBates.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkActionsWatermarkFooterWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActionsWatermarkFooterWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkExceptionsMoveWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExceptionsMoveWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtExceptionsMoveFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExceptionsMoveFolder.TextChanged
        SetDirty()
    End Sub

    Private Sub chkExceptionsIncludeFailedAttachmentsWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExceptionsIncludeFailedAttachmentsWanted.CheckedChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Picks the folder where PDFs are saved. The dialog opens at the last folder chosen, stored
    ''' under SaveMRUFolder, or at the app data folder the first time.
    ''' </summary>
    Private Sub cmdPDFFileOptionsSaveFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPDFFileOptionsSaveFolder.Click
        On Error GoTo HandleError
        Dim myFolder As String
        Dim hWnd As Integer
        Dim prompt As String
        Dim LastFolder As String

        'Get the last folder from the Registry so we can set the current directory to it
        LastFolder = GetSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUFolder", YSUtil_GetAppDataFolder(False))
        WriteToLog("cmdSaveFolder", "SaveMRUFolder: " & LastFolder)

        ' Get the handle for the form
        hWnd = GetActiveWindow()
        prompt = "Choose the folder where PDFs should be saved:"
        myFolder = YSUtil_ChooseFolder_Display(hWnd, prompt, True, LastFolder)
        ' An empty string from the chooser means the user cancelled, and then neither the text box
        ' nor the registry changes.
        If myFolder <> "" Then
            ' The text box gets the path after YSUtil_FixPath, while the registry keeps the string
            ' exactly as the chooser returned it.
            txtPDFFileOptionsSaveFolder.Text = YSUtil_FixPath(myFolder)
            SaveSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUFolder", myFolder)
        End If

        Exit Sub
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFPro.cmdPDFFileOptionsSaveFolder_Click")
    End Sub

    ''' <summary>
    ''' Same flow as the PDF save folder, but for attachment PDFs and with its own registry value,
    ''' SaveMRUAttachmentsFolder, so the two pickers remember different folders.
    ''' </summary>
    Private Sub cmdPDFFileOptionsAttachmentsSaveFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPDFFileOptionsAttachmentsSaveFolder.Click
        On Error GoTo HandleError
        Dim myFolder As String
        Dim hWnd As Integer
        Dim prompt As String
        Dim LastFolder As String

        'Get the last folder from the Registry so we can set the current directory to it
        LastFolder = GetSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUAttachmentsFolder", YSUtil_GetAppDataFolder(False))
        WriteToLog("cmdAttachmentsSaveFolder", "SaveMRUAttachmentsFolder: " & LastFolder)

        ' Get the handle for the form
        hWnd = GetActiveWindow()
        prompt = "Choose the folder where Attachments PDFs should be saved:"
        myFolder = YSUtil_ChooseFolder_Display(hWnd, prompt, True, LastFolder)
        If myFolder <> "" Then
            txtPDFFileOptionsSaveAttachmentsFolder.Text = YSUtil_FixPath(myFolder)
            SaveSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUAttachmentsFolder", myFolder)
        End If

        Exit Sub
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFPro.cmdPDFFileOptionsAttachmentsSaveFolder_Click")
    End Sub

    ''' <summary>
    ''' Chooses or names the single combined PDF file. CheckFileExists is False, so a name that does
    ''' not exist yet can be typed, which is how a new file is "created" here.
    ''' </summary>
    Private Sub cmdPDFFileOptionsMonolithicFileWanted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPDFFileOptionsMonolithicFileWanted.Click
        Dim dlgResult As DialogResult
        Dim PathOnly As String = String.Empty
        Dim FileOnly As String = String.Empty
        Dim NewFile As String
        Dim LastFolder As String

        NewFile = ""

        OpenFileDialog1.Multiselect = False

        'Get the last folder from the Registry so we can set the initial filename
        LastFolder = GetSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUMonolithicFolder", YSUtil_GetAppDataFolder(False))
        WriteToLog("cmdPDFFileOptionsMonolithicFileWanted_Click", "SaveMRUMonolithicFolder: " & LastFolder)

        ' Let's use the opeFileDialog to create a new file
        PathParsing(LastFolder, PathOnly, FileOnly)
        OpenFileDialog1.InitialDirectory = PathOnly
        OpenFileDialog1.FileName = FileOnly


        ' OpenFileDialog1 is shared with the other pickers, so the extension, title, filter and
        ' existence check are all reset here rather than inherited from the previous use.
        OpenFileDialog1.DefaultExt = ""
        OpenFileDialog1.Title = "Create or choose the single large PDF:"
        OpenFileDialog1.Filter = "PDF Files (*.pdf)|*.pdf|All Files (*.*)|*.*"
        OpenFileDialog1.CheckFileExists = False

        dlgResult = OpenFileDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            NewFile = OpenFileDialog1.FileName
        End If

        ' NewFile stays "" on Cancel. The chosen full path, not just its folder, is what gets
        ' remembered for next time.
        If NewFile <> "" Then
            txtPDFFileOptionsMonothicFileName.Text = NewFile
            SaveSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUMonolithicFolder", NewFile)
            SetDirty()
        End If
    End Sub

    ''' <summary>
    ''' Splits Path at its last "/" or "\" into a directory part that keeps the separator and a file
    ''' name part. Both outputs are left untouched when no split happens, so callers initialise them
    ''' first.
    ''' </summary>
    Public Function PathParsing(ByRef Path As String, ByRef strPath As String, ByRef strName As String) As Boolean
        Dim i As Integer

        'Start at the end
        For i = Path.Length - 1 To 1 Step -1
            If Path.Substring(i, 1) = "/" Or Path.Substring(i, 1) = "\" Then
                Exit For
            End If
        Next i

        ' Trace: for "C:\Data\" the scan stops at i = 7, giving strPath = "C:\Data\" and strName =
        ' "". For "C:\Out\all.pdf" it stops at i = 6, giving strPath = "C:\Out\" and strName =
        ' "all.pdf".
        If i > 0 Then
            strPath = Path.Substring(0, i + 1)
            Try
                strName = Path.Substring(i + 1)
            Catch ex As Exception
                strName = ""
            End Try
        End If

        ' The result is always True, whether or not a separator was found.
        Return True
    End Function

    ''' <summary>
    ''' Opens the rename options form on its "Rename" tab with m_rule and the language strings, then
    ''' waits for it because ShowDialog is modal. The form's DialogResult is read after it closes.
    ''' </summary>
    Private Sub cmdPDFFileOptionsRenameOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPDFFileOptionsRenameOptions.Click
        Dim myFrmRenameOptions As New frmRenameOptions

        myFrmRenameOptions.Rule = m_rule
        myFrmRenameOptions.StartTab = "Rename"
        myFrmRenameOptions.LangStrings = m_langStrings
        myFrmRenameOptions.ShowDialog()
        ' Both buttons open the same options form on different tabs. Only OK marks the rule as
        ' changed. The Actions tab's Bates boxes are stored again by OK, so they take the values set there.
        If myFrmRenameOptions.DialogResult = Windows.Forms.DialogResult.OK Then
            SetDirty()
            txtBates.Text = m_rule.PDFFileOptionsBates
            chkIncrementBates.Checked = m_rule.PDFFileOptionsIncrementBatesAttachments
        End If
    End Sub

    ''' <summary>
    ''' Same as the rename button, but the options form opens on its "Folder" tab.
    ''' </summary>
    Private Sub cmdPDFFileOptionsFolderOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPDFFileOptionsFolderOptions.Click
        Dim myFrmRenameOptions As New frmRenameOptions

        myFrmRenameOptions.Rule = m_rule
        myFrmRenameOptions.StartTab = "Folder"
        myFrmRenameOptions.LangStrings = m_langStrings
        myFrmRenameOptions.ShowDialog()
        If myFrmRenameOptions.DialogResult = Windows.Forms.DialogResult.OK Then
            SetDirty()
            ' Setting these two controls raises their change handlers, which call SetDirty again.
            txtBates.Text = m_rule.PDFFileOptionsBates
            chkIncrementBates.Checked = m_rule.PDFFileOptionsIncrementBatesAttachments
        End If
    End Sub

    ''' <summary>
    ''' Same create-or-choose flow as the combined PDF picker, with its own registry value,
    ''' SaveMRUPortfolioFolder, and the portfolio file name box.
    ''' </summary>
    Private Sub cmdPortfolioSettingsChooseFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPortfolioSettingsChooseFile.Click
        Dim dlgResult As DialogResult
        Dim PathOnly As String = String.Empty
        Dim FileOnly As String = String.Empty
        Dim NewFile As String
        Dim LastFolder As String

        NewFile = ""

        OpenFileDialog1.Multiselect = False

        'Get the last folder from the Registry so we can set the initial filename
        LastFolder = GetSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUPortfolioFolder", YSUtil_GetAppDataFolder(False))
        WriteToLog("cmdPortfolioSettingsChooseFile_Click", "SaveMRUPortfolioFolder: " & LastFolder)

        ' Let's use the opeFileDialog to create a new file
        PathParsing(LastFolder, PathOnly, FileOnly)
        OpenFileDialog1.InitialDirectory = PathOnly
        OpenFileDialog1.FileName = FileOnly


        OpenFileDialog1.DefaultExt = ""
        OpenFileDialog1.Title = "Create or choose the Portfolio PDF:"
        OpenFileDialog1.Filter = "PDF Files (*.pdf)|*.pdf|All Files (*.*)|*.*"
        OpenFileDialog1.CheckFileExists = False

        dlgResult = OpenFileDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            NewFile = OpenFileDialog1.FileName
        End If

        If NewFile <> "" Then
            txtPortfolioSettingsPDFPortfolioFileName.Text = NewFile
            SaveSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUPortfolioFolder", NewFile)
            SetDirty()
        End If

    End Sub

    ''' <summary>
    ''' Chooses an existing program to run after processing. CheckFileExists is True here, unlike
    ''' the PDF file pickers, and the dialog always starts in the application's own directory.
    ''' </summary>
    Private Sub cmdActionsExecuteCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdActionsExecuteCustom.Click
        Dim dlgResult As DialogResult
        Dim sFile As String

        sFile = ""

        OpenFileDialog1.Multiselect = False

        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = ""
        ' Title and filter come from m_langStrings through YSUtil_GetHelpForControl, so they
        ' follow the loaded language.
        OpenFileDialog1.Title = YSUtil_GetHelpForControl(m_langStrings, 194)
        OpenFileDialog1.Filter = YSUtil_GetHelpForControl(m_langStrings, 195)
        OpenFileDialog1.CheckFileExists = True

        dlgResult = OpenFileDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            sFile = OpenFileDialog1.FileName
        End If

        If sFile <> "" Then
            ' For example, choosing C:\Tools\post.exe stores "C:\Tools\post.exe %1" in the text
            ' box.
            txtActionsExecuteCustom.Text = sFile & " %1"  ' append the 1 to represent the 1st argument
            SetDirty()
        End If

    End Sub

    ''' <summary>
    ''' Picks the target folder for the built-in command. It follows the save-folder pattern but
    ''' stores the chooser's string unchanged, without YSUtil_FixPath, and remembers it under
    ''' SaveMRUExecuteFolder.
    ''' </summary>
    Private Sub cmdActionsExecuteBuiltInFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdActionsExecuteBuiltInFolder.Click
        On Error GoTo HandleError
        Dim myFolder As String
        Dim hWnd As Integer
        Dim prompt As String
        Dim LastFolder As String

        'Get the last folder from the Registry so we can set the current directory to it
        LastFolder = GetSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUExecuteFolder", YSUtil_GetAppDataFolder(False))
        WriteToLog("cmdActionsExecuteBuiltInFolder_Click", "SaveMRUExecuteFolder: " & LastFolder)

        ' Get the handle for the form
        hWnd = GetActiveWindow()
        prompt = "Choose the folder where PDFs should be moved/copied to:"
        myFolder = YSUtil_ChooseFolder_Display(hWnd, prompt, True, LastFolder)
        If myFolder <> "" Then
            txtActionsExecuteBuiltInFolder.Text = myFolder
            SaveSetting(YSUtil_GetAppTitle, "SaveAsPDFPro", "SaveMRUExecuteFolder", myFolder)
        End If

        Exit Sub
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFPro.cmdActionsExecuteBuiltInFolder_Click")
    End Sub

    ''' <summary>
    ''' Mirror of the move-to-folder picker, but it fills the Exceptions fields of m_rule and the
    ''' exceptions folder box.
    ''' </summary>
    Private Sub cmdExceptionsChooseFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExceptionsChooseFolder.Click
        On Error GoTo HandleError
        Dim outlookNamespace As Outlook.NameSpace
        Dim myFolder As Outlook.MAPIFolder

        outlookNamespace = m_olApp.GetNamespace("MAPI")
        myFolder = outlookNamespace.PickFolder()

        If Not (myFolder Is Nothing) Then
            m_rule.ExceptionsMoveToFolderName = myFolder.FolderPath
            m_rule.ExceptionsMoveToFolderEntryId = myFolder.EntryID
            m_rule.ExceptionsMoveToFolderStoreId = myFolder.StoreID
            txtExceptionsMoveFolder.Text = myFolder.FolderPath
            SetDirty()
        End If
        myFolder = Nothing
        outlookNamespace = Nothing

        Exit Sub
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDFProProp.frmEditRule.cmdExceptionsMoveToFolder")
    End Sub

    ''' <summary>
    ''' Lets the user pick the watermark footer font through a standard font dialog. FontMustExist
    ''' rejects typed font names that are not installed, and the colour choice is hidden because
    ''' only name, size, bold and italic are taken over.
    ''' </summary>
    Private Sub ToolStripBtnFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripBtnFont.Click
        FontDialog.FontMustExist = True
        FontDialog.ShowColor = False
        FontDialog.ShowHelp = False

        ' If the user clicks OK, take over the chosen font.
        If FontDialog.ShowDialog() = DialogResult.OK Then
            Dim fontName As String = FontDialog.Font.Name
            ' A font or size the combo box does not list yet is added first, so the Text assigned
            ' next matches an item in the list. Each Text assignment also raises TextChanged and
            ' SetDirty.
            If FindItemInComboBox(cboActionsWatermarkFooterFont, fontName) = False Then
                cboActionsWatermarkFooterFont.Items.Add(fontName)
            End If
            cboActionsWatermarkFooterFont.Text = fontName

            ' CInt rounds a fractional point size half to even: 10.5 becomes "10", 11.5 becomes
            ' "12" and 9.75 becomes "10".
            Dim sizeString As String = CInt(FontDialog.Font.Size).ToString()
            If FindItemInComboBox(cboActionsWatermarkFooterFontSize, sizeString) = False Then
                cboActionsWatermarkFooterFontSize.Items.Add(sizeString)
            End If
            cboActionsWatermarkFooterFontSize.Text = sizeString

            ' Setting Checked in code does not raise Click, so these two assignments do not reach
            ' chkdActionsWatermarkFooterFontBold_Click or chkActionsWatermarkFooterFontItalic_Click,
            ' and a style change alone is marked here.
            chkdActionsWatermarkFooterFontBold.Checked = FontDialog.Font.Bold
            chkActionsWatermarkFooterFontItalic.Checked = FontDialog.Font.Italic
            SetDirty()
        End If
    End Sub

    ''' <summary>
    ''' Reports whether the ToolStrip combo box holds an item equal to the string. For string items
    ''' the comparison is case-sensitive, so "arial" does not match "Arial".
    ''' </summary>
    Private Function FindItemInComboBox(ByVal cmb As ToolStripComboBox, ByVal item As String) As Boolean
        Dim itemIndex = cmb.Items.IndexOf(item)
        If itemIndex >= 0 Then
            'Found
            Return True
        Else
            'Not found
            Return False
        End If
    End Function

    ''' <summary>
    ''' Opens the timer settings for m_rule as a modal dialog. Only on OK does the label show the
    ''' rule's next occurrence, using the default text form of TimedRuleNextOccurrence, and the rule
    ''' is marked changed.
    ''' </summary>
    Private Sub cmdTimerConfiguration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTimerConfiguration.Click
        Dim myFrmTimerConfiguration As New frmTimerConfiguration
        myFrmTimerConfiguration.Rule = m_rule
        myFrmTimerConfiguration.ShowDialog()
        If myFrmTimerConfiguration.DialogResult = Windows.Forms.DialogResult.OK Then
            lblRuleTimerNextOccurrence.Text = "Next Timer: " & m_rule.TimedRuleNextOccurrence
            SetDirty()
        End If
    End Sub

    Private Sub cmdClearLastUsed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearLastUsed.Click
        ' The literal is the smallest value a Date can hold, DateTime.MinValue. It serves as the
        ' never-used marker, matching the "Never" text shown beside it.
        m_rule.DateLastUsed = #1/1/1#
        txtDateLastUsed.Text = "Last Used: Never"
        SetDirty()
    End Sub

    Private Sub chkEnabledTimedRuleWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnabledTimedRuleWanted.CheckedChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' The custom actions fields below, password included, follow the same pattern: edits only flag
    ''' the rule as changed.
    ''' </summary>
    Private Sub txtCustomActionsURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomActionsURL.TextChanged
        SetDirty()
    End Sub

    Private Sub txtCustomActionsSystemID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomActionsSystemID.TextChanged
        SetDirty()
    End Sub

    Private Sub txtCustomActionsUserID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomActionsUserID.TextChanged
        SetDirty()
    End Sub

    Private Sub txtCustomActionsPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomActionsPassword.TextChanged
        SetDirty()
    End Sub

    Private Sub txtCustomActionsErrorEmailAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomActionsErrorEmailAddress.TextChanged
        SetDirty()
    End Sub

    Private Sub chkCustomActionsWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCustomActionsWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtCustomActionsInsertClaimURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomActionsInsertClaimURL.TextChanged
        SetDirty()
    End Sub

    Private Sub chkCustomActionsDebuggingWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCustomActionsDebuggingWanted.CheckedChanged
        SetDirty()
    End Sub

End Class
