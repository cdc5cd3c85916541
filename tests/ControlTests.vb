Imports System.Windows.Forms
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports Xunit

''' <summary>The ComponentOne control replacements as the forms use them.</summary>
Public Class ControlTests

    ''' <summary>
    ''' Opens the rules grid from the page over rules A, B, C and hands over the grid form and its
    ''' grid. Only the windows answered by driver may open (no error box).
    ''' </summary>
    Private Shared Sub InRulesGrid(box As Sandbox, driver As ModalDriver, action As Action(Of Form, C1FlexGrid))
        ' The grid should list these in stored order, one per row below the header row, so A, B
        ' and C land in rows 1 to 3.
        StoreRules(NewRule(0, "A"), NewRule(1, "B"), NewRule(2, "C"))
        Using window = box.ShowPage()
            Press(window, "cmdShowRules")
            ' Pressing cmdShowRules leaves the grid form open beside the page, so OpenForm fetches
            ' it by name instead of waiting on a modal answer.
            Dim form = OpenForm("frmGridRules")
            ' The action runs while the page window is still open. The Using closes the page
            ' before driver.Check looks at which windows were answered.
            action(form, Find.Control(Of C1FlexGrid)(form, "grdRules"))
        End Using
        driver.Check()
    End Sub


    <Fact>
    Public Sub RulesGridShowsEachRuleInTheRowAfterTheHeaderAndEditsTheCurrentOne()
        Using box As New Sandbox(), driver As New ModalDriver()
            InRulesGrid(box, driver, Sub(form, grid)
                                         ' Four rows: the header plus the three stored rules.
                                         Assert.Equal(4, grid.Rows.Count)
                                         Assert.Equal("Name/Description", grid(0, 2))
                                         Assert.Equal("B", grid(2, 2))
                                         ' Column 0 reads 2 for B, which NewRule got as 1, so the
                                         ' shown number is one more than the number NewRule
                                         ' received.
                                         Assert.Equal(2, CInt(grid(2, 0)))

                                         ' The grid replacement can be used as a DataGridView. Its
                                         ' Rows hold no header row, so its indexes are one less
                                         ' than in grid(row, col).
                                         Dim view As DataGridView = grid
                                         ' View row 1 is C1 row 2, which is rule B. cmdEdit must
                                         ' open the editor on this current row, not on the first
                                         ' rule.
                                         view.CurrentCell = view.Rows(1).Cells(2)
                                         Press(form, "cmdEdit")

                                         ' The editor is fetched as an open form, and its Rule tag
                                         ' shows which row the edit used.
                                         Dim editor = OpenForm(Of SaveAsPDFProProp.frmEditRule)()
                                         Assert.Equal("B", editor.Rule.Tag)
                                         editor.Close()
                                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesEverySelectedRuleAndRefillsTheGrid()
        Using box As New Sandbox(), driver As New ModalDriver()
            ' The answer is queued before Delete because the confirmation box is modal and would
            ' block Press until it is answered.
            driver.Click("Confirm Delete", "Yes")
            InRulesGrid(box, driver, Sub(form, grid)
                                         ' Grid rows 3 and 1 hold C and A, since row 0 is the
                                         ' header. Giving them out of order checks that every
                                         ' selected row goes.
                                         SelectRows(form, 3, 1)
                                         Press(form, "cmdDelete")

                                         ' Header plus B: the grid is refilled from what is left,
                                         ' so B moves up to row 1.
                                         Assert.Equal(2, grid.Rows.Count)
                                         Assert.Equal("B", grid(1, 2))
                                     End Sub)
            ' Checked after the page has closed, so the deletion must have reached the rule store
            ' and not just the grid.
            Assert.Equal({"B"}, StoredTags())
        End Using
    End Sub

    <Fact>
    Public Sub RuleEditorListsKeepTheTextSetAndCountOnlyRealChanges()
        ' The controls and readings are kept outside the callback, so the assertions run after the
        ' editor is cancelled and driver.Check has passed.
        Dim footer As C1Combo = Nothing, category As C1Combo = Nothing, autoPrint As C1Combo = Nothing
        Dim footerAfterTabs As String = Nothing, categoryAfterTabs As String = Nothing
        Dim okAfterTabs As Boolean, okAfterSameText As Boolean, okAfterPick As Boolean
        Using box As New Sandbox(), driver As New ModalDriver(), window = box.ShowPage()
            driver.Answer("frmEditRule", Sub(editor)
                                             Dim ok = Find.Control(Of Button)(editor, "cmdOk")
                                             footer = Find.Control(Of C1Combo)(editor, "cboActionsWatermarkFooterLeft")
                                             category = Find.Control(Of C1Combo)(editor, "cboActionsCategoriesSuccessful")
                                             autoPrint = Find.Control(Of C1Combo)(editor, "cboActionsAutoPrintProRules")
                                             ' Filled as the editor's Load fills them: a stored footer that differs
                                             ' from an item only in case, a stored category that is gone.
                                             footer.ClearItems()
                                             ' Four items. The stored footer text below matches
                                             ' the third one only when case is ignored.
                                             For Each item In {"-None-", "Filename", "Filename + Ext", "Page Number"}
                                                 footer.AddItem(item)
                                             Next
                                             ' Text is set after the items, and it must survive
                                             ' exactly as typed, with its lower-case ending.
                                             footer.Text = "Filename + ext"
                                             category.ClearItems()
                                             category.AddItem("(none)")
                                             category.AddItem("Red Category")
                                             category.SelectedIndex = 0
                                             ' Index 0 is selected first, then Text is overwritten
                                             ' with a category that is not in the list, so the
                                             ' shown text and the selected item disagree.
                                             category.Text = "Blue Category"
                                             ' An unchanged rule, as Load leaves it.
                                             ok.Enabled = False

                                             Dim tabs = Find.Control(Of C1DockingTab)(editor, "vsIndexTab1")
                                             ' Every tab is visited. DoEvents lets the tab-change
                                             ' and layout events run, so any re-sync of the lists
                                             ' would happen here.
                                             For i = 0 To tabs.TabCount - 1
                                                 tabs.SelectedIndex = i
                                                 Application.DoEvents()
                                             Next
                                             ' Expected afterwards: Ok is still off and both texts
                                             ' are unchanged, not snapped to the matching item or
                                             ' to '(none)'.
                                             okAfterTabs = ok.Enabled
                                             footerAfterTabs = footer.Text
                                             categoryAfterTabs = category.Text
                                             ' Writing the identical text again must not count as
                                             ' a change.
                                             footer.Text = "Filename + ext"
                                             okAfterSameText = ok.Enabled
                                             ' The user picks "(none)".
                                             category.SelectedIndex = 0
                                             okAfterPick = ok.Enabled
                                             ' Cancel after a real change asks whether to save.
                                             ' The No chained onto the answer closes the editor
                                             ' without saving.
                                             Press(editor, "cmdCancel")
                                         End Sub).Click("Save As PDF Pro", "No")
            ' The toolbar button opens the editor modally, and the Answer registered above runs
            ' inside it.
            Press(window, "cmdEditToolbarButtonSaveAsPDF")
            driver.Check()
        End Using
        Assert.Equal("Filename + ext", footerAfterTabs)
        Assert.Equal("Blue Category", categoryAfterTabs)
        ' The Auto Print list is never touched, and it shows its prompt text rather than an empty
        ' text or its first item.
        Assert.Equal("Choose an Auto Print Pro rule", autoPrint.Text)
        Assert.False(okAfterTabs)
        Assert.False(okAfterSameText)
        Assert.Equal("(none)", category.Text)
        Assert.True(okAfterPick)
    End Sub

    <Fact>
    Public Sub RenameKeywordsFallBackToSubjectWhenAnAttachmentKeywordLeavesItsTab()
        Dim attachmentKeywords As Integer, textBack As String = Nothing
        Using box As New Sandbox(), driver As New ModalDriver(), window = box.ShowPage()
            driver.Answer("frmEditRule", Sub(f)
                                             ' Rename options opens modally from the editor, so
                                             ' its Answer is registered ahead of time as well.
                                             Press(f, "cmdPDFFileOptionsRenameOptions")
                                             Press(f, "cmdCancel")
                                         End Sub)
            driver.Answer("frmRenameOptions", Sub(f)
                                                  Dim tabs = Find.Control(Of C1DockingTab)(f, "DockingTabRename")
                                                  Dim keywords = Find.Control(Of ComboBox)(f, "cboRename")
                                                  ' Page 1 is the attachment page, and the keyword
                                                  ' count is read while it shows.
                                                  tabs.SelectedIndex = 1
                                                  attachmentKeywords = keywords.Items.Count
                                                  keywords.SelectedItem = "<attachment name> - the name of the attachment as the sender specified"
                                                  ' Back on page 0 the attachment keyword does not
                                                  ' apply, so the combo must fall back to the subject
                                                  ' keyword.
                                                  tabs.SelectedIndex = 0
                                                  textBack = keywords.Text
                                                  Press(f, "cmdExit")
                                              End Sub)
            ' No answers the save question from the editor's Cancel, as in the other editor tests.
            driver.Click("Save As PDF Pro", "No")
            Press(window, "cmdEditToolbarButtonSaveAsPDF")
            driver.Check()
        End Using
        Assert.Equal(15, attachmentKeywords)
        Assert.Equal("<subject> - adds the subject as part of the filename", textBack)
    End Sub

    <Fact>
    Public Sub TabsAskedForAPagePastTheirLastOpenOnTheFirst()
        Dim timerPage As String = Nothing
        Using box As New Sandbox(), driver As New ModalDriver(), window = box.ShowPage()
            driver.Answer("frmEditRule", Sub(f)
                                             Press(f, "cmdTimerConfiguration")
                                             Press(f, "cmdCancel")
                                         End Sub)
            driver.Answer("frmTimerConfiguration", Sub(f)
                                                       ' Only the selected page's name is read, and then
                                                       ' the form is cancelled at once.
                                                       timerPage = Find.Control(Of C1DockingTab)(f, "TabInterval").SelectedTab.Name
                                                       Press(f, "cmdCancel")
                                                   End Sub)
            driver.Click("Save As PDF Pro", "No")
            ' Before anything is pressed, the page's own tab control shows its first page.
            Assert.Equal("C1DockingTabPage1", Find.Control(Of C1DockingTab)(window, "vsIndexTab1").SelectedTab.Name)
            Press(window, "cmdEditToolbarButtonSaveAsPDF")
            driver.Check()
        End Using
        ' The timer form asks for a page past its last one. The tab replacement opens its first
        ' page, Daily, instead of failing.
        Assert.Equal("TabPageDaily", timerPage)
    End Sub

End Class
