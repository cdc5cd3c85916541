Imports System.IO
Imports System.IO.Compression
Imports System.Windows.Forms
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports SaveAsPDFPro
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>Saving mails and files as PDF: UC1's file conversions, Process Now on both tabs, and the rules they rest on.</summary>
Public Class ProcessTests

    ''' <summary>
    ''' The four tags link the stored rules to the runs: SaveRule stores a rule under one of these
    ''' tags, and the jobs tests later read it back through StoredRules().FindByTag with the same
    ''' string.
    ''' </summary>
    Private Const MonolithicTag As String = "Windows Monolithic Conversion (options button)"
    Private Const PortfolioTag As String = "Windows PDF Portfolio Conversion (options button)"
    Private Const ProcessNowTag As String = "Windows PDF Process Now Conversion (options button)"
    Private Const ProcessMsgTag As String = "Windows PDF Process MSG Now Conversion (options button)"

#Region "Jobs"
    <Fact>
    Public Sub ConvertWindowsFilesToOnePdfFileAppendsEveryChosenFile()
        Using box As New Sandbox(), driver As New ModalDriver()
            Dim output = Path.Combine(box.Folder, "out", "all.pdf")
            SaveRule(MonolithicTag, Sub(r)
                                        r.PDFFileOptionsMonolithicFileWanted = True
                                        r.PDFFileOptionsMonolithicFileName = output
                                    End Sub)
            ' ConvertFiles runs twice against the same output path. The second run rewrites the
            ' same sample files, and its pages must follow the first run's pages in all.pdf rather
            ' than replace them.
            ConvertFiles(box, driver, "cmdGeneralConversions")
            ConvertFiles(box, driver, "cmdGeneralConversions")
            ' 2 pages of the PDF, then one each for the text, the image, the HTML and the Word file; twice.
            Dim once = {200.0, 200.0, 612.0, 612.0, 612.0, 612.0}
            ' Six pages per run, twelve in all. PdfBytes(200) gives two pages 200 points wide. The
            ' text, image, HTML and Word files each give one page 612 points wide.
            Assert.Equal(once.Concat(once), PageWidths(output))
            ' A DateLastUsed later than Date.MinValue shows that the run stamped the stored rule
            ' it picked by tag.
            Assert.NotEqual(Date.MinValue, StoredRules().FindByTag(MonolithicTag).DateLastUsed)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWindowsFilesToPdfPortfolioAddsEveryChosenFile()
        Using box As New Sandbox(), driver As New ModalDriver()
            Dim output = Path.Combine(box.Folder, "out", "portfolio.pdf")
            SaveRule(PortfolioTag, Sub(r)
                                       r.PDFFileOptionsPortfolioWanted = True
                                       r.PortfolioSettingsPDFPortfolioFileName = output
                                   End Sub)
            ConvertFiles(box, driver, "cmdPDFPortfolioConversions")
            ' Both runs add the same five names. The expected sequence places each name next to
            ' its repeat (a.pdf, a.pdf, b.txt, ...), because EmbeddedNames returns the keys in the
            ' order the document's name array stores them.
            ConvertFiles(box, driver, "cmdPDFPortfolioConversions")
            ' The portfolio lists its files by name.
            Assert.Equal({"a.pdf", "b.txt", "c.png", "d.html", "e.docx"}.SelectMany(Function(n) {n, n}), EmbeddedNames(output))
            Assert.NotEqual(Date.MinValue, StoredRules().FindByTag(PortfolioTag).DateLastUsed)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowSavesEveryMailOfTheChosenFolderInItsSortOrder()
        Using box As New Sandbox(), driver As New ModalDriver()
            Dim inbox = Path.Combine(box.Mailbox, "Inbox")
            ' File order (1, 2, 3), subject order and sent-date order all differ. Alpha is the
            ' earliest, Bravo the middle and Charlie the latest, so only a sort by sent date gives
            ' the order asserted below.
            WriteEml(Path.Combine(inbox, "1.eml"), "Alpha", #3/1/2024#, ("note.txt", Text.Encoding.UTF8.GetBytes("a note")))
            WriteEml(Path.Combine(inbox, "2.eml"), "Charlie", #3/3/2024#)
            WriteEml(Path.Combine(inbox, "3.eml"), "Bravo", #3/2/2024#)
            Dim pdfFolder = Directory.CreateDirectory(Path.Combine(box.Folder, "pdf")).FullName
            Dim attachmentFolder = Directory.CreateDirectory(Path.Combine(box.Folder, "attachments")).FullName
            SaveRule(ProcessNowTag, Sub(r)
                                        r.PDFFileOptionsSaveEmailWanted = True
                                        r.PDFFileOptionsSaveAttachmentsWanted = True
                                        ' The rule's folders end with a trailing slash, as in
                                        ' every rule built here.
                                        r.PDFFileOptionsSaveFolder = pdfFolder & "/"
                                        r.PDFFileOptionsSaveAttachmentsFolder = attachmentFolder & "/"
                                        ' With both prompt flags set, each mail brings up the
                                        ' save-file dialog followed by a Browse For Folder box, so
                                        ' answers must be queued before the run starts.
                                        r.PDFFileOptionsPromptBeforeFolderSaveWanted = True
                                        r.PDFFileOptionsPromptBeforeFolderSaveAttachmentsWanted = True
                                    End Sub)
            ' "SentOn " as the sort combo lists it, with its trailing space.
            box.SetSetting("SortOrder", "SentOn ")
            box.SetSetting("DescendingSort", "True")
            Dim suggested As New List(Of String)
            ' Three rounds are queued, one per mail. Each round records the name the save dialog
            ' suggests, accepts that name unchanged, and then OKs the folder box.
            For i = 1 To 3
                driver.Answer("Choose where to save the PDF file", Sub(f)
                                                                       suggested.Add(ModalDriver.FileNameBox(f).Text)
                                                                       ModalDriver.ChooseFile(f, ModalDriver.FileNameBox(f).Text)
                                                                   End Sub).Click("Browse For Folder", "OK")
            Next
            ' Ticking the check box in the closing box is what makes
            ' ExceptionSuppressSuccessWanted become "True", as checked further down.
            driver.Answer("Save As PDF Pro", Sub(f) DontShowAgain(f))
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                Dim form = ProcessInbox(box, window)

                ' driver.Done is asserted right after the click returns, so the whole batch,
                ' including every queued dialog, has run by then.
                Assert.True(driver.Done)
                ' The descending SentOn sort gives Charlie, Bravo, Alpha. The suggested names keep
                ' that processing order, while FileNames sorts the folder, so the next assert is
                ' alphabetical whatever the order.
                Assert.Equal({"Charlie", "Bravo", "Alpha"}, suggested)
                Assert.Equal({"Alpha.pdf", "Bravo.pdf", "Charlie.pdf"}, FileNames(pdfFolder))
                ' Only Alpha carries an attachment, and note.txt is saved converted under its own
                ' base name.
                Assert.Equal({"note.pdf"}, FileNames(attachmentFolder))
                Assert.Equal("Successfully saved 3 emails with 0 errors", Find.Control(Of Label)(form, "lblEmailAddress").Text)
                Assert.Equal("True", box.Setting("ExceptionSuppressSuccessWanted"))
                ' The module status returns to "Ready" once the batch has finished.
                Assert.Equal("Ready", host.Engine.ModuleStatus("SaveAsPDFPro"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowOnTheMsgTabSavesEveryListedFile()
        Using box As New Sandbox(), driver As New ModalDriver()
            Dim files = Directory.CreateDirectory(Path.Combine(box.Folder, "mails")).FullName
            WriteEml(Path.Combine(files, "first.eml"), "From an eml", #3/1/2024#, ("pic.png", PngBytes()))
            ' The second mail is written as an eml outside the listed folder and converted by
            ' MsgKit into a .msg inside it. The listed folder therefore holds exactly one .eml and
            ' one .msg.
            MsgKit.Converter.ConvertEmlToMsg(WriteEml(Path.Combine(box.Folder, "second.eml"), "From a msg", #3/2/2024#), Path.Combine(files, "second.msg"))
            Dim portfolio = Path.Combine(box.Folder, "out", "mails.pdf")
            SaveRule(ProcessMsgTag, Sub(r)
                                        ' SaveAllAsOne together with a portfolio file makes each
                                        ' mail's saved PDF an entry of mails.pdf.
                                        r.PDFFileOptionsSaveAllAsOneWanted = True
                                        r.PDFFileOptionsSaveFolder = Path.Combine(box.Folder, "pdf") & "/"
                                        r.PDFFileOptionsPortfolioWanted = True
                                        r.PortfolioSettingsPDFPortfolioFileName = portfolio
                                    End Sub)
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                Dim form = OpenProcessNow(window)
                ' The MSG directory button opens a Browse For Folder box, which is pointed at the
                ' mails folder.
                driver.Answer("Browse For Folder", Sub(f) BrowseTo(f, files))
                driver.Answer("Save As PDF Pro", Sub(f) ModalDriver.ClickButton(f, "OK"))
                ' Tab index 1 is the MSG tab. Its buttons are pressed only after it has been
                ' selected.
                Find.Control(Of TabControl)(form, "DockingTabProcessNow").SelectedIndex = 1
                Find.Control(Of Button)(form, "cmdProcessNowMSGdirectory").PerformClick()
                ' After listing, the label shows the file count; after the run, the same label
                ' shows the result.
                Assert.Equal("Total Email Files = 2", Find.Control(Of Label)(form, "lblMsgProgress").Text)
                Find.Control(Of Button)(form, "cmdProcessMsgNow").PerformClick()

                Assert.True(driver.Done)
                Assert.Equal("Successfully saved 2 emails with 0 errors", Find.Control(Of Label)(form, "lblMsgProgress").Text)
                ' The .msg files come first in the list, and the portfolio takes the jobs in order.
                Assert.Equal({"From a msg.pdf", "From an eml.pdf"}, EmbeddedNames(portfolio))
                ' The mail from the eml holds its picture on a page of its own.
                Assert.Equal(2, PageWidths(Path.Combine(box.Folder, "pdf", "From an eml.pdf")).Length)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowNamesAttachmentsByTheAttachmentTemplate()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' One attachment is a PDF and one is an xlsx given three raw bytes. The template's
            ' "<attachment name no ext>" drops the original extension, and each file then gets the
            ' extension of the form it is saved in: .pdf for the PDF and .xlsx for the xlsx, which
            ' is kept as it is.
            WriteEml(Path.Combine(box.Mailbox, "Inbox", "1.eml"), "Invoice", #3/1/2024#, ("invoice-2041.pdf", PdfBytes(200)), ("tickets.xlsx", {1, 2, 3}))
            Dim attachmentFolder = Path.Combine(box.Folder, "attachments")
            SaveRule(ProcessNowTag, Sub(r)
                                        r.PDFFileOptionsSaveEmailWanted = True
                                        r.PDFFileOptionsSaveAttachmentsWanted = True
                                        r.PDFFileOptionsSaveFolder = Path.Combine(box.Folder, "pdf") & "/"
                                        r.PDFFileOptionsSaveAttachmentsFolder = attachmentFolder & "/"
                                        r.PDFFileOptionsRenameWanted = True
                                        r.PDFFileOptionsAttachmentsRenameKeywords = "<sender name> - <attachment name no ext>"
                                    End Sub)
            ' Click queues OK for the closing box, because this rule does not suppress it.
            driver.Click("Save As PDF Pro", "OK")
            Using window = box.ShowPage()
                ProcessInbox(box, window)
            End Using
            ' The sender part of both names is the display name WriteEml puts in the From header.
            Assert.Equal({"Bob Jones - invoice-2041.pdf", "Bob Jones - tickets.xlsx"}, FileNames(attachmentFolder))
            ' The mail itself is named by its subject, not by the attachment template.
            Assert.Equal({"Invoice.pdf"}, FileNames(Path.Combine(box.Folder, "pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowSavesAsTifWithOnePictureAPage()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' Eighty numbered lines joined by line feeds make a note long enough to run over onto
            ' a second page.
            WriteEml(Path.Combine(box.Mailbox, "Inbox", "1.eml"), "Scanned", #3/1/2024#, ("notes.txt", Text.Encoding.UTF8.GetBytes(String.Join(vbLf, Enumerable.Range(1, 80)))))
            Dim folder = Path.Combine(box.Folder, "pdf")
            SaveRule(ProcessNowTag, Sub(r)
                                        r.PDFFileOptionsSaveEmailWanted = True
                                        r.PDFFileOptionsSaveAttachmentsWanted = True
                                        r.PDFFileOptionsSaveFolder = folder & "/"
                                        r.PDFFileOptionsSaveAsTIFFormatWanted = True
                                    End Sub)
            driver.Click("Save As PDF Pro", "OK")
            Using window = box.ShowPage()
                ProcessInbox(box, window)
            End Using
            ' No attachment folder is set, so the converted attachment lands next to the mail.
            ' Ordinal order puts "Scanned.tif" before "notes.tif", because 'S' sorts before 'n'.
            Assert.Equal({"Scanned.tif", "notes.tif"}, FileNames(folder))
            ' The 80 lines of the note take two pages; each page shows its text.
            Assert.Equal({1, 2}, {InkedPages(Path.Combine(folder, "Scanned.tif")), InkedPages(Path.Combine(folder, "notes.tif"))})
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowSavesSeveralMailsAsTifAloneEachWithItsText()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' Eight mails, named "Mail 1" to "Mail 8", give the parallel workers enough jobs to
            ' overlap.
            Dim names = Enumerable.Range(1, 8).Select(Function(i) "Mail " & i).ToArray()
            For Each name In names
                WriteEml(Path.Combine(box.Mailbox, "Inbox", name & ".eml"), name, #3/1/2024#)
            Next
            Dim folder = Path.Combine(box.Folder, "pdf")
            SaveRule(ProcessNowTag, Sub(r)
                                        r.PDFFileOptionsSaveEmailWanted = True
                                        r.PDFFileOptionsSaveFolder = folder & "/"
                                        r.PDFFileOptionsSaveAsTIFFormatWanted = True
                                    End Sub)
            driver.Click("Save As PDF Pro", "OK")
            Using window = box.ShowPage()
                ProcessInbox(box, window)
            End Using
            ' Process Now's workers draw their pages at the same time; each page must still show its text.
            Assert.Equal(names.Select(Function(n) n & ".tif"), FileNames(folder))
            ' InkedPages fails the assert on any blank page, so each file must hold exactly one
            ' page and that page must carry text.
            Assert.All(FileNames(folder), Sub(n) Assert.Equal(1, InkedPages(Path.Combine(folder, n))))
        End Using
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub JobsThatMustCompleteInOrderWaitForTheirTurn()
        Using box As New Sandbox()
            Dim singleFile = Path.Combine(box.Folder, "all.pdf")
            Dim rule = RuleWith(Sub(r)
                                   r.PDFFileOptionsSaveFolder = Path.Combine(box.Folder, "pdf") & "/"
                                   r.PDFFileOptionsMonolithicFileWanted = True
                                   r.PDFFileOptionsMonolithicFileName = singleFile
                               End Sub)
            ' Both processors share a rule that wants a monolithic file. Processor therefore sets
            ' CompleteInOrder, and NextIndexToComplete starts at 1 with indexes 1 and 2.
            Dim first = Processor(rule, MailWith(box, "First", ("a.pdf", PdfBytes(200))), 1)
            Dim second = Processor(rule, MailWith(box, "Second", ("b.pdf", PdfBytes(300))), 2)
            ' The second job runs on its own thread so the test can observe it waiting.
            Dim secondJob As New Threading.Thread(AddressOf second.ProcessToPDF)
            secondJob.Start()
            ' A join that times out after half a second shows that job 2 holds back while
            ' NextIndexToComplete is still 1.
            Assert.False(secondJob.Join(500))
            ' Job 1 runs on the test thread and finishes before the turn is handed on.
            first.ProcessToPDF()
            ' What frmProcessNow.UpdateCurrentIndex does on every processor when job 1 ends.
            second.ProcessInfo.NextIndexToComplete = 2
            ' The 20-second bound keeps a job that never wakes from hanging the test run.
            Assert.True(secondJob.Join(20000))
            Assert.Equal({1, 1}, {first.ProcessInfo.ProgressCount, second.ProcessInfo.ProgressCount})
            ' Each job adds its mail page (612 points wide) followed by its two attachment pages.
            ' Job 1's pages (612, 200, 200) come before job 2's (612, 300, 300).
            Assert.Equal({612.0, 200.0, 200.0, 612.0, 300.0, 300.0}, PageWidths(singleFile))
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsAfterTheMailInHand()
        Using box As New Sandbox(), driver As New ModalDriver()
            WriteEml(Path.Combine(box.Mailbox, "Inbox", "1.eml"), "Alpha", #3/1/2024#)
            WriteEml(Path.Combine(box.Mailbox, "Inbox", "2.eml"), "Bravo", #3/2/2024#)
            ' The rule only sets a save folder, so every mail becomes one PDF with nothing else to
            ' prompt for.
            SaveRule(ProcessNowTag, Sub(r) r.PDFFileOptionsSaveFolder = Path.Combine(box.Folder, "pdf") & "/")
            driver.Answer("Save As PDF Pro", Sub(f) ModalDriver.ClickButton(f, "OK"))
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                ' Cancel is clicked as soon as the batch lets it: the click waits in the message queue
                ' from the moment Cancel is first enabled and arrives before the first mail is handed on.
                Dim form = ProcessInbox(box, window, Sub()
                                                         ' The Cancel button is looked up on the open Process
                                                         ' Now form, because beforeClick runs after that form
                                                         ' has opened.
                                                         Dim cancel = Find.Control(Of Button)(Application.OpenForms("frmProcessNow"), "cmdCancel")
                                                         Dim clickOnce As EventHandler = Nothing
                                                         clickOnce = Sub()
                                                                         ' The handler removes itself first, so later enable
                                                                         ' changes of Cancel do not queue a second click.
                                                                         RemoveHandler cancel.EnabledChanged, clickOnce
                                                                         ' BeginInvoke posts the click rather than running it
                                                                         ' inside the EnabledChanged event. The click then
                                                                         ' waits its turn in the message queue.
                                                                         cancel.BeginInvoke(New Action(AddressOf cancel.PerformClick))
                                                                     End Sub
                                                         AddHandler cancel.EnabledChanged, clickOnce
                                                     End Sub)
                ' Only Alpha is saved: the mail already in hand is finished, and Bravo is never
                ' started.
                Assert.Equal({"Alpha.pdf"}, FileNames(Path.Combine(box.Folder, "pdf")))
                Assert.Equal("Successfully saved 1 emails with 0 errors", Find.Control(Of Label)(form, "lblEmailAddress").Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ACancelledSavePromptEndsTheBatchOnEitherTabOnceTheMailsBeforeAreSaved()
        Using box As New Sandbox(), driver As New ModalDriver()
            Dim pdfFolder = Path.Combine(box.Folder, "pdf")
            Dim files = Directory.CreateDirectory(Path.Combine(box.Folder, "mails")).FullName
            ' The Inbox and the mails folder receive the same two mails, so the Process Now tab
            ' and the MSG tab see the same batch.
            For Each folder In {Path.Combine(box.Mailbox, "Inbox"), files}
                WriteEml(Path.Combine(folder, "1.eml"), "Alpha", #3/1/2024#)
                WriteEml(Path.Combine(folder, "2.eml"), "Bravo", #3/2/2024#)
            Next
            ' With success messages suppressed, no closing box appears, and none needs to be
            ' answered.
            box.SetSetting("ExceptionSuppressSuccessWanted", "True")
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                ' The form is set during the Process Now pass and reused by the MSG pass, so the
                ' Process Now tag must come first in the loop.
                Dim form As Form = Nothing
                For Each tag In {ProcessNowTag, ProcessMsgTag}
                    ' The folder is created again on each pass, because it is deleted after the
                    ' previous pass's checks.
                    Directory.CreateDirectory(pdfFolder)
                    SaveRule(tag, Sub(r)
                                      r.PDFFileOptionsSaveFolder = pdfFolder & "/"
                                      r.PDFFileOptionsPromptBeforeFolderSaveWanted = True
                                  End Sub)
                    If tag = ProcessMsgTag Then driver.Answer("Browse For Folder", Sub(f) BrowseTo(f, files))
                    ' The first save prompt is accepted with its suggested name and the second is
                    ' cancelled. This leaves exactly one saved mail per pass.
                    driver.Answer("Choose where to save the PDF file", Sub(f) ModalDriver.ChooseFile(f, ModalDriver.FileNameBox(f).Text)).Click("Choose where to save the PDF file", "Cancel")
                    If tag = ProcessNowTag Then
                        form = ProcessInbox(box, window)
                    Else
                        Find.Control(Of TabControl)(form, "DockingTabProcessNow").SelectedIndex = 1
                        Press(form, "cmdProcessNowMSGdirectory")
                        Press(form, "cmdProcessMsgNow")
                    End If
                    ' driver.Check runs before the asserts on the output.
                    driver.Check()
                    Assert.Equal(1, Directory.GetFiles(pdfFolder).Length)
                    Directory.Delete(pdfFolder, True)
                    Assert.Equal("Successfully saved 1 emails with 0 errors", Find.Control(Of Label)(form, If(tag = ProcessNowTag, "lblEmailAddress", "lblMsgProgress")).Text)
                    ' A re-enabled start button shows that the cancelled batch returned the form
                    ' to its idle state.
                    Assert.True(Find.Control(Of Button)(form, If(tag = ProcessNowTag, "cmdProcessNow", "cmdProcessMsgNow")).Enabled)
                    Assert.Equal("Ready", host.Engine.ModuleStatus("SaveAsPDFPro"))
                Next
                ' The loop is over by this point, and no EML folder may be left behind under the
                ' system temp path.
                Assert.False(Directory.Exists(Path.Combine(Path.GetTempPath(), "EML")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AttachmentsAreConvertedUnlessKeptNative()
        Using box As New Sandbox()
            Dim folder = Path.Combine(box.Folder, "pdf")
            For Each native In {False, True}
                Dim rule = RuleWith(Sub(r)
                                       r.PDFFileOptionsSaveAttachmentsWanted = True
                                       ' Joining a Boolean into the path gives separate "False"
                                       ' and "True" subfolders, one per pass.
                                       r.PDFFileOptionsSaveFolder = folder & "/" & native & "/"
                                       r.PDFFileOptionsNativeAttachmentsAlwaysWanted = native
                                   End Sub)
                ' Both passes call MailWith with the subject "Files", so the second pass
                ' overwrites the same eml file.
                Dim job = Processor(rule, MailWith(box, "Files", ("p.png", PngBytes()), ("t.txt", {65}), ("s.xlsx", {1, 2, 3})), 1)
                job.ProcessToPDF()
                Assert.Equal(1, job.ProcessInfo.ProgressCount)
                Dim saved = FileNames(folder & "/" & native)
                ' The png and txt attachments become PDFs unless native is set, while the xlsx
                ' keeps its form in both passes.
                Assert.Equal(If(native, {"p.png", "s.xlsx", "t.txt"}, {"p.pdf", "s.xlsx", "t.pdf"}), saved)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AttachmentTemplatesTakeThePrimaryTemplateOnlyToAppendTo()
        Using box As New Sandbox()
            For Each template In {"<subject>_<attachment name>", "<append attachment name>", ""}
                ' The template lengths (27, 24 and 0) give each pass its own folder name.
                Dim folder = Path.Combine(box.Folder, template.Length.ToString())
                Dim rule = RuleWith(Sub(r)
                                       r.PDFFileOptionsSaveAttachmentsWanted = True
                                       r.PDFFileOptionsSaveFolder = folder & "/"
                                       r.PDFFileOptionsRenameWanted = True
                                       ' The primary template "<sender name>_" only shows up in a
                                       ' name when the attachment template asks to append to it.
                                       r.PDFFileOptionsRenameKeywords = "<sender name>_"
                                       r.PDFFileOptionsAttachmentsRenameKeywords = template
                                   End Sub)
                Processor(rule, MailWith(box, "Files", ("t.txt", {65})), 1).ProcessToPDF()
                ' An empty template gives "t.pdf". "<subject>_<attachment name>" is used on its
                ' own and keeps the extension, giving "Files_t.txt.pdf". "<append attachment
                ' name>" takes the primary result, then the name without its extension, then
                ' ".pdf".
                Assert.Equal(If(template = "", "t.pdf", If(template.StartsWith("<subject>"), "Files_t.txt.pdf", "Bob Jones_t.pdf")), FileNames(folder).Single())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TifAndPdfAreBothWrittenAndTheSingleFileTakesTheTif()
        Using box As New Sandbox()
            For Each pdfToo In {True, False}
                Dim folder = Path.Combine(box.Folder, pdfToo.ToString())
                Dim rule = RuleWith(Sub(r)
                                       r.PDFFileOptionsSaveAllAsOneWanted = True
                                       r.PDFFileOptionsSaveFolder = folder & "/"
                                       r.PDFFileOptionsSaveAsPDFFormatWanted = pdfToo
                                       r.PDFFileOptionsSaveAsTIFFormatWanted = True
                                       r.PDFFileOptionsMonolithicFileWanted = True
                                       r.PDFFileOptionsMonolithicFileName = Path.Combine(folder, "all", "all.pdf")
                                       ' A4 paper makes each mail page 595 points wide, which
                                       ' tells mail pages apart from the 200-point attachment
                                       ' pages.
                                       r.EmailSettingsPaperSizeLetter = Microsoft.Office.Interop.Word.WdPaperSize.wdPaperA4
                                   End Sub)
                ' The single file is written under an "all" subfolder, so FileNames on the save
                ' folder lists only the mail's own outputs.
                Processor(rule, MailWith(box, "Both", ("a.pdf", PdfBytes(200))), 1).ProcessToPDF()
                Assert.Equal(If(pdfToo, {"Both.pdf", "Both.tif"}, {"Both.tif"}), FileNames(folder))
                ' From the PDF its pages as they are; from the TIFF one picture a page, each on an A4 page.
                Assert.Equal(If(pdfToo, {595.0, 200.0, 200.0}, {595.0, 595.0, 595.0}), PageWidths(Path.Combine(folder, "all", "all.pdf")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AllInOnePutsTheMailBeforeOrAfterItsAttachments()
        Using box As New Sandbox()
            For Each position In {"before", "after"}
                Dim rule = RuleWith(Sub(r)
                                       r.PDFFileOptionsSaveAllAsOneWanted = True
                                       r.PDFFileOptionsSaveFolder = Path.Combine(box.Folder, position) & "/"
                                       ' The position string decides whether the mail page is
                                       ' placed before or after the attachment pages in the one
                                       ' saved file.
                                       r.PDFFileOptionsIncludeEmailPosition = position
                                       r.EmailSettingsPaperSizeLetter = Microsoft.Office.Interop.Word.WdPaperSize.wdPaperA4
                                   End Sub)
                Dim job = Processor(rule, MailWith(box, "Mixed", ("a.pdf", PdfBytes(200)), ("b.pdf", PdfBytes(300))), 1)
                job.ProcessToPDF()
                Assert.Equal(Path.Combine(box.Folder, position, "Mixed.pdf"), job.ProcessInfo.SavedFileName)
                ' "before" gives 595 for the mail, then 200, 200 and 300, 300. "after" moves the
                ' 595-point page to the end.
                Assert.Equal(If(position = "before", {595.0, 200.0, 200.0, 300.0, 300.0}, {200.0, 200.0, 300.0, 300.0, 595.0}), PageWidths(job.ProcessInfo.SavedFileName))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeReadIsAnError()
        Using box As New Sandbox()
            ' Four bytes with a .png name cannot be read as a picture, so converting this
            ' attachment fails.
            Dim broken = ("scan.png", New Byte() {1, 2, 3, 4})
            Dim rule = RuleWith(Sub(r)
                                   r.PDFFileOptionsSaveAllAsOneWanted = True
                                   r.PDFFileOptionsSaveFolder = Path.Combine(box.Folder, "pdf") & "/"
                                   r.ActionsCategoryFailureWanted = True
                                   r.ActionsCategoriesFailure = "Red Category"
                               End Sub)
            Dim mailFile = WriteEml(Path.Combine(box.Mailbox, "Inbox", "broken.eml"), "Broken", #3/1/2024#, broken)
            ' The mail is built here rather than through MailWith, so the path stays available for
            ' reading the categories back afterwards.
            Dim job = Processor(rule, New Redemption.RDOSession().GetRDOObjectFromOutlookObject(New Outlook.MailItem(mailFile)), 1)
            job.ProcessToPDF()
            ' A ProgressCount of 0 shows the failed mail was not counted as saved. The failure
            ' category is then found on the mail file.
            Assert.Equal(0, job.ProcessInfo.ProgressCount)
            Assert.Equal("Red Category", New Outlook.MailItem(mailFile).Categories)
            ' Unless the rule keeps an attachment that fails as it is.
            rule.ExceptionsIncludeFailedAttachmentsWanted = True
            ' The same job runs again with failed attachments allowed, and this time the mail
            ' counts as saved.
            job.ProcessToPDF()
            Assert.Equal(1, job.ProcessInfo.ProgressCount)

            Dim files = SampleFiles(box.Folder)
            ' The third sample file, c.png, is overwritten with the unreadable bytes before the
            ' monolithic conversion.
            File.WriteAllBytes(files(2), broken.Item2)
            Dim output = Path.Combine(box.Folder, "one.pdf")
            ' A False result with no output file left behind shows that one bad input stops the
            ' single file from being written at all.
            Assert.False(New CProcessPDF().SaveToMonolithicPDFFile(output, files))
            Assert.False(File.Exists(output))
        End Using
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>Adds a rule to the stored rules.</summary>
    Private Shared Sub SaveRule(tag As String, setup As Action(Of CRule))
        ' The rule is tagged and enabled before it is stored, so a run can find it by tag.
        Dim rule = RuleWith(setup)
        rule.Tag = tag
        rule.Enabled = True
        StoreRules(rule)
    End Sub

    Private Shared Function RuleWith(setup As Action(Of CRule)) As CRule
        Dim rule As New CRule()
        setup(rule)
        Return rule
    End Function

    ''' <summary>
    ''' Processor builds the job directly, the way the tests need it without the form.
    ''' CompleteInOrder follows the monolithic flag, because jobs writing into one shared file must
    ''' add their pages in index order.
    ''' </summary>
    Private Shared Function Processor(rule As CRule, mail As Redemption.RDOMail, index As Integer) As CProcessPDF
        Dim processPdf As New CProcessPDF()
        processPdf.ProcessInfo.Rule = rule
        processPdf.ProcessInfo.RDOMail = mail
        processPdf.ProcessInfo.index = index
        processPdf.ProcessInfo.CompleteInOrder = rule.PDFFileOptionsMonolithicFileWanted
        ' Index 1 goes first, so a job with a higher index waits until NextIndexToComplete reaches
        ' it.
        processPdf.ProcessInfo.NextIndexToComplete = 1
        Return processPdf
    End Function

    ''' <summary>A mail of the sandbox's Inbox with these attachments.</summary>
    Private Shared Function MailWith(box As Sandbox, subject As String, ParamArray attachments As (String, Byte())()) As Redemption.RDOMail
        ' The eml file is named by its subject, so two calls with the same subject in one sandbox
        ' write over the same file.
        Dim file = WriteEml(Path.Combine(box.Mailbox, "Inbox", subject & ".eml"), subject, #3/1/2024#, attachments)
        Return New Redemption.RDOSession().GetRDOObjectFromOutlookObject(New Outlook.MailItem(file))
    End Function

    Private Shared Function WriteEml(file As String, subject As String, sent As Date, ParamArray attachments As (String, Byte())()) As String
        ' The "N" format gives 32 hex digits with no dashes. The boundary is new for each mail and
        ' cannot clash with the body text or the base64 content.
        Dim boundary = "part-" & Guid.NewGuid().ToString("N")
        Dim mime As New Text.StringBuilder()
        mime.Append("From: Bob Jones <bob@example.com>" & vbCrLf & "To: Ann Lee <ann@example.com>" & vbCrLf)
        ' The date is formatted with the invariant culture and a fixed +0000 offset, so the sent
        ' time is read back the same on any machine.
        mime.Append("Subject: " & subject & vbCrLf & "Date: " & sent.ToString("ddd, dd MMM yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & " +0000" & vbCrLf)
        mime.Append("MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/mixed; boundary=""" & boundary & """" & vbCrLf & vbCrLf)
        ' The plain-text body "This is <subject>." gives each mail page visible text for
        ' InkedPages to find.
        mime.Append("--" & boundary & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & vbCrLf & "This is " & subject & "." & vbCrLf)
        For Each attachment In attachments
            mime.Append("--" & boundary & vbCrLf & "Content-Type: application/octet-stream; name=""" & attachment.Item1 & """" & vbCrLf)
            mime.Append("Content-Disposition: attachment; filename=""" & attachment.Item1 & """" & vbCrLf & "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf)
            ' InsertLineBreaks wraps the base64 text at 76 characters, the line length MIME
            ' expects.
            mime.Append(Convert.ToBase64String(attachment.Item2, Base64FormattingOptions.InsertLineBreaks) & vbCrLf)
        Next
        ' The closing boundary ends with two dashes and marks the end of the multipart body.
        mime.Append("--" & boundary & "--" & vbCrLf)
        System.IO.File.WriteAllText(file, mime.ToString())
        Return file
    End Function

    ''' <summary>A PDF of two pages this wide.</summary>
    Private Shared Function PdfBytes(width As Double) As Byte()
        ' The two pages take the given width in points. Their height is left at PdfSharp's
        ' default.
        Using document As New PdfDocument(), stream As New MemoryStream()
            For i = 1 To 2
                document.AddPage().Width = PdfSharp.Drawing.XUnit.FromPoint(width)
            Next
            ' False leaves the memory stream open, so ToArray can still read it after saving.
            document.Save(stream, False)
            Return stream.ToArray()
        End Using
    End Function

    Private Shared Function PngBytes() As Byte()
        Using picture As New Drawing.Bitmap(30, 20), stream As New MemoryStream()
            picture.Save(stream, Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>One file of each kind the conversions take, in a folder of their own.</summary>
    Private Shared Function SampleFiles(parent As String) As List(Of String)
        ' CreateDirectory returns the folder that already exists on a second call, so each call
        ' writes over the same five files.
        Dim folder = Directory.CreateDirectory(Path.Combine(parent, "files")).FullName
        Dim files = {"a.pdf", "b.txt", "c.png", "d.html", "e.docx"}.Select(Function(n) Path.Combine(folder, n)).ToList()
        File.WriteAllBytes(files(0), PdfBytes(200))
        File.WriteAllText(files(1), "Some text")
        File.WriteAllBytes(files(2), PngBytes())
        File.WriteAllText(files(3), "<html><body><p>Some <b>HTML</b></p></body></html>")
        ' The .docx is a zip holding only the main document part with one paragraph of text.
        Using zip As New ZipArchive(File.Create(files(4)), ZipArchiveMode.Create)
            Using writer As New StreamWriter(zip.CreateEntry("word/document.xml").Open())
                writer.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body><w:p><w:r><w:t>Some Word</w:t></w:r></w:p></w:body></w:document>")
            End Using
        End Using
        Return files
    End Function

    ''' <summary>Clicks a conversion button of UC1's Batch Operations tab and chooses the sample files in its dialog.</summary>
    Private Shared Sub ConvertFiles(box As Sandbox, driver As ModalDriver, button As String)
        Dim files = SampleFiles(box.Folder)
        ' The dialog opens on an empty folder and is given full paths: Mono's file dialog hangs when it
        ' is closed while it still makes thumbnails of the pictures in the folder it shows.
        box.SetSetting("GeneralConversionsMRUPath", Directory.CreateDirectory(Path.Combine(box.Folder, "empty")).FullName)
        ' Several files are chosen at once by typing their full paths, each in quotes and
        ' separated by spaces, into the dialog's file name box.
        driver.Answer("Select Files To Convert", Sub(f) ModalDriver.ChooseFile(f, String.Join(" ", files.Select(Function(n) """" & n & """"))))
        Dim host = box.CreateHost()
        Using window = host.CreateWindow()
            window.Show()
            Press(window, button)
        End Using
        ' driver.Done shows the file dialog was shown and answered during the button press.
        Assert.True(driver.Done)
    End Sub

    ''' <summary>Process Now on the sandbox's Inbox, chosen as the folder list.</summary>
    Private Shared Function ProcessInbox(box As Sandbox, window As Form, Optional beforeClick As Action = Nothing) As Form
        ' The four settings describe a folder list of one entry at index 0, naming the sandbox's
        ' Inbox in its Mailbox store.
        box.SetSetting("ProcessNowFolderCount", "1")
        box.SetSetting("ProcessNowFolderName0", "Inbox")
        box.SetSetting("ProcessNowFolderEntryId0", "Inbox")
        box.SetSetting("ProcessNowFolderStoreId0", "Mailbox")
        Dim form = OpenProcessNow(window)
        ' beforeClick runs after the form opens and before Process Now is pressed. The cancel test
        ' uses it to hook the Cancel button.
        beforeClick?.Invoke()
        Find.Control(Of Button)(form, "cmdProcessNow").PerformClick()
        Return form
    End Function

    ''' <summary>Ticks "Don't show this again" in the closing box and presses OK.</summary>
    Private Shared Sub DontShowAgain(box As Form)
        ' Single throws unless the box holds exactly one check box.
        ModalDriver.AllControls(box).OfType(Of CheckBox)().Single().Checked = True
        ModalDriver.ClickButton(box, "OK")
    End Sub

    Private Shared Function FileNames(folder As String) As String()
        ' Ordinal sorting makes the order independent of how the folder enumerates its files and
        ' of the current culture. Uppercase letters sort before lowercase.
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>The pages of a TIFF that hold more than a few dark pixels; throws when a page is blank.</summary>
    Private Shared Function InkedPages(file As String) As Integer
        Using image = Drawing.Image.FromFile(file)
            ' Each frame of a multi-page TIFF is one page. The frame count is the value returned.
            Dim count = image.GetFrameCount(Drawing.Imaging.FrameDimension.Page)
            For i = 0 To count - 1
                image.SelectActiveFrame(Drawing.Imaging.FrameDimension.Page, i)
                Using page As New Drawing.Bitmap(image)
                    Dim dark = 0
                    ' Every second pixel in each direction is sampled, a quarter of the page. A
                    ' pixel counts as ink when its brightness is below 0.5.
                    For y = 0 To page.Height - 1 Step 2
                        For x = 0 To page.Width - 1 Step 2
                            If page.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
                        Next
                    Next
                    ' More than 20 dark samples are needed, so a page with only a stray mark still
                    ' counts as blank.
                    Assert.True(dark > 20, "page " & (i + 1) & " is blank")
                End Using
            Next
            Return count
        End Using
    End Function

    Private Shared Function PageWidths(file As String) As Double()
        Using document = PdfReader.Open(file, PdfDocumentOpenMode.Import)
            ' Widths are rounded to whole points, so Letter reads as 612 and A4 (about 595.3)
            ' reads as 595.
            Return document.Pages.Cast(Of PdfPage)().Select(Function(p) Math.Round(p.Width.Point)).ToArray()
        End Using
    End Function

    ''' <summary>The names of the files embedded in a PDF, in order.</summary>
    Private Shared Function EmbeddedNames(file As String) As String()
        Using document = PdfReader.Open(file, PdfDocumentOpenMode.Import)
            ' The path runs from the catalog's /Names entry through /EmbeddedFiles to a flat
            ' /Names array. The code reads only this array, without following any /Kids.
            Dim names = document.Internals.Catalog.Elements.GetDictionary("/Names").Elements.GetDictionary("/EmbeddedFiles").Elements.GetArray("/Names")
            ' The array alternates a name and its file entry, so the names sit at the even
            ' positions. Integer division of the count gives the number of pairs.
            Return Enumerable.Range(0, names.Elements.Count \ 2).Select(Function(i) names.Elements.GetString(2 * i)).ToArray()
        End Using
    End Function
#End Region
End Class
