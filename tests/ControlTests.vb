Imports System.Windows.Forms
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>The ComponentOne control replacements as the forms use them.</summary>
Public Class ControlTests

    ''' <summary>Stores one enabled rule per tag, with rule ids 0, 1, 2... in that order.</summary>
    Private Shared Sub StoreRules(ParamArray tags As String())
        Dim rules As New CRules()
        rules.Load("")
        For i = 0 To tags.Length - 1
            rules.Add(New CRule With {.RuleId = i, .Tag = tags(i), .Enabled = True, .DateCreated = Now})
        Next
        rules.Save("")
    End Sub

    ''' <summary>
    ''' Opens the rules grid from the page over rules A, B, C and hands over the grid form and its
    ''' grid. Windows titled with one of answeredTitles are left to a ModalDriver; no other modal
    ''' window (an error box) may open.
    ''' </summary>
    Private Shared Sub InRulesGrid(box As Sandbox, action As Action(Of Form, C1FlexGrid), ParamArray answeredTitles As String())
        StoreRules("A", "B", "C")
        Using watcher As New FormWatcher(Sub(f) f.Close(), answeredTitles)
            FormsTests.OnPage(box, Sub(window)
                                       FormsTests.Press(window, "cmdShowRules")
                                       Dim form = FormsTests.OpenForm("frmGridRules")
                                       action(form, Find.Control(Of C1FlexGrid)(form, "grdRules"))
                                   End Sub)
            Assert.Empty(watcher.Seen)
        End Using
    End Sub

    ''' <summary>Selects the grid's data rows as Ctrl+Click does, in the order given (0 is the first rule).</summary>
    Private Shared Sub SelectRows(grid As DataGridView, ParamArray rows As Integer())
        grid.ClearSelection()
        For Each row In rows
            grid.Rows(row).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub RulesGridShowsEachRuleInTheRowAfterTheHeaderAndEditsTheCurrentOne()
        Using box As New Sandbox(), driver As New ModalDriver()
            driver.Click("Save As PDF Pro", "No")
            InRulesGrid(box, Sub(form, grid)
                                 Assert.Equal(4, grid.Rows.Count)
                                 Assert.Equal("Name/Description", grid(0, 2))
                                 Assert.Equal("B", grid(2, 2))
                                 Assert.Equal(2, CInt(grid(2, 0)))

                                 Dim view As DataGridView = grid
                                 view.CurrentCell = view.Rows(1).Cells(2)
                                 FormsTests.Press(form, "cmdEdit")

                                 Dim editor = DirectCast(FormsTests.OpenForm("frmEditRule"), SaveAsPDFProProp.frmEditRule)
                                 Assert.Equal("B", editor.Rule.Tag)
                                 editor.Close()
                             End Sub, "Save As PDF Pro")
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesEverySelectedRuleAndRefillsTheGrid()
        Using box As New Sandbox(), driver As New ModalDriver()
            driver.Click("Confirm Delete", "Yes")
            InRulesGrid(box, Sub(form, grid)
                                 SelectRows(grid, 2, 0)
                                 FormsTests.Press(form, "cmdDelete")

                                 Assert.Equal(2, grid.Rows.Count)
                                 Assert.Equal("B", grid(1, 2))
                             End Sub, "Confirm Delete")
            Assert.True(driver.Done)
            Dim rules As New CRules()
            rules.Load("")
            Assert.Equal({"B"}, Enumerable.Range(0, rules.Count).Select(Function(i) rules.Item(i).Tag))
        End Using
    End Sub

    <Fact>
    Public Sub RuleEditorListsKeepTheTextSetAndCountOnlyRealChanges()
        Dim footer As C1Combo = Nothing, category As C1Combo = Nothing, autoPrint As C1Combo = Nothing
        Dim footerAfterTabs As String = Nothing, categoryAfterTabs As String = Nothing
        Dim okAfterTabs As Boolean, okAfterSameText As Boolean, okAfterPick As Boolean
        Using box As New Sandbox(), driver As New ModalDriver(),
              watcher As New FormWatcher(Sub(editor)
                                             Dim ok = Find.Control(Of Button)(editor, "cmdOk")
                                             footer = Find.Control(Of C1Combo)(editor, "cboActionsWatermarkFooterLeft")
                                             category = Find.Control(Of C1Combo)(editor, "cboActionsCategoriesSuccessful")
                                             autoPrint = Find.Control(Of C1Combo)(editor, "cboActionsAutoPrintProRules")
                                             ' Filled as the editor's Load fills them: a stored footer that differs
                                             ' from an item only in case, a stored category that is gone.
                                             footer.ClearItems()
                                             For Each item In {"-None-", "Filename", "Filename + Ext", "Page Number"}
                                                 footer.AddItem(item)
                                             Next
                                             footer.Text = "Filename + ext"
                                             category.ClearItems()
                                             category.AddItem("(none)")
                                             category.AddItem("Red Category")
                                             category.SelectedIndex = 0
                                             category.Text = "Blue Category"
                                             ' An unchanged rule, as Load leaves it.
                                             ok.Enabled = False

                                             Dim tabs = Find.Control(Of C1DockingTab)(editor, "vsIndexTab1")
                                             For i = 0 To tabs.TabCount - 1
                                                 tabs.SelectedIndex = i
                                                 Application.DoEvents()
                                             Next
                                             okAfterTabs = ok.Enabled
                                             footerAfterTabs = footer.Text
                                             categoryAfterTabs = category.Text
                                             footer.Text = "Filename + ext"
                                             okAfterSameText = ok.Enabled
                                             ' The user picks "(none)".
                                             category.SelectedIndex = 0
                                             okAfterPick = ok.Enabled
                                             FormsTests.Press(editor, "cmdCancel")
                                         End Sub, "Save As PDF Pro")
            driver.Click("Save As PDF Pro", "No")
            FormsTests.OnPage(box, Sub(window) FormsTests.Press(window, "cmdEditToolbarButtonSaveAsPDF"))
        End Using
        Assert.Equal("Filename + ext", footerAfterTabs)
        Assert.Equal("Blue Category", categoryAfterTabs)
        Assert.Equal("Choose an Auto Print Pro rule", autoPrint.Text)
        Assert.False(okAfterTabs)
        Assert.False(okAfterSameText)
        Assert.Equal("(none)", category.Text)
        Assert.True(okAfterPick)
    End Sub

    <Fact>
    Public Sub RenameKeywordsFallBackToSubjectWhenAnAttachmentKeywordLeavesItsTab()
        Dim attachmentKeywords As Integer, textBack As String = Nothing
        Using box As New Sandbox(), driver As New ModalDriver(),
              watcher As New FormWatcher(Sub(f)
                                             If f.GetType().Name = "frmEditRule" Then
                                                 FormsTests.Press(f, "cmdPDFFileOptionsRenameOptions")
                                                 FormsTests.Press(f, "cmdCancel")
                                                 Return
                                             End If
                                             Dim tabs = Find.Control(Of C1DockingTab)(f, "DockingTabRename")
                                             Dim keywords = Find.Control(Of ComboBox)(f, "cboRename")
                                             tabs.SelectedIndex = 1
                                             attachmentKeywords = keywords.Items.Count
                                             keywords.SelectedItem = "<attachment name> - the name of the attachment as the sender specified"
                                             tabs.SelectedIndex = 0
                                             textBack = keywords.Text
                                             FormsTests.Press(f, "cmdExit")
                                         End Sub, "Save As PDF Pro")
            driver.Click("Save As PDF Pro", "No")
            FormsTests.OnPage(box, Sub(window) FormsTests.Press(window, "cmdEditToolbarButtonSaveAsPDF"))
            Assert.Equal({"frmEditRule", "frmRenameOptions"}, watcher.Seen)
        End Using
        Assert.Equal(15, attachmentKeywords)
        Assert.Equal("<subject> - adds the subject as part of the filename", textBack)
    End Sub

    <Fact>
    Public Sub TabsAskedForAPagePastTheirLastOpenOnTheFirst()
        Dim timerPage As String = Nothing
        Using box As New Sandbox(), driver As New ModalDriver(),
              watcher As New FormWatcher(Sub(f)
                                             If f.GetType().Name = "frmEditRule" Then
                                                 FormsTests.Press(f, "cmdTimerConfiguration")
                                                 FormsTests.Press(f, "cmdCancel")
                                                 Return
                                             End If
                                             timerPage = Find.Control(Of C1DockingTab)(f, "TabInterval").SelectedTab.Name
                                             FormsTests.Press(f, "cmdCancel")
                                         End Sub, "Save As PDF Pro")
            driver.Click("Save As PDF Pro", "No")
            FormsTests.OnPage(box, Sub(window)
                                       Assert.Equal("C1DockingTabPage1", Find.Control(Of C1DockingTab)(window, "vsIndexTab1").SelectedTab.Name)
                                       FormsTests.Press(window, "cmdEditToolbarButtonSaveAsPDF")
                                   End Sub)
            Assert.Equal({"frmEditRule", "frmTimerConfiguration"}, watcher.Seen)
        End Using
        Assert.Equal("TabPageDaily", timerPage)
    End Sub

End Class
