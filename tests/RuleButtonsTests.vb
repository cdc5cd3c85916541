Imports System.IO
Imports System.Windows.Forms
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>The page's rule buttons: Backup, Restore and the four Edit buttons of the button rules.</summary>
Public Class RuleButtonsTests

    <Fact>
    Public Sub BackupWritesTheStoredRulesToTheChosenFile()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"), NewRule(2, "Receipts"))
            ' The folder is created first so that the save dialog can pick a file inside it.
            Dim backup = Path.Combine(box.Folder, "backups", "rules.xml")
            Directory.CreateDirectory(Path.GetDirectoryName(backup))
            Using window = box.ShowPage(), driver As New ModalDriver()
                driver.Answer("Choose where to save the backup file", Sub(f) ModalDriver.ChooseFile(f, backup))
                Press(window, "cmdBackup")

                driver.Check()
                Dim saved As New CRules()
                ' Load returns True when the file was read back, and the rules keep their stored
                ' order.
                Assert.True(saved.Load(backup))
                Assert.Equal({"Invoices", "Receipts"}, {saved(0).Tag, saved(1).Tag})
                ' The folder of the chosen file is remembered as the last used path.
                Assert.Equal(Path.GetDirectoryName(backup), box.Setting("SaveAsMRUPath"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RestoreReplacesTheRulesWithTheChosenBackupButNotWithAnUnreadableFile()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            Dim backup As New CRules()
            backup.Add(NewRule(1, "Orders"))
            backup.Add(NewRule(2, "Quotes"))
            Dim backupFile = Path.Combine(box.Folder, "backup.xml")
            Assert.True(backup.Save(backupFile))
            Dim brokenFile = Path.Combine(box.Folder, "broken.xml")
            ' The XML is cut off inside the first element, so the file cannot be read as a rules
            ' file.
            File.WriteAllText(brokenFile, "<Rules><CRule><RuleId>x")
            Dim texts As New List(Of String)
            Using window = box.ShowPage(), driver As New ModalDriver()
                driver.Answer("Choose the backup rules file to restore", Sub(f) ModalDriver.ChooseFile(f, backupFile)).Reply("Save As PDF Pro", "OK", texts)
                Press(window, "cmdRestore")
                ' The stored rule is replaced, not added to: only the backup's two rules remain.
                Assert.Equal({"Orders", "Quotes"}, {StoredRules()(0).Tag, StoredRules()(1).Tag})

                driver.Answer("Choose the backup rules file to restore", Sub(f) ModalDriver.ChooseFile(f, brokenFile)).Reply("Save As PDF Pro", "OK", texts)
                Press(window, "cmdRestore")

                driver.Check()
                ' The first restore reports how many rules it read, and the second reports that it
                ' failed.
                Assert.Equal({"Successfully restored 2 rules.", "Warning: Could not restore the rules. Please try with a different file."}, texts)
                ' The failed restore leaves the two rules restored earlier in place.
                Assert.Equal(2, StoredRules().Count)
                ' Both files sit in box.Folder, so either choice leaves that folder as the last
                ' used path.
                Assert.Equal(box.Folder, box.Setting("SaveAsMRUPath"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EditButtonsOpenTheirRuleAndOnlyOkStoresIt()
        Using box As New Sandbox()
            Dim toolbar = NewRule(1, "Save As PDF (toolbar button)")
            toolbar.PDFFileOptionsSaveFolder = "/tmp/pdf/"
            StoreRules(toolbar)
            Using window = box.ShowPage(), driver As New ModalDriver()
                ' A missing button rule is made with its mode flag and stored on OK.
                Dim seen As String = Nothing
                ' Only the toolbar rule is stored, so the monolithic button's rule is made new.
                ' Its name, its checked monolithic box and its disabled move-to-folder option are
                ' read before OK.
                driver.Answer("Add/Edit Rule", Sub(f)
                                                   seen = Find.Control(Of TextBox)(f, "txtRuleName").Text & "|" &
                                                       Find.Control(Of CheckBox)(f, "chkPDFFileOptionsMonolithicFileWanted").Checked & "|" &
                                                       Find.Control(Of CheckBox)(f, "chkActionsMoveToFolderWanted").Enabled
                                                   Press(f, "cmdOk")
                                               End Sub).Click("Save As PDF Pro", "OK")
                Press(window, "cmdBatchModeEditRuleMonolithic")
                Assert.Equal("Windows Monolithic Conversion (options button)|True|False", seen)
                Assert.Equal(2, StoredRules().Count)
                Assert.True(StoredRules()(1).PDFFileOptionsMonolithicFileWanted)
                ' The new rule is added after the existing one and takes the next id, 2.
                Assert.Equal(2, StoredRules()(1).RuleId)

                ' An existing one opens filled in; a change dropped at "Save changes?" stores nothing.
                driver.Answer("Add/Edit Rule", Sub(f)
                                                   seen = Find.Control(Of TextBox)(f, "txtPDFFileOptionsSaveFolder").Text
                                                   Find.Control(Of TextBox)(f, "txtPDFFileOptionsSaveFolder").Text = "/tmp/other/"
                                                   Press(f, "cmdCancel")
                                               End Sub).Click("Save As PDF Pro", "No")
                Press(window, "cmdEditToolbarButtonSaveAsPDF")
                Assert.Equal("/tmp/pdf/", seen)

                driver.Check()
                ' The stored save folder is unchanged and no rule was added.
                Assert.Equal("/tmp/pdf/", StoredRules()(0).PDFFileOptionsSaveFolder)
                Assert.Equal(2, StoredRules().Count)
            End Using
        End Using
    End Sub
End Class
