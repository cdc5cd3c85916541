Imports System.IO
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports SaveAsPDFPro.SaveAsPDFShared
Imports SaveAsPDFProProp
Imports Xunit

''' <summary>The rules forms opened from the page.</summary>
Public Module RuleForms

    ''' <summary>Presses the page's "Show Rules..." button: the rules grid.</summary>
    Public Function ShowRules(window As Form) As frmGridRules
        ' The grid is looked up only after the press, so OpenForm returns the window that the
        ' button's handler has just shown, and callers drive that same instance.
        Press(window, "cmdShowRules")
        Return OpenForm(Of frmGridRules)()
    End Function

    ''' <summary>Presses a button of the grid, made visible first when hidden: the editor it opens.</summary>
    Public Function OpenEditor(grid As frmGridRules, button As String) As frmEditRule
        ' Setting Visible does nothing to a button that is already shown and brings out a hidden
        ' one, so the press can reach it.
        Find.Control(Of Button)(grid, button).Visible = True
        Press(grid, button)
        Return OpenForm(Of frmEditRule)()
    End Function

    ''' <summary>The rule name box of the editor.</summary>
    Public Function RuleName(editor As frmEditRule) As TextBox
        Return Find.Control(Of TextBox)(editor, "txtRuleName")
    End Function

    ''' <summary>The text of a cell of the rules grid (row 0 holds the captions).</summary>
    Public Function Cell(grid As frmGridRules, row As Integer, col As Integer) As String
        ' CStr turns the grid's cell object into text. Carriage returns are dropped so that a
        ' two-line cell matches text joined by vbLf alone, which is how the listing test writes
        ' its expected cells.
        Return Replace(CStr(Find.Control(Of C1FlexGrid)(grid, "grdRules")(row, col)), vbCr, "")
    End Function
End Module

''' <summary>The rules grid, opened with the page's "Show Rules..." button.</summary>
Public Class GridRulesTests

    ''' <summary>
    ''' Two stored rules must give three rows, with row 0 holding the captions, and each column's
    ''' text must follow from the rule's fields.
    ''' </summary>
    <Fact>
    Public Sub TheGridListsEveryRule()
        Using box As New Sandbox()
            Dim used = NewRule(1, "Invoices")
            used.DateLastUsed = New Date(2024, 6, 2, 8, 0, 0)
            ' Turning off All Emails and turning on the subject makes the condition column read
            ' Subject contains: invoice. The save folder adds a second line to the last column.
            used.ConditionTypeAllWanted = False
            used.ConditionTypeSubjectWanted = True
            used.ConditionSubjectValue = "invoice"
            used.PDFFileOptionsSaveFolder = "/tmp/pdf/"
            Dim never = NewRule(2, "Everything")
            never.Enabled = False
            never.ConditionTypeBodyWanted = True
            ' This rule keeps All Emails, so the body filter does not appear and its condition
            ' column reads All emails, as asserted below.
            never.ConditionBodyValue = "kept while All Emails is chosen"
            never.ActionsCategoryFailureWanted = True
            ' A failure category adds Category when it fails: Red Category under the first line of
            ' the last column.
            never.ActionsCategoriesFailure = "Red Category"
            ' The rules are stored before the page opens, so the grid loads them when it is shown.
            StoreRules(used, never)

            Using window = box.ShowPage()
                Dim grid = ShowRules(window)
                Assert.Equal(3, Find.Control(Of C1FlexGrid)(grid, "grdRules").Rows.Count)
                ' Row 1 is compared over columns 0 to 7. The folder column shows \\Mailbox\Inbox
                ' although the test set no folder, and column 0 reads 2 for the rule made with 1.
                Assert.Equal({"2", "True", "Invoices", CStr(used.DateCreated), used.DateLastUsed.ToString(), "\\Mailbox\Inbox", "Subject contains: invoice", "One PDF per email" & vbLf & "Save in /tmp/pdf/"},
                             Enumerable.Range(0, 8).Select(Function(c) Cell(grid, 1, c)))
                ' Only columns 0, 1, 4, 6 and 7 of row 2 are compared, and column 0 reads 3 for
                ' the rule made with 2.
                Assert.Equal({"3", "False", "Never", "All emails", "One PDF per email" & vbLf & "Category when it fails: Red Category"},
                             {Cell(grid, 2, 0), Cell(grid, 2, 1), Cell(grid, 2, 4), Cell(grid, 2, 6), Cell(grid, 2, 7)})
                Assert.True(Find.Control(Of Button)(grid, "cmdEdit").Enabled AndAlso Find.Control(Of Button)(grid, "cmdDelete").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OkClosesTheGridAndItsColumnWidthsAreKept()
        Using box As New Sandbox()
            Using window = box.ShowPage()
                Dim grid = ShowRules(window)
                Dim view = Find.Control(Of C1FlexGrid)(grid, "grdRules")
                ' Column 5 starts at 150 and is never changed, so reading it after reopening shows
                ' that the kept widths did not spill over to other columns.
                Assert.Equal(150, view.Cols(5).Width)
                view.Cols(2).Width = 222
                view.Cols(6).Width = 180
                Press(grid, "cmdOk")
                ' OK disposes the grid, so the next ShowRules builds a new window, and the widths
                ' checked below can only come from state kept outside the disposed one.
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
            Using window = box.ShowPage(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                Dim editor = OpenEditor(grid, "cmdAdd")
                Assert.Equal("Rule 2", RuleName(editor).Text)
                Assert.Equal("\\Mailbox\Inbox", Find.Control(Of ListBox)(editor, "lstFolderName").Items(0))
                RuleName(editor).Text = "Receipts"
                ' The reply is registered before OK is pressed because the message box it answers
                ' is raised during that press; driver.Check later confirms that the box appeared.
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")

                driver.Check()
                Dim added = StoredRules()(1)
                Dim folder = added.MonitoredFolderList.Single()
                ' The name typed in the editor becomes the Tag, the single monitored folder is the
                ' inbox default, and the failure category defaults to Red Category.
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
            Using window = box.ShowPage(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                ' Row 2 holds Receipts, and the double-click must edit the rule of the selected
                ' row.
                SelectRows(grid, 2)
                Dim view = Find.Control(Of C1FlexGrid)(grid, "grdRules")
                ' OnDoubleClick is a protected member of Control, so reflection raises the grid's
                ' DoubleClick as a user's double-click would, without mouse input.
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {EventArgs.Empty})
                Dim editor = OpenForm(Of frmEditRule)()
                Assert.Equal("Receipts", RuleName(editor).Text)
                RuleName(editor).Text = "Receipts 2024"
                ' No reply is registered for this OK, because saving an edited rule raises no
                ' message box, unlike saving an added one.
                Press(editor, "cmdOk")

                Assert.Equal({"Invoices", "Receipts 2024"}, StoredTags())
                Assert.Equal("Receipts 2024", Cell(grid, 2, 2))

                ' While Add's editor is open, a double-click leaves the new rule in it.
                editor = OpenEditor(grid, "cmdAdd")
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {EventArgs.Empty})
                RuleName(editor).Text = "Quotes"
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")
                driver.Check()
                ' A third Tag shows that OK saved a new rule named Quotes rather than overwriting
                ' the selected Receipts 2024.
                Assert.Equal({"Invoices", "Receipts 2024", "Quotes"}, StoredTags())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ACancelledEditIsNotStoredWithTheNextEdit()
        Using box As New Sandbox()
            StoreRules(NewRule(1, "Invoices"), NewRule(2, "Receipts"))
            Using window = box.ShowPage(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                SelectRows(grid, 1)
                Dim editor = OpenEditor(grid, "cmdEdit")
                ' The change is made to the first rule and then thrown away, since No answers the
                ' save question that Cancel raises.
                Find.Control(Of CheckBox)(editor, "chkPDFFileOptionsAutomaticRenameWanted").Checked = True
                driver.Click("Save As PDF Pro", "No")
                Press(editor, "cmdCancel")

                SelectRows(grid, 2)
                editor = OpenEditor(grid, "cmdEdit")
                Find.Control(Of CheckBox)(editor, "chkPDFFileOptionsAutomaticFoldersWanted").Checked = True
                ' OK on the second rule saves the rules, and the first rule's cancelled tick must
                ' not be among them.
                Press(editor, "cmdOk")

                driver.Check()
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
            Using window = box.ShowPage(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                SelectRows(grid, 1, 2, 3, 4)
                driver.Click("Confirm Delete", "No")
                Press(grid, "cmdDelete")
                Assert.Equal(4, StoredRules().Count)

                Dim texts As New List(Of String)
                ' Yes confirms the delete. Each of the two Locked Rule boxes is then answered OK,
                ' and its text is appended to texts in the order the boxes appear.
                driver.Click("Confirm Delete", "Yes").Reply("Locked Rule", "OK", texts).Reply("Locked Rule", "OK", texts)
                Press(grid, "cmdDelete")
                ' The toolbar rule's message comes before the locked rule's, although the locked
                ' rule's row is above it.
                Assert.Equal({"This rule is for a toolbar button.  Please choose another rule.", "This rule is locked.  Please choose another rule."}, texts)
                Assert.Equal({"Locked", "Save As PDF (toolbar button)"}, StoredTags())
                Assert.Equal(3, Find.Control(Of C1FlexGrid)(grid, "grdRules").Rows.Count)

                ' Two rules left, so the next one is numbered 3 like the toolbar rule: its row must still reach it.
                Dim editor = OpenEditor(grid, "cmdAdd")
                RuleName(editor).Text = "Quotes"
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")
                SelectRows(grid, 3)
                Assert.Equal("Quotes", RuleName(OpenEditor(grid, "cmdEdit")).Text)
                driver.Check()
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
            Using window = box.ShowPage(), driver As New ModalDriver()
                Dim grid = ShowRules(window)
                SelectRows(grid, 1)
                ' Copy Add fills the editor from the selected row 1, including its subject filter.
                Dim editor = OpenEditor(grid, "cmdCopyAdd")
                Assert.Equal("Invoices", RuleName(editor).Text)
                Assert.Equal("invoice", Find.Control(Of TextBox)(editor, "txtFilterSubject").Text)
                RuleName(editor).Text = "Invoices copy"
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")

                Assert.Equal({"Invoices", "Receipts", "Invoices copy"}, StoredTags())
                Dim copy = StoredRules()(2)
                ' The copy carries the source's subject, save folder and monitored folder, and
                ' with two rules already stored it gets RuleId 3.
                Assert.Equal({"invoice", "/tmp/pdf/", "Inbox", "3"}, {copy.ConditionSubjectValue, copy.PDFFileOptionsSaveFolder, copy.MonitoredFolderList(0).EntryId, CStr(copy.RuleId)})

                ' Multi Rule Edit does the same from the last of the selected rules.
                SelectRows(grid, 1, 2)
                editor = OpenEditor(grid, "cmdMultiRuleEdit")
                Assert.Equal("Receipts", RuleName(editor).Text)
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")
                Assert.Equal({"Invoices", "Receipts", "Invoices copy", "Receipts"}, StoredTags())
                driver.Check()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CancelPutsBackTheRulesAsTheyWereOnOpening()
        Using box As New Sandbox()
            Using window = box.ShowPage(), driver As New ModalDriver()
                ' No rules file when the grid opens: Cancel leaves none.
                Dim grid = ShowRules(window)
                ' No rules file exists yet, and this reply answers the box raised by the editor's
                ' OK.
                driver.Click("Save As PDF Pro", "OK")
                Press(OpenEditor(grid, "cmdAdd"), "cmdOk")
                ' The editor's OK stores the rule at once, before the grid itself is closed.
                Assert.Equal(1, StoredRules().Count)
                Press(grid, "cmdCancel")
                ' Cancel removes the file that the add created, since there was none when the grid
                ' opened.
                Assert.False(File.Exists(CRules.FetchRulesLocation()))

                StoreRules(NewRule(1, "Invoices"))
                grid = ShowRules(window)
                driver.Click("Save As PDF Pro", "OK")
                Press(OpenEditor(grid, "cmdAdd"), "cmdOk")
                Assert.Equal(2, StoredRules().Count)
                Press(grid, "cmdCancel")

                Assert.True(grid.IsDisposed)
                Assert.Equal({"Invoices"}, StoredTags())

                ' The rules file could be neither read nor copied on opening: Cancel keeps it.
                File.Delete(CRules.FetchRulesLocation().Replace("SaveAsPDFProRules.xml", "Save As PDF Pro Rules Backup - " & Date.Today.ToString("yyyy-MM-dd") & ".xml"))
                ' The failed opening raises two boxes in this order, and the second is titled
                ' after the grid's Load handler.
                driver.Click("Save As PDF Pro", "OK").Click("SaveAsPDFPro.frmGridRules.Load", "OK")
                ' FileShare.None keeps the grid from reading or copying the rules file while it
                ' opens, and the lock is released before Cancel is pressed.
                Using File.Open(CRules.FetchRulesLocation(), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                    grid = ShowRules(window)
                End Using
                Press(grid, "cmdCancel")
                driver.Check()
                Assert.Equal({"Invoices"}, StoredTags())
            End Using
        End Using
    End Sub
End Class
