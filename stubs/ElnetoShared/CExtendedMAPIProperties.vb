' Stand-in for ElnetoShared's CExtendedMAPIProperties: the Outlook folder picker of the pages, a tree
' of the mailbox's folders in which one folder is chosen, or several are ticked.
Imports System.Windows.Forms
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class CExtendedMAPIProperties

    ''' <summary>
    ''' Lets the user pick one folder, or tick several when multiSelect, starting from those in
    ''' folders. On OK folders holds the choice, keyed EntryId:StoreId, pickedName the (first) folder's
    ''' name, and the answer is True; on Cancel nothing changes and the answer is False.
    ''' </summary>
    Public Function PickOutlookFolders(olApp As Outlook.Application, multiSelect As Boolean, ByRef folders As Dictionary(Of String, CFolder), title As String, ByRef pickedName As String) As Boolean
        If folders Is Nothing Then folders = New Dictionary(Of String, CFolder)
        Using dialog As New Form()
            dialog.Text = If(String.IsNullOrEmpty(title), "Select Folder", title)
            dialog.Size = New Drawing.Size(380, 440)
            dialog.StartPosition = FormStartPosition.CenterScreen
            dialog.MinimizeBox = False
            dialog.MaximizeBox = False
            Dim tree As New TreeView() With {.Dock = DockStyle.Fill, .CheckBoxes = multiSelect, .HideSelection = False}
            Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            Dim cancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
            buttons.Controls.AddRange({cancel, ok})
            dialog.Controls.Add(tree)
            dialog.Controls.Add(buttons)
            dialog.AcceptButton = ok
            dialog.CancelButton = cancel
            AddFolders(tree.Nodes, olApp.GetNamespace("MAPI").Folders, folders, tree)
            tree.ExpandAll()
            If tree.SelectedNode Is Nothing AndAlso tree.Nodes.Count > 0 Then tree.SelectedNode = tree.Nodes(0)

            ' The selection is read while the tree is still shown: once the dialog is closed
            ' Mono's tree answers the node selected before it was shown.
            Dim selected As TreeNode = Nothing
            AddHandler ok.Click, Sub() selected = tree.SelectedNode
            If dialog.ShowDialog() <> DialogResult.OK Then Return False
            Dim chosen = If(multiSelect, AllNodes(tree.Nodes).Where(Function(n) n.Checked).ToList(),
                            If(selected Is Nothing, New List(Of TreeNode), New List(Of TreeNode) From {selected}))
            If chosen.Count = 0 Then Return False
            folders = New Dictionary(Of String, CFolder)
            For Each node In chosen
                Dim folder = DirectCast(node.Tag, Outlook.MAPIFolder)
                folders(folder.EntryID & ":" & folder.StoreID) = New CFolder() With {.Name = folder.Name, .EntryId = folder.EntryID, .StoreId = folder.StoreID}
            Next
            pickedName = folders.Values.First().Name
            Return True
        End Using
    End Function

    Private Shared Sub AddFolders(nodes As TreeNodeCollection, outlookFolders As Outlook.Folders, chosen As Dictionary(Of String, CFolder), tree As TreeView)
        For Each folder As Outlook.MAPIFolder In outlookFolders
            Dim node = nodes.Add(folder.Name)
            node.Tag = folder
            If chosen.ContainsKey(folder.EntryID & ":" & folder.StoreID) Then
                node.Checked = True
                If tree.SelectedNode Is Nothing Then tree.SelectedNode = node
            End If
            AddFolders(node.Nodes, folder.Folders, chosen, tree)
        Next
    End Sub

    Private Shared Iterator Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each node As TreeNode In nodes
            Yield node
            For Each child In AllNodes(node.Nodes)
                Yield child
            Next
        Next
    End Function
End Class
