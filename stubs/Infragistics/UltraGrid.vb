' Stands in for the Infragistics UltraGrid (Infragistics.Win.UltraWinGrid). The real work is done
' by the DataGridView this class inherits: a bound DataTable is shown through a DataView owned by
' the grid, so SortedColumns sorts what is shown and Rows(i) is the i-th shown row. Only members
' that OrderPicking calls or its designers set are provided; layout and appearance values are kept
' and have no effect.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AllowAddNew
        [Default]
        No
    End Enum

    Public Enum AutoFitStyle
        [Default]
        ExtendLastColumn
    End Enum

    Public Enum AutoResizeColumnWidthOptions
        [Default]
        All
    End Enum

    Public Enum CellClickAction
        [Default]
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
    End Enum

    Public Enum PerformAutoSizeType
        [Default]
        VisibleRows
    End Enum

    Public Enum RowSizing
        [Default]
        AutoFixed
        AutoFree
    End Enum

    Public Enum ScrollBounds
        [Default]
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum SelectType
        [Default]
        None
        [Single]
        Extended
    End Enum

    Public Enum ViewStyleBand
        [Default]
        OutlookGroupBy
    End Enum

    Public Class UltraGrid
        Inherits DataGridView

        Private ReadOnly m_layout As UltraGridLayout
        Private ReadOnly m_rows As RowsCollection
        Private ReadOnly m_selected As Selected
        Private m_source As Object
        Private m_view As DataView

        ''' <summary>
        ''' Unlike Infragistics, whose ClickCellEventArgs and DoubleClickRowEventArgs carry the
        ''' clicked cell or row, these args carry nothing. Handlers must read ActiveRow instead,
        ''' which OnCellClick and OnCellDoubleClick set through Activate before raising the event.
        ''' </summary>
        Public Event ClickCell As EventHandler(Of ClickCellEventArgs)
        Public Event DoubleClickRow As EventHandler(Of DoubleClickRowEventArgs)
        ''' <summary>Declared for the screens' handlers; this stand-in never prints, so never raises it.</summary>
        Public Event InitializePrintPreview As EventHandler(Of CancelablePrintPreviewEventArgs)

        Public Sub New()
            m_layout = New UltraGridLayout(Me)
            m_rows = New RowsCollection(Me)
            m_selected = New Selected(Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            Me.ReadOnly = True
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = True
            ' Own binding context, so rows exist as soon as DataSource is set, even before the
            ' grid is placed on a form.
            BindingContext = New BindingContext()
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return m_layout
            End Get
        End Property

        ''' <summary>The object given (e.g. the DataTable); the grid itself shows a DataView over it.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return m_source
            End Get
            Set(value As Object)
                m_source = value
                m_layout.Bands(0).Reset()
                Dim dv As DataView = TryCast(value, DataView)
                If TypeOf value Is DataTable Then
                    m_view = New DataView(DirectCast(value, DataTable))
                ElseIf dv IsNot Nothing Then
                    ' A DataView source is copied into a new view over the same table with the
                    ' filter, sort and row-state filter it has at this moment. Later changes to
                    ' the given view's RowFilter or Sort are therefore not seen here, unlike
                    ' Infragistics, which binds to the given view itself.
                    m_view = New DataView(dv.Table, dv.RowFilter, dv.Sort, dv.RowStateFilter)
                Else
                    m_view = Nothing
                End If
                MyBase.DataSource = If(m_view IsNot Nothing, CObj(m_view), value)
                ' The first row stays active (current), but nothing starts out selected.
                ClearSelection()
            End Set
        End Property

        ''' <summary>The shown rows, in shown (sorted) order.</summary>
        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return m_rows
            End Get
        End Property

        Public ReadOnly Property Selected As Selected
            Get
                Return m_selected
            End Get
        End Property

        ''' <summary>The row of the DataGridView's current cell.</summary>
        Public ReadOnly Property ActiveRow As UltraGridRow
            Get
                Return If(CurrentRow Is Nothing, Nothing, Wrap(CurrentRow))
            End Get
        End Property

        ''' <summary>No XSD schema is ever loaded here, so there is nothing to clear.</summary>
        Public Sub ClearXsdConstraints()
        End Sub

        Friend ReadOnly Property GridRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Friend ReadOnly Property SourceTable As DataTable
            Get
                Return If(m_view Is Nothing, Nothing, m_view.Table)
            End Get
        End Property

        Friend Function Wrap(r As DataGridViewRow) As UltraGridRow
            If Not TypeOf r.Tag Is UltraGridRow Then r.Tag = New UltraGridRow(Me, r)
            Return DirectCast(r.Tag, UltraGridRow)
        End Function

        Friend Function FindGridColumn(key As String) As DataGridViewColumn
            For Each c As DataGridViewColumn In Columns
                If String.Equals(KeyOf(c), key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Private Shared Function KeyOf(c As DataGridViewColumn) As String
            Return If(String.IsNullOrEmpty(c.DataPropertyName), c.Name, c.DataPropertyName)
        End Function

        Friend Sub ApplySort(keys As List(Of SortedColumnsCollection.SortKey))
            If m_view Is Nothing Then Return
            Dim parts As New List(Of String)
            For Each pass As Boolean In {True, False}   ' group-by columns sort first
                For Each k As SortedColumnsCollection.SortKey In keys
                    If k.GroupBy <> pass Then Continue For
                    Dim name As String = m_view.Table.Columns(k.Key).ColumnName
                    parts.Add("[" & name.Replace("]", "\]") & "]" & If(k.Descending, " DESC", " ASC"))
                Next
            Next
            m_view.Sort = String.Join(", ", parts)
            ClearSelection()
        End Sub

        ''' <summary>Makes the given row current (ActiveRow), on the given column if it is shown.</summary>
        Private Sub Activate(rowIndex As Integer, columnIndex As Integer)
            If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = rowIndex Then Return
            Dim col As DataGridViewColumn = If(columnIndex >= 0, Columns(columnIndex), Nothing)
            If col Is Nothing OrElse Not col.Visible Then col = Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.Visible)
            If col IsNot Nothing Then CurrentCell = MyBase.Rows(rowIndex).Cells(col.Index)
        End Sub

        Protected Overrides Sub OnDataBindingComplete(e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            m_layout.Bands(0).Columns.ApplyAll()
        End Sub

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= MyBase.Rows.Count Then Return
            Activate(e.RowIndex, e.ColumnIndex)
            RaiseEvent ClickCell(Me, New ClickCellEventArgs())
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= MyBase.Rows.Count Then Return
            Activate(e.RowIndex, e.ColumnIndex)
            RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs())
        End Sub
    End Class

    Public Class UltraGridLayout
        Private ReadOnly m_bands As BandsCollection

        Friend Sub New(grid As UltraGrid)
            m_bands = New BandsCollection(grid)
        End Sub

        Public ReadOnly Property Bands As BandsCollection
            Get
                Return m_bands
            End Get
        End Property

        Public Property Appearance As Appearance
        Public Property AutoFitStyle As AutoFitStyle
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public ReadOnly Property Override As New UltraGridOverride
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        ''' <summary>Kept only: group-by rows are shown as a sort on the group-by columns.</summary>
        Public Property ViewStyleBand As ViewStyleBand
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property Hidden As Boolean
        Public Property PromptAppearance As Appearance
    End Class

    Public Class UltraGridOverride
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowUpdate As DefaultableBoolean
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property CellClickAction As CellClickAction
        Public Property CellMultiLine As DefaultableBoolean
        Public Property CellPadding As Integer
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowAppearance As Appearance
        Public Property RowSelectors As DefaultableBoolean
        Public Property RowSizing As RowSizing
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
        Public Property SelectTypeRow As SelectType
        Public Property TemplateAddRowAppearance As Appearance
    End Class

    Public Class BandsCollection
        Private ReadOnly m_band As UltraGridBand

        Friend Sub New(grid As UltraGrid)
            m_band = New UltraGridBand(grid)
        End Sub

        ''' <summary>Only band 0 exists (a flat DataTable).</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return m_band
            End Get
        End Property
    End Class

    Public Class UltraGridBand
        Private ReadOnly m_columns As ColumnsCollection
        Private ReadOnly m_sorted As SortedColumnsCollection

        Friend Sub New(grid As UltraGrid)
            m_columns = New ColumnsCollection(grid)
            m_sorted = New SortedColumnsCollection(grid, m_columns)
        End Sub

        Public ReadOnly Property Columns As ColumnsCollection
            Get
                Return m_columns
            End Get
        End Property

        Public ReadOnly Property SortedColumns As SortedColumnsCollection
            Get
                Return m_sorted
            End Get
        End Property

        ''' <summary>A new data source starts with no hidden, formatted or sorted columns.</summary>
        Friend Sub Reset()
            m_columns.Clear()
            m_sorted.Clear()
        End Sub
    End Class

    Public Class ColumnsCollection
        Private ReadOnly m_grid As UltraGrid
        Private ReadOnly m_cols As New Dictionary(Of String, UltraGridColumn)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        ''' <summary>Throws when the data source has no column with this key.</summary>
        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Dim col As UltraGridColumn = Nothing
                If m_cols.TryGetValue(key, col) Then Return col
                Dim t As DataTable = m_grid.SourceTable
                If m_grid.FindGridColumn(key) Is Nothing AndAlso (t Is Nothing OrElse Not t.Columns.Contains(key)) Then
                    Throw New ArgumentException("Key not found: " & key, NameOf(key))
                End If
                col = New UltraGridColumn(m_grid, key)
                m_cols.Add(key, col)
                Return col
            End Get
        End Property

        Friend Sub Clear()
            m_cols.Clear()
        End Sub

        Friend Sub ApplyAll()
            For Each c As UltraGridColumn In m_cols.Values
                c.Apply()
            Next
        End Sub
    End Class

    Public Class UltraGridColumn
        Private ReadOnly m_grid As UltraGrid
        Friend ReadOnly Key As String
        Private m_hidden As Boolean
        Private m_format As String

        Friend Sub New(grid As UltraGrid, key As String)
            m_grid = grid
            Me.Key = key
        End Sub

        Public Property Hidden As Boolean
            Get
                Return m_hidden
            End Get
            Set(value As Boolean)
                m_hidden = value
                Apply()
            End Set
        End Property

        ''' <summary>A .NET format string applied to the shown values, e.g. "dd/MM/yyyy hh:mm tt".</summary>
        Public Property Format As String
            Get
                Return m_format
            End Get
            Set(value As String)
                m_format = value
                Apply()
            End Set
        End Property

        ''' <summary>
        ''' The type argument is ignored and sizing always looks at every row, while Infragistics
        ''' with VisibleRows measures only the rows in view.
        ''' </summary>
        Public Sub PerformAutoResize(type As PerformAutoSizeType)
            PerformAutoResize(type, AutoResizeColumnWidthOptions.All)
        End Sub

        ''' <summary>Sizes the column to its values (and header, with All).</summary>
        Public Sub PerformAutoResize(type As PerformAutoSizeType, options As AutoResizeColumnWidthOptions)
            Dim c As DataGridViewColumn = m_grid.FindGridColumn(Key)
            If c Is Nothing Then Return
            m_grid.AutoResizeColumn(c.Index, If(options = AutoResizeColumnWidthOptions.All,
                DataGridViewAutoSizeColumnMode.AllCells, DataGridViewAutoSizeColumnMode.AllCellsExceptHeader))
        End Sub

        Friend Sub Apply()
            Dim c As DataGridViewColumn = m_grid.FindGridColumn(Key)
            If c Is Nothing Then Return
            c.Visible = Not m_hidden
            c.DefaultCellStyle.Format = If(m_format, "")
        End Sub
    End Class

    Public Class SortedColumnsCollection
        Friend Class SortKey
            Public Key As String
            Public Descending As Boolean
            Public GroupBy As Boolean
        End Class

        Private ReadOnly m_grid As UltraGrid
        Private ReadOnly m_columns As ColumnsCollection
        Private ReadOnly m_keys As New List(Of SortKey)

        Friend Sub New(grid As UltraGrid, columns As ColumnsCollection)
            m_grid = grid
            m_columns = columns
        End Sub

        ''' <summary>Sorts the shown rows by this column after those already added (group-by columns
        ''' first). Adding a key again only updates its direction and group-by flag.</summary>
        Public Sub Add(key As String, descending As Boolean, groupBy As Boolean)
            Dim col As UltraGridColumn = m_columns(key)   ' throws for an unknown key
            Dim k As SortKey = m_keys.Find(Function(x) String.Equals(x.Key, col.Key, StringComparison.OrdinalIgnoreCase))
            If k Is Nothing Then
                k = New SortKey With {.Key = col.Key}
                m_keys.Add(k)
            End If
            k.Descending = descending
            k.GroupBy = groupBy
            m_grid.ApplySort(m_keys)
        End Sub

        Friend Sub Clear()
            m_keys.Clear()
        End Sub
    End Class

    Public Class RowsCollection
        Private ReadOnly m_grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_grid.GridRows.Count
            End Get
        End Property

        ''' <summary>The index-th row as shown (after sorting).</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return m_grid.Wrap(m_grid.GridRows(index))
            End Get
        End Property

        Public ReadOnly Property All As UltraGridRow()
            Get
                Dim a(Count - 1) As UltraGridRow
                For i As Integer = 0 To a.Length - 1
                    a(i) = Item(i)
                Next
                Return a
            End Get
        End Property

        ''' <summary>Rows are never collapsed in this stand-in, so there is nothing to expand.</summary>
        Public Sub ExpandAll(recursive As Boolean)
        End Sub
    End Class

    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGrid
        Friend ReadOnly GridRow As DataGridViewRow
        Private ReadOnly m_cells As CellsCollection

        Friend Sub New(grid As UltraGrid, row As DataGridViewRow)
            Me.Grid = grid
            GridRow = row
            m_cells = New CellsCollection(grid, Me)
        End Sub

        Public ReadOnly Property Cells As CellsCollection
            Get
                Return m_cells
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return GridRow.Selected
            End Get
            Set(value As Boolean)
                GridRow.Selected = value
            End Set
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly m_grid As UltraGrid
        Private ReadOnly m_row As UltraGridRow

        Friend Sub New(grid As UltraGrid, row As UltraGridRow)
            m_grid = grid
            m_row = row
        End Sub

        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(m_row, m_grid.DisplayLayout.Bands(0).Columns(key))
            End Get
        End Property
    End Class

    Public Class UltraGridCell
        Private ReadOnly m_row As UltraGridRow
        Private ReadOnly m_column As UltraGridColumn

        Friend Sub New(row As UltraGridRow, column As UltraGridColumn)
            m_row = row
            m_column = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return m_column
            End Get
        End Property

        ''' <summary>The underlying DataRow value (DBNull.Value for a null).</summary>
        Public ReadOnly Property Value As Object
            Get
                Dim drv As DataRowView = TryCast(m_row.GridRow.DataBoundItem, DataRowView)
                If drv IsNot Nothing Then Return drv.Row(m_column.Key)
                Dim c As DataGridViewColumn = m_row.Grid.FindGridColumn(m_column.Key)
                Return If(c Is Nothing, Nothing, m_row.GridRow.Cells(c.Index).Value)
            End Get
        End Property
    End Class

    Public Class Selected
        Private ReadOnly m_rows As SelectedRowsCollection

        Friend Sub New(grid As UltraGrid)
            m_rows = New SelectedRowsCollection(grid)
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
            Get
                Return m_rows
            End Get
        End Property
    End Class

    ''' <summary>The selected rows, enumerated in shown order.</summary>
    Public Class SelectedRowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly m_grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Snapshot().Count
            End Get
        End Property

        Public Sub AddRange(rows As UltraGridRow())
            For Each r As UltraGridRow In rows
                r.Selected = True
            Next
        End Sub

        Public Sub Clear()
            m_grid.ClearSelection()
        End Sub

        Private Function Snapshot() As List(Of UltraGridRow)
            Dim list As New List(Of UltraGridRow)
            For i As Integer = 0 To m_grid.GridRows.Count - 1
                If m_grid.GridRows(i).Selected Then list.Add(m_grid.Wrap(m_grid.GridRows(i)))
            Next
            Return list
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return Snapshot().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ClickCellEventArgs
        Inherits EventArgs
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs
    End Class

    Public Class CancelablePrintPreviewEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property DefaultLogicalPageLayoutInfo As New LogicalPageLayoutInfo
    End Class

    Public Class LogicalPageLayoutInfo
        Public Property PageHeader As String
        Public Property PageHeaderHeight As Integer
        Public ReadOnly Property PageHeaderAppearance As New Appearance
        Public Property PageHeaderBorderStyle As UIElementBorderStyle
        ''' <summary>"&lt;#&gt;" stands for the page number.</summary>
        Public Property PageFooter As String
        Public Property PageFooterHeight As Integer
        Public ReadOnly Property PageFooterAppearance As New Appearance
        Public Property PageFooterBorderStyle As UIElementBorderStyle
    End Class

End Namespace
