Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>
''' The rename and folder options of a rule (opened from the rule editor, itself opened from UC1), the
''' name Process Now offers for a mail of a renaming rule, and the keyword rules of RenameIt.
''' </summary>
Public Class RenameTests

    ''' <summary>
    ''' The tag ties a stored rule to its button: this is the rule that the page's
    ''' cmdEditToolbarButtonSaveAsPDF opens in the editor.
    ''' </summary>
    Private Const ToolbarRule As String = "Save As PDF (toolbar button)"
    ''' <summary>
    ''' This is the rule that Process Now applies. The Process Now test stores it with a prompt
    ''' before saving, so the name it offers can be read from the save dialog.
    ''' </summary>
    Private Const BatchRule As String = "Windows PDF Process Now Conversion (options button)"

    ''' <summary>Stores one rule with this tag, as the editor or a restore would have.</summary>
    Private Shared Sub StoreRule(tag As String, setUp As Action(Of CRule))
        ' Every rule stored by this helper gets id 1, and this one rule is the only one passed to
        ' StoreRules. setUp runs before storing, so the page reads the finished options when it
        ' opens.
        Dim rule = NewRule(1, tag)
        setUp(rule)
        StoreRules(rule)
    End Sub

    ''' <summary>
    ''' Opens the toolbar rule in the editor from UC1, then its rename options through the button named
    ''' optionsButton; inRenameOptions acts on that dialog and must close it, afterEditor then answers
    ''' the editor (OK or Cancel). Message boxes titled okBoxes, in that order, are answered OK on
    ''' the way: gives their texts.
    ''' </summary>
    Private Shared Function EditRenameOptions(box As Sandbox, driver As ModalDriver, optionsButton As String, inRenameOptions As Action(Of Form), afterEditor As String, ParamArray okBoxes() As String) As List(Of String)
        ' Collects the texts of the OK boxes in the order they come up, for the caller to compare.
        Dim said As New List(Of String)
        ' Answers are queued in the order the dialogs appear: the editor first presses the options
        ' button, which brings up the rename options dialog on top of it.
        driver.Answer("frmEditRule", Sub(f) Press(f, optionsButton)).Answer("frmRenameOptions", inRenameOptions)
        ' The boxes are raised by buttons pressed inside inRenameOptions, so their replies are
        ' queued after that dialog's answer and before the editor's second answer.
        For Each title In okBoxes
            driver.Reply(title, "OK", said)
        Next
        ' This is a second answer for the same editor. Once the options dialog has closed, the
        ' editor is answered again with afterEditor, which ends it.
        driver.Answer("frmEditRule", Sub(f) Press(f, afterEditor))
        ' All the dialogs run during this one press, which is why every answer has to be queued
        ' before it.
        Using window = box.ShowPage()
            Press(window, "cmdEditToolbarButtonSaveAsPDF")
        End Using
        ' Checked only after the page is disposed, once every queued answer has had its chance to
        ' run.
        driver.Check()
        Return said
    End Function

    ''' <summary>Types the characters into the box as the keyboard would, one WM_CHAR each.</summary>
    Private Shared Sub TypeKeys(target As TextBox, text As String)
        ' WndProc is protected, so reflection is used to hand the message straight to the box's
        ' own processing, where the form's key handlers can filter it.
        Dim wndProc = GetType(TextBox).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each c In text
            ' The character code travels in WParam. Reading Handle creates the native box if it
            ' does not exist yet.
            Dim keyMessage = Message.Create(target.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
            ' The call is synchronous, so Text already reflects each key by the time the loop
            ' ends.
            wndProc.Invoke(target, New Object() {keyMessage})
        Next
    End Sub

    ''' <summary>
    ''' One editor session shows the dialog twice, first through the folder options button and then
    ''' through the rename options button, and each visit records the selected tab. The rule wants
    ''' renaming but no save folder, and the expectations show the warning label only on the folder
    ''' side.
    ''' </summary>
    <Fact>
    Public Sub RenameAndFolderOptionsOpenOnTheAskedTabWithTheRulesTemplates()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' Values are set as the rule stores them: the truncate count is text, and the dialog
            ' shows it as the Decimal 40.
            StoreRule(ToolbarRule, Sub(r)
                                       r.PDFFileOptionsRenameWanted = True
                                       r.PDFFileOptionsRenameKeywords = "<subject>-<bates number>"
                                       r.PDFFileOptionsFolderKeywords = "<received date;yyyy>"
                                       r.PDFFileOptionsRenameTruncateFieldsCount = "40"
                                   End Sub)
            ' These are filled by handlers that run while a dialog is open, and they are checked
            ' only after all the dialogs have closed.
            Dim renameTab = "", folderTab = "", template = "", folderTemplate = "", count As Decimal
            Dim renameWarning, folderWarning As Boolean
            ' Queued before the helper's own answers, so the editor is sent to the folder options
            ' first and only then to the rename options.
            driver.Answer("frmEditRule", Sub(f) Press(f, "cmdPDFFileOptionsFolderOptions")).
                  Answer("frmRenameOptions", Sub(f)
                                                 folderTab = Find.Control(Of TabControl)(f, "DockingTabFileAndFolder").SelectedTab.Name
                                                 folderTemplate = Find.Control(Of TextBox)(f, "txtTemplateFolder").Text
                                                 folderWarning = Find.Control(Of Label)(f, "lblWarningFolder").Visible
                                                 ' Closing hands control back to the editor, which
                                                 ' the next queued editor answer needs.
                                                 f.Close()
                                             End Sub)
            ' cmdCancel ends the editor, since nothing here needs saving.
            EditRenameOptions(box, driver, "cmdPDFFileOptionsRenameOptions",
                              Sub(f)
                                  renameTab = Find.Control(Of TabControl)(f, "DockingTabFileAndFolder").SelectedTab.Name
                                  template = Find.Control(Of TextBox)(f, "txtTemplateFileName").Text
                                  count = Find.Control(Of NumericUpDown)(f, "NumericRenameTruncateCount").Value
                                  renameWarning = Find.Control(Of Label)(f, "lblWarningRename").Visible
                                  f.Close()
                              End Sub, "cmdCancel")

            Assert.Equal("TabPageWindowsFolderOptions", folderTab)
            Assert.Equal("<received date;yyyy>", folderTemplate)
            Assert.True(folderWarning)
            Assert.Equal("TabPageFileRenameOptions", renameTab)
            Assert.Equal("<subject>-<bates number>", template)
            Assert.Equal(40D, count)
            Assert.False(renameWarning)
        End Using
    End Sub

    <Fact>
    Public Sub AddingAKeywordPutsItAtTheCursorWithTheChosenFormats()
        Using box As New Sandbox(), driver As New ModalDriver()
            StoreRule(ToolbarRule, Sub(r)
                                       r.PDFFileOptionsRenameKeywords = "AB"
                                       r.PDFFileOptionsFolderKeywords = "X"
                                   End Sub)
            Dim fileName = "", attachmentName = "", folder = "", unchanged = ""
            Dim said = EditRenameOptions(box, driver, "cmdPDFFileOptionsRenameOptions",
                                         Sub(f)
                                             Dim template = Find.Control(Of TextBox)(f, "txtTemplateFileName")
                                             ' The cursor goes between A and B. Each Add inserts
                                             ' at the cursor and leaves the cursor after the
                                             ' inserted keyword.
                                             template.SelectionStart = 1
                                             ' The date and time formats are joined with a space
                                             ' inside the keyword, so yyyyMMdd and HH:mm give
                                             ' <received date;yyyyMMdd HH:mm>.
                                             Find.Control(Of ComboBox)(f, "cboRename").SelectedIndex = 8   ' <received date;...>
                                             Find.Control(Of ComboBox)(f, "cboRenameDateFormat").Text = "yyyyMMdd"
                                             Find.Control(Of ComboBox)(f, "cboRenameTimeFormat").Text = "HH:mm"
                                             Press(f, "BtnRenameAdd")
                                             ' The cursor now sits after the date keyword, so the
                                             ' subject lands right behind it and before B.
                                             Find.Control(Of ComboBox)(f, "cboRename").SelectedIndex = 0   ' <subject>
                                             Press(f, "BtnRenameAdd")
                                             fileName = template.Text

                                             ' Neither a date nor a time: a message, and nothing is added.
                                             Find.Control(Of ComboBox)(f, "cboRename").SelectedIndex = 10  ' <today date;...>
                                             Find.Control(Of ComboBox)(f, "cboRenameDateFormat").Text = "No date"
                                             Find.Control(Of ComboBox)(f, "cboRenameTimeFormat").Text = "No time"
                                             ' This raises a box titled Invalid Format. The helper
                                             ' answers it OK, and its text is the one expected in
                                             ' said.
                                             Press(f, "BtnRenameAdd")
                                             unchanged = template.Text

                                             ' The second tab of DockingTabRename makes Add write
                                             ' into the attachment template instead of the file
                                             ' name template.
                                             Find.Control(Of TabControl)(f, "DockingTabRename").SelectedIndex = 1
                                             Dim attachment = Find.Control(Of TextBox)(f, "txtTemplateAttachmentFileName")
                                             attachment.Text = "-"
                                             ' The cursor is placed before the dash, so the
                                             ' keyword ends up in front of it.
                                             attachment.SelectionStart = 0
                                             Find.Control(Of ComboBox)(f, "cboRename").SelectedIndex = 13  ' <attachment name no ext>
                                             Press(f, "BtnRenameAdd")
                                             attachmentName = attachment.Text

                                             Dim folderTemplate = Find.Control(Of TextBox)(f, "txtTemplateFolder")
                                             folderTemplate.SelectionStart = 1
                                             ' With No date, only the time format goes into the
                                             ' keyword and no space is added, so HH gives
                                             ' <received date;HH>, inserted after the X.
                                             Find.Control(Of ComboBox)(f, "cboFolder").SelectedIndex = 2  ' <received date;...>
                                             Find.Control(Of ComboBox)(f, "cboFolderDateFormat").Text = "No date"
                                             Find.Control(Of ComboBox)(f, "cboFolderTimeFormat").Text = "HH"
                                             Press(f, "BtnFolderAdd")
                                             folder = folderTemplate.Text
                                             f.Close()
                                         End Sub, "cmdCancel", "Invalid Format")

            Assert.Equal("A<received date;yyyyMMdd HH:mm><subject>B", fileName)
            Assert.Equal(fileName, unchanged)
            Assert.Equal({"Select Date or Time format."}, said)
            Assert.Equal("<attachment name no ext>-", attachmentName)
            Assert.Equal("X<received date;HH>", folder)
        End Using
    End Sub

    ''' <summary>
    ''' Each validate press raises one box, answered in the order of the titles passed to the
    ''' helper. A valid format shows the current moment formatted with it, and with No time that is
    ''' the date alone, hence today.
    ''' </summary>
    <Fact>
    Public Sub ValidateFormatSaysWhetherTheDateAndTimeFormatIsValid()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' The rule keeps its defaults, since only the dialog's format boxes matter here.
            StoreRule(ToolbarRule, Sub(r) Return)
            Dim today = Now.ToString("yyyy.MM.dd")
            Dim said = EditRenameOptions(box, driver, "cmdPDFFileOptionsRenameOptions",
                                         Sub(f)
                                             Find.Control(Of ComboBox)(f, "cboRenameDateFormat").Text = "yyyy.MM.dd"
                                             Find.Control(Of ComboBox)(f, "cboRenameTimeFormat").Text = "No time"
                                             Press(f, "btnValidateRenameFormat")
                                             ' An unclosed quote can't format a date.
                                             Find.Control(Of ComboBox)(f, "cboRenameTimeFormat").Text = "HH 'h"
                                             ' The date format is still yyyy.MM.dd, so the joined
                                             ' format is the date plus the broken time part, and
                                             ' it fails as a whole.
                                             Press(f, "btnValidateRenameFormat")
                                             Find.Control(Of ComboBox)(f, "cboRenameDateFormat").Text = "No date"
                                             Find.Control(Of ComboBox)(f, "cboRenameTimeFormat").Text = "No time"
                                             ' With neither part chosen, the box gives the same
                                             ' text that Add gives in that case.
                                             Press(f, "btnValidateRenameFormat")
                                             Find.Control(Of ComboBox)(f, "cboFolderDateFormat").Text = "yyyy.MM.dd"
                                             Find.Control(Of ComboBox)(f, "cboFolderTimeFormat").Text = "No time"
                                             ' The folder side validates its own pair of boxes and
                                             ' reports in the same words.
                                             Press(f, "btnValidateFolderFormat")
                                             f.Close()
                                         End Sub, "cmdCancel", "Valid Format", "Invalid Format", "Invalid Format", "Valid Format")

            Assert.Equal({"This is a valid format.  Current date and time in that format: " & today,
                          "This is an invalid format.  Please refer to the help file to learn about the different formats.",
                          "Select Date or Time format.",
                          "This is a valid format.  Current date and time in that format: " & today}, said)
        End Using
    End Sub

    ''' <summary>
    ''' A preview is read right after each change, so the list shows what every step adds. The save
    ''' folder and the folder template come before the file name, and .pdf is appended.
    ''' </summary>
    <Fact>
    Public Sub PreviewFollowsTheTemplatesTruncationAndTab()
        Using box As New Sandbox(), driver As New ModalDriver()
            StoreRule(ToolbarRule, Sub(r)
                                       r.PDFFileOptionsFolderWanted = True
                                       r.PDFFileOptionsSaveFolder = "/pdf/"
                                       r.PDFFileOptionsRenameKeywords = "<subject>"
                                       r.PDFFileOptionsFolderKeywords = "<mimic outlook folder>/"
                                       r.PDFFileOptionsAttachmentsRenameKeywords = " - <append attachment name>"
                                   End Sub)
            Dim previews As New List(Of String)
            EditRenameOptions(box, driver, "cmdPDFFileOptionsRenameOptions",
                              Sub(f)
                                  Dim preview = Find.Control(Of TextBox)(f, "txtExampleTemplateFilename")
                                  previews.Add(preview.Text)
                                  ' The upper-case sender keyword still resolves in the preview,
                                  ' so letter case does not matter.
                                  Find.Control(Of TextBox)(f, "txtTemplateFileName").Text = "<SENDER NAME>-<to name>"
                                  previews.Add(preview.Text)
                                  Find.Control(Of CheckBox)(f, "chkRenameTruncateField").Checked = True
                                  ' At 30 the To list keeps two names: 10 and 13 characters make
                                  ' 23, and the third name, 12 long, would bring it to 35, which
                                  ' is not under 30.
                                  Find.Control(Of NumericUpDown)(f, "NumericRenameTruncateCount").Value = 30
                                  previews.Add(preview.Text)
                                  ' The new folder template replaces the mailbox folder part, so
                                  ' the mailbox name and a dash now sit between the save folder
                                  ' and the file name.
                                  Find.Control(Of TextBox)(f, "txtTemplateFolder").Text = "<mailbox name>-"
                                  previews.Add(preview.Text)
                                  ' On the attachment tab, the preview adds the attachment
                                  ' template after the file name.
                                  Find.Control(Of TabControl)(f, "DockingTabRename").SelectedIndex = 1
                                  previews.Add(preview.Text)
                                  f.Close()
                              End Sub, "cmdCancel")

            Assert.Equal({"/pdf/Inbox/RE Here is the expense report for last month.pdf",
                          "/pdf/Inbox/Bob Jones-John Smith; Jenny Johnson; Don Williams; Rebbeca Brown.pdf",
                          "/pdf/Inbox/Bob Jones-John Smith; Jenny Johnson.pdf",
                          "/pdf/bob.jones@mycompany.com-Bob Jones-John Smith; Jenny Johnson.pdf",
                          "/pdf/bob.jones@mycompany.com-Bob Jones-John Smith; Jenny Johnson - MonthlyExpenses.pdf"}, previews)
        End Using
    End Sub

    <Fact>
    Public Sub BatesBoxTakesDigitsOnly()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' The stored Bates number is 0042, and the typing is appended to it.
            StoreRule(ToolbarRule, Sub(r) r.PDFFileOptionsBates = "0042")
            Dim bates = ""
            EditRenameOptions(box, driver, "cmdPDFFileOptionsRenameOptions",
                              Sub(f)
                                  Dim batesBox = Find.Control(Of TextBox)(f, "txtBates")
                                  ' The cursor is placed at the end so the typed characters follow
                                  ' the existing digits.
                                  batesBox.Select(batesBox.Text.Length, 0)
                                  TypeKeys(batesBox, "1a2-b 3")
                                  bates = batesBox.Text
                                  f.Close()
                              End Sub, "cmdCancel")

            ' Only 1, 2 and 3 of the typed text got in; the letters, the dash and the space were
            ' refused.
            Assert.Equal("0042123", bates)
        End Using
    End Sub

    ''' <summary>
    ''' Every field of the dialog is set, then cmdExit writes them into the rule being edited. The
    ''' editor's OK stores that rule, and StoredRules reads it back.
    ''' </summary>
    <Fact>
    Public Sub ExitStoresTheOptionsInTheRuleAndTheEditorsOkKeepsThem()
        Using box As New Sandbox(), driver As New ModalDriver()
            StoreRule(ToolbarRule, Sub(r) r.PDFFileOptionsBates = "00000001")
            ' The folder options button opens the same dialog, so the rename fields can be set
            ' from it too.
            EditRenameOptions(box, driver, "cmdPDFFileOptionsFolderOptions",
                              Sub(f)
                                  Find.Control(Of TextBox)(f, "txtTemplateFileName").Text = "<subject>-<bates number>"
                                  Find.Control(Of TextBox)(f, "txtTemplateAttachmentFileName").Text = "<attachment name>"
                                  Find.Control(Of TextBox)(f, "txtTemplateFolder").Text = "<today date;yyyy>/"
                                  Find.Control(Of ComboBox)(f, "cboRenameDateFormat").Text = "yyyyMMdd"
                                  Find.Control(Of ComboBox)(f, "cboRenameTimeFormat").Text = "HH:mm"
                                  Find.Control(Of ComboBox)(f, "cboFolderDateFormat").Text = "MM"
                                  Find.Control(Of ComboBox)(f, "cboFolderTimeFormat").Text = "No time"
                                  Find.Control(Of CheckBox)(f, "chkOverwriteWanted").Checked = True
                                  Find.Control(Of CheckBox)(f, "chkRenameTruncateField").Checked = True
                                  Find.Control(Of NumericUpDown)(f, "NumericRenameTruncateCount").Value = 40
                                  Find.Control(Of CheckBox)(f, "chkFolderTruncateField").Checked = True
                                  Find.Control(Of NumericUpDown)(f, "NumericFolderTruncateCount").Value = 60
                                  Find.Control(Of TextBox)(f, "txtBates").Text = "00000777"
                                  Find.Control(Of CheckBox)(f, "chkIncrementBates").Checked = True
                                  ' cmdExit closes the dialog itself, as the helper requires of
                                  ' inRenameOptions.
                                  Press(f, "cmdExit")
                              End Sub, "cmdOk")

            ' The counts come back as text, so 40 and 60 are stored as strings.
            Dim rule = StoredRules().FindByTag(ToolbarRule)
            Assert.Equal("<subject>-<bates number>", rule.PDFFileOptionsRenameKeywords)
            Assert.Equal("<attachment name>", rule.PDFFileOptionsAttachmentsRenameKeywords)
            Assert.Equal("<today date;yyyy>/", rule.PDFFileOptionsFolderKeywords)
            Assert.Equal({"yyyyMMdd", "HH:mm", "MM", "No time"}, {rule.PDFFileOptionsRenameDateFormat, rule.PDFFileOptionsRenameTimeFormat, rule.PDFFileOptionsFolderDateFormat, rule.PDFFileOptionsFolderTimeFormat})
            Assert.True(rule.PDFFileOptionsRenameOverwriteWanted)
            Assert.True(rule.PDFFileOptionsRenameTruncateFields)
            Assert.Equal("40", rule.PDFFileOptionsRenameTruncateFieldsCount)
            Assert.True(rule.PDFFileOptionsFolderTruncateFields)
            Assert.Equal("60", rule.PDFFileOptionsFolderTruncateFieldsCount)
            Assert.Equal("00000777", rule.PDFFileOptionsBates)
            Assert.True(rule.PDFFileOptionsIncrementBatesAttachments)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowOffersTheNameTheRenameTemplateGivesTheMail()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' The mail sits in the Inbox of the sandbox mailbox, and the four settings below
            ' describe one Process Now folder pointing at it.
            WriteMail(Path.Combine(box.Mailbox, "Inbox", "budget.eml"))
            box.SetSetting("ProcessNowFolderCount", "1")
            box.SetSetting("ProcessNowFolderName0", "Inbox")
            box.SetSetting("ProcessNowFolderEntryId0", "Inbox")
            box.SetSetting("ProcessNowFolderStoreId0", "Mailbox")
            StoreRule(BatchRule, Sub(r)
                                     r.PDFFileOptionsSaveFolder = box.Folder & "/"
                                     ' Asking before saving brings up the save dialog, in which
                                     ' the offered name can be read.
                                     r.PDFFileOptionsPromptBeforeFolderSaveWanted = True
                                     r.PDFFileOptionsRenameWanted = True
                                     r.PDFFileOptionsRenameKeywords = "<sender name> - <subject> <received date;yyyy/MM/dd> <bates number>"
                                     ' The Bates number goes into the name as stored, with its
                                     ' leading zeros kept.
                                     r.PDFFileOptionsBates = "0007"
                                 End Sub)
            Dim offered = ""
            driver.Answer("Choose where to save the PDF file", Sub(f)
                                                                   ' The name is read from the first combo box of the
                                                                   ' save dialog whose style allows typing.
                                                                   offered = ModalDriver.AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text
                                                                   ModalDriver.ClickButton(f, "Cancel")
                                                               End Sub).Click("Save As PDF Pro", "OK")
            Using window = box.ShowPage()
                ' cmdProcessNow2 opens the Process Now form, whose own button then starts the run
                ' on the listed folder.
                Press(window, "cmdProcessNow2")
                Press(OpenForm("frmProcessNow"), "cmdProcessNow")
            End Using
            driver.Check()

            ' The subject loses its colons, slash and question mark, and the date's slashes become
            ' dashes. The date is in local time because the mail's date is given with a zero
            ' offset.
            Assert.Equal("Tom Davis - RE Budget Q1Q2 " & MailDate.LocalDateTime.ToString("yyyy-MM-dd") & " 0007", offered)
        End Using
    End Sub

#Region "RenameIt's keyword rules"

    ''' <summary>
    ''' The mail's date with a zero offset. The expectations convert it with LocalDateTime, since
    ''' names are built from local time.
    ''' </summary>
    Private Shared ReadOnly MailDate As New DateTimeOffset(2024, 3, 5, 9, 7, 0, TimeSpan.Zero)

    ''' <summary>A mail sent by Tom Davis for Bob Jones to three To recipients and one Cc.</summary>
    Private Shared Sub WriteMail(file As String)
        ' Headers are joined with CRLF, with a blank line before the body and a final CRLF. The
        ' invariant culture keeps the day and month names in English. Sender differs from From, so
        ' the sender keywords and the on-behalf keywords can be told apart.
        System.IO.File.WriteAllText(file, String.Join(vbCrLf, {
            "From: ""Bob Jones"" <bob.jones@example.com>",
            "Sender: ""Tom Davis"" <tom.davis@example.com>",
            "To: ""John Smith"" <john.smith@example.com>, ""Jenny Johnson"" <jenny.johnson@example.com>, ""Don Williams"" <don.williams@example.com>",
            "Cc: ""Carl Cole"" <carl.cole@example.com>",
            "Subject: RE: Budget: Q1/Q2?",
            "Date: " & MailDate.ToString("ddd, dd MMM yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & " +0000",
            "MIME-Version: 1.0",
            "Content-Type: text/plain; charset=utf-8",
            "",
            "The budget."}) & vbCrLf)
    End Sub

    ''' <summary>RenameIt on the sample mail with this template, truncation count (0: off) and Bates number.</summary>
    Private Shared Function Rename(template As String, Optional truncate As Integer = 0, Optional bates As String = "", Optional attachment As String = "") As String
        Using box As New Sandbox()
            ' Each call gets its own sandbox, so the file and anything else it leaves behind are
            ' dropped when the call returns.
            Dim file = Path.Combine(box.Folder, "mail.eml")
            WriteMail(file)
            Dim mail = New Redemption.RDOSession().GetMessageFromMsgFile(file)
            Dim info As New SaveAsPDFPro.CProcessPDF.PassProccesStut()
            ' Truncation is switched on only for a positive count. The count is stored as text
            ' either way, so 0 gives "0" with truncation off.
            info.Rule = New CRule() With {.PDFFileOptionsRenameKeywords = template, .PDFFileOptionsRenameTruncateFields = truncate > 0, .PDFFileOptionsRenameTruncateFieldsCount = CStr(truncate)}
            info.BatesNumber = bates
            ' The attachment name is passed straight to RenameIt rather than taken from the mail,
            ' which has no attachment.
            Return GlobalShared.RenameIt(mail, info, attachment)
        End Using
    End Function

    <Fact>
    Public Sub DateKeywordsTakeTheFormatAfterTheirSemicolon()
        ' Each keyword takes its own format, and a repeated keyword is replaced at each place.
        ' Slashes and colons become dashes, so yyyy/MM/dd HH:mm comes out like yyyy-MM-dd HH-mm.
        Dim sent = MailDate.LocalDateTime
        Assert.Equal(sent.ToString("yyyy-MM-dd HH-mm") & " " & sent.ToString("yyyy") & " " & sent.ToString("yyyy-MM-dd HH-mm"),
                     Rename("<received date;yyyy/MM/dd HH:mm> <client submit date;yyyy> <received date;yyyy/MM/dd HH:mm>"))
        ' No format, or more than one ";": the general format, still with "-" for "/" and ":".
        Dim general = sent.ToString("").Replace("/", "-").Replace(":", "-")
        ' An empty format string gives the culture's general date and time pattern, which is what
        ' both keywords fall back to.
        Assert.Equal(general & " " & general, Rename("<received date> <client submit date;yyyy;MM>"))
        ' The today keyword uses the moment of renaming, not any date from the mail.
        Assert.Equal(Now.ToString("yyyy"), Rename("<today date;yyyy>"))
    End Sub

    <Fact>
    Public Sub KeywordsAreReplacedInAnyLetterCase()
        ' Upper, mixed and lower case are all accepted. The conversation topic is the subject
        ' without its RE prefix, and both attachment keywords drop the colon of in:voice.
        Assert.Equal("RE Budget Q1Q2 Budget Q1Q2 Tom Davis tom.davis@example.com Bob Jones bob.jones@example.com 0042 invoice invoice",
                     Rename("<SUBJECT> <Conversation Topic> <Sender Name> <sender ADDRESS> <Sent On Behalf Of Name> <sent on behalf of address> <Bates Number> <Attachment Name No Ext> <append attachment name>",
                            bates:="0042", attachment:="in:voice"))
    End Sub

    <Fact>
    Public Sub RecipientListsStopBeforeTheTruncateCount()
        ' Without truncation the limit is 250: all three To names, and no Cc.
        Assert.Equal("John Smith; Jenny Johnson; Don Williams", Rename("<to name>"))
        ' 10 + 13 is not under 23, so only the first name, which is always taken.
        Assert.Equal("John Smith", Rename("<to name>", truncate:=23))
        ' At 24 the second name fits, because 23 is under 24. The third name, 12 more, would reach
        ' 35.
        Assert.Equal("John Smith; Jenny Johnson", Rename("<to name>", truncate:=24))
        ' Addresses follow the same rule: the first two are 22 and 25 characters, and 47 is not
        ' under 47.
        Assert.Equal("john.smith@example.com", Rename("<TO ADDRESS>", truncate:=47))
        ' At 48 the second address fits.
        Assert.Equal("john.smith@example.com; jenny.johnson@example.com", Rename("<to address>", truncate:=48))
    End Sub

    <Fact>
    Public Sub InvalidCharactersAreRemovedAndLongNamesCut()
        ' The asterisk, question mark and bar are dropped without leaving a space.
        Assert.Equal("ab cd RE Budget Q1Q2", Rename("a*b? c|d <subject>"))
        ' Names are cut to 251 characters, and a name of exactly 251 is kept whole.
        Assert.Equal(New String("x"c, 251), Rename(New String("x"c, 252)))
        Assert.Equal(New String("x"c, 251), Rename(New String("x"c, 251)))
    End Sub

    <Fact>
    Public Sub NoNameWhenTheTemplateGivesNothingOrCannotBeApplied()
        ' An empty template gives an empty name.
        Assert.Equal("", Rename(""))
        ' A format that cannot format the date yields no name at all, not a partial one.
        Assert.Equal("", Rename("<received date;yyyy 'h>"))
    End Sub

#End Region

End Class
