' Stand-in for Syncfusion.Windows.Forms.Grid (Syncfusion Essential Grid): GridControlBase, a control hosting
' a DataGridView in virtual mode (indexing: see GridModel.vb), and GridDataBoundGrid, which binds it to a
' DataTable/DataView or a list of objects.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Syncfusion.Windows.Forms.Grid

    Public Class GridControlBase
        Inherits Control
        Implements ISupportInitialize

        Private Const ButtonWidth As Integer = 16
        ''' <summary>
        ''' The hosted view is always read-only and never offers an add-new row. Cells can change
        ''' only through the drop-down button of ComboBox columns. This differs from the Syncfusion
        ''' grid, where EnableEdit lets the user type into cells.
        ''' </summary>
        Friend WithEvents View As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False,
            .BorderStyle = System.Windows.Forms.BorderStyle.None, .BackgroundColor = Color.White,
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing,
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing}
        Private m_suspended As Integer
        Private m_listBoxSelectionMode As SelectionMode
        Private ReadOnly m_shownHidden As New HashSet(Of Integer)
        Public ReadOnly Property Model As GridModel
        Public ReadOnly Property Selections As GridSelections
        Public ReadOnly Property CurrentCell As GridCurrentCell
        Public ReadOnly Property ViewLayout As GridViewLayout
        Public ReadOnly Property Properties As GridProperties
        ''' <summary>
        ''' Of the properties from TableStyle through TransparentBackground, only DefaultColWidth,
        ''' AllowResizeToFit, EnableEdit and SortBehavior are read here. The rest are only stored
        ''' and change nothing, whereas in Syncfusion they set the grid's looks and behavior.
        ''' </summary>
        Public Property TableStyle As New GridStyleInfo
        Public Property BaseStylesMap As New List(Of GridBaseStyle)
        Public Property DefaultColWidth As Integer = 100
        Public Property AllowResizeToFit As Boolean = True
        Public Property EnableEdit As Boolean = True
        Public Property SortBehavior As GridSortBehavior
        Public Property ActivateCurrentCellBehavior As GridCellActivateAction
        Public Property AllowDragSelectedCols As Boolean
        Public Property AllowSelection As GridSelectionFlags
        Public Property ControllerOptions As GridControllerOptions
        Public Property GridVisualStyles As GridVisualStyles
        Public Property Office2007ScrollBars As Boolean
        Public Property Office2007ScrollBarsColorScheme As Office2007ColorScheme
        Public Property OptimizeInsertRemoveCells As Boolean
        Public Property ResizeColsBehavior As GridResizeCellsBehavior
        Public Property ResizeRowsBehavior As GridResizeCellsBehavior
        Public Property ShowCurrentCellBorderBehavior As GridShowCurrentCellBorder
        Public Property SmartSizeBox As Boolean
        Public Property ThemesEnabled As Boolean
        Public Property TransparentBackground As Boolean
        Public Event CellClick(ByVal sender As Object, ByVal e As GridCellClickEventArgs)
        Public Event CellDoubleClick(ByVal sender As Object, ByVal e As GridCellClickEventArgs)
        Public Event CellMouseHover(ByVal sender As Object, ByVal e As GridCellMouseEventArgs)
        Public Event CellMouseHoverEnter(ByVal sender As Object, ByVal e As GridCellMouseEventArgs)
        Public Event CurrentCellActivating(ByVal sender As Object, ByVal e As GridCurrentCellActivatingEventArgs)
        Public Event CellButtonClicked(ByVal sender As Object, ByVal e As GridCellButtonClickedEventArgs)

        Public Sub New()
            Model = New GridModel(Me)
            Selections = New GridSelections(Me)
            CurrentCell = New GridCurrentCell(Me)
            ViewLayout = New GridViewLayout(Me)
            Properties = New GridProperties(Me)
            Controls.Add(View)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property BorderStyle As BorderStyle
            Get
                Return View.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                View.BorderStyle = value
            End Set
        End Property

        ' One: a click selects the whole row, as in a list box.
        Public Property ListBoxSelectionMode As SelectionMode
            Get
                Return m_listBoxSelectionMode
            End Get
            Set(ByVal value As SelectionMode)
                m_listBoxSelectionMode = value
                View.SelectionMode = If(value = SelectionMode.None, DataGridViewSelectionMode.RowHeaderSelect, DataGridViewSelectionMode.FullRowSelect)
                View.MultiSelect = value > SelectionMode.One
            End Set
        End Property

        ''' <summary>
        ''' Each read builds a new style from the bound data, so properties set on the returned
        ''' style are lost. In Syncfusion, setting a style property through this indexer changes the
        ''' cell.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal rowIndex As Integer, ByVal colIndex As Integer) As GridStyleInfo
            Get
                Return Model.GetCellStyle(rowIndex, If(colIndex = 0, -1, Model.Binder.ColIndexToField(colIndex)))
            End Get
        End Property

        Public Property TopRowIndex As Integer
            Get
                Return View.FirstDisplayedScrollingRowIndex + 1
            End Get
            Set(ByVal value As Integer)
                If View.RowCount > 0 Then View.FirstDisplayedScrollingRowIndex = Math.Max(0, Math.Min(value, View.RowCount) - 1)
            End Set
        End Property

        Public Sub ScrollCellInView(ByVal range As GridRangeInfo)
            Dim r As Integer = range.Top - 1
            If r >= 0 AndAlso r < View.RowCount AndAlso View.Rows(r).Visible AndAlso Not View.Rows(r).Displayed Then View.FirstDisplayedScrollingRowIndex = r
        End Sub

        Public Sub SetRowHeight(ByVal fromIndex As Integer, ByVal toIndex As Integer, ByVal height As Integer)
            For i As Integer = fromIndex To toIndex
                Model.RowHeights(i) = height
            Next
        End Sub

        Public Sub SetColWidth(ByVal fromIndex As Integer, ByVal toIndex As Integer, ByVal width As Integer)
            For i As Integer = fromIndex To toIndex
                Model.ColWidths(i) = width
            Next
        End Sub

        Public Sub SetRowHidden(ByVal fromIndex As Integer, ByVal toIndex As Integer, ByVal hide As Boolean)
            For r As Integer = fromIndex To toIndex
                If hide Then Model.HiddenRows.Add(r) Else Model.HiddenRows.Remove(r)
            Next
            SyncHiddenRows()
        End Sub

        ' While invalidation is suspended (printing), hidden rows change only in the model, not on screen.
        Public Sub SuspendInvalidate()
            m_suspended += 1
        End Sub

        Public Sub ResumeInvalidate()
            m_suspended = Math.Max(0, m_suspended - 1)
            SyncHiddenRows()
            View.Invalidate()
        End Sub

        ''' <summary>
        ''' The range is ignored and the whole view is repainted, whereas Syncfusion repaints only
        ''' the cells of the range.
        ''' </summary>
        Public Sub InvalidateRange(ByVal range As GridRangeInfo)
            View.Invalidate()
        End Sub

        ' Sorts a bound DataView by the column; a second click on the same column sorts descending.
        Public Sub SortColumn(ByVal colIndex As Integer)
            Dim dv As DataView = TryCast(Model.Binder.List, DataView)
            Dim field As Integer = Model.Binder.ColIndexToField(colIndex)
            If dv Is Nothing OrElse field < 0 Then Return
            Dim name As String = "[" & Model.Binder.InternalColumns(field).MappingName & "]"
            Dim desc As Boolean = dv.Sort.StartsWith(name, StringComparison.OrdinalIgnoreCase) AndAlso Not dv.Sort.EndsWith(" desc", StringComparison.OrdinalIgnoreCase)
            dv.Sort = name & If(desc, " DESC", " ASC")
            For Each c As DataGridViewColumn In View.Columns
                c.HeaderCell.SortGlyphDirection = If(c.Index <> colIndex - 1, SortOrder.None, If(desc, SortOrder.Descending, SortOrder.Ascending))
            Next
        End Sub

        ' Paints the header row and the rows not hidden, with the shown columns at their widths, into bounds.
        Public Sub DrawGrid(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal b1 As Boolean, ByVal b2 As Boolean)
            Dim cols As New List(Of Integer)
            For c As Integer = If(View.RowHeadersVisible, 0, 1) To Model.ColCount
                If Not Model.HideCols(c) Then cols.Add(c)
            Next
            Dim oldClip As Region = g.Clip
            g.SetClip(bounds, CombineMode.Intersect)
            Dim y As Integer = bounds.Top
            Using bold As New Font(Font, FontStyle.Bold), sf As New StringFormat(StringFormatFlags.NoWrap) With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                For r As Integer = 0 To Model.RowCount
                    If Model.HideRows(r) Then Continue For
                    Dim x As Integer = bounds.Left, h As Integer = Model.RowHeights(r)
                    For Each c As Integer In cols
                        Dim cell As New Rectangle(x, y, Model.ColWidths(c), h)
                        Dim field As Integer = If(c = 0, -1, Model.Binder.ColIndexToField(c))
                        g.FillRectangle(If(r = 0 OrElse c = 0, SystemBrushes.Control, Brushes.White), cell)
                        g.DrawRectangle(Pens.Gray, cell)
                        Dim align As GridHorizontalAlignment = If(field < 0 OrElse r = 0, GridHorizontalAlignment.Left, Model.Binder.InternalColumns(field).StyleInfo.HorizontalAlignment)
                        sf.Alignment = If(align = GridHorizontalAlignment.Right, StringAlignment.Far, If(align = GridHorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Near))
                        g.DrawString(Model.CellText(r, field), If(r = 0, bold, Font), Brushes.Black, New RectangleF(x + 2, y, cell.Width - 4, h), sf)
                        x += cell.Width
                    Next
                    y += h
                    If y > bounds.Bottom Then Exit For
                Next
            End Using
            g.Clip = oldClip
        End Sub

        ' Rebuilds the view's columns from Binder.InternalColumns (grid columns keep their widths), then its rows.
        Friend Sub BuildView()
            Dim widths As List(Of Integer) = View.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToList()
            View.CurrentCell = Nothing
            View.Columns.Clear()
            For Each bc As GridBoundColumn In Model.Binder.InternalColumns
                bc.Owner = Me
                Dim width As Integer = If(AllowResizeToFit, 5, If(View.ColumnCount < widths.Count, widths(View.ColumnCount), DefaultColWidth))
                View.Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.Programmatic, .Width = width})
            Next
            ResetRows()
            If AllowResizeToFit Then
                For Each c As DataGridViewColumn In View.Columns
                    For r As Integer = 1 To Math.Min(Model.RowCount, 100)
                        c.Width = Math.Max(c.Width, TextRenderer.MeasureText(Model.CellText(r, Model.Binder.Order(c.Index)), View.Font).Width + 8)
                    Next
                Next
            End If
            UpdateHeaders()
        End Sub

        ' Shows the column headers; with AllowResizeToFit a column widens to its header.
        Friend Sub UpdateHeaders()
            For i As Integer = 0 To Math.Min(View.ColumnCount, Model.Binder.InternalColumns.Count) - 1
                View.Columns(i).HeaderText = Model.GetCellStyle(0, Model.Binder.Order(i)).Text
                If AllowResizeToFit Then View.Columns(i).Width = Math.Max(View.Columns(i).Width, TextRenderer.MeasureText(View.Columns(i).HeaderText, View.Font).Width + 20)
            Next
        End Sub

        Friend Sub ResetRows()
            View.CurrentCell = Nothing
            View.Rows.Clear()
            m_shownHidden.Clear()
            If View.ColumnCount > 0 AndAlso Model.RowCount > 0 Then View.RowCount = Model.RowCount
            SyncHiddenRows()
            View.Invalidate()
        End Sub

        Friend Sub SyncHiddenRows()
            If m_suspended > 0 Then Return
            For Each r As Integer In m_shownHidden.Except(Model.HiddenRows).ToList()
                If r <= View.RowCount Then View.Rows(r - 1).Visible = True
                m_shownHidden.Remove(r)
            Next
            For Each r As Integer In Model.HiddenRows.Except(m_shownHidden).ToList()
                If r >= 1 AndAlso r <= View.RowCount Then
                    View.Rows(r - 1).Visible = False
                    m_shownHidden.Add(r)
                End If
            Next
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
            View.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        Private Function GridCol(ByVal viewCol As Integer) As Integer
            Return viewCol + 1
        End Function

        Private Function IsButtonCell(ByVal colIndex As Integer) As Boolean
            Return Model.ColStyles(colIndex).CellType = "ComboBox"
        End Function

        Private Function GridMouseArgs(ByVal e As DataGridViewCellMouseEventArgs) As MouseEventArgs
            Dim p As Point = View.PointToClient(MousePosition)
            Return New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
        End Function

        Private Sub View_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles View.CellValueNeeded
            e.Value = Model.CellText(e.RowIndex + 1, Model.Binder.Order(e.ColumnIndex))
        End Sub

        Private Sub View_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles View.CellFormatting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= Model.Binder.InternalColumns.Count Then Return
            Select Case Model.Binder.InternalColumns(Model.Binder.Order(e.ColumnIndex)).StyleInfo.HorizontalAlignment
                Case GridHorizontalAlignment.Right : e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case GridHorizontalAlignment.Center : e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End Select
        End Sub

        ' Drop-down cells (column style CellType "ComboBox") get a button at their right.
        Private Sub View_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles View.CellPainting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not IsButtonCell(GridCol(e.ColumnIndex)) Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ControlPaint.DrawComboButton(e.Graphics, New Rectangle(e.CellBounds.Right - ButtonWidth - 1, e.CellBounds.Top + 1, ButtonWidth, e.CellBounds.Height - 3), ButtonState.Normal)
            e.Handled = True
        End Sub

        Private Sub View_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles View.CellMouseDown
            If e.RowIndex < 0 OrElse e.Button <> MouseButtons.Left Then Return
            Dim a As New GridCurrentCellActivatingEventArgs With {.RowIndex = e.RowIndex + 1, .ColIndex = GridCol(e.ColumnIndex)}
            RaiseEvent CurrentCellActivating(Me, a)
            If a.ColIndex = 0 AndAlso Not a.Cancel Then View.Rows(e.RowIndex).Selected = True
        End Sub

        ' Raises CellClick; unless a handler cancels: a left click on a header sorts (SortBehavior), one on a cell button
        ' raises CellButtonClicked and then drops down the column style's list, whose pick is written to the bound item.
        Private Sub View_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles View.CellMouseClick
            If e.RowIndex >= 0 Then ViewClick(e)
        End Sub

        Private Sub View_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles View.ColumnHeaderMouseClick
            ViewClick(e)
        End Sub

        Private Sub ViewClick(ByVal e As DataGridViewCellMouseEventArgs)
            Dim row As Integer = e.RowIndex + 1, col As Integer = GridCol(e.ColumnIndex)
            Dim a As New GridCellClickEventArgs(row, col, GridMouseArgs(e))
            RaiseEvent CellClick(Me, a)
            If a.Cancel OrElse e.Button <> MouseButtons.Left OrElse col = 0 Then Return
            If row = 0 AndAlso SortBehavior <> GridSortBehavior.None Then SortColumn(col)
            If row = 0 OrElse Not IsButtonCell(col) OrElse e.X < View.Columns(e.ColumnIndex).Width - ButtonWidth - 2 Then Return
            Dim b As New GridCellButtonClickedEventArgs(row, col)
            RaiseEvent CellButtonClicked(Me, b)
            If b.Cancel OrElse Model.ColStyles(col).ReadOnly OrElse Not EnableEdit Then Return
            Dim menu As New ContextMenuStrip
            For Each choice As KeyValuePair(Of Object, String) In GridModel.Choices(Model.ColStyles(col))
                Dim value As Object = choice.Key
                menu.Items.Add(choice.Value, Nothing, Sub()
                                                          Model.Binder.SetValue(row - 1, Model.Binder.Order(e.ColumnIndex), value)
                                                          View.InvalidateRow(row - 1)
                                                      End Sub)
            Next
            Dim cell As Rectangle = View.GetCellDisplayRectangle(e.ColumnIndex, row - 1, False)
            If menu.Items.Count > 0 Then menu.Show(View, cell.Left, cell.Bottom)
        End Sub

        Private Sub View_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles View.CellMouseDoubleClick, View.ColumnHeaderMouseDoubleClick
            RaiseEvent CellDoubleClick(Me, New GridCellClickEventArgs(e.RowIndex + 1, GridCol(e.ColumnIndex), GridMouseArgs(e)))
        End Sub

        Private Sub View_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles View.CellMouseEnter
            RaiseEvent CellMouseHoverEnter(Me, New GridCellMouseEventArgs(e.RowIndex + 1, GridCol(e.ColumnIndex)))
        End Sub

        Private Sub View_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles View.CellMouseMove
            RaiseEvent CellMouseHover(Me, New GridCellMouseEventArgs(e.RowIndex + 1, GridCol(e.ColumnIndex)))
        End Sub

        Private Sub View_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles View.KeyPress
            OnKeyPress(e)
        End Sub
    End Class

    Public Class GridDataBoundGrid
        Inherits GridControlBase

        Private m_dataSource As Object
        ''' <summary>
        ''' EnableAddNew and EnableRemove are only stored, so no add-new row appears and rows can't
        ''' be removed through the grid, whatever they hold. In Syncfusion these settings govern
        ''' appending and deleting rows.
        ''' </summary>
        Public Property EnableAddNew As Boolean
        Public Property EnableRemove As Boolean
        Public Property UseListChangedEvent As Boolean

        Public ReadOnly Property Binder As GridModelDataBinder
            Get
                Return Model.Binder
            End Get
        End Property

        Public ReadOnly Property DataBoundGridModel As GridModel
            Get
                Return Model
            End Get
        End Property

        Public ReadOnly Property GridBoundColumns As GridBoundColumnsCollection
            Get
                Return Model.Binder.BoundColumns
            End Get
        End Property

        ' A DataTable/DataView or a list; setting it (again) rebuilds the columns. The grid follows the list's changes.
        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(ByVal value As Object)
                Dim old As IBindingList = TryCast(Binder.List, IBindingList)
                If old IsNot Nothing Then RemoveHandler old.ListChanged, AddressOf List_ListChanged
                m_dataSource = value
                Binder.List = If(value Is Nothing, Nothing, DirectCast(ListBindingHelper.GetList(value), IList))
                Dim list As IBindingList = TryCast(Binder.List, IBindingList)
                If list IsNot Nothing Then AddHandler list.ListChanged, AddressOf List_ListChanged
                Binder.InitializeColumns()
            End Set
        End Property

        Private Sub List_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then View.Invalidate() Else ResetRows()
        End Sub
    End Class

End Namespace
