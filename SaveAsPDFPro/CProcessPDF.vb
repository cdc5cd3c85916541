Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml.Linq
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports BitMiracle.LibTiff.Classic
Imports SaveAsPDFPro.SaveAsPDFShared
Imports ElnetoShared.CYSUtil

''' <summary>Saves mails and files as PDF by a rule; one instance is one worker.</summary>
Public Class CProcessPDF
    Implements IDisposable

    ''' <summary>One job: the mail, its rule and where the job stands.</summary>
    Public Class PassProccesStut
        Public Rule As CRule
        Public SavedFileName As String = ""
        Public Engine As ElnetoInterfaceEngine.IEngineAPI
        Public RdoSession As Redemption.RDOSession
        Public RDOMail As Redemption.RDOMail
        Public index As Integer
        Public CompleteInOrder As Boolean
        Public NextIndexToComplete As Integer
        Public ProgressCount As Integer
        Public BatesNumber As String = ""
    End Class

    Public ReadOnly ProcessInfo As New PassProccesStut()

    ''' <summary>Files whose content is written into a PDF; any other file is kept as it is.</summary>
    Private Shared ReadOnly ImageExtensions As String() = {".png", ".bmp", ".jpg", ".jpeg", ".gif", ".tif", ".tiff"}
    Private Shared ReadOnly TextExtensions As String() = {".txt", ".htm", ".html", ".docx"}

    ''' <summary>Guards the files that several workers write: new file names, the single large PDF, the portfolio.</summary>
    Private Shared ReadOnly FileLock As New Object()
    Private Shared ReadOnly FontLock As New Object()
    ''' <summary>libgdiplus draws text safely on one thread at a time, so the workers draw their TIFF pages one by one.</summary>
    Private Shared ReadOnly DrawLock As New Object()
    Private Shared ReadOnly PromptLock As New Object()
    ''' <summary>The text asked for the folder keyword &lt;prompt for text&gt;, asked once per batch.</summary>
    Private Shared m_folderPromptAnswer As String = ""

    Private Const Margin As Double = 50
    Private Const TiffDpi As Integer = 150
    Private Const BodyFont As String = "Arial"

#Region "Mails"
    ''' <summary>
    ''' Saves ProcessInfo.RDOMail as ProcessInfo.Rule says, then runs the rule's actions. A job that
    ''' must complete in order first waits until NextIndexToComplete, which other threads write,
    ''' reaches its index. ProgressCount is 1 when the mail was saved and 0 when not, and
    ''' SavedFileName holds the file written. It never throws: a failure is logged and counted.
    ''' </summary>
    Public Sub ProcessToPDF()
        Dim info = ProcessInfo
        Dim saved As Boolean = False
        info.ProgressCount = 0
        Try
            If info.CompleteInOrder Then
                Do While Volatile.Read(info.NextIndexToComplete) < info.index
                    Thread.Sleep(20)
                Loop
            End If
            SaveMail(info)
            saved = True
        Catch ex As Exception
            WriteToLog("CProcessPDF.ProcessToPDF", "Could not save job " & info.index & ": " & ex.Message)
        End Try
        Try
            RunActions(info, saved)
        Catch ex As Exception
            WriteToLog("CProcessPDF.ProcessToPDF", "Actions of job " & info.index & " failed: " & ex.Message)
        End Try
        info.ProgressCount = If(saved, 1, 0)
    End Sub

    ''' <summary>Writes the mail's PDF and its attachments, and adds them to the single large PDF and the portfolio.</summary>
    Private Sub SaveMail(info As PassProccesStut)
        Dim rule = info.Rule
        Dim mail = info.RDOMail
        Dim written As New List(Of String)
        Dim mailPdf As String = ""
        If UsesBates(rule) Then
            ' The job takes its numbers at once: one for the mail and, when the rule counts them, one
            ' per attachment. The rule keeps the next free number, and is saved with it after the batch.
            SyncLock FileLock
                info.BatesNumber = rule.PDFFileOptionsBates
                rule.PDFFileOptionsBates = NextBates(rule.PDFFileOptionsBates, 1 + If(rule.PDFFileOptionsIncrementBatesAttachments, CountAttachments(mail), 0))
            End SyncLock
        End If
        Dim folder = SaveFolderOf(mail, rule)
        Directory.CreateDirectory(folder)
        Dim tempFolder = Path.Combine(Path.GetTempPath(), "SaveAsPDFPro-" & Guid.NewGuid().ToString("N"))
        Try
            Dim attachments = ExtractAttachments(mail, tempFolder)
            Dim firstAttachment = If(attachments.Count > 0, Path.GetFileNameWithoutExtension(attachments(0)), "")
            Dim name = PdfFileNameOf(info, firstAttachment)
            ' Without any of the three save options the mail is saved with its attachments, as the
            ' rule editor makes it when only the single large PDF or the portfolio is chosen.
            Dim saveAll = rule.PDFFileOptionsSaveAllAsOneWanted OrElse
                Not (rule.PDFFileOptionsSaveEmailWanted OrElse rule.PDFFileOptionsSaveAttachmentsWanted)
            If saveAll OrElse rule.PDFFileOptionsSaveEmailWanted Then
                Using document = NewDocument(rule)
                    Dim mailFirst = Not IsAfter(rule.PDFFileOptionsIncludeEmailPosition)
                    If mailFirst Then AddMail(document, mail, rule)
                    If saveAll Then
                        For Each file In attachments
                            AddAttachment(document, file, rule)
                        Next
                    End If
                    If Not mailFirst Then AddMail(document, mail, rule)
                    Dim files = SaveFormats(document, folder & name, rule, info.BatesNumber)
                    mailPdf = files(0)
                    written.AddRange(files)
                End Using
            End If
            If rule.PDFFileOptionsSaveAttachmentsWanted Then
                Dim attachmentFolder = If(rule.PDFFileOptionsSaveAttachmentsFolder <> "", YSUtil_FixPath(rule.PDFFileOptionsSaveAttachmentsFolder), folder)
                Directory.CreateDirectory(attachmentFolder)
                Dim bates = info.BatesNumber
                For Each file In attachments
                    If rule.PDFFileOptionsIncrementBatesAttachments Then bates = NextBates(bates, 1)
                    written.AddRange(SaveAttachment(file, attachmentFolder, info, bates))
                Next
            End If
        Finally
            If Directory.Exists(tempFolder) Then Directory.Delete(tempFolder, True)
        End Try

        info.SavedFileName = If(written.Count > 0, written(0), "")

        ' The single large PDF takes the mail's PDF, or the attachments' PDFs when the mail has none;
        ' their TIFFs when the rule saves TIFFs alone.
        If rule.PDFFileOptionsMonolithicFileWanted AndAlso rule.PDFFileOptionsMonolithicFileName <> "" Then
            Dim tifOnly = rule.PDFFileOptionsSaveAsTIFFormatWanted AndAlso Not rule.PDFFileOptionsSaveAsPDFFormatWanted
            AppendToPdf(rule.PDFFileOptionsMonolithicFileName, If(mailPdf <> "", {mailPdf}, written.Where(Function(f) IsPdf(f) OrElse (tifOnly AndAlso IsTif(f)))), rule)
        End If
        If rule.PDFFileOptionsPortfolioWanted AndAlso rule.PortfolioSettingsPDFPortfolioFileName <> "" Then
            AddToPortfolio(rule.PortfolioSettingsPDFPortfolioFileName, written, rule)
        End If
    End Sub

    ''' <summary>True for the position "after": the mail follows the attachments.</summary>
    Private Shared Function IsAfter(position As String) As Boolean
        Return String.Equals(Trim(position), "after", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Writes one attachment into the folder: in the rule's formats when it can be converted, else as
    ''' it is; named by the rule's attachment template when the rule renames and the template gives a name.
    ''' </summary>
    Private Function SaveAttachment(file As String, folder As String, info As PassProccesStut, bates As String) As List(Of String)
        Dim rule = info.Rule
        Dim mail = info.RDOMail
        Dim name = If(rule.PDFFileOptionsRenameWanted, Trim(RenameAttachment(mail, info, Path.GetFileName(file), bates)), "")
        If name = "" Then name = Path.GetFileNameWithoutExtension(file)
        If rule.PDFFileOptionsNativeAttachmentsAlwaysWanted OrElse Not CanConvert(file) Then Return New List(Of String) From {CopyNative(file, folder & name, rule)}
        Using document = NewDocument(rule)
            Dim mailBefore = rule.PDFFileOptionsIncludeEmailWithAttachments AndAlso Not IsAfter(rule.PDFFileOptionsIncludeEmailPosition)
            If mailBefore Then AddMail(document, mail, rule)
            Try
                AddFile(document, file, rule)
            Catch ex As Exception When rule.ExceptionsIncludeFailedAttachmentsWanted
                WriteToLog("CProcessPDF.SaveAttachment", "Keeping " & Path.GetFileName(file) & " as it is: " & ex.Message)
                Return New List(Of String) From {CopyNative(file, folder & name, rule)}
            End Try
            If rule.PDFFileOptionsIncludeEmailWithAttachments AndAlso Not mailBefore Then AddMail(document, mail, rule)
            Return SaveFormats(document, folder & name & ".pdf", rule, bates)
        End Using
    End Function

    ''' <summary>Copies the file as it is to the name given without extension, with the file's own extension.</summary>
    Private Shared Function CopyNative(file As String, nameNoExt As String, rule As CRule) As String
        Dim target = ReserveFile(nameNoExt & Path.GetExtension(file), rule.PDFFileOptionsRenameOverwriteWanted)
        System.IO.File.Copy(file, target, True)
        Return target
    End Function

    ''' <summary>Adds an attachment to a mail's PDF: its pages when it can be converted, else the file itself, embedded.</summary>
    Private Sub AddAttachment(document As PdfDocument, file As String, rule As CRule)
        If rule.PDFFileOptionsNativeAttachmentsAlwaysWanted OrElse Not CanConvert(file) Then
            EmbedFile(document, file)
            Return
        End If
        Try
            AddFile(document, file, rule)
        Catch ex As Exception When rule.ExceptionsIncludeFailedAttachmentsWanted
            WriteToLog("CProcessPDF.AddAttachment", "Keeping " & Path.GetFileName(file) & " as it is: " & ex.Message)
            EmbedFile(document, file)
        End Try
    End Sub

    ''' <summary>Saves the mail's attachments into a folder of their own, one subfolder each; the files in order.</summary>
    Private Shared Function ExtractAttachments(mail As Redemption.RDOMail, folder As String) As List(Of String)
        Dim files As New List(Of String)
        Dim attachments = mail.Attachments
        If attachments Is Nothing Then Return files
        For i = 1 To attachments.Count
            Dim attachment = attachments.Item(i)
            Dim name = YSUtil_MakeValidFileName(attachment.FileName).Trim()
            If name = "" Then name = "attachment" & i
            Dim attachmentFolder = Path.Combine(folder, i.ToString())
            Directory.CreateDirectory(attachmentFolder)
            attachment.SaveAsFile(Path.Combine(attachmentFolder, name))
            files.Add(Path.Combine(attachmentFolder, name))
        Next
        Return files
    End Function

    Private Shared Function CountAttachments(mail As Redemption.RDOMail) As Integer
        Dim attachments = mail.Attachments
        Return If(attachments Is Nothing, 0, attachments.Count)
    End Function

    ''' <summary>
    ''' The PDF's name: the one chosen in the prompt, else the rule's rename template, else the
    ''' subject; always ending in ".pdf".
    ''' </summary>
    Private Shared Function PdfFileNameOf(info As PassProccesStut, firstAttachmentNameNoExt As String) As String
        Dim name = Trim(info.SavedFileName)
        If name = "" AndAlso info.Rule.PDFFileOptionsRenameWanted Then
            name = Trim(RenameIt(info.RDOMail, info, firstAttachmentNameNoExt))
        End If
        If name = "" Then
            name = YSUtil_MakeValidFileName(Trim(info.RDOMail.Subject))
            If name = "" Then name = "[no email subject]"
        End If
        If Not name.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase) Then name &= ".pdf"
        Return name
    End Function

    ''' <summary>The rule's save folder, with the folder template below it when the rule wants folders.</summary>
    Private Shared Function SaveFolderOf(mail As Redemption.RDOMail, rule As CRule) As String
        Dim folder = rule.PDFFileOptionsSaveFolder
        If folder = "" Then folder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        folder = YSUtil_FixPath(folder)
        If rule.PDFFileOptionsFolderWanted AndAlso rule.PDFFileOptionsFolderKeywords <> "" Then
            folder = YSUtil_FixPath(folder & FolderFromTemplate(mail, rule))
        End If
        Return folder
    End Function

    ''' <summary>
    ''' Fills the folder template with the mail's values. Date keywords carry their format after a
    ''' ";" (&lt;received date;yyyyMMdd&gt;), and "/" and ":" in a date become "-". Each value is cut
    ''' to the rule's field length when it truncates fields.
    ''' </summary>
    Private Shared Function FolderFromTemplate(mail As Redemption.RDOMail, rule As CRule) As String
        Dim limit = If(rule.PDFFileOptionsFolderTruncateFields, CInt(rule.PDFFileOptionsFolderTruncateFieldsCount), 32000)
        Dim fit As Func(Of String, String) = Function(value As String) As String
                                                 value = YSUtil_MakeValidFileName(If(value, "")).Trim()
                                                 Return If(value.Length > limit, value.Substring(0, limit), value)
                                             End Function
        Dim folder = rule.PDFFileOptionsFolderKeywords
        folder = ReplaceDateKeyword(folder, "<received date", mail.ReceivedTime, fit)
        folder = ReplaceDateKeyword(folder, "<client submit date", mail.SentOn, fit)
        folder = ReplaceDateKeyword(folder, "<today date", Now, fit)
        folder = ReplaceKeyword(folder, "<mailbox name>", Function() fit(MailboxOf(mail)))
        folder = ReplaceKeyword(folder, "<mimic outlook folder>", Function() String.Join("\", OutlookFolderOf(mail).Select(fit)))
        folder = ReplaceKeyword(folder, "<conversation topic>", Function() fit(mail.ConversationTopic))
        folder = ReplaceKeyword(folder, "<conversation id MD5 hash>", Function()
                                                                          Using md5 = System.Security.Cryptography.MD5.Create()
                                                                              Return String.Concat(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(If(mail.ConversationID, ""))).Select(Function(b) b.ToString("x2")))
                                                                          End Using
                                                                      End Function)
        folder = ReplaceKeyword(folder, "<conversation id>", Function() fit(mail.ConversationID))
        folder = ReplaceKeyword(folder, "<prompt for text>", Function() fit(FolderPromptText()))
        Return folder
    End Function

    ''' <summary>The text for &lt;prompt for text&gt;: asked for at the first mail of a batch, then reused.</summary>
    Private Shared Function FolderPromptText() As String
        SyncLock PromptLock
            If m_FolderPromptForText Then
                m_folderPromptAnswer = InputBox("Text to add to the folder path:", "Save As PDF Pro", m_folderPromptAnswer)
                m_FolderPromptForText = False
            End If
            Return m_folderPromptAnswer
        End SyncLock
    End Function

    ''' <summary>The mail's Outlook folders below the mailbox, e.g. Inbox, Projects; none for a mail from a file.</summary>
    Private Shared Function OutlookFolderOf(mail As Redemption.RDOMail) As IEnumerable(Of String)
        If mail.Parent Is Nothing Then Return New String() {}
        Return mail.Parent.FolderPath.TrimStart("\"c).Split("\"c).Skip(1)
    End Function

    ''' <summary>The name of the mailbox the mail is in; "" for a mail from a file.</summary>
    Private Shared Function MailboxOf(mail As Redemption.RDOMail) As String
        If mail.Parent Is Nothing Then Return ""
        Return mail.Parent.FolderPath.TrimStart("\"c).Split("\"c)(0)
    End Function

    ''' <summary>True when a rename template or the footer shows the Bates number.</summary>
    Private Shared Function UsesBates(rule As CRule) As Boolean
        Dim templates = rule.PDFFileOptionsRenameKeywords & rule.PDFFileOptionsAttachmentsRenameKeywords
        Return templates.IndexOf("<bates number>", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
            (rule.ActionsWatermarkFooterWanted AndAlso
             {rule.ActionsWatermarkFooterLeft, rule.ActionsWatermarkFooterCenter, rule.ActionsWatermarkFooterRight}.Any(
                Function(f) String.Equals(f, "Bates Number", StringComparison.OrdinalIgnoreCase)))
    End Function

    ''' <summary>The Bates number count places on, keeping its width: "00000009" gives "00000010".</summary>
    Private Shared Function NextBates(bates As String, count As Integer) As String
        Dim number As Long
        If Not Long.TryParse(bates, number) Then Return bates
        Return (number + count).ToString().PadLeft(bates.Length, "0"c)
    End Function

    ''' <summary>
    ''' After the save: the program or built-in copy/move, the print request, the category, the read
    ''' state and the move to a folder; after a failure the failure category and the exceptions folder.
    ''' </summary>
    Private Shared Sub RunActions(info As PassProccesStut, saved As Boolean)
        Dim rule = info.Rule
        Dim mail = info.RDOMail
        If saved Then
            If info.SavedFileName <> "" Then
                If rule.ActionsExecuteProgramWanted Then ExecuteProgram(info)
                If rule.ActionsPrintWanted AndAlso info.Engine IsNot Nothing Then
                    Dim answer = info.Engine.YSSendMessageToModule("AutoPrintPro", "Print;" & rule.ActionsAutoPrintProRule & ";" & info.SavedFileName)
                    WriteToLog("CProcessPDF.RunActions", "Print " & info.SavedFileName & " by " & rule.ActionsAutoPrintProRule & ": " & answer)
                End If
            End If
            If mail Is Nothing Then Return
            If rule.ActionsCategorySuccessfulWanted Then AddCategory(mail, rule.ActionsCategoriesSuccessful)
            mail.UnRead = rule.ActionsPostProcessEmail <> OutlookEmailProcessingStatus.MarkAsRead
            mail.Save()
            If rule.ActionsMoveToFolderWanted AndAlso rule.ActionsMoveToFolderEntryId <> "" AndAlso info.RdoSession IsNot Nothing Then
                mail.Move(info.RdoSession.GetFolderFromID(rule.ActionsMoveToFolderEntryId, rule.ActionsMoveToFolderStoreId))
            End If
        ElseIf mail IsNot Nothing Then
            If rule.ActionsCategoryFailureWanted Then
                AddCategory(mail, rule.ActionsCategoriesFailure)
                mail.Save()
            End If
            If rule.ExceptionsMoveWanted AndAlso rule.ExceptionsMoveToFolderEntryId <> "" AndAlso info.RdoSession IsNot Nothing Then
                mail.Move(info.RdoSession.GetFolderFromID(rule.ExceptionsMoveToFolderEntryId, rule.ExceptionsMoveToFolderStoreId))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the rule's program: the custom command with %1 standing for the PDF, or the built-in
    ''' copy or move of the PDF into a folder (after a move SavedFileName is the new path).
    ''' </summary>
    Private Shared Sub ExecuteProgram(info As PassProccesStut)
        Dim rule = info.Rule
        Dim file = info.SavedFileName
        If rule.ActionsExecuteCustomWanted Then
            Dim command = Trim(rule.ActionsExecuteCustom)
            If command = "" Then Return
            Dim at = command.IndexOf("%1")
            Dim program = If(at >= 0, command.Substring(0, at), command).Trim().Trim(""""c)
            Dim arguments = If(at >= 0, command.Substring(at).Replace("%1", """" & file & """"), """" & file & """")
            Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False})?.Dispose()
        ElseIf rule.ActionsExecuteBuiltInFolder <> "" Then
            Dim folder = YSUtil_FixPath(rule.ActionsExecuteBuiltInFolder)
            Directory.CreateDirectory(folder)
            Dim target = ReserveFile(folder & Path.GetFileName(file), rule.PDFFileOptionsRenameOverwriteWanted)
            If String.Equals(Trim(rule.ActionsExecuteBuiltInCommand), "Move", StringComparison.OrdinalIgnoreCase) Then
                System.IO.File.Delete(target)
                System.IO.File.Move(file, target)
                info.SavedFileName = target
            Else
                System.IO.File.Copy(file, target, True)
            End If
        End If
    End Sub

    ''' <summary>Gives the mail the category, unless it is "(none)" or the mail has it already.</summary>
    Private Shared Sub AddCategory(mail As Redemption.RDOMail, category As String)
        category = Trim(category)
        If category = "" OrElse category = "(none)" Then Return
        Dim categories = If(mail.Categories, "").Split(","c).Select(Function(c) c.Trim()).Where(Function(c) c <> "").ToList()
        If categories.Contains(category, StringComparer.OrdinalIgnoreCase) Then Return
        categories.Add(category)
        mail.Categories = String.Join(", ", categories)
    End Sub

    ''' <summary>
    ''' Writes the mail onto new pages: the mailbox name and the header block when the rule wants
    ''' them, then the body, with page numbers as set.
    ''' </summary>
    Private Shared Sub AddMail(document As PdfDocument, mail As Redemption.RDOMail, rule As CRule)
        Dim regular = NewFont(BodyFont, 10, XFontStyleEx.Regular)
        Dim bold = NewFont(BodyFont, 10, XFontStyleEx.Bold)
        Using writer As New PageWriter(document, rule)
            If rule.EmailSettingsIncludeAccountNameWanted AndAlso MailboxOf(mail) <> "" Then
                writer.WriteText(MailboxOf(mail), NewFont(BodyFont, 12, XFontStyleEx.Bold))
                writer.Skip(6)
            End If
            If rule.EmailSettingsIncludeHeaderWanted Then
                Dim withAddresses = If(rule.EmailSettingsHeaderStyle, "").IndexOf("addresses", StringComparison.OrdinalIgnoreCase) >= 0
                Dim sender = mail.SenderName
                If withAddresses AndAlso mail.SenderEmailAddress <> "" AndAlso mail.SenderEmailAddress <> sender Then sender &= " <" & mail.SenderEmailAddress & ">"
                writer.WriteText(sender, regular, "From:", bold)
                If mail.SentOn <> Date.MinValue Then writer.WriteText(mail.SentOn.ToString("dddd, MMMM d, yyyy h:mm tt"), regular, "Sent:", bold)
                For Each line In {New With {.Label = "To:", .Type = Microsoft.Office.Interop.Outlook.OlMailRecipientType.olTo},
                                  New With {.Label = "Cc:", .Type = Microsoft.Office.Interop.Outlook.OlMailRecipientType.olCC}}
                    Dim names = RecipientsOf(mail, line.Type, withAddresses)
                    If names <> "" Then writer.WriteText(names, regular, line.Label, bold)
                Next
                writer.WriteText(mail.Subject, regular, "Subject:", bold)
                Dim attachments = mail.Attachments
                If attachments IsNot Nothing AndAlso attachments.Count > 0 Then
                    writer.WriteText(String.Join("; ", Enumerable.Range(1, attachments.Count).Select(Function(i) attachments.Item(i).FileName)), regular, "Attachments:", bold)
                End If
                writer.Skip(4)
                writer.Line()
                writer.Skip(8)
            End If
            Dim body = If(mail.Body, "")
            If body.Trim() = "" Then body = HtmlToText(If(mail.HTMLBody, ""))
            writer.WriteText(body, regular)
            If rule.EmailSettingsPageNumbersWanted Then writer.NumberPages(rule, NewFont(BodyFont, 9, XFontStyleEx.Regular))
        End Using
    End Sub

    ''' <summary>The recipients of one kind, as names or as "name &lt;address&gt;", joined with "; ".</summary>
    Private Shared Function RecipientsOf(mail As Redemption.RDOMail, type As Microsoft.Office.Interop.Outlook.OlMailRecipientType, withAddresses As Boolean) As String
        Dim names As New List(Of String)
        For Each recipient As Microsoft.Office.Interop.Outlook.Recipient In mail.Recipients
            If recipient.Type <> type Then Continue For
            names.Add(If(withAddresses AndAlso recipient.Address <> "" AndAlso recipient.Address <> recipient.Name, recipient.Name & " <" & recipient.Address & ">", recipient.Name))
        Next
        Return String.Join("; ", names)
    End Function
#End Region

#Region "Files"
    ''' <summary>
    ''' Appends the files, in order, to the PDF, which is made when missing: the pages of PDF files,
    ''' images, text and HTML as text, Word files as their text. True when written; a file that can't
    ''' be read or converted leaves the PDF as it was and gives False.
    ''' </summary>
    Public Function SaveToMonolithicPDFFile(pdfFileName As String, files As List(Of String)) As Boolean
        Try
            AppendToPdf(pdfFileName, files, If(ProcessInfo.Rule, New CRule()))
            Return True
        Catch ex As Exception
            WriteToLog("CProcessPDF.SaveToMonolithicPDFFile", "Could not write " & pdfFileName & ": " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the files as they are to the PDF portfolio, which is made when missing, behind a cover
    ''' page, in the rule's layout and with its password. True when written; a file that can't be
    ''' read gives False.
    ''' </summary>
    Public Function SaveToPDFPortfolio(portfolioFileName As String, files As List(Of String)) As Boolean
        Try
            AddToPortfolio(portfolioFileName, files, If(ProcessInfo.Rule, New CRule()))
            Return True
        Catch ex As Exception
            WriteToLog("CProcessPDF.SaveToPDFPortfolio", "Could not write " & portfolioFileName & ": " & ex.Message)
            Return False
        End Try
    End Function

    Private Shared Function CanConvert(file As String) As Boolean
        Dim extension = Path.GetExtension(file).ToLowerInvariant()
        Return extension = ".pdf" OrElse ImageExtensions.Contains(extension) OrElse TextExtensions.Contains(extension)
    End Function

    Private Shared Function IsPdf(file As String) As Boolean
        Return Path.GetExtension(file).Equals(".pdf", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function IsTif(file As String) As Boolean
        Return Path.GetExtension(file).Equals(".tif", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Adds a file's content on new pages. The whole file is read first, so a file that can't be
    ''' read throws before any page is added.
    ''' </summary>
    Private Shared Sub AddFile(document As PdfDocument, file As String, rule As CRule)
        Dim extension = Path.GetExtension(file).ToLowerInvariant()
        If extension = ".pdf" Then
            Using source = PdfReader.Open(file, PdfDocumentOpenMode.Import)
                For Each page As PdfPage In source.Pages
                    document.AddPage(page)
                Next
            End Using
        ElseIf ImageExtensions.Contains(extension) Then
            Dim frames = ImageFrames(file)
            For Each frame In frames
                Using writer As New PageWriter(document, rule), image = XImage.FromStream(frame)
                    writer.DrawImage(image)
                End Using
            Next
        ElseIf TextExtensions.Contains(extension) Then
            Dim content As String
            Select Case extension
                Case ".docx" : content = DocxText(file)
                Case ".txt" : content = System.IO.File.ReadAllText(file)
                Case Else : content = HtmlToText(System.IO.File.ReadAllText(file))
            End Select
            Using writer As New PageWriter(document, rule)
                writer.WriteText(content, NewFont(BodyFont, 10, XFontStyleEx.Regular))
            End Using
        Else
            Throw New NotSupportedException(Path.GetFileName(file) & " can't be converted to PDF.")
        End If
    End Sub

    ''' <summary>The frames of an image file (the pages of a TIFF), each as a PNG stream.</summary>
    Private Shared Function ImageFrames(file As String) As List(Of MemoryStream)
        Dim frames As New List(Of MemoryStream)
        Using image = Drawing.Image.FromFile(file)
            Dim count = 1
            Try
                count = image.GetFrameCount(Drawing.Imaging.FrameDimension.Page)
            Catch ex As Exception
            End Try
            For i = 0 To count - 1
                If count > 1 Then image.SelectActiveFrame(Drawing.Imaging.FrameDimension.Page, i)
                Dim stream As New MemoryStream()
                image.Save(stream, Drawing.Imaging.ImageFormat.Png)
                stream.Position = 0
                frames.Add(stream)
            Next
        End Using
        Return frames
    End Function

    ''' <summary>The text of a Word (.docx) file, one line per paragraph.</summary>
    Private Shared Function DocxText(file As String) As String
        Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Using zip As New ZipArchive(System.IO.File.OpenRead(file), ZipArchiveMode.Read)
            Dim entry = zip.GetEntry("word/document.xml")
            If entry Is Nothing Then Throw New InvalidDataException(Path.GetFileName(file) & " is not a Word document.")
            Using stream = entry.Open()
                Dim paragraphs = XDocument.Load(stream).Descendants(w + "p").Select(
                    Function(p) String.Concat(p.Descendants().Select(
                        Function(e) If(e.Name = w + "t", e.Value, If(e.Name = w + "tab", vbTab, If(e.Name = w + "br", vbLf, ""))))))
                Return String.Join(vbLf, paragraphs)
            End Using
        End Using
    End Function

    ''' <summary>The text a browser would show for an HTML document, with line breaks for its blocks.</summary>
    Private Shared Function HtmlToText(html As String) As String
        Dim text = Regex.Replace(html, "\s+", " ")
        text = Regex.Replace(text, "<(script|style|head|title)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase)
        text = Regex.Replace(text, "<br\s*/?>|</(p|div|tr|li|h[1-6]|table|blockquote)\s*>", vbLf, RegexOptions.IgnoreCase)
        text = Regex.Replace(text, "<[^>]*>", "")
        text = WebUtility.HtmlDecode(text)
        text = Regex.Replace(text, " *\n *", vbLf)
        Return Regex.Replace(text, "\n{3,}", vbLf & vbLf).Trim()
    End Function

    Private Shared Sub EmbedFile(document As PdfDocument, file As String)
        document.AddEmbeddedFile(Path.GetFileName(file), New MemoryStream(System.IO.File.ReadAllBytes(file)))
    End Sub
#End Region

#Region "PDF documents"
    ''' <summary>A new document with the rule's PDF version and compression.</summary>
    Private Shared Function NewDocument(rule As CRule) As PdfDocument
        EnsureFonts()
        Dim document As New PdfDocument()
        Select Case Trim(rule.EmailSettingsPDFVersion).ToLowerInvariant()
            Case "v1.4" : document.Version = 14
            Case "v1.5" : document.Version = 15
            Case "v1.6" : document.Version = 16
        End Select
        document.Options.CompressContentStreams = True
        Select Case Trim(rule.EmailSettingsCompressionLevel).ToLowerInvariant()
            Case "best" : document.Options.FlateEncodeMode = PdfFlateEncodeMode.BestCompression
            Case "low", "lowest" : document.Options.FlateEncodeMode = PdfFlateEncodeMode.BestSpeed
        End Select
        Return document
    End Function

    ''' <summary>A new portfolio: a cover page and the collection entry that shows the embedded files in the rule's layout.</summary>
    Private Shared Function NewPortfolio(rule As CRule) As PdfDocument
        Dim document = NewDocument(rule)
        Using writer As New PageWriter(document, rule)
            writer.WriteText("PDF Portfolio", NewFont(BodyFont, 16, XFontStyleEx.Bold))
            writer.Skip(8)
            writer.WriteText("This PDF holds its documents as embedded files. Open it in a PDF reader that shows portfolios or attachments to see them.", NewFont(BodyFont, 10, XFontStyleEx.Regular))
        End Using
        Dim collection As New PdfDictionary(document)
        collection.Elements.SetName("/Type", "/Collection")
        Select Case Trim(rule.PortfolioSettingsPDFPortfolioLayout).ToLowerInvariant()
            Case "tile" : collection.Elements.SetName("/View", "/T")
            Case "hidden" : collection.Elements.SetName("/View", "/H")
            Case Else : collection.Elements.SetName("/View", "/D")
        End Select
        document.Internals.Catalog.Elements("/Collection") = collection
        SetPassword(document, rule.PortfolioSettingsPassword)
        Return document
    End Function

    Private Shared Sub SetPassword(document As PdfDocument, password As String)
        If password = "" Then Return
        document.SecuritySettings.UserPassword = password
        document.SecuritySettings.OwnerPassword = password
    End Sub

    ''' <summary>
    ''' Puts the rule's watermark footer on every page and writes the document to a file of that
    ''' name, or to the next free "name (2).pdf" unless the rule overwrites. Answers the file written.
    ''' </summary>
    Private Shared Function SaveDocument(document As PdfDocument, fileName As String, rule As CRule, bates As String) As String
        Dim target = ReserveFile(fileName, rule.PDFFileOptionsRenameOverwriteWanted)
        AddFooters(document, target, rule, bates)
        Try
            document.Save(target)
        Catch
            File.Delete(target)
            Throw
        End Try
        Return target
    End Function

    ''' <summary>
    ''' Writes the document in the rule's formats: the PDF, a TIFF of its pages of the same name with
    ''' the extension ".tif", or both; the PDF alone when the rule chooses neither. Answers the files
    ''' written, the PDF first.
    ''' </summary>
    Private Shared Function SaveFormats(document As PdfDocument, fileName As String, rule As CRule, bates As String) As List(Of String)
        Dim files As New List(Of String)
        If rule.PDFFileOptionsSaveAsPDFFormatWanted OrElse Not rule.PDFFileOptionsSaveAsTIFFormatWanted Then files.Add(SaveDocument(document, fileName, rule, bates))
        If rule.PDFFileOptionsSaveAsTIFFormatWanted Then
            Dim target = ReserveFile(Path.ChangeExtension(fileName, ".tif"), rule.PDFFileOptionsRenameOverwriteWanted)
            Try
                Dim pdf As Byte()
                If files.Count > 0 Then
                    pdf = File.ReadAllBytes(files(0))
                Else
                    AddFooters(document, target, rule, bates)
                    Using stream As New MemoryStream()
                        document.Save(stream, False)
                        pdf = stream.ToArray()
                    End Using
                End If
                WriteTiff(pdf, target)
            Catch
                File.Delete(target)
                Throw
            End Try
            files.Add(target)
        End If
        Return files
    End Function

    ''' <summary>Puts the rule's watermark footer on every page; its file name fields show target.</summary>
    Private Shared Sub AddFooters(document As PdfDocument, target As String, rule As CRule, bates As String)
        If rule.ActionsWatermarkFooterWanted Then
            Dim size As Double
            If Not Double.TryParse(rule.ActionsWatermarkFooterFontSize, size) OrElse size <= 0 Then size = 10
            Dim style = If(rule.ActionsWatermarkFooterFontBold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(rule.ActionsWatermarkFooterFontItalic, XFontStyleEx.Italic, XFontStyleEx.Regular)
            Dim font = NewFont(rule.ActionsWatermarkFooterFont, size, style)
            For i = 0 To document.PageCount - 1
                Dim page = document.Pages(i)
                Using gfx = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append)
                    Dim y = page.Height.Point - 12
                    Dim left = FooterText(rule.ActionsWatermarkFooterLeft, target, i + 1, bates, rule)
                    Dim center = FooterText(rule.ActionsWatermarkFooterCenter, target, i + 1, bates, rule)
                    Dim right = FooterText(rule.ActionsWatermarkFooterRight, target, i + 1, bates, rule)
                    gfx.DrawString(left, font, XBrushes.Gray, Margin, y)
                    gfx.DrawString(center, font, XBrushes.Gray, (page.Width.Point - gfx.MeasureString(center, font).Width) / 2, y)
                    gfx.DrawString(right, font, XBrushes.Gray, page.Width.Point - Margin - gfx.MeasureString(right, font).Width, y)
                End Using
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the pages of the PDF into one TIFF, one RGB image a page at TiffDpi: the page's
    ''' pictures and its text on white. LibTiff writes the pages, which libgdiplus can't.
    ''' </summary>
    Private Shared Sub WriteTiff(pdf As Byte(), fileName As String)
        Using source = UglyToad.PdfPig.PdfDocument.Open(pdf), output = Tiff.Open(fileName, "w")
            For Each page In source.GetPages()
                Using image = RenderPage(page)
                    output.SetField(TiffTag.IMAGEWIDTH, image.Width)
                    output.SetField(TiffTag.IMAGELENGTH, image.Height)
                    output.SetField(TiffTag.SAMPLESPERPIXEL, 3)
                    output.SetField(TiffTag.BITSPERSAMPLE, 8)
                    output.SetField(TiffTag.PHOTOMETRIC, Photometric.RGB)
                    output.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
                    output.SetField(TiffTag.ORIENTATION, Orientation.TOPLEFT)
                    output.SetField(TiffTag.COMPRESSION, Compression.LZW)
                    output.SetField(TiffTag.ROWSPERSTRIP, 64)
                    output.SetField(TiffTag.XRESOLUTION, CDbl(TiffDpi))
                    output.SetField(TiffTag.YRESOLUTION, CDbl(TiffDpi))
                    output.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH)
                    output.SetField(TiffTag.SUBFILETYPE, FileType.PAGE)
                    output.SetField(TiffTag.PAGENUMBER, page.Number - 1, source.NumberOfPages)
                    Dim bits = image.LockBits(New Drawing.Rectangle(0, 0, image.Width, image.Height), Drawing.Imaging.ImageLockMode.ReadOnly, Drawing.Imaging.PixelFormat.Format24bppRgb)
                    Dim row(bits.Stride - 1) As Byte
                    For y = 0 To image.Height - 1
                        Runtime.InteropServices.Marshal.Copy(bits.Scan0 + y * bits.Stride, row, 0, bits.Stride)
                        For x = 0 To image.Width - 1
                            ' GDI+ keeps its pixels as blue, green, red.
                            Dim blue = row(3 * x)
                            row(3 * x) = row(3 * x + 2)
                            row(3 * x + 2) = blue
                        Next
                        output.WriteScanline(row, y)
                    Next
                    image.UnlockBits(bits)
                    output.WriteDirectory()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>A picture of one PDF page: its images where they stand, then its letters, in black, at their size.</summary>
    Private Shared Function RenderPage(page As UglyToad.PdfPig.Content.Page) As Drawing.Bitmap
        Dim scale = TiffDpi / 72.0
        Dim image As New Drawing.Bitmap(CInt(page.Width * scale), CInt(page.Height * scale), Drawing.Imaging.PixelFormat.Format24bppRgb)
        SyncLock DrawLock
            Dim fonts As New Dictionary(Of String, Drawing.Font)
            Using gfx = Drawing.Graphics.FromImage(image)
                gfx.Clear(Drawing.Color.White)
                gfx.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                For Each picture In page.GetImages()
                    Dim png As Byte() = Nothing
                    If Not picture.TryGetPng(png) Then Continue For
                    Using bitmap = Drawing.Image.FromStream(New MemoryStream(png))
                        Dim box = picture.Bounds
                        gfx.DrawImage(bitmap, CSng(box.Left * scale), CSng((page.Height - box.Top) * scale), CSng(box.Width * scale), CSng(box.Height * scale))
                    End Using
                Next
                For Each letter In page.Letters
                    If letter.Value.Trim() = "" Then Continue For
                    Dim style = If(If(letter.FontName, "").IndexOf("Bold", StringComparison.OrdinalIgnoreCase) >= 0, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular)
                    Dim size = CSng(Math.Max(1, letter.PointSize * scale))
                    Dim key = size & "/" & style
                    If Not fonts.ContainsKey(key) Then fonts(key) = New Drawing.Font(BodyFont, size, style, Drawing.GraphicsUnit.Pixel)
                    Dim font = fonts(key)
                    Dim ascent = font.Size * font.FontFamily.GetCellAscent(style) / font.FontFamily.GetEmHeight(style)
                    gfx.DrawString(letter.Value, font, Drawing.Brushes.Black, CSng(letter.StartBaseLine.X * scale), CSng((page.Height - letter.StartBaseLine.Y) * scale - ascent), Drawing.StringFormat.GenericTypographic)
                Next
            End Using
            For Each font In fonts.Values
                font.Dispose()
            Next
        End SyncLock
        Return image
    End Function

    ''' <summary>The text of one footer field ("Filename", "Page Number", "Custom Text 1"...); "" for "-None-".</summary>
    Private Shared Function FooterText(field As String, fileName As String, page As Integer, bates As String, rule As CRule) As String
        Select Case Trim(field).ToLowerInvariant()
            Case "filename" : Return Path.GetFileNameWithoutExtension(fileName)
            Case "filename + ext" : Return Path.GetFileName(fileName)
            Case "page number" : Return page.ToString()
            Case "page text + page number" : Return "Page " & page
            Case "bates number" : Return bates
            Case "custom text 1" : Return rule.ActionsWatermarkFooterCustomText1
            Case "custom text 2" : Return rule.ActionsWatermarkFooterCustomText2
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' The file name to write to: fileName itself when it is free or may be overwritten, else
    ''' "name (2).pdf" and so on. The name is taken at once with an empty file, so two workers never
    ''' pick the same one.
    ''' </summary>
    Private Shared Function ReserveFile(fileName As String, overwrite As Boolean) As String
        SyncLock FileLock
            Dim target = fileName
            If Not overwrite Then
                Dim number = 2
                Do While File.Exists(target)
                    target = fileName.Substring(0, fileName.Length - Path.GetExtension(fileName).Length) & " (" & number & ")" & Path.GetExtension(fileName)
                    number += 1
                Loop
            End If
            File.WriteAllBytes(target, New Byte() {})
            Return target
        End SyncLock
    End Function

    ''' <summary>Appends the pages of the PDFs to the single large PDF, which is made when missing.</summary>
    Private Shared Sub AppendToPdf(targetFile As String, pdfs As IEnumerable(Of String), rule As CRule)
        SyncLock FileLock
            Dim folder = Path.GetDirectoryName(targetFile)
            If folder <> "" Then Directory.CreateDirectory(folder)
            Using document = If(File.Exists(targetFile) AndAlso New FileInfo(targetFile).Length > 0,
                                PdfReader.Open(New MemoryStream(File.ReadAllBytes(targetFile)), PdfDocumentOpenMode.Modify),
                                NewDocument(rule))
                For Each pdf In pdfs
                    AddFile(document, pdf, rule)
                Next
                document.Save(targetFile)
            End Using
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds the files to the portfolio, which is made when missing. PDFsharp starts a new list of
    ''' embedded files in a document it opens, so the portfolio is written anew with the files it
    ''' held and the new ones.
    ''' </summary>
    Private Shared Sub AddToPortfolio(portfolioFile As String, files As IEnumerable(Of String), rule As CRule)
        SyncLock FileLock
            Dim folder = Path.GetDirectoryName(portfolioFile)
            If folder <> "" Then Directory.CreateDirectory(folder)
            Dim held As New List(Of KeyValuePair(Of String, Byte()))
            If File.Exists(portfolioFile) AndAlso New FileInfo(portfolioFile).Length > 0 Then
                Dim stream As New MemoryStream(File.ReadAllBytes(portfolioFile))
                Using existing = If(rule.PortfolioSettingsPassword = "",
                                    PdfReader.Open(stream, PdfDocumentOpenMode.Import),
                                    PdfReader.Open(stream, rule.PortfolioSettingsPassword, PdfDocumentOpenMode.Import))
                    Dim names = existing.Internals.Catalog.Elements.GetDictionary("/Names")?.Elements.GetDictionary("/EmbeddedFiles")?.Elements.GetArray("/Names")
                    For i = 0 To If(names Is Nothing, 0, names.Elements.Count \ 2) - 1
                        Dim data = names.Elements.GetDictionary(2 * i + 1).Elements.GetDictionary("/EF").Elements.GetDictionary("/F").Stream.UnfilteredValue
                        held.Add(New KeyValuePair(Of String, Byte())(names.Elements.GetString(2 * i), data))
                    Next
                End Using
            End If
            Using document = NewPortfolio(rule)
                For Each entry In held
                    document.AddEmbeddedFile(entry.Key, New MemoryStream(entry.Value))
                Next
                For Each file In files
                    EmbedFile(document, file)
                Next
                document.Save(portfolioFile)
            End Using
        End SyncLock
    End Sub

    ''' <summary>Makes PDFsharp take its fonts from the machine's font files, once per process.</summary>
    Private Shared Sub EnsureFonts()
        SyncLock FontLock
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New SystemFontResolver()
        End SyncLock
    End Sub

    Private Shared Function NewFont(family As String, size As Double, style As XFontStyleEx) As XFont
        Return New XFont(If(family = "", BodyFont, family), size, style, New XPdfFontOptions(PdfFontEncoding.Unicode))
    End Function

    ''' <summary>Lays out text and images onto new pages of the rule's paper size, adding pages as they fill.</summary>
    Private Class PageWriter
        Implements IDisposable

        Private ReadOnly m_document As PdfDocument
        Private ReadOnly m_letter As Boolean
        Private ReadOnly m_pages As New List(Of PdfPage)
        Private m_page As PdfPage
        Private m_gfx As XGraphics
        Private m_y As Double

        Public Sub New(document As PdfDocument, rule As CRule)
            m_document = document
            m_letter = rule.EmailSettingsPaperSizeLetter = Microsoft.Office.Interop.Word.WdPaperSize.wdPaperLetter
            NewPage()
        End Sub

        Private ReadOnly Property Width As Double
            Get
                Return m_page.Width.Point - 2 * Margin
            End Get
        End Property

        Private Sub NewPage()
            m_gfx?.Dispose()
            m_page = m_document.AddPage()
            m_page.Size = If(m_letter, PdfSharp.PageSize.Letter, PdfSharp.PageSize.A4)
            m_gfx = XGraphics.FromPdfPage(m_page)
            m_pages.Add(m_page)
            m_y = Margin
        End Sub

        Public Sub Skip(points As Double)
            m_y += points
        End Sub

        Public Sub Line()
            m_gfx.DrawLine(XPens.Gray, Margin, m_y, Margin + Width, m_y)
        End Sub

        ''' <summary>Writes text wrapped to the page width; a label, when given, stands left of its first line.</summary>
        Public Sub WriteText(text As String, font As XFont, Optional label As String = "", Optional labelFont As XFont = Nothing)
            Dim indent = If(label = "", 0, 80)
            Dim lineHeight = font.Size * 1.25
            Dim first = True
            For Each paragraph In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbTab, "    ").Split(ChrW(10))
                Dim rest = paragraph.TrimEnd()
                Do
                    If m_y + lineHeight > m_page.Height.Point - Margin Then NewPage()
                    Dim length = FitLength(rest, font, Width - indent)
                    If first AndAlso label <> "" Then m_gfx.DrawString(label, labelFont, XBrushes.Black, Margin, m_y + font.Size)
                    first = False
                    m_gfx.DrawString(rest.Substring(0, length), font, XBrushes.Black, Margin + indent, m_y + font.Size)
                    m_y += lineHeight
                    rest = rest.Substring(length).TrimStart()
                Loop While rest <> ""
            Next
        End Sub

        ''' <summary>How many characters of text fit into width, broken after a space where there is one.</summary>
        Private Function FitLength(text As String, font As XFont, width As Double) As Integer
            If text = "" OrElse m_gfx.MeasureString(text, font).Width <= width Then Return text.Length
            Dim low = 1, high = text.Length
            Do While low < high
                Dim middle = (low + high + 1) \ 2
                If m_gfx.MeasureString(text.Substring(0, middle), font).Width <= width Then low = middle Else high = middle - 1
            Loop
            Dim space = text.LastIndexOf(" "c, low - 1)
            Return If(space > 0, space + 1, low)
        End Function

        ''' <summary>Draws the image on its page, scaled down to fit inside the margins.</summary>
        Public Sub DrawImage(image As XImage)
            Dim height = m_page.Height.Point - 2 * Margin
            Dim scale = Math.Min(1, Math.Min(Width / image.PointWidth, height / image.PointHeight))
            m_gfx.DrawImage(image, Margin, Margin, image.PointWidth * scale, image.PointHeight * scale)
        End Sub

        ''' <summary>Writes "Page n of m" on the pages written, at the rule's position and alignment.</summary>
        Public Sub NumberPages(rule As CRule, font As XFont)
            m_gfx.Dispose()
            m_gfx = Nothing
            For i = 0 To m_pages.Count - 1
                Using gfx = XGraphics.FromPdfPage(m_pages(i), XGraphicsPdfPageOptions.Append)
                    Dim text = "Page " & (i + 1) & " of " & m_pages.Count
                    Dim textWidth = gfx.MeasureString(text, font).Width
                    Dim pageWidth = m_pages(i).Width.Point
                    Dim x As Double
                    Select Case Trim(rule.EmailSettingsPageNumbersAlignment).ToLowerInvariant()
                        Case "left" : x = Margin
                        Case "center" : x = (pageWidth - textWidth) / 2
                        Case Else : x = pageWidth - Margin - textWidth
                    End Select
                    Dim top = String.Equals(Trim(rule.EmailSettingsPageNumberPosition), "Top", StringComparison.OrdinalIgnoreCase)
                    gfx.DrawString(text, font, XBrushes.Black, x, If(top, Margin / 2, m_pages(i).Height.Point - Margin / 2))
                End Using
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_gfx?.Dispose()
            m_gfx = Nothing
        End Sub
    End Class
#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
