Imports System.IO
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>The rules store that the grid, the editor's callers and Backup/Restore rest on.</summary>
Public Class RulesTests

    <Fact>
    Public Sub OnlyAMissingDefaultFileLoadsAndAFailedLoadKeepsTheRules()
        Using box As New Sandbox()
            Dim rules As New CRules()
            ' An empty path must load and leave no rules, whereas a named file that does not exist
            ' must make Load return False.
            Assert.True(rules.Load(""))
            Assert.Equal(0, rules.Count)
            Assert.False(rules.Load(Path.Combine(box.Folder, "none.xml")))

            ' StoreRules saves through a fresh CRules to the default store, which the
            ' parameterless Load then reads.
            StoreRules(NewRule(1, "Invoices"), NewRule(2, "Receipts"))
            Assert.True(rules.Load())
            File.WriteAllText(Path.Combine(box.Folder, "broken.xml"), "not xml")
            ' Text that is not XML fails the load, and the next assertion shows that the rules
            ' read before it are still in place.
            Assert.False(rules.Load(Path.Combine(box.Folder, "broken.xml")))
            Assert.Equal("Receipts", rules.Find(2).Tag)
            ' A RuleId that is not a number, written straight into the default store's file, must
            ' make the default load fail.
            File.WriteAllText(CRules.FetchRulesLocation(), "<Rules><CRule><RuleId>one</RuleId></CRule></Rules>")
            Assert.False(New CRules().Load())
        End Using
    End Sub

    <Fact>
    Public Sub TheFirstOfTwoRulesWithOneTagIsFound()
        Using box As New Sandbox()
            Dim second = NewRule(2, "Save As PDF (toolbar button)")
            second.PDFFileOptionsSaveFolder = "/tmp/second/"
            StoreRules(NewRule(1, "Save As PDF (toolbar button)"), second)
            Dim rules = StoredRules()
            ' When two rules share a tag, the lookup must return the one stored first.
            Assert.Equal(1, rules.FindByTag("Save As PDF (toolbar button)").RuleId)
            ' Tag lookup is case-sensitive, so the lower-cased tag finds nothing.
            Assert.Null(rules.FindByTag("save as pdf (toolbar button)"))
            ' Once rule 1 is gone, the same tag reaches rule 2, which its save folder tells apart.
            rules.RemoveByRuleId(1)
            Assert.Equal("/tmp/second/", rules.FindByTag("Save As PDF (toolbar button)").PDFFileOptionsSaveFolder)
        End Using
    End Sub

    <Fact>
    Public Sub ASaveThatFailsSaysSoAndLeavesTheStoreAsItWas()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            Dim rules = StoredRules()
            rules(0).Tag = "Changed"
            ' The folder does not exist, so Save must return False, and reloading shows the
            ' changed tag was never written.
            Assert.False(rules.Save(Path.Combine(box.Folder, "no such folder", "rules.xml")))
            Assert.Equal("Invoices", StoredRules()(0).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub TheFileKeepsEveryValueInOrder()
        Using box As New Sandbox()
            Dim rule = NewRule(3, "Invoices")
            rule.DateModified = Now
            rule.MonitoredFolderList.Add(New COutlookFolder With {.Name = "Bills", .EntryId = "Inbox/Bills", .StoreId = "Mailbox", .FullPathName = "\\Mailbox\Inbox\Bills"})
            rule.EmailSettingsPaperSizeLetter = Microsoft.Office.Interop.Word.WdPaperSize.wdPaperA4
            rule.ActionsPostProcessEmail = OutlookEmailProcessingStatus.MarkAsUnread
            rule.PDFFileOptionsRenameTruncateFieldsCount = "40"
            rule.PortfolioSettingsPassword = "open sesame"
            rule.CustomActionsPassword = "hunter2"
            ' Rule 3 is stored before rule 1, so the reload must keep file order rather than sort
            ' by id.
            StoreRules(rule, NewRule(1, "Receipts"))

            Dim loaded = StoredRules()
            Assert.Equal({3, 1}, {loaded(0).RuleId, loaded(1).RuleId})
            ' Comparing AsXML checks the serialized values at once, including the date, the
            ' watched folder and the enum settings set above.
            Assert.Equal(rule.AsXML, loaded(0).AsXML)
            Assert.Equal({"open sesame", "hunter2"}, {loaded(0).PortfolioSettingsPassword, loaded(0).CustomActionsPassword})
        End Using
    End Sub
End Class
