' Stand-in for ComponentOne's C1.Win.C1Input controls: thin subclasses of the WinForms controls
' with the extra properties the designers set.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Custom
        System
        Office2007
        Office2007Blue
        Office2010Blue
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDownList
    End Enum

    Public Class C1Button
        Inherits Button
        Implements ISupportInitialize

        ''' <summary>
        ''' VisualStyle and VisualStyleBaseStyle are only stored in this stub and leave the standard
        ''' button look unchanged, whereas the C1 button paints itself in the chosen visual style.
        ''' </summary>
        Public Property VisualStyle As Global.C1.Win.C1Input.VisualStyle
        Public Property VisualStyleBaseStyle As Global.C1.Win.C1Input.VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property BorderColor As Color
        Public Property TextDetached As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Label
        Inherits Label
        Implements ISupportInitialize

        Public Property TextDetached As Boolean
        Public Property VisualStyleBaseStyle As Global.C1.Win.C1Input.VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1CheckBox
        Inherits CheckBox
        Implements ISupportInitialize

        Public Property BorderStyle As BorderStyle

        ''' <summary>The bound value; Nothing leaves the check state as it is.</summary>
        Public Property Value As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                If value IsNot Nothing AndAlso Not IsDBNull(value) Then Checked = CBool(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1ComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Private m_listText As String = ""

        Public Property AllowSpinLoop As Boolean
        Public Property GapHeight As Integer
        Public Property ImagePadding As Padding
        Public Property ImageTransparentColor As Color
        Public Property InitialSelectedIndex As Integer = -1
        Public Property ItemsDisplayMember As String
        Public Property ItemsValueMember As String
        ''' <summary>
        ''' As with the button, VisualStyle is only stored here and does not change how the combo
        ''' box is drawn, unlike the C1 combo box, which takes on the chosen style.
        ''' </summary>
        Public Property VisualStyle As Global.C1.Win.C1Input.VisualStyle

        Public Shadows Property DropDownStyle As Global.C1.Win.C1Input.DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, Global.C1.Win.C1Input.DropDownStyle.DropDownList, Global.C1.Win.C1Input.DropDownStyle.Default)
            End Get
            Set(value As Global.C1.Win.C1Input.DropDownStyle)
                MyBase.DropDownStyle = If(value = Global.C1.Win.C1Input.DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>
        ''' In a drop-down list the text is the last item chosen; it stays when the items are cleared
        ''' or an item that is not in the list is asked for.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                If MyBase.DropDownStyle = ComboBoxStyle.DropDownList AndAlso SelectedIndex < 0 Then Return m_listText
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If SelectedIndex >= 0 Then m_listText = GetItemText(SelectedItem)
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
