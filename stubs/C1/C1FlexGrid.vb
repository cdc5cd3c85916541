' Stand-in for ComponentOne's C1.Win.C1FlexGrid grid on a DataGridView. Row indexes are absolute:
' the fixed rows (row 0, the column captions) come first, then the data rows.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    Public Enum AutoSearchEnum
        None
        FromTop
        FromCursor
    End Enum

    <Flags>
    Public Enum ClearFlags
        Content = 1
        Style = 2
        UserData = 4
        All = 7
    End Enum

    Public Enum KeyActionEnum
        None
        MoveDown
        MoveAcross
    End Enum

    <Flags>
    Public Enum ScrollFlags
        None = 0
        DelayedScroll = 1
    End Enum

    Public Enum SelectionModeEnum
        [Default]
        Cell
        CellRange
        Row
        RowRange
        ListBox
    End Enum

    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
    End Enum

    Public Class C1FlexGrid
        Inherits DataGridView
        Implements ISupportInitialize

        Private m_selectionMode As SelectionModeEnum
        Private m_extendLastCol As Boolean

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            SelectionMode = SelectionModeEnum.Default
            Cols = New ColumnCollection(Me)
            Rows = New RowCollection(Me)
        End Sub

        Public ReadOnly Property Cols As ColumnCollection
        Public Shadows ReadOnly Property Rows As RowCollection
        ''' <summary>
        ''' In this stub these settings are only stored and have no effect on the grid. In
        ''' ComponentOne's grid they change behaviour; for example, AutoSearch selects a matching
        ''' row as the user types.
        ''' </summary>
        Public Property AutoSearch As AutoSearchEnum
        Public Property ColumnInfo As String
        Public Property KeyActionTab As KeyActionEnum
        Public Property ScrollOptions As ScrollFlags
        Public Property ShowCellLabels As Boolean
        Public Property StyleInfo As String
        Public Property VisualStyle As Global.C1.Win.C1FlexGrid.VisualStyle

        ''' <summary>ListBox selects whole rows, several with Ctrl+Click.</summary>
        Public Shadows Property SelectionMode As SelectionModeEnum
            Get
                Return m_selectionMode
            End Get
            Set(value As SelectionModeEnum)
                m_selectionMode = value
                Select Case value
                    Case SelectionModeEnum.ListBox, SelectionModeEnum.RowRange, SelectionModeEnum.Row
                        MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    Case Else
                        MyBase.SelectionMode = DataGridViewSelectionMode.CellSelect
                End Select
                MultiSelect = value = SelectionModeEnum.ListBox OrElse value = SelectionModeEnum.RowRange OrElse value = SelectionModeEnum.CellRange
            End Set
        End Property

        ''' <summary>The cell at an absolute row; the fixed rows read the column captions.</summary>
        Default Public Shadows Property Item(row As Integer, col As Integer) As Object
            Get
                If row < Rows.Fixed Then Return Cols(col).Caption
                Return MyBase.Rows(row - Rows.Fixed).Cells(col).Value
            End Get
            Set(value As Object)
                If row < Rows.Fixed Then
                    Cols(col).Caption = CStr(value)
                Else
                    MyBase.Rows(row - Rows.Fixed).Cells(col).Value = value
                End If
            End Set
        End Property

        ''' <summary>The absolute index of the current row, or -1.</summary>
        Public ReadOnly Property RowSel As Integer
            Get
                ' Unlike ComponentOne's grid, where RowSel can be set and marks the far end of the
                ' selected range, this stub gives only the current cell's row, moved past the
                ' fixed rows.
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex + Rows.Fixed)
            End Get
        End Property

        Public Property ExtendLastCol As Boolean
            Get
                Return m_extendLastCol
            End Get
            Set(value As Boolean)
                m_extendLastCol = value
                For i = 0 To Columns.Count - 1
                    Columns(i).AutoSizeMode = If(value AndAlso i = Columns.Count - 1, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
                Next
            End Set
        End Property

        ''' <summary>Scrolls just enough to bring the cell into view; the current cell and the selection stay.</summary>
        Public Sub ShowCell(row As Integer, col As Integer)
            Dim dataRow = row - Rows.Fixed
            If dataRow < 0 OrElse dataRow >= MyBase.Rows.Count Then Return
            Dim shown = DisplayedRowCount(False)
            If dataRow < FirstDisplayedScrollingRowIndex Then
                FirstDisplayedScrollingRowIndex = dataRow
            ElseIf dataRow >= FirstDisplayedScrollingRowIndex + shown Then
                FirstDisplayedScrollingRowIndex = Math.Max(0, dataRow - shown + 1)
            End If
            ' This stub only scrolls left to reach a column; a column to the right of the view is
            ' not scrolled into sight, whereas ComponentOne's ShowCell brings the cell into view
            ' either way.
            If col >= 0 AndAlso col < FirstDisplayedScrollingColumnIndex Then FirstDisplayedScrollingColumnIndex = col
        End Sub

        Public Shadows Sub AutoSizeRows()
            AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
        End Sub

        ''' <summary>
        ''' The flags argument is ignored in this stub: only data cell values are cleared, and the
        ''' captions in the fixed row stay. In ComponentOne's grid, the flags choose whether
        ''' content, styles or user data are cleared.
        ''' </summary>
        Public Sub Clear(flags As ClearFlags)
            For Each dataRow As DataGridViewRow In MyBase.Rows
                For Each cell As DataGridViewCell In dataRow.Cells
                    cell.Value = Nothing
                Next
            Next
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, while ComponentOne's grid holds back
        ''' updates between them.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend ReadOnly Property GridRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly m_grid As C1FlexGrid

        Friend Sub New(grid As C1FlexGrid)
            m_grid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return m_grid.Columns.Count
            End Get
            Set(value As Integer)
                While m_grid.Columns.Count > value
                    m_grid.Columns.RemoveAt(m_grid.Columns.Count - 1)
                End While
                While m_grid.Columns.Count < value
                    m_grid.Columns.Add(New DataGridViewTextBoxColumn() With {.SortMode = DataGridViewColumnSortMode.NotSortable})
                End While
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(m_grid.Columns(index))
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly m_column As DataGridViewColumn

        Friend Sub New(column As DataGridViewColumn)
            m_column = column
        End Sub

        Public Property Caption As String
            Get
                Return m_column.HeaderText
            End Get
            Set(value As String)
                m_column.HeaderText = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return m_column.Name
            End Get
            Set(value As String)
                m_column.Name = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_column.Visible
            End Get
            Set(value As Boolean)
                m_column.Visible = value
            End Set
        End Property

        Public Property DataType As Type
            Get
                Return m_column.ValueType
            End Get
            Set(value As Type)
                m_column.ValueType = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return m_column.Width
            End Get
            Set(value As Integer)
                m_column.Width = Math.Max(value, m_column.MinimumWidth)
            End Set
        End Property

        Public Property AllowEditing As Boolean
            Get
                Return Not m_column.ReadOnly
            End Get
            Set(value As Boolean)
                m_column.ReadOnly = Not value
            End Set
        End Property
    End Class

    ''' <summary>The grid's rows (fixed rows included in Count), or a set of selected rows.</summary>
    Public Class RowCollection
        Private ReadOnly m_grid As C1FlexGrid
        Private ReadOnly m_selected As List(Of Row)
        Private m_fixed As Integer = 1

        Friend Sub New(grid As C1FlexGrid)
            m_grid = grid
        End Sub

        Private Sub New(grid As C1FlexGrid, selected As List(Of Row))
            m_grid = grid
            m_selected = selected
        End Sub

        Public Property Count As Integer
            Get
                If m_selected IsNot Nothing Then Return m_selected.Count
                Return m_grid.GridRows.Count + m_fixed
            End Get
            Set(value As Integer)
                Dim dataRows = Math.Max(0, value - m_fixed)
                While m_grid.GridRows.Count > dataRows
                    m_grid.GridRows.RemoveAt(m_grid.GridRows.Count - 1)
                End While
                If m_grid.GridRows.Count < dataRows Then m_grid.GridRows.Add(dataRows - m_grid.GridRows.Count)
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return m_fixed
            End Get
            Set(value As Integer)
                m_fixed = value
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return m_grid.RowTemplate.Height
            End Get
            Set(value As Integer)
                m_grid.RowTemplate.Height = value
            End Set
        End Property

        ''' <summary>The selected data rows in ascending order.</summary>
        Public ReadOnly Property Selected As RowCollection
            Get
                Dim rows = m_grid.SelectedRows.Cast(Of DataGridViewRow)().
                    Select(Function(r) r.Index).OrderBy(Function(i) i).
                    Select(Function(i) New Row(m_grid, i + m_fixed)).ToList()
                Return New RowCollection(m_grid, rows)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                If m_selected IsNot Nothing Then Return m_selected(index)
                Return New Row(m_grid, index)
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly m_grid As C1FlexGrid

        Friend Sub New(grid As C1FlexGrid, index As Integer)
            m_grid = grid
            Me.Index = index
        End Sub

        ''' <summary>The absolute row index.</summary>
        Public ReadOnly Property Index As Integer

        Default Public Property Item(col As Integer) As Object
            Get
                Return m_grid(Index, col)
            End Get
            Set(value As Object)
                m_grid(Index, col) = value
            End Set
        End Property
    End Class

End Namespace
