Partial Public Class printGridReport

    ''' <summary>
    ''' Sets the print area, the body width (half of it: page one holds the grid and the chart side
    ''' by side, later pages two grid parts), the row heights, the rows per page and the first row
    ''' of each part in gridPageSpliter.
    ''' </summary>
    Private Sub CalcPageParameters()
        With Me.DefaultPageSettings
            Me.m_rectPrintArea = New Rectangle(.Margins.Left, .Margins.Top, .Bounds.Width - .Margins.Left - .Margins.Right, .Bounds.Height - .Margins.Top - .Margins.Bottom)
        End With
        Me.m_BodyWidth = (Me.m_rectPrintArea.Width - 2 * Me.m_InternalMargin) \ 2
        Me.grid.SetColWidth(1, 1, Me.m_BodyWidth - 100)
        Me.rowHeightHeader = Me.grid.Model.RowHeights(0)
        Me.rowHeight = If(Me.grid.Model.RowCount > 0, Me.grid.Model.RowHeights(1), Me.rowHeightHeader)
        Me.rowsPerPage = Math.Max(1, (Me.m_rectPrintArea.Height - Me.m_HeaderHeight - Me.rowHeightHeader) \ Math.Max(1, Me.rowHeight))
        Me.gridPageSpliter = New ArrayList
        For r As Integer = 1 To Math.Max(1, Me.grid.Model.RowCount) Step Me.rowsPerPage
            Me.gridPageSpliter.Add(r)
        Next
        Me.printedPages = 0
    End Sub

End Class
