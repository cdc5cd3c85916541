' Stand-in for ComponentOne's C1.Win.C1List list and combo in AddItem mode: each added row is split
' into columns at AddItemSeparator, and Text keeps exactly what was set.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1List

    Public Enum DataModeEnum
        Normal
        AddItem
    End Enum

    Public Enum LineStyleEnum
        None
        [Single]
        Raised
        Inset
    End Enum

    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
    End Enum

    ''' <summary>The list's picture collection; the designers add their (possibly missing) images to it.</summary>
    Public Class ListImageCollection
        Inherits List(Of Image)
    End Class

    Public Class ListPreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double
    End Class

    Public Class ListPrintInfo
        Public Property PageSettings As System.Drawing.Printing.PageSettings
    End Class

    Public Class ListRowDivider
        Public Property Style As LineStyleEnum
    End Class

    ''' <summary>The rows of a list in AddItem mode, shared by C1List and C1Combo.</summary>
    Friend Class AddItemRows
        Private ReadOnly m_rows As New List(Of String())

        Public Function Add(item As String, separator As Char) As String
            Dim columns = If(item, "").Split(separator)
            m_rows.Add(columns)
            Return columns(0)
        End Function

        Public Sub Clear()
            m_rows.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_rows.Count
            End Get
        End Property

        Public Function GetText(row As Integer, col As Integer) As String
            Dim columns = m_rows(row)
            Return If(col < columns.Length, columns(col), "")
        End Function
    End Class

    Public Class C1List
        Inherits ListBox
        Implements ISupportInitialize

        Private ReadOnly m_rows As New AddItemRows()
        Private m_text As String = ""

        Public Property AddItemSeparator As Char = ";"c
        ''' <summary>
        ''' Caption and ColumnHeaders are only stored in this stub, so neither a caption bar nor
        ''' column headers are drawn, as C1List would draw them.
        ''' </summary>
        Public Property Caption As String
        Public Property ColumnHeaders As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property ExtendRightColumn As Boolean
        Public ReadOnly Property Images As New ListImageCollection()
        Public Property MatchEntryTimeout As Long
        Public ReadOnly Property PreviewInfo As New ListPreviewInfo()
        Public ReadOnly Property PrintInfo As New ListPrintInfo()
        ''' <summary>
        ''' PropBag is only stored here and no layout is read from it, whereas C1List restores its
        ''' saved column and style layout from this string.
        ''' </summary>
        Public Property PropBag As String
        Public ReadOnly Property RowDivider As New ListRowDivider()
        Public Property RowSubDividerColor As Color
        Public Property ShowHeaderCheckBox As Boolean
        Public Property VisualStyle As Global.C1.Win.C1List.VisualStyle

        Public Sub AddItem(item As String)
            ' Only the first column of the row reaches the list box, so only that column is shown;
            ' the other columns stay in m_rows for GetItemText, while C1List shows every column of
            ' the row.
            Items.Add(m_rows.Add(item, AddItemSeparator))
        End Sub

        Public Sub ClearItems()
            m_rows.Clear()
            Items.Clear()
        End Sub

        Public ReadOnly Property ListCount As Integer
            Get
                Return m_rows.Count
            End Get
        End Property

        Public Overloads Function GetItemText(row As Integer, col As Integer) As String
            Return m_rows.GetText(row, col)
        End Function

        ''' <summary>Kept as set; TextChanged is raised only when it changes.</summary>
        Public Overrides Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                value = If(value, "")
                If value = m_text Then Return
                m_text = value
                MyBase.OnTextChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            ' The list box's own text follows the selection; only Text set on this control counts.
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Combo
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly m_rows As New AddItemRows()
        Private m_text As String = ""
        Private m_settingText As Boolean

        Public Property AddItemSeparator As Char = ";"c
        Public Property AutoSelect As Boolean
        Public Property Caption As String
        Public Property CharacterCasing As CharacterCasing
        Public Property ColumnHeaders As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property EditorBackColor As Color
        Public Property EditorFont As Font
        Public Property EditorForeColor As Color
        Public Property ExtendRightColumn As Boolean
        Public ReadOnly Property Images As New ListImageCollection()
        Public Property LimitToList As Boolean
        Public Property MatchEntryTimeout As Long
        Public Property MouseCursor As Cursor
        Public Property PropBag As String
        Public ReadOnly Property RowDivider As New ListRowDivider()
        Public Property RowSubDividerColor As Color
        Public Property VisualStyle As Global.C1.Win.C1List.VisualStyle

        Public Sub AddItem(item As String)
            ' As in C1List, only the first column is put in the drop-down, where C1Combo shows
            ' every column of the row; the rest can be read only through GetItemText.
            Items.Add(m_rows.Add(item, AddItemSeparator))
        End Sub

        Public Sub ClearItems()
            m_rows.Clear()
            m_settingText = True
            Try
                Items.Clear()
                MyBase.Text = m_text
            Finally
                m_settingText = False
            End Try
        End Sub

        Public ReadOnly Property ListCount As Integer
            Get
                Return m_rows.Count
            End Get
        End Property

        Public Overloads Function GetItemText(row As Integer, col As Integer) As String
            Return m_rows.GetText(row, col)
        End Function

        ''' <summary>
        ''' Kept exactly as set, also when it is not in the list or differs from an item only in case;
        ''' TextChanged is raised only when it changes.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                value = If(value, "")
                m_settingText = True
                Try
                    MyBase.Text = value
                    ' The base keeps the old selection when the text names no item, and the user
                    ' could then not pick that item again; the selection is dropped.
                    If SelectedIndex >= 0 AndAlso CStr(Items(SelectedIndex)) <> value Then
                        SelectedIndex = -1
                        MyBase.Text = value
                    End If
                Finally
                    m_settingText = False
                End Try
                SetText(value)
            End Set
        End Property

        Private Sub SetText(value As String)
            If value = m_text Then Return
            m_text = value
            MyBase.OnTextChanged(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            ' The user typed or picked an item.
            If Not m_settingText Then SetText(MyBase.Text)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not m_settingText AndAlso SelectedIndex >= 0 Then SetText(CStr(Items(SelectedIndex)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
