Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' What the folder tests share: a mailbox with a few folders and categories, answers for the two
''' folder pickers, and the items of a list.
''' </summary>
Public Module FolderSupport

    ''' <summary>Gives the sandbox's mailbox the folders Inbox, Inbox/Clients and Archive, and two categories.</summary>
    Public Sub MakeFolders(box As Sandbox)
        ' One call creates both Inbox and Inbox/Clients.
        Directory.CreateDirectory(Path.Combine(box.Mailbox, "Inbox", "Clients"))
        Directory.CreateDirectory(Path.Combine(box.Mailbox, "Archive"))
        ' There is one category per line, and the editor lists them in this order after '(none)'.
        File.WriteAllLines(Path.Combine(box.Mailbox, "categories.txt"), {"Red Category", "Blue Category"})
    End Sub

    ''' <summary>The mailbox's name, which is the StoreID of its folders.</summary>
    Public Function Store(box As Sandbox) As String
        ' This is only the last segment of the mailbox path. Display names start with two
        ' backslashes and this name, and StoreId holds this name.
        Return Path.GetFileName(box.Mailbox)
    End Function

    ''' <summary>Selects the folder at path ("Inbox/Clients") in a folder picker and presses OK.</summary>
    Public Sub PickFolder(picker As Form, folderPath As String)
        ' Single requires the picker to hold exactly one TreeView.
        Dim tree = ModalDriver.AllControls(picker).OfType(Of TreeView)().Single()
        tree.SelectedNode = FindNode(tree.Nodes, folderPath)
        ModalDriver.ClickButton(picker, "OK")
    End Sub

    ''' <summary>Ticks exactly the folders at these paths in a multi-select picker and presses OK.</summary>
    Public Sub TickFolders(picker As Form, ParamArray folderPaths As String())
        Dim tree = ModalDriver.AllControls(picker).OfType(Of TreeView)().Single()
        For Each node In AllNodes(tree.Nodes)
            ' Every node is set, ticked or cleared, so earlier ticks do not carry over. FullPath
            ' uses the tree's separator, which is turned into '/' for the comparison.
            node.Checked = folderPaths.Contains(node.FullPath.Replace(tree.PathSeparator, "/"))
        Next
        ModalDriver.ClickButton(picker, "OK")
    End Sub

    Private Function FindNode(nodes As TreeNodeCollection, folderPath As String) As TreeNode
        ' Single throws when no node, or more than one node, has the path.
        Return AllNodes(nodes).Single(Function(n) n.FullPath.Replace(n.TreeView.PathSeparator, "/") = folderPath)
    End Function

    ''' <summary>
    ''' The walk is depth-first with each parent before its children, so nested folders are reached
    ''' too.
    ''' </summary>
    Private Iterator Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each node As TreeNode In nodes
            Yield node
            For Each child In AllNodes(node.Nodes)
                Yield child
            Next
        Next
    End Function

    ''' <summary>The items of a C1List or C1Combo, as its AddItem calls gave them.</summary>
    Public Function ListItems(list As Control) As String()
        ' ListCount and GetItemText(i, 0) are called late-bound, so C1List and C1Combo both work.
        ' Column 0 holds the item text.
        Return Enumerable.Range(0, CInt(CallByName(list, "ListCount", CallType.Get))).
            Select(Function(i) CStr(CallByName(list, "GetItemText", CallType.Method, i, 0))).ToArray()
    End Function
End Module

''' <summary>The rule editor's folder jobs, run from the host stand-in over a mailbox with folders.</summary>
Public Class FolderTests

    ''' <summary>Opens the rules grid from the page and adds a rule: the editor opens on the new rule.</summary>
    Private Shared Function AddRuleFromTheGrid(window As Form) As Form
        Press(window, "cmdShowRules")
        ' Add opens the editor on a new rule, and the editor is fetched as an open form.
        Press(OpenForm("frmGridRules"), "cmdAdd")
        Return OpenForm("frmEditRule")
    End Function

    <Fact>
    Public Sub NewRuleFromTheGridStartsWithTheInbox()
        Using box As New Sandbox(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.ShowPage()
                Dim editor = AddRuleFromTheGrid(window)
                ' A new rule starts with the Inbox alone, shown under the mailbox name.
                Assert.Equal({"\\" & Store(box) & "\Inbox"}, ListItems(Find.Control(Of Control)(editor, "lstFolderName")))
                driver.Check()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChooseFolderAndChooseMultiFolderListThePickedFoldersAndOkStoresThem()
        Using box As New Sandbox(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.ShowPage()
                Dim editor = AddRuleFromTheGrid(window)
                Dim folders = Find.Control(Of Control)(editor, "lstFolderName")

                ' The single picker and the multi picker are matched by their different titles.
                driver.Answer("Select the folder to monitor", Sub(f) PickFolder(f, "Archive"))
                Press(editor, "cmdChooseSingleFolder")
                ' A single pick replaces the list rather than adding to it.
                Assert.Equal({"\\" & Store(box) & "\Archive"}, ListItems(folders))

                driver.Answer("Select the folders to monitor", Sub(f) TickFolders(f, "Inbox", "Inbox/Clients"))
                Press(editor, "cmdChooseMultiFolder")
                ' The multi pick replaces the list with the ticked folders, shown with backslashes
                ' in their display names.
                Assert.Equal({"\\" & Store(box) & "\Inbox", "\\" & Store(box) & "\Inbox\Clients"}, ListItems(folders))

                ' OK answers the message box that the save raises.
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")
                driver.Check()

                Dim stored = StoredRules().Item(0).MonitoredFolderList
                ' EntryId is the folder's path below the mailbox with '/', StoreId is the mailbox
                ' name, and Name is the last segment, so Inbox/Clients gives Clients.
                Assert.Equal({"Inbox", "Inbox/Clients"}, stored.Select(Function(f) f.EntryId))
                Assert.Equal({Store(box), Store(box)}, stored.Select(Function(f) f.StoreId))
                Assert.Equal({"Inbox", "Clients"}, stored.Select(Function(f) f.Name))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CategoryListsHoldNoneAndTheMailboxCategories()
        Using box As New Sandbox(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.ShowPage()
                Dim editor = AddRuleFromTheGrid(window)
                Dim expected = {"(none)", "Red Category", "Blue Category"}
                Assert.Equal(expected, ListItems(Find.Control(Of Control)(editor, "cboActionsCategoriesSuccessful")))
                Assert.Equal(expected, ListItems(Find.Control(Of Control)(editor, "cboActionsCategoryFailure")))
                driver.Check()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ActionsAndExceptionsChooseFolderStoreThePickedFolder()
        Using box As New Sandbox(), driver As New ModalDriver()
            MakeFolders(box)
            Using window = box.ShowPage()
                Dim editor = AddRuleFromTheGrid(window)

                ' Both Choose Folder buttons use the same picker title, so each answer is queued
                ' just before its press.
                driver.Answer("Select Folder", Sub(f) PickFolder(f, "Archive"))
                Press(editor, "cmdActionsMoveToFolder")
                driver.Answer("Select Folder", Sub(f) PickFolder(f, "Inbox/Clients"))
                Press(editor, "cmdExceptionsChooseFolder")
                ' Cancel keeps the folder chosen before.
                driver.Click("Select Folder", "Cancel")
                Press(editor, "cmdExceptionsChooseFolder")

                Assert.Equal("\\" & Store(box) & "\Archive", Find.Control(Of Control)(editor, "txtActionsMoveToFolder").Text)
                Assert.Equal("\\" & Store(box) & "\Inbox\Clients", Find.Control(Of Control)(editor, "txtExceptionsMoveFolder").Text)
                driver.Click("Save As PDF Pro", "OK")
                Press(editor, "cmdOk")
                driver.Check()

                Dim rule = StoredRules().Item(0)
                ' The stored name is the display path, the EntryId is the '/' path and the StoreId
                ' is the mailbox name. Exceptions follow the same pattern.
                Assert.Equal({"\\" & Store(box) & "\Archive", "Archive", Store(box)}, {rule.ActionsMoveToFolderName, rule.ActionsMoveToFolderEntryId, rule.ActionsMoveToFolderStoreId})
                Assert.Equal({"\\" & Store(box) & "\Inbox\Clients", "Inbox/Clients", Store(box)}, {rule.ExceptionsMoveToFolderName, rule.ExceptionsMoveToFolderEntryId, rule.ExceptionsMoveToFolderStoreId})
            End Using
        End Using
    End Sub
End Class
