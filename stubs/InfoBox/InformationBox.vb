' Stand-in for the InfoBox library: a small message box with a title, an optional icon and an
' optional "don't show again" check box whose state comes back to the caller.
Imports System.Drawing
Imports System.Windows.Forms

Public Enum InformationBoxCheckBox
    None
    Show
End Enum

Public Enum InformationBoxOrder
    [Default]
    TopMost
End Enum

Public NotInheritable Class InformationBox

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Shows text in a modal box. The options are taken by type: a String is the title, an Icon the
    ''' icon, InformationBoxCheckBox.Show adds the "don't show again" box (its state comes back in
    ''' state) and InformationBoxOrder.TopMost keeps the box on top.
    ''' </summary>
    Public Shared Function Show(text As String, ByRef state As CheckState, ParamArray options() As Object) As DialogResult
        Using box As New Form()
            box.FormBorderStyle = FormBorderStyle.FixedDialog
            box.StartPosition = FormStartPosition.CenterScreen
            box.MinimizeBox = False
            box.MaximizeBox = False
            box.ShowInTaskbar = False
            box.AutoSize = True
            box.AutoSizeMode = AutoSizeMode.GrowAndShrink
            Dim layout As New FlowLayoutPanel() With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Padding = New Padding(12)}
            layout.Controls.Add(New Label() With {.Text = text, .AutoSize = True, .MaximumSize = New Size(480, 0)})
            Dim dontShowAgain As New CheckBox() With {.Text = "Don't show this again", .AutoSize = True, .Visible = False, .Checked = state = CheckState.Checked}
            layout.Controls.Add(dontShowAgain)
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
            layout.Controls.Add(ok)
            box.Controls.Add(layout)
            box.AcceptButton = ok
            Dim checkBoxShown As Boolean
            For Each opt In options
                If TypeOf opt Is String Then
                    box.Text = CStr(opt)
                ElseIf TypeOf opt Is Icon Then
                    box.Icon = DirectCast(opt, Icon)
                ElseIf TypeOf opt Is InformationBoxCheckBox Then
                    checkBoxShown = DirectCast(opt, InformationBoxCheckBox) = InformationBoxCheckBox.Show
                    dontShowAgain.Visible = checkBoxShown
                ElseIf TypeOf opt Is InformationBoxOrder Then
                    box.TopMost = DirectCast(opt, InformationBoxOrder) = InformationBoxOrder.TopMost
                End If
            Next
            Dim result = box.ShowDialog()
            ' Read from the flag: once the box is closed, its check box no longer counts as visible.
            If checkBoxShown Then state = If(dontShowAgain.Checked, CheckState.Checked, CheckState.Unchecked)
            Return result
        End Using
    End Function
End Class
