Imports System.IO
Imports System.Windows.Forms
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>The Process Now window's folder jobs, opened from the page in the host stand-in.</summary>
Public Class ProcessNowFolderTests

    ''' <summary>
    ''' These are the Tags of the rules that cmdEditRule and cmdEditMsgRule create and edit, and
    ''' they are used to find those rules among the stored ones.
    ''' </summary>
    Private Const BatchRule As String = "Windows PDF Process Now Conversion (options button)"
    Private Const MsgBatchRule As String = "Windows PDF Process MSG Now Conversion (options button)"

    <Fact>
    Public Sub OpensWithTheStoredFolderListAndSort()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' The count setting says how many indexed entries, here 0 and 1, are read back into
            ' the list.
            box.SetSetting("ProcessNowFolderCount", "2")
            box.SetSetting("ProcessNowFolderName0", "Archive")
            box.SetSetting("ProcessNowFolderEntryId0", "Archive")
            box.SetSetting("ProcessNowFolderStoreId0", "Mailbox")
            box.SetSetting("ProcessNowFolderName1", "Clients")
            box.SetSetting("ProcessNowFolderEntryId1", "Inbox/Clients")
            box.SetSetting("ProcessNowFolderStoreId1", "Mailbox")
            ' The sort order and the descending flag come from their own settings and are shown in
            ' CBSort and ChkDescendingSort.
            box.SetSetting("SortOrder", "Subject")
            box.SetSetting("DescendingSort", "True")
            Using window = box.ShowPage()
                Dim processNow = OpenProcessNow(window)
                ' The list shows each folder's name setting, not its entry id.
                Assert.Equal({"Archive", "Clients"}, ListItems(Find.Control(Of Control)(processNow, "lstProcessNow")))
                Assert.Equal("Subject", Find.Control(Of ComboBox)(processNow, "CBSort").Text)
                Assert.True(Find.Control(Of CheckBox)(processNow, "ChkDescendingSort").Checked)
                ' The captions come from the strings file beside the program.
                Assert.Equal("Save As PDF Now", processNow.Text)
                Assert.Equal("Choose Multi Folder...", Find.Control(Of Button)(processNow, "cmdMultiFolder").Text)
                driver.Check()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChooseFolderAndChooseMultiFolderFillTheList()
        Using box As New Sandbox(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.ShowPage()
                Dim processNow = OpenProcessNow(window)
                Dim folders = Find.Control(Of Control)(processNow, "lstProcessNow")

                ' The folder dialog is answered by picking one folder, and the single-folder
                ' button then replaces the list with it.
                driver.Answer("Select the Outlook folders", Sub(f) PickFolder(f, "Archive"))
                Press(processNow, "cmdSingleFolder")
                Assert.Equal({"Archive"}, ListItems(folders))

                driver.Answer("Select the Outlook folders", Sub(f) TickFolders(f, "Inbox", "Inbox/Clients"))
                Press(processNow, "cmdMultiFolder")
                ' The multi-folder choice replaces the earlier Archive entry, and the folder with
                ' entry id Inbox/Clients is listed by its name, Clients.
                Assert.Equal({"Inbox", "Clients"}, ListItems(folders))

                ' Cancel leaves the list as it was.
                driver.Click("Select the Outlook folders", "Cancel")
                Press(processNow, "cmdSingleFolder")
                Assert.Equal({"Inbox", "Clients"}, ListItems(folders))
                driver.Check()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExitKeepsTheFoldersTheSortAndDescendingForTheNextWindow()
        Using box As New Sandbox(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.ShowPage()
                Dim processNow = OpenProcessNow(window)
                driver.Answer("Select the Outlook folders", Sub(f) TickFolders(f, "Archive", "Inbox/Clients"))
                Press(processNow, "cmdMultiFolder")
                Find.Control(Of ComboBox)(processNow, "CBSort").SelectedItem = "Subject"
                Find.Control(Of CheckBox)(processNow, "ChkDescendingSort").Checked = True
                ' Exit writes the chosen folders into indexed settings by position, which are read
                ' back below.
                Press(processNow, "cmdMsgOK_Click")
                Assert.False(processNow.Visible)

                Assert.Equal({"Archive", "Inbox/Clients"}, {box.Setting("ProcessNowFolderEntryId0"), box.Setting("ProcessNowFolderEntryId1")})
                ' A newly opened window must rebuild its list, its sort and its descending choice
                ' from those settings.
                Dim reopened = OpenProcessNow(window)
                Assert.Equal({"Archive", "Clients"}, ListItems(Find.Control(Of Control)(reopened, "lstProcessNow")))
                Assert.Equal("Subject", Find.Control(Of ComboBox)(reopened, "CBSort").Text)
                Assert.True(Find.Control(Of CheckBox)(reopened, "ChkDescendingSort").Checked)
                driver.Check()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChooseDirectoryListsTheMsgAndEmlFilesWithTheirCount()
        Using box As New Sandbox(), driver As New ModalDriver()
            Dim mails = Path.Combine(box.Folder, "Mails")
            Directory.CreateDirectory(Path.Combine(mails, "Older"))
            For Each name In {"b.eml", "a.msg", "notes.txt", "Older/c.eml"}
                ' Two mail files, a text file and a mail file one folder down give the listing its
                ' cases.
                File.WriteAllText(Path.Combine(mails, name), "")
            Next
            Using window = box.ShowPage()
                Dim processNow = OpenProcessNow(window)
                driver.Answer("Browse For Folder", Sub(f) BrowseTo(f, mails))
                Press(processNow, "cmdProcessNowMSGdirectory")

                driver.Check()
                ' Only a.msg and b.eml of the chosen folder are listed, with a.msg first although
                ' b.eml was written first. The text file and the subfolder's c.eml are left out.
                Assert.Equal({Path.Combine(mails, "a.msg"), Path.Combine(mails, "b.eml")}, ListItems(Find.Control(Of Control)(processNow, "lstProcessNowFileList")))
                ' The label counts the same two files.
                Assert.Equal("Total Email Files = 2", Find.Control(Of Control)(processNow, "lblMsgProgress").Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EditBatchRuleOnEachTabOpensAndCreatesItsRule()
        Using box As New Sandbox(), driver As New ModalDriver()
            Using window = box.ShowPage()
                Dim processNow = OpenProcessNow(window)
                For Each button In {"cmdEditRule", "cmdEditMsgRule"}
                    ' Each editor run ticks save-all-as-one and presses OK, and the Save As PDF
                    ' Pro box is answered after that.
                    driver.Answer("Add/Edit Rule", Sub(editor)
                                                       Find.Control(Of CheckBox)(editor, "chkPDFFileOptionsSaveAllAsOneWanted").Checked = True
                                                       Press(editor, "cmdOk")
                                                   End Sub)
                    driver.Click("Save As PDF Pro", "OK")
                    Press(processNow, button)
                    ' Checking inside the loop ties each button to its own editor and box.
                    driver.Check()
                Next

                Dim rules = StoredRules()
                ' Starting from no stored rules, the two buttons add one rule each, and each is
                ' found by its Tag.
                Assert.Equal(2, rules.Count)
                Assert.True(rules.FindByTag(BatchRule).PDFFileOptionsSaveAllAsOneWanted)
                Assert.True(rules.FindByTag(MsgBatchRule).PDFFileOptionsSaveAllAsOneWanted)

                ' The next time the rule is there: the editor opens on it and OK keeps one rule.
                driver.Answer("Add/Edit Rule", Sub(editor)
                                                   Assert.Equal(BatchRule, Find.Control(Of Control)(editor, "txtRuleName").Text)
                                                   Press(editor, "cmdCancel")
                                               End Sub)
                ' With the rule present, no Save As PDF Pro reply is registered, and the rule
                ' count stays at two after Cancel.
                Press(processNow, "cmdEditRule")
                driver.Check()
                Assert.Equal(2, StoredRules().Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowStoppedBeforeItsFirstMailLeavesTheWindowReady()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' One .eml file is written into the mailbox's Inbox folder, which is the folder picked
            ' below.
            File.WriteAllText(Path.Combine(box.Mailbox, "Inbox", "1.eml"), "Subject: One" & vbCrLf & vbCrLf & "Body")
            ' Prompting before the folder save makes the run open a save dialog, which the test
            ' cancels.
            StoreRules(New CRule() With {.Tag = BatchRule, .Enabled = True, .PDFFileOptionsSaveAllAsOneWanted = True, .PDFFileOptionsPromptBeforeFolderSaveWanted = True})
            ' The host is built directly, not through ShowPage, so its Engine can be read after
            ' the run.
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                Dim processNow = OpenProcessNow(window)
                ' With no folder chosen, then with the save dialog cancelled, which ends the batch with its count.
                driver.Click("Save As PDF Pro", "OK")
                ' Pressed with no folder chosen, Process Now raises one Save As PDF Pro box, which
                ' is answered OK.
                Press(processNow, "cmdProcessNow")
                ' The replies are chained in the order their windows appear during the next two
                ' presses.
                driver.Answer("Select the Outlook folders", Sub(f) PickFolder(f, "Inbox")).Click("Choose where to save the PDF file", "Cancel").Click("Save As PDF Pro", "OK")
                Press(processNow, "cmdSingleFolder")
                Press(processNow, "cmdProcessNow")
                driver.Check()
                ' After the stopped run, Process Now is enabled again and Cancel is disabled.
                Assert.Equal({True, False}, {Find.Control(Of Button)(processNow, "cmdProcessNow").Enabled, Find.Control(Of Button)(processNow, "cmdCancel").Enabled})
                ' The engine reports the module as Ready, read through the host kept above.
                Assert.Equal("Ready", host.Engine.ModuleStatus("SaveAsPDFPro"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowTakesEverySortChoiceTheWindowOffers()
        Using box As New Sandbox(), driver As New ModalDriver()
            StoreRules(New CRule() With {.Tag = BatchRule, .Enabled = True, .PDFFileOptionsSaveAllAsOneWanted = True})
            ' No reply is registered for any message box inside the loop, and driver.Check runs
            ' after it.
            box.SetSetting("ExceptionSuppressSuccessWanted", "True")
            Using window = box.ShowPage()
                Dim processNow = OpenProcessNow(window)
                driver.Answer("Select the Outlook folders", Sub(f) PickFolder(f, "Inbox"))
                Press(processNow, "cmdSingleFolder")

                Dim sort = Find.Control(Of ComboBox)(processNow, "CBSort")
                ' ToList copies the choices first, so the loop does not enumerate the combo's own
                ' Items while the runs go on.
                For Each choice In sort.Items.Cast(Of String)().ToList()
                    Dim status = Find.Control(Of Control)(processNow, "lblEmailAddress")
                    ' Clearing the status label first means the text read back comes only from
                    ' this pass's run.
                    status.Text = ""
                    sort.SelectedItem = choice
                    Press(processNow, "cmdProcessNow")
                    ' Both sides are prefixed with the choice, so a failing pass names the sort
                    ' order that broke.
                    Assert.Equal(choice & ": Successfully saved 0 emails with 0 errors", choice & ": " & status.Text)
                Next
                driver.Check()
            End Using
        End Using
    End Sub
End Class
