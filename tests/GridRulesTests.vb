Imports System.IO
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports SaveAsPDFPro.SaveAsPDFShared
Imports SaveAsPDFProProp
Imports Xunit

''' <summary>Helpers of the rules tests: the default rules store, and the rules forms opened from the page.</summary>
Public Module RuleForms

    ''' <summary>The rules as the default store holds them now.</summary>
    Public Function StoredRules() As CRules
        Dim rules As New CRules()
        Assert.True(rules.Load())
        Return rules
    End Function

    ''' <summary>The tags of the stored rules, in order.</summary>
    Public Function StoredTags() As String()
        Dim rules = StoredRules()
        Return Enumerable.Range(0, rules.Count).Select(Function(i) rules(i).Tag).ToArray()
    End Function

    ''' <summary>Makes these rules the default store.</summary>
    Public Sub StoreRules(ParamArray rules As CRule())
        Dim store As New CRules()
        For Each rule In rules
            store.Add(rule)
        Next
        Assert.True(store.Save())
    End Sub

    ''' <summary>A rule as the grid's Add makes it, watching the Inbox.</summary>
    Public Function NewRule(id As Integer, tag As String) As CRule
        Dim rule As New CRule With {.RuleId = id, .Tag = tag, .Enabled = True, .ConditionTypeAllWanted = True,
                                    .PDFFileOptionsSaveAllAsOneWanted = True, .DateCreated = New Date(2024, 5, 1, 9, 30, 0)}
        rule.MonitoredFolderList.Add(New COutlookFolder With {.Name = "Inbox", .EntryId = "Inbox", .StoreId = "Mailbox", .FullPathName = "\\Mailbox\Inbox"})
        Return rule
    End Function

    ''' <summary>The one open window of this type.</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Shows the page's window and presses its "Show Rules..." button: the rules grid.</summary>
    Public Function ShowRules(window As Form) As frmGridRules
        window.Show()
        Find.Control(Of Button)(window, "cmdShowRules").PerformClick()
        Return OpenForm(Of frmGridRules)()
    End Function

    ''' <summary>Presses a button of the grid, made visible first when hidden: the editor it opens.</summary>
    Public Function OpenEditor(grid As frmGridRules, button As String) As frmEditRule
        Dim control = Find.Control(Of Button)(grid, button)
        control.Visible = True
        control.PerformClick()
        Return OpenForm(Of frmEditRule)()
    End Function

    ''' <summary>The rule name box of the editor.</summary>
    Public Function RuleName(editor As frmEditRule) As TextBox
        Return Find.Control(Of TextBox)(editor, "txtRuleName")
    End Function

    ''' <summary>Presses the editor's OK.</summary>
    Public Sub PressOk(editor As frmEditRule)
        Find.Control(Of Button)(editor, "cmdOk").PerformClick()
    End Sub

    ''' <summary>Selects these data rows (1 is the first rule) of the rules grid; the last one is current.</summary>
    Public Sub SelectRows(grid As frmGridRules, ParamArray rows As Integer())
        Dim view As DataGridView = Find.Control(Of C1FlexGrid)(grid, "grdRules")
        view.CurrentCell = view.Rows(rows.Last() - 1).Cells(0)
        For Each row In rows
            view.Rows(row - 1).Selected = True
        Next
    End Sub

    ''' <summary>The text of a cell of the rules grid (row 0 holds the captions).</summary>
    Public Function Cell(grid As frmGridRules, row As Integer, col As Integer) As String
        Return Replace(CStr(Find.Control(Of C1FlexGrid)(grid, "grdRules")(row, col)), vbCr, "")
    End Function

    ''' <summary>Clicks the button named name once the current event is done, so that its own windows can be answered.</summary>
    Public Sub ClickLater(form As Form, name As String)
        form.BeginInvoke(New Action(Sub() Find.Control(Of Button)(form, name).PerformClick()))
    End Sub

    ''' <summary>When a message box titled title appears, keep its text in texts and click its button.</summary>
    <Runtime.CompilerServices.Extension>
    Public Function Reply(driver As ModalDriver, title As String, button As String, texts As List(Of String)) As ModalDriver
        Return driver.Answer(title, Sub(f)
                                        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                        ModalDriver.ClickButton(f, button)
                                    End Sub)
    End Function
End Module

''' <summary>The rules grid, opened with the page's "Show Rules..." button.</summary>
Public Class GridRulesTests

    <Fact>
    Public Sub TheGridListsEveryRule()
        Using box As New Sandbox()
            Dim used = NewRule(1, "Invoices")
            used.DateLastUsed = New Date(2024, 6, 2, 8, 0, 0)
            used.ConditionTypeAllWanted = False
            used.ConditionTypeSubjectWanted = True
            used.ConditionSubjectValue = "invoice"
            used.PDFFileOptionsSaveFolder = "/tmp/pdf/"
            Dim never = NewRule(2, "Everything")
            never.Enabled = False
            never.ConditionTypeBodyWanted = True
            never.ConditionBodyValue = "kept while All Emails is chosen"
            never.ActionsCategoryFailureWanted = True
            never.ActionsCategoriesFailure = "Red Category"
            StoreRules(used, never)

            Using window = box.CreateHost().CreateWindow()
                Dim grid = ShowRules(window)
                Assert.Equal(3, Find.Control(Of C1FlexGrid)(grid, "grdRules").Rows.Count)
                Assert.Equal({"2", "True", "Invoices", CStr(used.DateCreated), used.DateLastUsed.ToString(), "\\Mailbox\Inbox", "Subject contains: invoice", "One PDF per email" & vbLf & "Save in /tmp/pdf/"},
                             Enumerable.Range(0, 8).Select(Function(c) Cell(grid, 1, c)))
                Assert.Equal({"3", "False", "Never", "All emails", "One PDF per email" & vbLf & "Category when it fails: Red Category"},
                             {Cell(grid, 2, 0), Cell(grid, 2, 1), Cell(grid, 2, 4), Cell(grid, 2, 6), Cell(grid, 2, 7)})
                Assert.True(Find.Control(Of Button)(grid, "cmdEdit").Enabled AndAlso Find.Control(Of Button)(grid, "cmdDelete").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OkClosesTheGridAndItsColumnWidthsAreKept()
        Using box As New Sandbox()
            Using window = box.CreateHost().CreateWindow()
                Dim grid = ShowRules(window)
                Dim view = Find.Control(Of C1FlexGrid)(grid, "grdRules")
                Assert.Equal(150, view.Cols(5).Width)
                view.Cols(2).Width = 222
                view.Cols(6).Width = 180
                Find.Control(Of Button)(grid, "cmdOk").PerformClick()
                Assert.True(grid.IsDisposed)

                view = Find.Control(Of C1FlexGrid)(ShowRules(window), "grdRules")
                Assert.Equal({222, 180, 150}, {view.Cols(2).Width, view.Cols(6).Width, view.Cols(5).Width})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddStoresANewRuleOnOkAndListsIt()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"))
            Using window = box.CreateHost().CreateWindow(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                Dim editor = OpenEditor(grid, "cmdAdd")
                Assert.Equal("Rule 2", RuleName(editor).Text)
                Assert.Equal("\\Mailbox\Inbox", Find.Control(Of ListBox)(editor, "lstFolderName").Items(0))
                RuleName(editor).Text = "Receipts"
                driver.Click("Save As PDF Pro", "OK")
                PressOk(editor)

                Assert.True(driver.Done)
                Dim added = StoredRules()(1)
                Dim folder = added.MonitoredFolderList.Single()
                Assert.Equal({"Receipts", "Inbox", "Mailbox", "\\Mailbox\Inbox", "Red Category"}, {added.Tag, folder.EntryId, folder.StoreId, folder.FullPathName, added.ActionsCategoriesFailure})
                Assert.True(added.ConditionTypeAllWanted AndAlso added.PDFFileOptionsSaveAllAsOneWanted AndAlso added.ActionsCategoryFailureWanted)
                Assert.Equal("Receipts", Cell(grid, 2, 2))
                Assert.True(Find.Control(Of Button)(grid, "cmdAdd").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickEditsTheRuleOfTheRowAndStoresItOnOk()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"), NewRule(2, "Receipts"))
            Using window = box.CreateHost().CreateWindow()
                Dim grid = ShowRules(window)
                SelectRows(grid, 2)
                Dim view = Find.Control(Of C1FlexGrid)(grid, "grdRules")
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {EventArgs.Empty})
                Dim editor = OpenForm(Of frmEditRule)()
                Assert.Equal("Receipts", RuleName(editor).Text)
                RuleName(editor).Text = "Receipts 2024"
                PressOk(editor)

                Assert.Equal({"Invoices", "Receipts 2024"}, StoredTags())
                Assert.Equal("Receipts 2024", Cell(grid, 2, 2))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ACancelledEditIsNotStoredWithTheNextEdit()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"), NewRule(2, "Receipts"))
            Using window = box.CreateHost().CreateWindow(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                SelectRows(grid, 1)
                Dim editor = OpenEditor(grid, "cmdEdit")
                Find.Control(Of CheckBox)(editor, "chkPDFFileOptionsAutomaticRenameWanted").Checked = True
                driver.Click("Save As PDF Pro", "No")
                Find.Control(Of Button)(editor, "cmdCancel").PerformClick()

                SelectRows(grid, 2)
                editor = OpenEditor(grid, "cmdEdit")
                Find.Control(Of CheckBox)(editor, "chkPDFFileOptionsAutomaticFoldersWanted").Checked = True
                PressOk(editor)

                Assert.True(driver.Done)
                Assert.False(StoredRules()(0).PDFFileOptionsRenameWanted)
                Assert.True(StoredRules()(1).PDFFileOptionsFolderWanted)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAsksAndSkipsLockedAndToolbarRules()
        Using box As New Sandbox()
            Dim locked = NewRule(2, "Locked")
            locked.RuleLocked = True
            StoreRules(NewRule(1, "Invoices"), locked, NewRule(3, "Save As PDF (toolbar button)"), NewRule(4, "Receipts"))
            Using window = box.CreateHost().CreateWindow(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                SelectRows(grid, 1, 2, 3, 4)
                driver.Click("Confirm Delete", "No")
                Find.Control(Of Button)(grid, "cmdDelete").PerformClick()
                Assert.Equal(4, StoredRules().Count)

                Dim texts As New List(Of String)
                driver.Click("Confirm Delete", "Yes").Reply("Locked Rule", "OK", texts).Reply("Locked Rule", "OK", texts)
                Find.Control(Of Button)(grid, "cmdDelete").PerformClick()
                Assert.Equal({"This rule is for a toolbar button.  Please choose another rule.", "This rule is locked.  Please choose another rule."}, texts)
                Assert.Equal({"Locked", "Save As PDF (toolbar button)"}, StoredTags())
                Assert.Equal(3, Find.Control(Of C1FlexGrid)(grid, "grdRules").Rows.Count)

                ' Two rules left, so the next one is numbered 3 like the toolbar rule: its row must still reach it.
                Dim editor = OpenEditor(grid, "cmdAdd")
                RuleName(editor).Text = "Quotes"
                driver.Click("Save As PDF Pro", "OK")
                PressOk(editor)
                SelectRows(grid, 3)
                Assert.Equal("Quotes", RuleName(OpenEditor(grid, "cmdEdit")).Text)
                Assert.True(driver.Done)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CopyAddAndMultiRuleEditMakeANewRuleFromASelectedOne()
        Using box As New Sandbox()
            Dim source = NewRule(1, "Invoices")
            source.ConditionTypeAllWanted = False
            source.ConditionTypeSubjectWanted = True
            source.ConditionSubjectValue = "invoice"
            source.PDFFileOptionsSaveFolder = "/tmp/pdf/"
            StoreRules(source, NewRule(2, "Receipts"))
            Using window = box.CreateHost().CreateWindow(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                SelectRows(grid, 1)
                Dim editor = OpenEditor(grid, "cmdCopyAdd")
                Assert.Equal("Invoices", RuleName(editor).Text)
                Assert.Equal("invoice", Find.Control(Of TextBox)(editor, "txtFilterSubject").Text)
                RuleName(editor).Text = "Invoices copy"
                driver.Click("Save As PDF Pro", "OK")
                PressOk(editor)

                Assert.Equal({"Invoices", "Receipts", "Invoices copy"}, StoredTags())
                Dim copy = StoredRules()(2)
                Assert.Equal({"invoice", "/tmp/pdf/", "Inbox", "3"}, {copy.ConditionSubjectValue, copy.PDFFileOptionsSaveFolder, copy.MonitoredFolderList(0).EntryId, CStr(copy.RuleId)})

                ' Multi Rule Edit does the same from the last of the selected rules.
                SelectRows(grid, 1, 2)
                editor = OpenEditor(grid, "cmdMultiRuleEdit")
                Assert.Equal("Receipts", RuleName(editor).Text)
                driver.Click("Save As PDF Pro", "OK")
                PressOk(editor)
                Assert.Equal({"Invoices", "Receipts", "Invoices copy", "Receipts"}, StoredTags())
                Assert.True(driver.Done)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CancelPutsBackTheRulesAsTheyWereOnOpening()
        Using box As New Sandbox()
            Using window = box.CreateHost().CreateWindow(), driver As New ModalDriver()
                ' No rules file when the grid opens: Cancel leaves none.
                Dim grid = ShowRules(window)
                driver.Click("Save As PDF Pro", "OK")
                PressOk(OpenEditor(grid, "cmdAdd"))
                Assert.Equal(1, StoredRules().Count)
                Find.Control(Of Button)(grid, "cmdCancel").PerformClick()
                Assert.False(File.Exists(CRules.FetchRulesLocation()))

                StoreRules(NewRule(1, "Invoices"))
                grid = ShowRules(window)
                driver.Click("Save As PDF Pro", "OK")
                PressOk(OpenEditor(grid, "cmdAdd"))
                Assert.Equal(2, StoredRules().Count)
                Find.Control(Of Button)(grid, "cmdCancel").PerformClick()

                Assert.True(grid.IsDisposed)
                Assert.Equal({"Invoices"}, StoredTags())
            End Using
        End Using
    End Sub
End Class
