Imports System.IO
Imports System.Windows.Forms
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

''' <summary>
''' What the folder tests share: a mailbox with a few folders and categories, answers for the two
''' folder pickers, buttons on tab pages, and a guard that closes a modal window nobody answers.
''' </summary>
Public Module FolderSupport

    ''' <summary>Gives the sandbox's mailbox the folders Inbox, Inbox/Clients and Archive, and two categories.</summary>
    Public Sub MakeFolders(box As Sandbox)
        Directory.CreateDirectory(Path.Combine(box.Mailbox, "Inbox", "Clients"))
        Directory.CreateDirectory(Path.Combine(box.Mailbox, "Archive"))
        File.WriteAllLines(Path.Combine(box.Mailbox, "categories.txt"), {"Red Category", "Blue Category"})
    End Sub

    ''' <summary>The mailbox's name, which is the StoreID of its folders.</summary>
    Public Function Store(box As Sandbox) As String
        Return Path.GetFileName(box.Mailbox)
    End Function

    ''' <summary>Selects the folder at path ("Inbox/Clients") in a folder picker and presses OK.</summary>
    Public Sub PickFolder(picker As Form, folderPath As String)
        Dim tree = ModalDriver.AllControls(picker).OfType(Of TreeView)().Single()
        tree.SelectedNode = FindNode(tree.Nodes, folderPath)
        ModalDriver.ClickButton(picker, "OK")
    End Sub

    ''' <summary>Ticks exactly the folders at these paths in a multi-select picker and presses OK.</summary>
    Public Sub TickFolders(picker As Form, ParamArray folderPaths As String())
        Dim tree = ModalDriver.AllControls(picker).OfType(Of TreeView)().Single()
        For Each node In AllNodes(tree.Nodes)
            node.Checked = folderPaths.Contains(node.FullPath.Replace(tree.PathSeparator, "/"))
        Next
        ModalDriver.ClickButton(picker, "OK")
    End Sub

    Private Function FindNode(nodes As TreeNodeCollection, folderPath As String) As TreeNode
        Return AllNodes(nodes).Single(Function(n) n.FullPath.Replace(n.TreeView.PathSeparator, "/") = folderPath)
    End Function

    Private Iterator Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each node As TreeNode In nodes
            Yield node
            For Each child In AllNodes(node.Nodes)
                Yield child
            Next
        Next
    End Function

    ''' <summary>Brings the button's tab page to the front, as a user does, and clicks it.</summary>
    Public Sub Press(button As Button)
        Dim parent = button.Parent
        While parent IsNot Nothing
            Dim page = TryCast(parent, TabPage)
            If page IsNot Nothing Then DirectCast(page.Parent, TabControl).SelectedTab = page
            parent = parent.Parent
        End While
        button.PerformClick()
    End Sub

    ''' <summary>The open form with this name.</summary>
    Public Function OpenFormNamed(name As String) As Form
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = name)
    End Function

    ''' <summary>The items of a C1List or C1Combo, as its AddItem calls gave them.</summary>
    Public Function ListItems(list As Control) As String()
        Return Enumerable.Range(0, CInt(CallByName(list, "ListCount", CallType.Get))).
            Select(Function(i) CStr(CallByName(list, "GetItemText", CallType.Method, i, 0))).ToArray()
    End Function
End Module

''' <summary>
''' Closes any modal window that stays open longer than a few seconds, so that a test whose
''' expected windows do not come fails instead of hanging; what it closed is kept in Closed.
''' </summary>
Public Class ModalGuard
    Implements IDisposable

    Private ReadOnly m_timer As New Timer() With {.Interval = 250}
    Private ReadOnly m_firstSeen As New Dictionary(Of Form, Date)
    Public ReadOnly Closed As New List(Of String)

    Public Sub New()
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
            If Not m_firstSeen.ContainsKey(form) Then m_firstSeen(form) = Now
            If Now - m_firstSeen(form) > TimeSpan.FromSeconds(8) Then
                Closed.Add(form.Text & ": " & String.Join(" | ", ModalDriver.AllControls(form).OfType(Of Label)().Select(Function(l) l.Text)))
                form.DialogResult = DialogResult.Cancel
                form.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_timer.Dispose()
    End Sub
End Class

''' <summary>The rule editor's folder jobs, run from the host stand-in over a mailbox with folders.</summary>
Public Class FolderTests

    ''' <summary>Opens the rules grid from the page and adds a rule: the editor opens on the new rule.</summary>
    Private Shared Function AddRuleFromTheGrid(window As Form) As Form
        Press(Find.Control(Of Button)(window, "cmdShowRules"))
        Press(Find.Control(Of Button)(OpenFormNamed("frmGridRules"), "cmdAdd"))
        Return OpenFormNamed("frmEditRule")
    End Function

    <Fact>
    Public Sub NewRuleFromTheGridStartsWithTheInbox()
        Using box As New Sandbox(), guard As New ModalGuard()
            MakeFolders(box)
            Using window = box.CreateHost().CreateWindow()
                window.Show()
                Dim editor = AddRuleFromTheGrid(window)
                Assert.Equal({"\\" & Store(box) & "\Inbox"}, ListItems(Find.Control(Of Control)(editor, "lstFolderName")))
                Assert.Empty(guard.Closed)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChooseFolderAndChooseMultiFolderListThePickedFoldersAndOkStoresThem()
        Using box As New Sandbox(), guard As New ModalGuard(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.CreateHost().CreateWindow()
                window.Show()
                Dim editor = AddRuleFromTheGrid(window)
                Dim folders = Find.Control(Of Control)(editor, "lstFolderName")

                driver.Answer("Select the folder to monitor", Sub(f) PickFolder(f, "Archive"))
                Press(Find.Control(Of Button)(editor, "cmdChooseSingleFolder"))
                Assert.Equal({"\\" & Store(box) & "\Archive"}, ListItems(folders))

                driver.Answer("Select the folders to monitor", Sub(f) TickFolders(f, "Inbox", "Inbox/Clients"))
                Press(Find.Control(Of Button)(editor, "cmdChooseMultiFolder"))
                Assert.Equal({"\\" & Store(box) & "\Inbox", "\\" & Store(box) & "\Inbox\Clients"}, ListItems(folders))

                driver.Click("Save As PDF Pro", "OK")
                Press(Find.Control(Of Button)(editor, "cmdOk"))
                Assert.True(driver.Done)

                Dim stored = StoredRules().Item(0).MonitoredFolderList
                Assert.Equal({"Inbox", "Inbox/Clients"}, stored.Select(Function(f) f.EntryId))
                Assert.Equal({Store(box), Store(box)}, stored.Select(Function(f) f.StoreId))
                Assert.Equal({"Inbox", "Clients"}, stored.Select(Function(f) f.Name))
                Assert.Empty(guard.Closed)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CategoryListsHoldNoneAndTheMailboxCategories()
        Using box As New Sandbox(), guard As New ModalGuard()
            MakeFolders(box)
            Using window = box.CreateHost().CreateWindow()
                window.Show()
                Dim editor = AddRuleFromTheGrid(window)
                Dim expected = {"(none)", "Red Category", "Blue Category"}
                Assert.Equal(expected, ListItems(Find.Control(Of Control)(editor, "cboActionsCategoriesSuccessful")))
                Assert.Equal(expected, ListItems(Find.Control(Of Control)(editor, "cboActionsCategoryFailure")))
                Assert.Empty(guard.Closed)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ActionsAndExceptionsChooseFolderStoreThePickedFolder()
        Using box As New Sandbox(), guard As New ModalGuard(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.CreateHost().CreateWindow()
                window.Show()
                Dim editor = AddRuleFromTheGrid(window)

                driver.Answer("Select Folder", Sub(f) PickFolder(f, "Archive"))
                Press(Find.Control(Of Button)(editor, "cmdActionsMoveToFolder"))
                driver.Answer("Select Folder", Sub(f) PickFolder(f, "Inbox/Clients"))
                Press(Find.Control(Of Button)(editor, "cmdExceptionsChooseFolder"))
                ' Cancel keeps the folder chosen before.
                driver.Click("Select Folder", "Cancel")
                Press(Find.Control(Of Button)(editor, "cmdExceptionsChooseFolder"))

                Assert.Equal("\\" & Store(box) & "\Archive", Find.Control(Of Control)(editor, "txtActionsMoveToFolder").Text)
                Assert.Equal("\\" & Store(box) & "\Inbox\Clients", Find.Control(Of Control)(editor, "txtExceptionsMoveFolder").Text)
                driver.Click("Save As PDF Pro", "OK")
                Press(Find.Control(Of Button)(editor, "cmdOk"))
                Assert.True(driver.Done)

                Dim rule = StoredRules().Item(0)
                Assert.Equal({"\\" & Store(box) & "\Archive", "Archive", Store(box)}, {rule.ActionsMoveToFolderName, rule.ActionsMoveToFolderEntryId, rule.ActionsMoveToFolderStoreId})
                Assert.Equal({"\\" & Store(box) & "\Inbox\Clients", "Inbox/Clients", Store(box)}, {rule.ExceptionsMoveToFolderName, rule.ExceptionsMoveToFolderEntryId, rule.ExceptionsMoveToFolderStoreId})
                Assert.Empty(guard.Closed)
            End Using
        End Using
    End Sub
End Class
