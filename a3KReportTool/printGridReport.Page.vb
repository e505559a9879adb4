Partial Public Class printGridReport

    ''' <summary>
    ''' Sets the print area, the body width (half of it: page one holds the grid and the chart side
    ''' by side, later pages two grid parts), the row heights, the rows per page and the first row
    ''' of each part in gridPageSplitter.
    ''' </summary>
    Private Sub CalcPageParameters()
        Dim onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        ' From the paper size: Mono's Bounds already leaves out the margins, .NET's does not. Mono's
        ' preview ignores Landscape and its printing asks CUPS to turn the page it has turned already:
        ' there the paper itself is turned.
        With Me.DefaultPageSettings
            If onMono AndAlso .Landscape Then .PaperSize = New Printing.PaperSize(.PaperSize.PaperName, .PaperSize.Height, .PaperSize.Width) : .Landscape = False
            Dim w As Integer = If(.Landscape, .PaperSize.Height, .PaperSize.Width), h As Integer = If(.Landscape, .PaperSize.Width, .PaperSize.Height)
            Me.m_rectPrintArea = New Rectangle(.Margins.Left, .Margins.Top, w - .Margins.Left - .Margins.Right, h - .Margins.Top - .Margins.Bottom)
        End With
        Me.m_BodyWidth = (Me.m_rectPrintArea.Width - 2 * Me.m_InternalMargin) \ 2
        Me.grid.SetColWidth(1, 1, Me.m_BodyWidth - 100)
        Me.rowHeightHeader = Me.grid.Model.RowHeights(0)
        Me.rowHeight = If(Me.grid.Model.RowCount > 0, Me.grid.Model.RowHeights(1), Me.rowHeightHeader)
        Me.rowsPerPage = Math.Max(1, (Me.m_rectPrintArea.Height - Me.m_HeaderHeight - Me.rowHeightHeader) \ Math.Max(1, Me.rowHeight))
        Me.gridPageSplitter = New ArrayList
        For r As Integer = 1 To Math.Max(1, Me.grid.Model.RowCount) Step Me.rowsPerPage
            Me.gridPageSplitter.Add(r)
        Next
        Me.printedPages = 0
        If onMono AndAlso Not Me.PrintController.IsPreview Then Me.PrintController = New MonoPrintController
    End Sub

    ''' <summary>
    ''' Mono's printer graphics (libgdiplus, PostScript) place text as if a unit were a point but
    ''' shapes in hundredths of an inch; in points scaled to hundredths both agree.
    ''' </summary>
    Private Class MonoPrintController
        Inherits Printing.StandardPrintController
        Public Overrides Function OnStartPage(ByVal document As Printing.PrintDocument, ByVal e As Printing.PrintPageEventArgs) As Graphics
            Dim g As Graphics = MyBase.OnStartPage(document, e)
            g.PageUnit = GraphicsUnit.Point
            g.ResetTransform()
            g.ScaleTransform(0.72F, 0.72F)
            Return g
        End Function
    End Class

End Class
