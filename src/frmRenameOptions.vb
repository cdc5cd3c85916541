' Lets the user edit a rule's file-name, attachment-name and folder templates, and previews the
' path those templates would produce. On load the form copies the rule's settings into its
' controls, fills the keyword and date/time format lists, and applies localized captions. On exit
' it copies the controls back into the rule and closes. The Add buttons build a keyword token from
' the chosen list entry and formats, then insert it at the caret of a template box; that fires
' TextChanged, which refreshes the preview. ShowRenameIt, with ShowFoldersFromData for the folder
' part, replaces each keyword with a fixed sample value and returns the folder plus file name
' shown in the example box. Rule and LangStrings must be assigned before the form is shown,
' because Load and the preview use them without a Nothing check.
Option Strict Off
Option Explicit On

Imports ElnetoShared
Imports System.IO
Imports SaveAsPDFPro.SaveAsPDFShared
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Edits reach the rule only in cmdExit_Click. Until then they exist only in the controls, so
''' closing the form another way leaves the rule as it was.
''' </summary>
Friend Class frmRenameOptions
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rule being edited. Load reads every setting from it and cmdExit_Click writes every setting
    ''' back, so the caller reads its results from this object after the form closes.
    ''' </summary>
    Private m_rule As CRule
    ''' <summary>
    ''' Caption table used by SetControlsWithLocalStrings. Captions are looked up in it by numeric
    ''' string keys through the shared helper.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)

    Public Property Rule() As CRule
        Get
            Return m_rule
        End Get
        Set(value As CRule)
            m_rule = value
        End Set
    End Property

    ''' <summary>
    ''' Only the exact value "Folder" has an effect: Load then opens the folder options tab. Any
    ''' other value, including Nothing, leaves the tab the designer selected.
    ''' </summary>
    Private m_StartTab As String
    Public Property StartTab() As String
        Get
            Return m_StartTab
        End Get
        Set(value As String)
            m_StartTab = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before Load runs, because SetControlsWithLocalStrings passes this dictionary to
    ''' every caption lookup.
    ''' </summary>
    Public Property LangStrings() As Dictionary(Of String, String)
        Get
            Return m_langStrings
        End Get
        Set(value As Dictionary(Of String, String))
            m_langStrings = value
        End Set
    End Property


    ''' <summary>
    ''' Copies each edited control back into the rule, then closes the form. Combo values come from
    ''' Text rather than SelectedItem, so a format the user typed that is not in the list is stored
    ''' as typed. Truncate counts are stored as the Decimal's string form; a count of 40 is saved as
    ''' "40", which Load turns back into a number with CDec.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click

        m_rule.PDFFileOptionsRenameDateFormat = cboRenameDateFormat.Text
        m_rule.PDFFileOptionsRenameTimeFormat = cboRenameTimeFormat.Text
        m_rule.PDFFileOptionsRenameKeywords = txtTemplateFileName.Text
        m_rule.PDFFileOptionsRenameOverwriteWanted = chkOverwriteWanted.Checked

        m_rule.PDFFileOptionsFolderDateFormat = cboFolderDateFormat.Text
        m_rule.PDFFileOptionsFolderTimeFormat = cboFolderTimeFormat.Text
        m_rule.PDFFileOptionsFolderKeywords = txtTemplateFolder.Text

        m_rule.PDFFileOptionsRenameTruncateFields = chkRenameTruncateField.Checked
        m_rule.PDFFileOptionsRenameTruncateFieldsCount = NumericRenameTruncateCount.Value.ToString
        m_rule.PDFFileOptionsFolderTruncateFields = chkFolderTruncateField.Checked
        m_rule.PDFFileOptionsFolderTruncateFieldsCount = NumericFolderTruncateCount.Value.ToString

        m_rule.PDFFileOptionsAttachmentsRenameKeywords = txtTemplateAttachmentFileName.Text

        m_rule.PDFFileOptionsIncrementBatesAttachments = chkIncrementBates.Checked
        m_rule.PDFFileOptionsBates = txtBates.Text

        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the form from the rule in a fixed order: theme, start tab, warning labels, list
    ''' contents, saved values, caret positions, centering, and finally localized captions. The
    ''' captions come last so they replace designer text.
    ''' </summary>
    Private Sub frmRenameOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CYSUtil.YSUtil_SetTheme(Me)

        ' The comparison is case-sensitive, so "folder" in lower case does not switch tabs.
        If StartTab = "Folder" Then
            DockingTabFileAndFolder.SelectedTab = TabPageWindowsFolderOptions
        End If

        ' Each warning label is hidden only when its matching feature flag in the rule is True.
        ' Otherwise it keeps the visibility the designer gave it.
        If m_rule.PDFFileOptionsFolderWanted = True Then
            lblWarningFolder.Visible = False
        End If
        If m_rule.PDFFileOptionsRenameWanted = True Then
            lblWarningRename.Visible = False
        End If

        'add date and time formats to comboxs
        cboRenameDateFormat.Items.Add("M/d/yy")
        cboRenameDateFormat.Items.Add("d/M/yy")
        cboRenameDateFormat.Items.Add("MM/dd/yy")
        cboRenameDateFormat.Items.Add("dd/MM/yy")
        cboRenameDateFormat.Items.Add("MMM dd, yyyy")
        cboRenameDateFormat.Items.Add("dd MMM, yyyy")
        cboRenameDateFormat.Items.Add("ddd, MMM dd, yyyy")
        cboRenameDateFormat.Items.Add("ddd, dd MMM, yyyy")
        cboRenameDateFormat.Items.Add("yyyyMMdd")
        cboRenameDateFormat.Items.Add("M/d/yyyy")
        cboRenameDateFormat.Items.Add("d/M/yyyy")
        cboRenameDateFormat.Items.Add("MM/dd/yyyy")
        cboRenameDateFormat.Items.Add("dd/MM/yyyy")
        cboRenameDateFormat.Items.Add("yyyy/MM/dd")
        cboRenameDateFormat.Items.Add("yyyy")
        cboRenameDateFormat.Items.Add("MM")
        cboRenameDateFormat.Items.Add("dd")
        ' "No date" is a marker, not a format string. The Add and Validate handlers detect it with
        ' Contains and leave the date part out of the format they build.
        cboRenameDateFormat.Items.Add("No date")
        ' Setting Text instead of SelectedItem lets a saved custom format that is not in the list
        ' still appear in the box.
        cboRenameDateFormat.Text = m_rule.PDFFileOptionsRenameDateFormat


        ' Formats with h or hh count hours from 1 to 12 and need tt for AM/PM; H and HH count
        ' hours from 0 to 23. "No time" at the end of the list plays the same marker role as "No
        ' date".
        cboRenameTimeFormat.Items.Add("h:mm:ss tt")
        cboRenameTimeFormat.Items.Add("hh:mm:ss tt")
        cboRenameTimeFormat.Items.Add("h:mm tt")
        cboRenameTimeFormat.Items.Add("hh:mm tt")
        cboRenameTimeFormat.Items.Add("H:mm:ss")
        cboRenameTimeFormat.Items.Add("HH:mm:ss")
        cboRenameTimeFormat.Items.Add("H:mm")
        cboRenameTimeFormat.Items.Add("HH:mm")
        cboRenameTimeFormat.Items.Add("HH")
        cboRenameTimeFormat.Items.Add("hh")
        cboRenameTimeFormat.Items.Add("mm")
        cboRenameTimeFormat.Items.Add("ss")
        cboRenameTimeFormat.Items.Add("No time")
        cboRenameTimeFormat.Text = m_rule.PDFFileOptionsRenameTimeFormat

        'add keywords dropdowns
        cboRename.Items.Add("<subject> - adds the subject as part of the filename")
        ' Each entry is a keyword token followed by a description. SplitKeyword keeps the text up
        ' to the first '>', so only the token is inserted into the template.
        cboRename.Items.Add("<conversation topic> add the subject as part of the filename (omits RE: And/Or FW: From subject)")

        cboRename.Items.Add("<sender name> - adds the sender's display name as part of the filename")
        cboRename.Items.Add("<sender address> - adds the sender's email address as part of the filename")
        cboRename.Items.Add("<to name> - adds the recipient(s) as part of the filename")
        cboRename.Items.Add("<to address> - adds the recipient(s) email address as part of the filename")
        cboRename.Items.Add("<sent on behalf of name> - adds the sent on behalf of display name")
        cboRename.Items.Add("<sent on behalf of address> - adds the sent on behalf of email address")
        ' The ";date/time format" inside these three tokens is a placeholder. BtnRenameAdd swaps
        ' it for the formats chosen in the two format combos.
        cboRename.Items.Add("<received date;date/time format> - adds the email received date as part of the filename using the current date time format")
        cboRename.Items.Add("<client submit date;date/time format> - adds the time at which the sender sent the email using the current date time format")
        cboRename.Items.Add("<today date;date/time format> - adds the current date as part of the folder path using the current date time format")
        cboRename.Items.Add("<bates number> - adds the current bates number to the name of the PDF")
        ' SelectedItem finds the entry by equality, so this string must match an added item
        ' exactly, character for character.
        cboRename.SelectedItem = "<subject> - adds the subject as part of the filename"

        ' The folder format lists repeat the rename lists but are filled and saved separately, so
        ' a folder path and a file name can use different formats.
        cboFolderDateFormat.Items.Add("M/d/yy")
        cboFolderDateFormat.Items.Add("d/M/yy")
        cboFolderDateFormat.Items.Add("MM/dd/yy")
        cboFolderDateFormat.Items.Add("dd/MM/yy")
        cboFolderDateFormat.Items.Add("MMM dd, yyyy")
        cboFolderDateFormat.Items.Add("dd MMM, yyyy")
        cboFolderDateFormat.Items.Add("ddd, MMM dd, yyyy")
        cboFolderDateFormat.Items.Add("ddd, dd MMM, yyyy")
        cboFolderDateFormat.Items.Add("yyyyMMdd")
        cboFolderDateFormat.Items.Add("M/d/yyyy")
        cboFolderDateFormat.Items.Add("d/M/yyyy")
        cboFolderDateFormat.Items.Add("MM/dd/yyyy")
        cboFolderDateFormat.Items.Add("dd/MM/yyyy")
        cboFolderDateFormat.Items.Add("yyyy/MM/dd")
        cboFolderDateFormat.Items.Add("yyyy")
        cboFolderDateFormat.Items.Add("MM")
        cboFolderDateFormat.Items.Add("dd")
        cboFolderDateFormat.Items.Add("No date")
        cboFolderDateFormat.Text = m_rule.PDFFileOptionsFolderDateFormat

        cboFolderTimeFormat.Items.Add("h:mm:ss tt")
        cboFolderTimeFormat.Items.Add("hh:mm:ss tt")
        cboFolderTimeFormat.Items.Add("h:mm tt")
        cboFolderTimeFormat.Items.Add("hh:mm tt")
        cboFolderTimeFormat.Items.Add("H:mm:ss")
        cboFolderTimeFormat.Items.Add("HH:mm:ss")
        cboFolderTimeFormat.Items.Add("H:mm")
        cboFolderTimeFormat.Items.Add("HH:mm")
        cboFolderTimeFormat.Items.Add("HH")
        cboFolderTimeFormat.Items.Add("hh")
        cboFolderTimeFormat.Items.Add("mm")
        cboFolderTimeFormat.Items.Add("ss")
        cboFolderTimeFormat.Items.Add("No time")
        cboFolderTimeFormat.Text = m_rule.PDFFileOptionsFolderTimeFormat

        'Add keywords for folder
        cboFolder.Items.Add("<mimic outlook folder> - Mimic Outlook folder structure in your Windows folders")
        ' The folder keyword list differs from the file list. ShowFoldersFromData expands these
        ' tokens when the preview is built.
        cboFolder.Items.Add("<mailbox name> - Includes the mailbox name in the folder path")
        cboFolder.Items.Add("<received date;date/time format> - adds the email received date as part of the folder path using the current date time format")
        cboFolder.Items.Add("<client submit date;date/time format> - adds the date at which the sender sent the email using the current date time format")
        cboFolder.Items.Add("<today date;date/time format> - adds the current date as part of the folder path using the current date time format")
        cboFolder.Items.Add("<conversation id> - adds Conversation ID as part of the folder path")
        cboFolder.Items.Add("<conversation id MD5 hash> - uses conversation id to make MD5 string then adds it to folder path")
        cboFolder.Items.Add("<conversation topic> add the subject to the folder path (omits RE: And/Or FW: from subject)")
        cboFolder.Items.Add("<prompt for text> add text from dialog to folder path. Note: prompt once for multi-selected emails")
        cboFolder.SelectedItem = "<mimic outlook folder> - Mimic Outlook folder structure in your Windows folders"

        ' From here on, each control receives its saved rule value. Setting
        ' txtTemplateFileName.Text can fire TextChanged, so ShowRenameIt may already run now,
        ' before the truncate, folder and attachment controls below hold their saved values. The
        ' Shown handler recomputes the preview once every control is set.
        cboRenameDateFormat.Text = m_rule.PDFFileOptionsRenameDateFormat
        cboRenameTimeFormat.Text = m_rule.PDFFileOptionsRenameTimeFormat
        txtTemplateFileName.Text = m_rule.PDFFileOptionsRenameKeywords
        chkOverwriteWanted.Checked = m_rule.PDFFileOptionsRenameOverwriteWanted

        cboFolderDateFormat.Text = m_rule.PDFFileOptionsFolderDateFormat
        cboFolderTimeFormat.Text = m_rule.PDFFileOptionsFolderTimeFormat
        txtTemplateFolder.Text = m_rule.PDFFileOptionsFolderKeywords

        chkRenameTruncateField.Checked = m_rule.PDFFileOptionsRenameTruncateFields
        ' CDec needs the stored count to be numeric text, and NumericUpDown throws when given a
        ' value outside its Minimum to Maximum range. Load has no error handler, so a bad stored
        ' count stops the form from loading.
        NumericRenameTruncateCount.Value = CDec(m_rule.PDFFileOptionsRenameTruncateFieldsCount)
        chkFolderTruncateField.Checked = m_rule.PDFFileOptionsFolderTruncateFields
        NumericFolderTruncateCount.Value = CDec(m_rule.PDFFileOptionsFolderTruncateFieldsCount)

        txtTemplateAttachmentFileName.Text = m_rule.PDFFileOptionsAttachmentsRenameKeywords
        chkIncrementBates.Checked = m_rule.PDFFileOptionsIncrementBatesAttachments
        txtBates.Text = m_rule.PDFFileOptionsBates

        'set focus to end of text
        txtTemplateFileName.SelectionStart = txtTemplateFileName.Text.Length
        ' Putting the caret at the end of each template means the Add buttons append keywords
        ' after the existing text unless the user clicks somewhere else first.
        txtTemplateAttachmentFileName.SelectionStart = txtTemplateAttachmentFileName.Text.Length

        CYSUtil.YSUtil_CenterForm(Me)

        ' SetControlsWithLocalStrings must run after everything else in Load, or later assignments
        ' could overwrite the localized text.
        SetControlsWithLocalStrings()


    End Sub

    ''' <summary>
    ''' Sets thirteen captions, each looked up in m_langStrings by its numeric key through the
    ''' shared helper. Controls not listed here keep their designer text.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()
        ' The numeric key is passed as a string, for example "151".
        Me.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "151")

        Me.cmdExit.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "152")

        Me.lblInstructions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "154")

        Me.lblTemplateFilename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "155")

        Me.FrameKeywords.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "156")

        Me.FrameExamples.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "163")

        ' This overwrites the example box with a caption. The Shown handler then replaces it with
        ' the computed preview, because Shown fires after Load ends.
        Me.txtExampleTemplateFilename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "167")

        Me.lblExample1ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "168")

        Me.chkOverwriteWanted.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "279")

        Me.btnValidateRenameFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "281")

        Me.lblDateFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "287")

        Me.lblTimeFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "288")

        Me.grpDateTimeFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "289")
    End Sub


    ''' <summary>
    ''' Accepts only backspace and digit keys by comparing the character code with Keys values.
    ''' Keys.Back is 8 and Keys.D0 to Keys.D9 are 48 to 57, which match the codes for backspace and
    ''' '0' to '9'. Any other typed character is marked Handled and dropped; for example, 'a' has
    ''' code 97, which is above 57.
    ''' </summary>
    Private Sub txtBates_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBates.KeyPress
        If (Asc(e.KeyChar) <> Keys.Back) Then
            If (Asc(e.KeyChar) < Keys.D0) Or (Asc(e.KeyChar) > Keys.D9) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the keyword token for the selected list entry and inserts it at the caret of either
    ''' the main file template or the attachment template, depending on which rename tab is active.
    ''' </summary>
    Private Sub BtnRenameAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRenameAdd.Click

        Dim sString As String = String.Empty
        Dim sDateFormat As String
        Dim sTimeFormat As String

        ' For example, '<subject> - adds the subject as part of the filename' becomes '<subject>'.
        sString = SplitKeyword(cboRename.Text)


        ' Only the three date keywords take a format. Every other token is inserted exactly as
        ' SplitKeyword returned it.
        If sString = "<received date;date/time format>" Or sString = "<client submit date;date/time format>" Or sString = "<today date;date/time format>" Then
            sDateFormat = cboRenameDateFormat.Text
            sTimeFormat = cboRenameTimeFormat.Text

            ' Contains is used instead of equality, so any combo text that includes the marker
            ' counts as having no date or no time. When both markers are present nothing is
            ' inserted: sString becomes empty and the Insert below adds nothing.
            If sDateFormat.Contains("No date") And sTimeFormat.Contains("No time") Then
                MsgBox("Select Date or Time format.", vbOKOnly, "Invalid Format")
                sString = ""
            Else
                ' Add the date format to sourcesText
                sString = SplitDateTime(sString)

                ' Worked example: date 'yyyyMMdd' with 'No time' turns '<received date;date/time
                ' format>' into '<received date;yyyyMMdd>'. If the time 'HH:mm' is also chosen,
                ' the token becomes '<received date;yyyyMMdd HH:mm>', with a space between the two
                ' formats.
                If sDateFormat.Contains("No date") Then
                    sString = sString & ";" & sTimeFormat & ">"
                ElseIf sTimeFormat.Contains("No time") Then
                    sString = sString & ";" & sDateFormat & ">"
                Else
                    sString = sString & ";" & sDateFormat & " " & sTimeFormat & ">"
                End If


            End If
        End If

        ' Index 0 is the main file template; any other tab index sends the token to the attachment
        ' template.
        If DockingTabRename.SelectedIndex = 0 Then
            Dim caretPos As Integer = txtTemplateFileName.SelectionStart

            ' Assigning Text fires TextChanged, which refreshes the preview. The caret is then
            ' placed just after the inserted token; for example, caret position 5 plus the
            ' 9-character '<subject>' gives 14.
            txtTemplateFileName.Text = txtTemplateFileName.Text.Insert(caretPos, sString)
            txtTemplateFileName.SelectionStart = caretPos + (sString.Length)
        Else
            Dim attachCaretPos As Integer = txtTemplateAttachmentFileName.SelectionStart

            txtTemplateAttachmentFileName.Text = txtTemplateAttachmentFileName.Text.Insert(attachCaretPos, sString)
            txtTemplateAttachmentFileName.SelectionStart = attachCaretPos + (sString.Length)
        End If


    End Sub
    ''' <summary>
    ''' Returns the text up to the first '&gt;' and adds the '&gt;' back. Text with no '&gt;' comes
    ''' back whole with a '&gt;' appended, and an empty combo text yields just '&gt;'.
    ''' </summary>
    Private Function SplitKeyword(ByVal sourceText As String) As String
        ' Use a string array to hold the pieces returned from the method Split
        Dim sReturn As String = String.Empty
        Dim sArrayStrings() As String = sourceText.Split(">")
        sReturn = sArrayStrings(0) & ">"

        Return sReturn

    End Function

    ''' <summary>
    ''' Returns the part before the first ';'. For example, '&lt;received date;date/time format&gt;'
    ''' gives '&lt;received date'. Text without a ';' is returned unchanged.
    ''' </summary>
    Private Function SplitDateTime(ByVal sourceText As String) As String
        ' Use a string array to hold the pieces returned from the method Split
        Dim sReturn As String = String.Empty
        Dim sArrayStrings() As String = sourceText.Split(";")
        sReturn = sArrayStrings(0)

        Return sReturn

    End Function

    ''' <summary>
    ''' Builds the preview path. First comes the folder part, then the file template with each
    ''' keyword replaced by a fixed sample value; the name is then cleaned, cut to length and given
    ''' an extension. It returns an empty string when the rule is Nothing, or when an error occurs
    ''' before the name is assigned. Every handler that refreshes the example box calls this
    ''' function.
    ''' </summary>
    Public Function ShowRenameIt() As String

        Dim Filename As String
        Dim sampleAddresses As New System.Collections.ObjectModel.Collection(Of String)
        Dim iTruncate As Integer
        Dim LastLineNumber As Integer
        Dim replacement As String
        Dim InstPos As Integer
        Dim iCounter As Integer
        Dim strBates As String
        Dim AttachmentName As String = String.Empty
        Dim SaveFolder As String
        Dim noKeywordLeft As Boolean

        ' LastLineNumber is a progress marker set before each stage, so the error message shows
        ' which stage was reached when something failed.
        On Error GoTo PROC_ERR
        ' Gives an empty result when m_rule is Nothing. That path skips the If block and leaves
        ' through PROC_EXIT with this value.
        ShowRenameIt = ""
        LastLineNumber = 2
        If m_rule IsNot Nothing Then
            ' When the folder feature is on, the folder template is expanded and appended to the
            ' save folder. Otherwise the save folder is used as it is.
            If m_rule.PDFFileOptionsFolderWanted = True Then
                SaveFolder = ShowFoldersFromData(m_rule.PDFFileOptionsSaveFolder)
            Else
                SaveFolder = m_rule.PDFFileOptionsSaveFolder
            End If


            'Parse for truncate 
            If chkRenameTruncateField.Checked Then
                iTruncate = Convert.ToInt32(NumericRenameTruncateCount.Value)
            Else
                iTruncate = 250
            End If

            LastLineNumber = 4

            ' On the attachment tab, a fixed sample attachment name drives the attachment
            ' keywords. On the main tab AttachmentName stays empty, so those keyword blocks are
            ' skipped.
            If DockingTabRename.SelectedIndex = 0 Then
                Filename = txtTemplateFileName.Text
            Else
                AttachmentName = "MonthlyExpenses.xls"
                Filename = txtTemplateAttachmentFileName.Text

                'Primary filename doesn't have the attachment name in it, so set the filename to the template
                InstPos = Filename.IndexOf("<append attachment name>", StringComparison.OrdinalIgnoreCase)
                ' When the attachment template asks to append to the parent name, the main file
                ' template is placed in front so its keywords are expanded too. For example,
                ' '<subject>' plus '_<append attachment name>' gives '<subject>_<append attachment
                ' name>'.
                If InstPos <> -1 Then
                    Filename = txtTemplateFileName.Text & txtTemplateAttachmentFileName.Text
                End If
            End If

            GlobalShared.WriteToLog("ShowRenameIt", "Rename Keywords: " & Filename)

            LastLineNumber = 6


            ' Each date loop handles one keyword. It finds the first occurrence, cuts it at the
            ' next '>', reads the format after ';', and replaces every identical token. It repeats
            ' until none is left, so tokens of the same keyword with different formats are handled
            ' one after another.
            noKeywordLeft = False

            'Parse for the date received
            Do While noKeywordLeft = False
                If Not Filename.IndexOf("<received date", StringComparison.InvariantCultureIgnoreCase) < 0 Then
                    Dim iInstruct As Integer
                    Dim sInstruction As String
                    Dim sDateFormat As String
                    Dim dtprocessDate As Date

                    iInstruct = Filename.IndexOf("<received date", StringComparison.InvariantCultureIgnoreCase)
                    ' If no '>' follows the keyword, IndexOf returns -1 and Substring(0, 0) gives
                    ' an empty token. The Exit Do below then ends a loop that would otherwise
                    ' repeat forever, and the partial token stays in the name.
                    sInstruction = Filename.Substring(iInstruct, Filename.Length - iInstruct)
                    sInstruction = sInstruction.Substring(0, sInstruction.IndexOf(">") + 1)
                    If sInstruction = "" Then Exit Do

                    sDateFormat = GetDateTimeFormat(sInstruction)

                    ' The received date preview uses the current time moved back one month as its
                    ' sample value.
                    dtprocessDate = System.DateTime.Now
                    dtprocessDate = dtprocessDate.AddMonths(-1)
                    GlobalShared.WriteToLog("ShowRenameIt", "Replacement Date: " & dtprocessDate.ToString(sDateFormat))
                    replacement = dtprocessDate.ToString(sDateFormat)
                    ' '/' and ':' are replaced with '-' because neither can appear in a Windows
                    ' file name. For example, the format 'HH:mm' yields '14:05', which becomes
                    ' '14-05'.
                    replacement = Replace(replacement, "/", "-")
                    replacement = Replace(replacement, ":", "-")

                    ' Replace with CompareMethod.Text ignores case and replaces every copy of this
                    ' exact token in one pass.
                    Filename = Replace(Filename, sInstruction, replacement, , , CompareMethod.Text)

                Else
                    noKeywordLeft = True

                End If
            Loop


            LastLineNumber = 8

            noKeywordLeft = False
            'Parse for client submit date
            Do While noKeywordLeft = False
                ' Same steps as the received date loop, applied to the client submit date keyword,
                ' whose sample is also the current time minus one month.
                If Not Filename.IndexOf("<client submit date", StringComparison.InvariantCultureIgnoreCase) < 0 Then
                    Dim iInstruct As Integer
                    Dim sInstruction As String
                    Dim sDateFormat As String
                    Dim dtprocessDate As Date

                    iInstruct = Filename.IndexOf("<client submit date", StringComparison.InvariantCultureIgnoreCase)
                    sInstruction = Filename.Substring(iInstruct, Filename.Length - iInstruct)
                    sInstruction = sInstruction.Substring(0, sInstruction.IndexOf(">") + 1)
                    If sInstruction = "" Then Exit Do

                    sDateFormat = GetDateTimeFormat(sInstruction)

                    dtprocessDate = System.DateTime.Now
                    dtprocessDate = dtprocessDate.AddMonths(-1)
                    GlobalShared.WriteToLog("ShowRenameIt", "Replacement Date: " & dtprocessDate.ToString(sDateFormat))
                    replacement = dtprocessDate.ToString(sDateFormat)
                    replacement = Replace(replacement, "/", "-")
                    replacement = Replace(replacement, ":", "-")

                    Filename = Replace(Filename, sInstruction, replacement, , , CompareMethod.Text)

                Else
                    noKeywordLeft = True
                End If
            Loop

            LastLineNumber = 10
            noKeywordLeft = False
            'Parse for today's date
            Do While noKeywordLeft = False
                ' Today's date uses the current time with no offset, unlike the two loops above.
                If Not Filename.IndexOf("<today date", StringComparison.InvariantCultureIgnoreCase) < 0 Then
                    Dim iInstruct As Integer
                    Dim sInstruction As String
                    Dim sDateFormat As String
                    Dim dtprocessDate As Date

                    iInstruct = Filename.IndexOf("<today date", StringComparison.InvariantCultureIgnoreCase)
                    sInstruction = Filename.Substring(iInstruct, Filename.Length - iInstruct)
                    sInstruction = sInstruction.Substring(0, sInstruction.IndexOf(">") + 1)
                    If sInstruction = "" Then Exit Do

                    sDateFormat = GetDateTimeFormat(sInstruction)

                    dtprocessDate = System.DateTime.Now
                    GlobalShared.WriteToLog("ShowRenameIt", "Replacement Date: " & dtprocessDate.ToString(sDateFormat))
                    replacement = dtprocessDate.ToString(sDateFormat)
                    replacement = Replace(replacement, "/", "-")
                    replacement = Replace(replacement, ":", "-")

                    Filename = Replace(Filename, sInstruction, replacement, , , CompareMethod.Text)

                Else
                    noKeywordLeft = True
                End If
            Loop

            LastLineNumber = 12

            ' Each name and address keyword is replaced with fixed sample text. InStr returns 0
            ' when the token is absent, so the block is skipped.
            If Not InStr(1, Filename, "<sender name>", CompareMethod.Text) = 0 Then
                replacement = "Bob Jones"
                GlobalShared.WriteToLog("ShowRenameIt", "Sender Name: " & replacement)
                Filename = Replace(Filename, "<sender name>", replacement, , , CompareMethod.Text)
            End If
            If Not InStr(1, Filename, "<sender address>", CompareMethod.Text) = 0 Then
                replacement = "bob.jones@mycompany.com"
                GlobalShared.WriteToLog("ShowRenameIt", "Sender Address: " & replacement)
                Filename = Replace(Filename, "<sender address>", replacement, , , CompareMethod.Text)
            End If
            LastLineNumber = 14

            ' Recipient names are joined with '; ' up to the limit. A name is added only while the
            ' current length plus the next name's length stays below iTruncate; the separator is
            ' not counted. Example with a limit of 25 and 10-character names: the first name gives
            ' 10, the second passes 10+10=20 and gives 22 characters, and the third fails
            ' 22+10=32, so two names remain.
            If Not InStr(1, Filename, "<to name>", CompareMethod.Text) = 0 Then
                replacement = ""

                Dim seps As String() = {"; "}
                ' Splitting on the two-character '; ' with RemoveEmptyEntries yields the four
                ' sample names without leading spaces.
                Dim toNames() As String = "John Smith; Jenny Johnson; Don Williams; Rebbeca Brown".Split(seps, StringSplitOptions.RemoveEmptyEntries)

                For iCounter = 0 To toNames.GetLength(0) - 1
                    If replacement.Length = 0 Then
                        replacement = toNames(iCounter)
                    Else
                        If replacement.Length + toNames(iCounter).Length < iTruncate Then
                            replacement = replacement & "; " & toNames(iCounter)
                        Else
                            Exit For
                        End If
                    End If
                Next

                GlobalShared.WriteToLog("ShowRenameIt", "To Name: " & replacement)
                Filename = Replace(Filename, "<to name>", replacement, , , CompareMethod.Text)

            End If

            LastLineNumber = 16
            ' Addresses are joined by the same rule as names. The sample collection is created new
            ' on each call and filled only when the token is present, so repeated previews do not
            ' pile up entries.
            If Not InStr(1, Filename, "<to address>", CompareMethod.Text) = 0 Then
                replacement = ""
                sampleAddresses.Add("john.smith@mycompany.com")
                sampleAddresses.Add("jenny.johnson@mycompany.com")
                sampleAddresses.Add("don.williams@mycompany.com")
                sampleAddresses.Add("rebbeca.brown@mycompany.com")


                For iCounter = 0 To sampleAddresses.Count - 1
                    If replacement.Length = 0 Then
                        replacement = sampleAddresses(iCounter)
                    Else
                        Dim address As String
                        address = sampleAddresses(iCounter)
                        If replacement.Length + address.Length < iTruncate Then
                            replacement = replacement & "; " & address
                        Else
                            Exit For
                        End If
                    End If
                Next

                GlobalShared.WriteToLog("ShowRenameIt", "To Address: " & replacement)
                Filename = Replace(Filename, "<to address>", replacement, , , CompareMethod.Text)

            End If

            LastLineNumber = 18
            If Not InStr(1, Filename, "<sent on behalf of name>", CompareMethod.Text) = 0 Then
                replacement = "Tom Davis"
                GlobalShared.WriteToLog("ShowRenameIt", "Sent On Behalf Of Name: " & replacement)
                Filename = Replace(Filename, "<sent on behalf of name>", replacement, , , CompareMethod.Text)
            End If
            LastLineNumber = 20
            If Not InStr(1, Filename, "<sent on behalf of address>", CompareMethod.Text) = 0 Then
                replacement = "tom.davis@mycompany.com"
                GlobalShared.WriteToLog("ShowRenameIt", "Sent On Behalf Of Address: " & replacement)
                Filename = Replace(Filename, "<sent on behalf of address>", replacement, , , CompareMethod.Text)
            End If

            LastLineNumber = 22
            ' The subject sample is passed through MakeValidFileName here, and the whole name is
            ' cleaned again near the end.
            If Not InStr(1, Filename, "<subject>", CompareMethod.Text) = 0 Then
                replacement = "RE: Here is the expense report for last month"
                'replace any bad characters with nothing
                replacement = CYSUtil.YSUtil_MakeValidFileName(replacement)
                GlobalShared.WriteToLog("ShowRenameIt", "Subject: " & replacement)
                Filename = Replace(Filename, "<subject>", replacement, , , CompareMethod.Text)
            End If

            ' The conversation topic keyword is replaced with a fixed sample topic.
            If Not InStr(1, Filename, "<conversation topic>", CompareMethod.Text) = 0 Then
                LastLineNumber = 4380
                replacement = "Need expense report from last month"
                GlobalShared.WriteToLog("ShowFoldersFromData", "Conversation Topic: " & replacement)
                Filename = Replace(Filename, "<conversation topic>", replacement, , , CompareMethod.Text)

            End If


            ' Attachment keywords are expanded only on the attachment tab, where AttachmentName is
            ' set. On the main tab these tokens stay in the name at this stage.
            If AttachmentName <> "" Then
                InstPos = Filename.IndexOf("<append attachment name>", StringComparison.OrdinalIgnoreCase)
                If InstPos <> -1 Then
                    'remove any illegal characters for a file name
                    replacement = CYSUtil.YSUtil_MakeValidFileName(System.IO.Path.GetFileNameWithoutExtension(AttachmentName))
                    GlobalShared.WriteToLog("ShowRenameIt", "Replacement attachment save: " & replacement)
                    'The only step left is to replace the keyword with the attachment name regular method
                    Filename = Replace(Filename, "<append attachment name>", replacement, , , CompareMethod.Text)
                End If
            End If


            LastLineNumber = 24
            If AttachmentName <> "" Then
                ' Both '<append attachment name>' and '<attachment name no ext>' get the sample
                ' name without its extension, 'MonthlyExpenses'. The '<attachment name>' block
                ' below keeps the '.xls'.
                InstPos = Filename.IndexOf("<attachment name no ext>", StringComparison.OrdinalIgnoreCase)
                If InstPos <> -1 Then
                    'remove any illegal characters for a file name
                    replacement = CYSUtil.YSUtil_MakeValidFileName(System.IO.Path.GetFileNameWithoutExtension(AttachmentName))
                    GlobalShared.WriteToLog("ShowRenameIt", "Replacement attachment save: " & replacement)
                    'The only step left is to replace the keyword with the attachment name regular method
                    Filename = Replace(Filename, "<attachment name no ext>", replacement, , , CompareMethod.Text)
                End If
            End If
            LastLineNumber = 26
            If AttachmentName <> "" Then
                InstPos = Filename.IndexOf("<attachment name>", StringComparison.OrdinalIgnoreCase)
                If InstPos <> -1 Then

                    'remove any illegal characters for a file name
                    replacement = CYSUtil.YSUtil_MakeValidFileName(AttachmentName)
                    GlobalShared.WriteToLog("ShowRenameIt", "Replacement attachment save: " & replacement)
                    'The only step left is to replace the keyword with the attachment name regular method
                    Filename = Replace(Filename, "<attachment name>", replacement, , , CompareMethod.Text)
                End If
            End If
            LastLineNumber = 28

            ' The bates keyword always shows a fixed eight-digit sample in the preview.
            InstPos = Filename.IndexOf("<bates number>", StringComparison.OrdinalIgnoreCase)
            If InstPos <> -1 Then

                strBates = "00000001"
                GlobalShared.WriteToLog("ShowRenameIt", "bates number: " & strBates)
                Filename = Replace(Filename, "<bates number>", strBates, , , CompareMethod.Text)
            End If

            LastLineNumber = 30

            ' The assembled name is cleaned once more as a whole, after every substitution is
            ' done.
            ShowRenameIt = CYSUtil.YSUtil_MakeValidFileName(Filename)

            ' Names longer than 251 characters are cut to 251 before the extension is added.
            ' Example: 300 characters become 251, plus ".pdf" gives 255.
            If ShowRenameIt.Length > 251 Then
                ShowRenameIt = ShowRenameIt.Substring(0, 251)
            End If

            ' Main file names always get '.pdf'. Attachment names get it only when the rule does
            ' not always keep attachments in native form; otherwise a name such as
            ' 'MonthlyExpenses.xls' is left without '.pdf'.
            If DockingTabRename.SelectedIndex = 0 Then
                'We are renaming a primary file
                ShowRenameIt = ShowRenameIt & ".pdf"
            Else
                If m_rule.PDFFileOptionsNativeAttachmentsAlwaysWanted = False Then
                    'We are saving an attachment so append a .pdf to it
                    ShowRenameIt = ShowRenameIt & ".pdf"
                End If

            End If
            ' The folder and file name are joined directly, with no separator added here.
            Return SaveFolder & ShowRenameIt
        End If
PROC_EXIT:
        Exit Function

' Any runtime error lands here. A message box shows the progress marker and the reason, then
' Resume PROC_EXIT returns the value set so far, which is empty unless the error occurred after
' the name was assigned.
PROC_ERR:
        CYSUtil.YSUtil_MsgBox("Error occurred.  LastLineNumber: " & LastLineNumber & ";  Reason: " & Err.Description, vbOKOnly, "ShowRenameIt")
        Resume PROC_EXIT

    End Function

    ''' <summary>
    ''' Expands the folder template with the same date loops and fixed sample values as
    ''' ShowRenameIt, and returns SaveFolder followed by the expanded text. On error it shows a
    ''' message and returns an empty string, so the preview then has no folder part.
    ''' </summary>
    Private Function ShowFoldersFromData(ByVal SaveFolder As String) As String

        On Error GoTo PROC_ERR
        ShowFoldersFromData = ""
        Dim NewDir As String
        Dim sReplacement As String
        Dim LastLineNumber As Integer
        Dim iTruncate As Integer

        LastLineNumber = 2

        ' The count is read from the saved rule, not from the folder checkbox on screen. CInt
        ' raises an error into the handler if the stored text is not numeric.
        If Me.Rule.PDFFileOptionsFolderTruncateFields Then
            iTruncate = CInt(Me.Rule.PDFFileOptionsFolderTruncateFieldsCount)
        Else
            iTruncate = 32000
        End If

        ' Reads the live folder template, so the preview follows edits before they are saved to
        ' the rule.
        NewDir = txtTemplateFolder.Text

        GlobalShared.WriteToLog("ShowFoldersFromData", "ShowFoldersFromData Keywords: " & NewDir)

        LastLineNumber = 4
        Dim noKeywordLeft As Boolean = False
        'Parse for the date received
        Do While noKeywordLeft = False
            If Not NewDir.IndexOf("<received date", StringComparison.InvariantCultureIgnoreCase) < 0 Then
                Dim iInstruct As Integer
                Dim sInstruction As String
                Dim sDateFormat As String
                Dim dtprocessDate As Date

                iInstruct = NewDir.IndexOf("<received date", StringComparison.InvariantCultureIgnoreCase)
                sInstruction = NewDir.Substring(iInstruct, NewDir.Length - iInstruct)
                sInstruction = sInstruction.Substring(0, sInstruction.IndexOf(">") + 1)
                If sInstruction = "" Then Exit Do

                sDateFormat = GetDateTimeFormat(sInstruction)

                dtprocessDate = System.DateTime.Now
                ' The received date sample is the current time minus one month, matching the
                ' file-name preview.
                dtprocessDate = dtprocessDate.AddMonths(-1)
                GlobalShared.WriteToLog("ShowFoldersFromData", "Replacement Date: " & dtprocessDate.ToString(sDateFormat))


                sReplacement = dtprocessDate.ToString(sDateFormat)
                sReplacement = Replace(sReplacement, "/", "-")
                sReplacement = Replace(sReplacement, ":", "-")

                NewDir = Replace(NewDir, sInstruction, sReplacement, , , CompareMethod.Text)

            Else
                noKeywordLeft = True
            End If
        Loop


        LastLineNumber = 6

        noKeywordLeft = False
        'Parse for client submit date
        Do While noKeywordLeft = False
            If Not NewDir.IndexOf("<client submit date", StringComparison.InvariantCultureIgnoreCase) < 0 Then
                Dim iInstruct As Integer
                Dim sInstruction As String
                Dim sDateFormat As String
                Dim dtprocessDate As Date

                iInstruct = NewDir.IndexOf("<client submit date", StringComparison.InvariantCultureIgnoreCase)
                sInstruction = NewDir.Substring(iInstruct, NewDir.Length - iInstruct)
                sInstruction = sInstruction.Substring(0, sInstruction.IndexOf(">") + 1)
                If sInstruction = "" Then Exit Do

                sDateFormat = GetDateTimeFormat(sInstruction)

                dtprocessDate = System.DateTime.Now
                ' The client submit date sample also uses the current time minus one month.
                dtprocessDate = dtprocessDate.AddMonths(-1)
                GlobalShared.WriteToLog("ShowFoldersFromData", "Replacement Date: " & dtprocessDate.ToString(sDateFormat))
                sReplacement = dtprocessDate.ToString(sDateFormat)
                sReplacement = Replace(sReplacement, "/", "-")
                sReplacement = Replace(sReplacement, ":", "-")

                NewDir = Replace(NewDir, sInstruction, sReplacement, , , CompareMethod.Text)

            Else
                noKeywordLeft = True
            End If
        Loop


        LastLineNumber = 8

        noKeywordLeft = False
        'Parse for today's date
        Do While noKeywordLeft = False
            If Not NewDir.IndexOf("<today date", StringComparison.InvariantCultureIgnoreCase) < 0 Then
                Dim iInstruct As Integer
                Dim sInstruction As String
                Dim sDateFormat As String
                Dim dtprocessDate As Date

                iInstruct = NewDir.IndexOf("<today date", StringComparison.InvariantCultureIgnoreCase)
                sInstruction = NewDir.Substring(iInstruct, NewDir.Length - iInstruct)
                sInstruction = sInstruction.Substring(0, sInstruction.IndexOf(">") + 1)
                If sInstruction = "" Then Exit Do

                sDateFormat = GetDateTimeFormat(sInstruction)

                ' Today's date uses the current time with no offset.
                dtprocessDate = System.DateTime.Now
                GlobalShared.WriteToLog("ShowFoldersFromData", "Replacement Date: " & dtprocessDate.ToString(sDateFormat))
                sReplacement = dtprocessDate.ToString(sDateFormat)
                sReplacement = Replace(sReplacement, "/", "-")
                sReplacement = Replace(sReplacement, ":", "-")

                NewDir = Replace(NewDir, sInstruction, sReplacement, , , CompareMethod.Text)

            Else
                noKeywordLeft = True
            End If
        Loop



        'get mailbox name
        LastLineNumber = 10

        ' The mailbox keyword is replaced with a fixed sample mailbox.
        If Not InStr(1, NewDir, "<mailbox name>", CompareMethod.Text) = 0 Then
            sReplacement = "bob.jones@mycompany.com"
            GlobalShared.WriteToLog("ShowFoldersFromData", "Mailbox Name: " & sReplacement)
            NewDir = Replace(NewDir, "<mailbox name>", sReplacement, , , CompareMethod.Text)
        End If

        LastLineNumber = 12

        ' The folder-mirroring keyword is shown as a single sample folder name.
        If Not InStr(1, NewDir, "<mimic outlook folder>", CompareMethod.Text) = 0 Then
            sReplacement = "Inbox"
            GlobalShared.WriteToLog("ShowFoldersFromData", "Mimic Outlook Folder: " & sReplacement)
            NewDir = Replace(NewDir, "<mimic outlook folder>", sReplacement, , , CompareMethod.Text)
        End If

        LastLineNumber = 14
        If Not InStr(1, NewDir, "<conversation topic>", CompareMethod.Text) = 0 Then
            LastLineNumber = 4380
            sReplacement = "Need expense report from last month"
            GlobalShared.WriteToLog("ShowFoldersFromData", "Conversation Topic: " & sReplacement)
            NewDir = Replace(NewDir, "<conversation topic>", sReplacement, , , CompareMethod.Text)
        End If

        LastLineNumber = 16

        ' The hash keyword is expanded before the plain id keyword. The sample id is passed
        ' through GetMD5FromString, which returns 32 lowercase hex characters.
        If Not InStr(1, NewDir, "<conversation id MD5 hash>", CompareMethod.Text) = 0 Then
            sReplacement = "0000000000000000000000000000000000000000000000000000000000000000"
            sReplacement = GetMD5FromString(sReplacement)
            GlobalShared.WriteToLog("ShowFoldersFromData", "Conversation Topic Hash: " & sReplacement)
            NewDir = Replace(NewDir, "<conversation id MD5 hash>", sReplacement, , , CompareMethod.Text)
        End If

        LastLineNumber = 18

        If Not InStr(1, NewDir, "<conversation id>", CompareMethod.Text) = 0 Then
            sReplacement = "0000000000000000000000000000000000000000000000000000000000000000"

            GlobalShared.WriteToLog("ShowFoldersFromData", "Conversation ID: " & sReplacement)
            NewDir = Replace(NewDir, "<conversation id>", sReplacement, , , CompareMethod.Text)
        End If

        LastLineNumber = 20

        GlobalShared.WriteToLog("ShowFoldersFromData", "New Path: " & NewDir)
        ' No separator is inserted between SaveFolder and the expanded template.
        Return SaveFolder & NewDir

PROC_EXIT:
        Exit Function

PROC_ERR:
        CYSUtil.YSUtil_MsgBox("Error occurred.  LastLineNumber: " & LastLineNumber & ";  Reason: " & Err.Description, vbOKOnly, "ShowFoldersFromData")
        Resume PROC_EXIT

    End Function

    ''' <summary>
    ''' Returns the format after the single ';' of a token and drops the trailing '&gt;'. For
    ''' example, '&lt;today date;yyyyMMdd&gt;' gives 'yyyyMMdd'. With no ';', or more than one, the
    ''' result is empty.
    ''' </summary>
    Private Function GetDateTimeFormat(ByVal sourceText As String) As String
        ' Use a string array to hold the pieces returned from the method Split
        Dim sReturn As String = String.Empty
        Dim sArrayStrings() As String = sourceText.Split(";")

        If sArrayStrings.GetLength(0) = 2 Then
            sReturn = sArrayStrings(1)
            'remove the last >
            sReturn = sReturn.Substring(0, sReturn.Length - 1)
        Else
            sReturn = String.Empty
        End If
        Return sReturn
    End Function
    ''' <summary>
    ''' Hashes the UTF-8 bytes of the text with MD5 and returns the 16-byte digest as hex text.
    ''' </summary>
    Private Function GetMD5FromString(ByVal plainText As String) As String
        Dim md5Obj As New MD5CryptoServiceProvider()

        Dim bytesToHash() As Byte = Encoding.UTF8.GetBytes(plainText)

        'Compute hash from text
        bytesToHash = md5Obj.ComputeHash(bytesToHash)

        'Get Hash value
        Dim sb As New StringBuilder
        Dim iCounter As Integer
        For iCounter = 0 To bytesToHash.Length - 1
            ' 'x2' writes each byte as two lowercase hex digits; for example, byte 10 becomes
            ' '0a'. So 16 hash bytes give 32 characters.
            sb.Append(bytesToHash(iCounter).ToString("x2"))
        Next
        Return sb.ToString()
    End Function


    ''' <summary>
    ''' Every edit that can change the preview calls ShowRenameIt and puts its result in the example
    ''' box.
    ''' </summary>
    Private Sub txtTemplateFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTemplateFileName.TextChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    ''' <summary>
    ''' Shown fires after Load has finished, so this preview uses every saved value, unlike any run
    ''' triggered while Load was still filling controls.
    ''' </summary>
    Private Sub frmRenameOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    Private Sub chkRenameTruncateField_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRenameTruncateField.CheckedChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    Private Sub NumericRenameTruncateCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericRenameTruncateCount.ValueChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    Private Sub txtBates_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBates.TextChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    ''' <summary>
    ''' Refreshes the preview for the newly selected template, then rebuilds the keyword list to
    ''' match the tab.
    ''' </summary>
    Private Sub DockingTabRename_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockingTabRename.SelectedIndexChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()

        ' The list for the main file tab leaves out the three attachment keywords.
        If DockingTabRename.SelectedIndex = 0 Then
            'Clear the combo box and refill it with only options that apply to filename
            Dim curCBORename As String = cboRename.Text
            cboRename.Items.Clear()
            cboRename.Items.Add("<subject> - adds the subject as part of the filename")
            cboRename.Items.Add("<conversation topic> add the subject as part of the filename (omits RE: And/Or FW: From subject)")

            cboRename.Items.Add("<sender name> - adds the sender's display name as part of the filename")
            cboRename.Items.Add("<sender address> - adds the sender's email address as part of the filename")
            cboRename.Items.Add("<to name> - adds the recipient(s) as part of the filename")
            cboRename.Items.Add("<to address> - adds the recipient(s) email address as part of the filename")
            cboRename.Items.Add("<sent on behalf of name> - adds the sent on behalf of display name")
            cboRename.Items.Add("<sent on behalf of address> - adds the sent on behalf of email address")
            cboRename.Items.Add("<received date;date/time format> - adds the email received date as part of the filename using the current date time format")
            cboRename.Items.Add("<client submit date;date/time format> - adds the time at which the sender sent the email using the current date time format")
            cboRename.Items.Add("<today date;date/time format> - adds the current date as part of the folder path using the current date time format")
            cboRename.Items.Add("<bates number> - adds the current bates number to the name of the PDF")

            ' If the current text mentions an attachment, the selection falls back to '<subject>'.
            ' Otherwise the previous entry is reselected by its exact string.
            Dim InstPos As Integer = cboRename.Text.IndexOf("attachment", StringComparison.OrdinalIgnoreCase)
            If Not InstPos = -1 Then
                cboRename.SelectedItem = "<subject> - adds the subject as part of the filename"
            Else
                cboRename.SelectedItem = curCBORename
            End If

        Else
            ' The attachment tab list is the main file list plus the three attachment keywords.
            Dim curCBORename As String = cboRename.Text
            cboRename.Items.Clear()
            cboRename.Items.Add("<subject> - adds the subject as part of the filename")
            cboRename.Items.Add("<conversation topic> add the subject as part of the filename (omits RE: And/Or FW: From subject)")

            cboRename.Items.Add("<sender name> - adds the sender's display name as part of the filename")
            cboRename.Items.Add("<sender address> - adds the sender's email address as part of the filename")
            cboRename.Items.Add("<to name> - adds the recipient(s) as part of the filename")
            cboRename.Items.Add("<to address> - adds the recipient(s) email address as part of the filename")
            cboRename.Items.Add("<sent on behalf of name> - adds the sent on behalf of display name")
            cboRename.Items.Add("<sent on behalf of address> - adds the sent on behalf of email address")
            cboRename.Items.Add("<received date;date/time format> - adds the email received date as part of the filename using the current date time format")
            cboRename.Items.Add("<client submit date;date/time format> - adds the time at which the sender sent the email using the current date time format")
            cboRename.Items.Add("<today date;date/time format> - adds the current date as part of the folder path using the current date time format")
            cboRename.Items.Add("<bates number> - adds the current bates number to the name of the PDF")
            cboRename.Items.Add("<append attachment name> - append the name of the attachment without extension to the parent file name")
            cboRename.Items.Add("<attachment name no ext> - the name of the attachment without extension")
            cboRename.Items.Add("<attachment name> - the name of the attachment as the sender specified")

            cboRename.SelectedItem = curCBORename

        End If

    End Sub
    Private Sub txtTemplateAttachmentFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTemplateAttachmentFileName.TextChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    ''' <summary>
    ''' Editing the folder template changes the folder part of the preview path, so the whole
    ''' preview is rebuilt.
    ''' </summary>
    Private Sub txtTemplateFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTemplateFolder.TextChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    Private Sub chkFolderTruncateField_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFolderTruncateField.CheckedChanged
        txtExampleTemplateFilename.Text = ShowRenameIt()
    End Sub

    ''' <summary>
    ''' Builds the same combined format that BtnRenameAdd would insert and applies it to the current
    ''' time. Only a format that makes ToString raise an error is reported as invalid, so letters
    ''' that are copied through literally still pass.
    ''' </summary>
    Private Sub btnValidateRenameFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateRenameFormat.Click
        Dim sTestFormat As String
        Dim sNow As String
        Dim sDateFormat As String
        Dim sTimeFormat As String

        sDateFormat = cboRenameDateFormat.Text
        sTimeFormat = cboRenameTimeFormat.Text

        If sDateFormat.Contains("No date") And sTimeFormat.Contains("No time") Then
            MsgBox("Select Date or Time format.", vbOKOnly, "Invalid Format")
            Exit Sub
        Else

            If sDateFormat.Contains("No date") Then
                sTestFormat = sTimeFormat
            ElseIf sTimeFormat.Contains("No time") Then
                sTestFormat = sDateFormat
            Else
                sTestFormat = sDateFormat & " " & sTimeFormat
            End If
        End If

        ' On Error Resume Next lets a formatting error be read from Err instead of leaving the
        ' handler. The last Err.Clear resets that state before returning.
        On Error Resume Next
        Err.Clear()

        sNow = Now.ToString(sTestFormat)

        If Err.Number <> 0 Then
            MsgBox("This is an invalid format.  Please refer to the help file to learn about the different formats.", vbOKOnly, "Invalid Format")
        Else
            MsgBox("This is a valid format.  Current date and time in that format: " & sNow, vbOKOnly, "Valid Format")

        End If
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same check as btnValidateRenameFormat_Click, using the folder date and time combos.
    ''' </summary>
    Private Sub btnValidateFolderFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateFolderFormat.Click
        Dim sTestFormat As String
        Dim sNow As String
        Dim sDateFormat As String
        Dim sTimeFormat As String

        sDateFormat = cboFolderDateFormat.Text
        sTimeFormat = cboFolderTimeFormat.Text

        If sDateFormat.Contains("No date") And sTimeFormat.Contains("No time") Then
            MsgBox("Select Date or Time format.", vbOKOnly, "Invalid Format")
            Exit Sub
        Else

            If sDateFormat.Contains("No date") Then
                sTestFormat = sTimeFormat
            ElseIf sTimeFormat.Contains("No time") Then
                sTestFormat = sDateFormat
            Else
                sTestFormat = sDateFormat & " " & sTimeFormat
            End If
        End If

        On Error Resume Next
        Err.Clear()

        sNow = Now.ToString(sTestFormat)

        If Err.Number <> 0 Then
            MsgBox("This is an invalid format.  Please refer to the help file to learn about the different formats.", vbOKOnly, "Invalid Format")
        Else
            MsgBox("This is a valid format.  Current date and time in that format: " & sNow, vbOKOnly, "Valid Format")

        End If
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the token the same way as BtnRenameAdd but from the folder formats, and always
    ''' inserts it into the folder template.
    ''' </summary>
    Private Sub BtnFolderAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFolderAdd.Click
        Dim sString As String = String.Empty
        Dim sDateFormat As String
        Dim sTimeFormat As String

        sString = SplitKeyword(cboFolder.Text)

        If sString = "<received date;date/time format>" Or sString = "<client submit date;date/time format>" Or sString = "<today date;date/time format>" Then
            sDateFormat = cboFolderDateFormat.Text
            sTimeFormat = cboFolderTimeFormat.Text

            If sDateFormat.Contains("No date") And sTimeFormat.Contains("No time") Then
                MsgBox("Select Date or Time format.", vbOKOnly, "Invalid Format")
                sString = ""
            Else
                ' Add the date format to sourcesText
                sString = SplitDateTime(sString)

                If sDateFormat.Contains("No date") Then
                    sString = sString & ";" & sTimeFormat & ">"
                ElseIf sTimeFormat.Contains("No time") Then
                    sString = sString & ";" & sDateFormat & ">"
                Else
                    sString = sString & ";" & sDateFormat & " " & sTimeFormat & ">"
                End If


            End If
        End If

        ' Inserting at the caret fires TextChanged, which refreshes the preview. The caret then
        ' moves past the inserted token, so several keywords can be added in a row.
        Dim caretPos As Integer = txtTemplateFolder.SelectionStart

        txtTemplateFolder.Text = txtTemplateFolder.Text.Insert(caretPos, sString)
        txtTemplateFolder.SelectionStart = caretPos + (sString.Length)
    End Sub
End Class
