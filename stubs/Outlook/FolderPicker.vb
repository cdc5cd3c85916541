' Outlook's "Select Folder" dialog for the stand-in: the mailbox's folder tree with OK and Cancel.
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Outlook

    Friend NotInheritable Class FolderPicker

        Private Sub New()
        End Sub

        Friend Shared Function Pick(session As [NameSpace]) As MAPIFolder
            Using dialog As New Form()
                dialog.Text = "Select Folder"
                dialog.Size = New Drawing.Size(360, 420)
                dialog.StartPosition = FormStartPosition.CenterScreen
                dialog.MinimizeBox = False
                dialog.MaximizeBox = False
                Dim tree As New TreeView() With {.Dock = DockStyle.Fill, .HideSelection = False}
                Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
                Dim cancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
                buttons.Controls.AddRange({cancel, ok})
                dialog.Controls.Add(tree)
                dialog.Controls.Add(buttons)
                dialog.AcceptButton = ok
                dialog.CancelButton = cancel
                AddFolders(tree.Nodes, session.Folders)
                tree.ExpandAll()
                If tree.Nodes.Count > 0 Then tree.SelectedNode = tree.Nodes(0)
                ' The selection is read while the tree is still shown: once the dialog is closed
                ' Mono's tree answers the node selected before it was shown.
                Dim picked As MAPIFolder = Nothing
                AddHandler ok.Click, Sub() picked = If(tree.SelectedNode Is Nothing, Nothing, DirectCast(tree.SelectedNode.Tag, MAPIFolder))
                If dialog.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return picked
            End Using
        End Function

        Private Shared Sub AddFolders(nodes As TreeNodeCollection, folders As Folders)
            For Each folder As MAPIFolder In folders
                Dim node = nodes.Add(folder.Name)
                node.Tag = folder
                AddFolders(node.Nodes, folder.Folders)
            Next
        End Sub
    End Class

End Namespace
