' Prints a Syncfusion grid and chart as a report. Each page gets a boxed header with the document
' name, the subtitle and a page number. The grid is split into parts, and gridPageSplitter holds
' the first row of each part. The first page shows part 0 on the left with the chart on the right;
' each later page shows two parts side by side. OnBeginPrint suspends grid repainting, clears the
' selection and calls CalcPageParameters. OnPrintPage draws one page per call. OnEndPrint unhides
' all rows, raises MyOnEnd and resumes repainting.
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Chart
Imports System.Drawing.Printing

Partial Public Class printGridReport
    Inherits Syncfusion.Windows.Forms.Grid.GridPrintDocument
    Public Event MyOnEnd()
    Private grid As GridControlBase
    Private chart As ChartControl
    ''' <summary>
    ''' Counts the pages already drawn. It decides which grid parts go on the next page and drives
    ''' the page label, which shows the count plus one.
    ''' </summary>
    Private printedPages As Integer = 0
    Private rowHeightHeader As Integer = 0
    Private rowHeight As Integer = 0
    Private rowsPerPage As Integer = 0
    Private m_HeaderText As String = ""
    Private m_HeaderCategories As String = "0"
    ''' <summary>
    ''' Part i covers rows from element i up to one less than element i+1; the last part runs to
    ''' RowCount.
    ''' </summary>
    Private gridPageSplitter As ArrayList
    Private m_HeaderHeight As Integer = 70
    Private m_InternalMargin As Short = 5
    Private m_BodyWidth As Integer
    Private m_rectPrintArea As Rectangle
    Private m_isPrintPreview As Boolean = False
    Private m_subtitle As String

    Public Property myisPrintPreview() As Boolean
        Get
            Return m_isPrintPreview
        End Get
        Set(ByVal Value As Boolean)
            m_isPrintPreview = Value
        End Set
    End Property
    Public Property SubTitle() As String
        Get
            Return Me.m_subtitle
        End Get
        Set(ByVal Value As String)
            Me.m_subtitle = Value
        End Set
    End Property
    Public Sub New(ByVal grid As Syncfusion.Windows.Forms.Grid.GridControlBase, ByVal chart As ChartControl, ByVal printPreview As Boolean)
        MyBase.New(grid, printPreview)
        Me.chart = chart
        Me.grid = grid
    End Sub

    Private Sub DrawHeader(ByVal ev As PrintPageEventArgs)

        'Draw the header rectangle
        Dim hdfont As Font
        ' The header box is m_InternalMargin shorter than m_HeaderHeight, which leaves a gap above
        ' the body.
        Dim headerRect As New Rectangle(Me.m_rectPrintArea.Left, Me.m_rectPrintArea.Top, Me.m_rectPrintArea.Width, Me.m_HeaderHeight - Me.m_InternalMargin)
        ev.Graphics.DrawRectangle(Pens.DarkGray, headerRect)

        'Draw header text and subtitle
        hdfont = New Font(FontFamily.GenericSansSerif, 15, FontStyle.Bold, GraphicsUnit.Pixel)
        ev.Graphics.DrawString(Me.DocumentName, hdfont, Brushes.Black, Me.m_rectPrintArea.Left + 5, Me.m_rectPrintArea.Top + 5)
        Dim summaryFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel)
        ev.Graphics.DrawString(SubTitle, summaryFont, Brushes.Black, Me.m_rectPrintArea.Left + 5, Me.m_rectPrintArea.Top + 5 + hdfont.Height)

        'Virtual page number
        Dim stran As String = "Stran: " & CStr(Me.printedPages + 1)
        Dim StringSize As SizeF = ev.Graphics.MeasureString(stran, summaryFont)
        ' Drawn right-aligned, one pixel inside the print area, near the bottom of the header box.
        ev.Graphics.DrawString(stran, summaryFont, Brushes.Black, (Me.m_rectPrintArea.Right - StringSize.Width - 1), Me.m_rectPrintArea.Top + Me.m_HeaderHeight - StringSize.Height * 1.5)

        'Dispose fonts
        hdfont.Dispose()
        summaryFont.Dispose()
    End Sub
    Private Sub DrawGrid(ByVal indeks As Integer, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        'Draw the grid rows of the part with the given index

        'Prevent drawing an invalid page
        If indeks > Me.gridPageSplitter.Count - 1 Then
            Return
        End If

        'Hide the rows outside this part
        Select Case indeks
            Case 0      'First page
                If Me.gridPageSplitter.Count > 1 Then
                    Me.grid.SetRowHidden(CInt(Me.gridPageSplitter.Item(indeks + 1)), Me.grid.Model.RowCount, True)
                End If

            Case Me.gridPageSplitter.Count - 1   'Last page
                Me.grid.SetRowHidden(1, CInt(Me.gridPageSplitter.Item(indeks) - 1), True)

            Case Else
                Me.grid.SetRowHidden(1, CInt(Me.gridPageSplitter.Item(indeks) - 1), True)
                Me.grid.SetRowHidden(CInt(Me.gridPageSplitter.Item(indeks + 1)), Me.grid.Model.RowCount, True)

        End Select

        Dim tabelaHeight As Integer
        tabelaHeight = Me.grid.Model.RowHeights.GetTotal(0, Me.grid.Model.RowCount)
        Dim gridRect As Rectangle
        ' Part 0 and odd parts go in the left column. Even parts above 0 are shifted right by one
        ' body width plus two margins.
        If indeks = 0 OrElse indeks Mod 2 = 1 Then
            gridRect = New Rectangle(Me.m_rectPrintArea.Left, Me.m_rectPrintArea.Top + Me.m_HeaderHeight, Me.m_BodyWidth, tabelaHeight)
        Else
            gridRect = New Rectangle(Me.m_rectPrintArea.Left + Me.m_BodyWidth + 2 * Me.m_InternalMargin, Me.m_rectPrintArea.Top + Me.m_HeaderHeight, Me.m_BodyWidth, tabelaHeight)
        End If
        Me.grid.DrawGrid(ev.Graphics, gridRect, False, False)
        ev.Graphics.DrawRectangle(Pens.DarkGray, gridRect)
        ' Clears the hidden ranges so each part starts from a fully visible grid. Without this,
        ' ranges hidden for earlier parts would add up.
        Me.grid.Model.RowHiddenEntries.Clear()
    End Sub
    Private Sub DrawChart(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' The chart takes the right column and half the body height below the header, beside part
        ' 0 on the first page.
        Dim chartRect As New Rectangle(
           Me.m_rectPrintArea.Left + Me.m_BodyWidth + 2 * Me.m_InternalMargin, Me.m_rectPrintArea.Top + Me.m_HeaderHeight,
           Me.m_BodyWidth, (Me.m_rectPrintArea.Height - Me.m_HeaderHeight) \ 2)
        Me.chart.Draw(ev.Graphics, chartRect)
        ev.Graphics.DrawRectangle(Pens.DarkGray, chartRect)
    End Sub
    Protected Overrides Sub OnPrintPage(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Me.DrawHeader(ev)
        If Me.printedPages = 0 Then
            Me.DrawGrid(0, ev)
            Me.DrawChart(ev)
        Else
            ' Page p (p ≥ 1) shows parts 2p−1 and 2p.
            Me.DrawGrid(Me.printedPages * 2 - 1, ev)
            Me.DrawGrid(Me.printedPages * 2, ev)
        End If
        ' With 4 parts: page 0 continues because 4 > 1, page 1 draws parts 1 and 2 and continues
        ' because 4 > 3, and page 2 draws part 3 and stops because 4 > 5 is false.
        If Me.gridPageSplitter.Count > Me.printedPages * 2 + 1 Then
            ev.HasMorePages = True
        Else : ev.HasMorePages = False
        End If
        Me.printedPages += 1
    End Sub
    Protected Overrides Sub OnBeginPrint(ByVal ev As System.Drawing.Printing.PrintEventArgs)
        Me.grid.SuspendInvalidate()
        MyBase.OnBeginPrint(ev)
        ' Clearing the selection keeps selection highlighting out of the printed grid.
        Me.grid.Selections.Clear()
        CalcPageParameters()
    End Sub
    Protected Overrides Sub OnEndPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnEndPrint(e)
        Me.m_isPrintPreview = False
        ' Unhides every row so the on-screen grid shows the full data after printing.
        Me.grid.SetRowHidden(1, Me.grid.Model.RowCount, False)

        RaiseEvent MyOnEnd()
        ' Repainting resumes only after MyOnEnd is raised, which pairs it with the
        ' SuspendInvalidate call in OnBeginPrint.
        Me.grid.ResumeInvalidate()
    End Sub

End Class
