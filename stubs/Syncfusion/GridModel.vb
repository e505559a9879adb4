' Stand-in for Syncfusion.Windows.Forms.Grid (Syncfusion Essential Grid): the grid model and data binder.
' Indexing as in the real grid: row 0 is the header row and column 0 the row header; the columns that
' are shown keep their index when hidden. The cells live in the DataGridView that GridControlBase hosts:
' its column j is grid column j + 1 and shows bound field Binder.Order(j) (an index into Binder.InternalColumns).
Imports System.ComponentModel

Namespace Syncfusion.Windows.Forms.Grid

    Public Class GridModel
        Private ReadOnly m_grid As GridControlBase
        Private ReadOnly m_colStyles As New Dictionary(Of Integer, GridStyleInfo)
        Friend ReadOnly HiddenRows As New HashSet(Of Integer)
        Public ReadOnly Property Binder As GridModelDataBinder
        Public ReadOnly Property RowHeights As GridRowColSizes
        Public ReadOnly Property ColWidths As GridRowColSizes
        Public ReadOnly Property HideRows As GridHiddenEntries
        Public ReadOnly Property HideCols As GridHiddenEntries
        Public ReadOnly Property Cols As GridModelColOperations
        ''' <summary>
        ''' Options is only stored; its mouse-button mask has no effect on selection in this stub.
        ''' </summary>
        Public ReadOnly Property Options As New GridModelOptions
        Public Event QueryCellFormattedText(ByVal sender As Object, ByVal e As GridCellTextEventArgs)

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
            Binder = New GridModelDataBinder(grid)
            RowHeights = New GridRowColSizes(grid, True)
            ColWidths = New GridRowColSizes(grid, False)
            HideRows = New GridHiddenEntries(grid, True)
            HideCols = New GridHiddenEntries(grid, False)
            Cols = New GridModelColOperations(grid)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Binder.List Is Nothing, 0, Binder.List.Count)
            End Get
        End Property

        Public ReadOnly Property ColCount As Integer
            Get
                Return m_grid.View.ColumnCount
            End Get
        End Property

        Public ReadOnly Property RowHiddenEntries As GridHiddenEntries
            Get
                Return HideRows
            End Get
        End Property

        Public ReadOnly Property ColHiddenEntries As GridHiddenEntries
            Get
                Return HideCols
            End Get
        End Property

        ' Style of all cells of a grid column (cell type, drop-down list, read-only).
        Public ReadOnly Property ColStyles(ByVal colIndex As Integer) As GridStyleInfo
            Get
                If Not m_colStyles.ContainsKey(colIndex) Then m_colStyles(colIndex) = New GridStyleInfo
                Return m_colStyles(colIndex)
            End Get
        End Property

        ' The style of one cell, by grid row and bound field (header row: the column header text).
        Friend Function GetCellStyle(ByVal rowIndex As Integer, ByVal field As Integer) As GridStyleInfo
            Dim style As New GridStyleInfo
            If field < 0 Then Return style
            Dim col As GridBoundColumn = Binder.InternalColumns(field)
            If rowIndex = 0 Then
                style.Text = If(String.IsNullOrEmpty(col.HeaderText), col.MappingName, col.HeaderText)
                style.CellValue = style.Text
            ElseIf col.Descriptor IsNot Nothing AndAlso rowIndex <= RowCount Then
                style.CellValue = col.Descriptor.GetValue(Binder.List(rowIndex - 1))
                style.CellValueType = If(col.StyleInfo.CellValueType, col.Descriptor.PropertyType)
                style.Text = Convert.ToString(style.CellValue)
                style.Format = col.StyleInfo.Format
                style.HorizontalAlignment = col.StyleInfo.HorizontalAlignment
            End If
            Return style
        End Function

        ' The text shown for a cell: drop-down display member, column format, or what a QueryCellFormattedText handler gives.
        Friend Function CellText(ByVal rowIndex As Integer, ByVal field As Integer) As String
            Dim style As GridStyleInfo = GetCellStyle(rowIndex, field)
            If rowIndex = 0 OrElse field < 0 Then Return style.Text
            Dim text As String = style.Text
            Dim choice = Choices(ColStyles(Binder.FieldToColIndex(field))).FirstOrDefault(Function(c) Convert.ToString(c.Key) = style.Text)
            If choice.Value IsNot Nothing Then
                text = choice.Value
            ElseIf style.Format <> "" AndAlso TypeOf style.CellValue Is IFormattable Then
                Try
                    text = DirectCast(style.CellValue, IFormattable).ToString(style.Format, Nothing)
                Catch ex As FormatException ' the report's own duration formats (m0..m3): left to QueryCellFormattedText
                End Try
            End If
            Dim e As New GridCellTextEventArgs(style, text)
            RaiseEvent QueryCellFormattedText(Me, e)
            Return If(e.Handled, e.Text, text)
        End Function

        ' Value/display pairs of a drop-down column style (its DataSource with ValueMember/DisplayMember).
        Friend Shared Function Choices(ByVal style As GridStyleInfo) As List(Of KeyValuePair(Of Object, String))
            Dim result As New List(Of KeyValuePair(Of Object, String))
            If style.DataSource Is Nothing Then Return result
            For Each item As Object In ListBindingHelper.GetList(style.DataSource)
                Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(item)
                result.Add(New KeyValuePair(Of Object, String)(props(style.ValueMember).GetValue(item), Convert.ToString(props(style.DisplayMember).GetValue(item))))
            Next
            Return result
        End Function
    End Class

    Public Class GridModelOptions
        Public Property SelectCellsMouseButtonsMask As MouseButtons
    End Class

    ' Maps the bound list's fields to grid columns and list positions to grid rows.
    Public Class GridModelDataBinder
        Private ReadOnly m_grid As GridControlBase
        Friend List As IList
        Friend ReadOnly Order As New List(Of Integer)
        Friend ReadOnly BoundColumns As New GridBoundColumnsCollection
        Public ReadOnly Property InternalColumns As New GridBoundColumnsCollection

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
        End Sub

        ' Rebuilds the columns: the GridBoundColumns if any were given, else one per field of the list
        ' (for a plain list of objects, their public properties in declaration order).
        Public Sub InitializeColumns()
            InternalColumns.Clear()
            If List IsNot Nothing Then
                Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(List)
                If Not TypeOf List Is ITypedList AndAlso List.Count > 0 Then
                    props = props.Sort(List(0).GetType().GetProperties().OrderBy(Function(p) p.MetadataToken).Select(Function(p) p.Name).ToArray())
                End If
                If BoundColumns.Count > 0 Then
                    InternalColumns.AddRange(BoundColumns)
                Else
                    For Each p As PropertyDescriptor In props
                        InternalColumns.Add(New GridBoundColumn With {.MappingName = p.Name})
                    Next
                End If
                For Each c As GridBoundColumn In InternalColumns
                    c.Descriptor = props.Find(c.MappingName, True)
                Next
            End If
            Order.Clear()
            Order.AddRange(Enumerable.Range(0, InternalColumns.Count))
            m_grid.BuildView()
        End Sub

        Public ReadOnly Property CurrentPosition As Integer
            Get
                Return If(m_grid.View.CurrentCell Is Nothing, -1, m_grid.View.CurrentCell.RowIndex)
            End Get
        End Property

        Public Function ColIndexToField(ByVal colIndex As Integer) As Integer
            Return If(colIndex >= 1 AndAlso colIndex <= Order.Count, Order(colIndex - 1), -1)
        End Function

        Public Function FieldToColIndex(ByVal field As Integer) As Integer
            Return Order.IndexOf(field) + 1
        End Function

        Public Function RowIndexToPosition(ByVal rowIndex As Integer) As Integer
            Return rowIndex - 1
        End Function

        Friend Sub SetValue(ByVal position As Integer, ByVal field As Integer, ByVal value As Object)
            Dim pd As PropertyDescriptor = InternalColumns(field).Descriptor
            pd.SetValue(List(position), If(TypeOf value Is DBNull, value, Convert.ChangeType(value, pd.PropertyType)))
        End Sub
    End Class

    Public Class GridBoundColumn
        Private m_headerText As String
        Friend Descriptor As PropertyDescriptor
        Friend Owner As GridControlBase
        Public Property MappingName As String
        Public Property [ReadOnly] As Boolean
        Public Property StyleInfo As New GridStyleInfo

        Public Property HeaderText As String
            Get
                Return m_headerText
            End Get
            Set(ByVal value As String)
                m_headerText = value
                If Owner IsNot Nothing Then Owner.UpdateHeaders()
            End Set
        End Property
    End Class

    Public Class GridBoundColumnsCollection
        Inherits List(Of GridBoundColumn)

        Default Public Overloads ReadOnly Property Item(ByVal mappingName As String) As GridBoundColumn
            Get
                Return Find(Function(c) c.MappingName = mappingName)
            End Get
        End Property

        Public Overloads Function Contains(ByVal mappingName As String) As Boolean
            Return Item(mappingName) IsNot Nothing
        End Function
    End Class

    ' Row heights or column widths by grid index (hidden rows/columns count 0 in GetTotal).
    Public Class GridRowColSizes
        Private ReadOnly m_grid As GridControlBase
        Private ReadOnly m_rows As Boolean

        Friend Sub New(ByVal grid As GridControlBase, ByVal rows As Boolean)
            m_grid = grid : m_rows = rows
        End Sub

        Default Public Property Item(ByVal index As Integer) As Integer
            Get
                With m_grid.View
                    If m_rows Then Return If(index = 0, .ColumnHeadersHeight, .Rows(index - 1).Height)
                    Return If(index = 0, If(.RowHeadersVisible, .RowHeadersWidth, 0), .Columns(index - 1).Width)
                End With
            End Get
            Set(ByVal value As Integer)
                With m_grid.View
                    If m_rows AndAlso index = 0 Then
                        .ColumnHeadersHeight = Math.Max(value, 4)
                    ElseIf m_rows Then
                        .Rows(index - 1).Height = Math.Max(value, 2)
                    ElseIf index = 0 Then
                        .RowHeadersWidth = Math.Max(value, 4)
                    Else
                        .Columns(index - 1).Width = Math.Max(value, 5)
                    End If
                End With
            End Set
        End Property

        Public Function GetTotal(ByVal fromIndex As Integer, ByVal toIndex As Integer) As Integer
            Dim hidden As GridHiddenEntries = If(m_rows, m_grid.Model.HideRows, m_grid.Model.HideCols)
            Dim total As Integer = 0
            For i As Integer = fromIndex To toIndex
                If Not hidden(i) Then total += Item(i)
            Next
            Return total
        End Function

        ''' <summary>
        ''' The range is ignored: every row or every column of the view is auto-sized, whereas
        ''' Syncfusion fits only the rows or columns of the given range.
        ''' </summary>
        Public Sub ResizeToFit(ByVal range As GridRangeInfo)
            If m_rows Then m_grid.View.AutoResizeRows() Else m_grid.View.AutoResizeColumns()
        End Sub
    End Class

    ' Hidden rows (kept by the model, shown in the view unless invalidation is suspended) or hidden columns.
    Public Class GridHiddenEntries
        Private ReadOnly m_grid As GridControlBase
        Private ReadOnly m_rows As Boolean

        Friend Sub New(ByVal grid As GridControlBase, ByVal rows As Boolean)
            m_grid = grid : m_rows = rows
        End Sub

        Default Public Property Item(ByVal index As Integer) As Boolean
            Get
                If m_rows Then Return m_grid.Model.HiddenRows.Contains(index)
                Return If(index = 0, Not m_grid.View.RowHeadersVisible, Not m_grid.View.Columns(index - 1).Visible)
            End Get
            Set(ByVal value As Boolean)
                If m_rows Then
                    m_grid.SetRowHidden(index, index, value)
                ElseIf index > 0 Then
                    m_grid.View.Columns(index - 1).Visible = Not value
                End If
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                If m_rows Then Return m_grid.Model.HiddenRows.Count
                Return m_grid.View.Columns.Cast(Of DataGridViewColumn).Count(Function(c) Not c.Visible)
            End Get
        End Property

        Public Sub Clear()
            If m_rows Then
                m_grid.Model.HiddenRows.Clear()
                m_grid.SyncHiddenRows()
            Else
                For Each c As DataGridViewColumn In m_grid.View.Columns
                    c.Visible = True
                Next
            End If
        End Sub
    End Class

    Public Class GridModelColOperations
        Private ReadOnly m_grid As GridControlBase

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
        End Sub

        Public Property Hidden(ByVal mappingName As String) As Boolean
            Get
                Return m_grid.Model.HideCols(ColOf(mappingName))
            End Get
            Set(ByVal value As Boolean)
                m_grid.Model.HideCols(ColOf(mappingName)) = value
            End Set
        End Property

        Private Function ColOf(ByVal mappingName As String) As Integer
            With m_grid.Model.Binder
                Return .FieldToColIndex(.InternalColumns.IndexOf(.InternalColumns(mappingName)))
            End With
        End Function

        ' Moves count columns starting at grid column fromIndex so that the first one ends up at column destIndex;
        ' their widths and hidden state move with them.
        Public Sub MoveRange(ByVal fromIndex As Integer, ByVal count As Integer, ByVal destIndex As Integer)
            Dim cols As List(Of DataGridViewColumn) = m_grid.View.Columns.Cast(Of DataGridViewColumn).ToList()
            Dim looks = cols.Select(Function(c) New With {c.Width, c.Visible}).ToList()
            Move(m_grid.Model.Binder.Order, fromIndex - 1, count, destIndex - 1)
            Move(looks, fromIndex - 1, count, destIndex - 1)
            For j As Integer = 0 To cols.Count - 1
                cols(j).Width = looks(j).Width : cols(j).Visible = looks(j).Visible
            Next
            m_grid.UpdateHeaders()
            m_grid.View.Invalidate()
        End Sub

        Private Shared Sub Move(Of T)(ByVal list As List(Of T), ByVal fromIndex As Integer, ByVal count As Integer, ByVal destIndex As Integer)
            Dim moved As List(Of T) = list.GetRange(fromIndex, count)
            list.RemoveRange(fromIndex, count)
            list.InsertRange(destIndex, moved)
        End Sub
    End Class

    Public Class GridSelections
        Private ReadOnly m_grid As GridControlBase

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
        End Sub

        ' Selected whole rows as row ranges (a run also spans hidden rows between selected ones), then single selected cells.
        Public ReadOnly Property Ranges As List(Of GridRangeInfo)
            Get
                Dim result As New List(Of GridRangeInfo)
                Dim hidden As HashSet(Of Integer) = m_grid.Model.HiddenRows
                For Each r As Integer In m_grid.View.SelectedRows.Cast(Of DataGridViewRow).Select(Function(x) x.Index + 1).OrderBy(Function(x) x)
                    Dim last As GridRangeInfo = result.LastOrDefault()
                    If last IsNot Nothing AndAlso Enumerable.Range(last.Bottom + 1, r - last.Bottom - 1).All(Function(x) hidden.Contains(x)) Then
                        last.Bottom = r
                    Else
                        result.Add(GridRangeInfo.Row(r))
                    End If
                Next
                For Each c As DataGridViewCell In m_grid.View.SelectedCells
                    If Not c.OwningRow.Selected Then result.Add(GridRangeInfo.Cell(c.RowIndex + 1, c.ColumnIndex + 1))
                Next
                Return result
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Ranges.Count
            End Get
        End Property

        Public Sub Clear()
            m_grid.View.ClearSelection()
        End Sub
    End Class

    Public Class GridCurrentCell
        Private ReadOnly m_grid As GridControlBase

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
        End Sub

        Public ReadOnly Property RowIndex As Integer
            Get
                Return m_grid.Model.Binder.CurrentPosition + 1
            End Get
        End Property

        Public Sub MoveTo(ByVal range As GridRangeInfo)
            Activate(range.Top, range.Left)
        End Sub

        ' Makes the cell current (a hidden column gives the first shown column of that row).
        Public Sub Activate(ByVal rowIndex As Integer, ByVal colIndex As Integer)
            With m_grid.View
                If rowIndex < 1 OrElse rowIndex > .RowCount OrElse Not .Rows(rowIndex - 1).Visible Then Return
                Dim col As DataGridViewColumn = If(colIndex >= 1 AndAlso colIndex <= .ColumnCount AndAlso .Columns(colIndex - 1).Visible, .Columns(colIndex - 1), .Columns.GetFirstColumn(DataGridViewElementStates.Visible))
                If col IsNot Nothing Then .CurrentCell = .Rows(rowIndex - 1).Cells(col.Index)
            End With
        End Sub
    End Class

    Public Class GridViewLayout
        Private ReadOnly m_grid As GridControlBase

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
        End Sub

        Public ReadOnly Property LastVisibleRow As Integer
            Get
                Return m_grid.View.FirstDisplayedScrollingRowIndex + m_grid.View.DisplayedRowCount(False)
            End Get
        End Property
    End Class

    Public Class GridProperties
        Private ReadOnly m_grid As GridControlBase
        ''' <summary>
        ''' MarkColHeader, MarkRowHeader, PrintRowHeader and ResizingCellsLinesColor are only stored
        ''' and change nothing here. In Syncfusion they affect how headers are marked and printed
        ''' and how resize lines are drawn.
        ''' </summary>
        Public Property MarkColHeader As Boolean
        Public Property MarkRowHeader As Boolean
        Public Property PrintRowHeader As Boolean
        Public Property ResizingCellsLinesColor As Color

        Friend Sub New(ByVal grid As GridControlBase)
            m_grid = grid
        End Sub

        Public Property RowHeaders As Boolean
            Get
                Return m_grid.View.RowHeadersVisible
            End Get
            Set(ByVal value As Boolean)
                m_grid.View.RowHeadersVisible = value
            End Set
        End Property

        Public Property BackgroundColor As Color
            Get
                Return m_grid.View.BackgroundColor
            End Get
            Set(ByVal value As Color)
                m_grid.View.BackgroundColor = value
            End Set
        End Property
    End Class

End Namespace
