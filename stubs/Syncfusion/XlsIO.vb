' Stand-in for Syncfusion.XlsIO (Syncfusion Essential XlsIO): workbooks whose worksheets keep cell values
' (text, numbers, dates, blanks), cell styles (bold, font, thin borders, number format) and column widths,
' saved as an .xls file through NPOI. Rows and columns count from 1; Rows(i)/Columns(i) are row/column i + 1.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Syncfusion.XlsIO

    Public Enum ExcelLineStyle
        None
        Thin
    End Enum

    Public Enum ExcelBordersIndex
        DiagonalDown
        DiagonalUp
    End Enum

    Public Class ExcelEngine
        Implements IDisposable
        Public ReadOnly Property Excel As IApplication = New ExcelApplication
        ''' <summary>
        ''' Dispose does nothing here, unlike XlsIO's ExcelEngine, which releases the engine and its
        ''' workbooks.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Interface IApplication
        ReadOnly Property Workbooks As WorkbookCollection
    End Interface

    Public Interface IWorkbook
        ReadOnly Property Worksheets(ByVal index As Integer) As IWorksheet
        Sub SaveAs(ByVal fileName As String)
        Sub Close()
    End Interface

    Public Interface IWorksheet
        Default ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As CellRange
        ReadOnly Property Range As CellRange
        ReadOnly Property Rows(ByVal index As Integer) As CellRange
        ReadOnly Property Columns(ByVal index As Integer) As CellRange
        Sub SetText(ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        Function GetText(ByVal row As Integer, ByVal column As Integer) As String
        Sub SetNumber(ByVal row As Integer, ByVal column As Integer, ByVal value As Double)
        Sub SetBlank(ByVal row As Integer, ByVal column As Integer)
        Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        Sub AutofitColumn(ByVal column As Integer)
    End Interface

    Public Class ExcelApplication
        Implements IApplication
        Public ReadOnly Property Workbooks As New WorkbookCollection Implements IApplication.Workbooks
    End Class

    Public Class WorkbookCollection
        Public Function Create(ByVal sheetCount As Integer) As IWorkbook
            Return New Workbook(sheetCount)
        End Function
    End Class

    Public Class Workbook
        Implements IWorkbook
        Private ReadOnly m_sheets As New List(Of Worksheet)

        Friend Sub New(ByVal sheetCount As Integer)
            For i As Integer = 1 To sheetCount
                m_sheets.Add(New Worksheet)
            Next
        End Sub

        Public ReadOnly Property Worksheets(ByVal index As Integer) As IWorksheet Implements IWorkbook.Worksheets
            Get
                Return m_sheets(index)
            End Get
        End Property

        Public Sub SaveAs(ByVal fileName As String) Implements IWorkbook.SaveAs
            Dim wb As New HSSFWorkbook
            Dim styles As New Dictionary(Of String, ICellStyle)
            For i As Integer = 0 To m_sheets.Count - 1
                Dim sheet As ISheet = wb.CreateSheet("Sheet" & (i + 1))
                For Each kv As KeyValuePair(Of (Integer, Integer), XlsCell) In m_sheets(i).Cells
                    Dim row As IRow = If(sheet.GetRow(kv.Key.Item1 - 1), sheet.CreateRow(kv.Key.Item1 - 1))
                    Dim cell As ICell = row.CreateCell(kv.Key.Item2 - 1)
                    Dim x As XlsCell = kv.Value
                    If TypeOf x.Value Is Double Then cell.SetCellValue(CDbl(x.Value))
                    If TypeOf x.Value Is Date Then cell.SetCellValue(CDate(x.Value))
                    If TypeOf x.Value Is String Then cell.SetCellValue(CStr(x.Value))
                    Dim format As String = If(x.NumberFormat = "" AndAlso TypeOf x.Value Is Date, "yyyy-mm-dd hh:mm", x.NumberFormat)
                    Dim key As String = String.Join("|", x.Bold, x.Size, x.FontName, x.Border, format)
                    If Not styles.ContainsKey(key) Then
                        Dim font As IFont = wb.CreateFont()
                        font.IsBold = x.Bold : font.FontHeightInPoints = x.Size : font.FontName = x.FontName
                        Dim style As ICellStyle = wb.CreateCellStyle()
                        style.SetFont(font)
                        If format <> "" Then style.DataFormat = wb.CreateDataFormat().GetFormat(format)
                        If x.Border Then
                            style.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin : style.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                            style.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin : style.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                        End If
                        styles(key) = style
                    End If
                    cell.CellStyle = styles(key)
                Next
                For Each w As KeyValuePair(Of Integer, Integer) In m_sheets(i).Widths
                    sheet.SetColumnWidth(w.Key - 1, w.Value * 256)
                Next
            Next
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create)
                wb.Write(fs)
            End Using
        End Sub

        ''' <summary>
        ''' Close does nothing here, so the workbook keeps its sheets and can still be saved, unlike
        ''' XlsIO, where closing releases the workbook.
        ''' </summary>
        Public Sub Close() Implements IWorkbook.Close
        End Sub
    End Class

    Friend Class XlsCell
        Public Value As Object
        Public Bold As Boolean
        Public Border As Boolean
        Public Size As Double = 10
        Public FontName As String = "Arial"
        Public NumberFormat As String = ""
    End Class

    Public Class Worksheet
        Implements IWorksheet
        Friend ReadOnly Cells As New Dictionary(Of (Integer, Integer), XlsCell)
        Friend ReadOnly Widths As New Dictionary(Of Integer, Integer)

        Friend Function Cell(ByVal row As Integer, ByVal column As Integer) As XlsCell
            If Not Cells.ContainsKey((row, column)) Then Cells((row, column)) = New XlsCell
            Return Cells((row, column))
        End Function

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As CellRange Implements IWorksheet.Item
            Get
                Return New CellRange(Me, row, column, row, column)
            End Get
        End Property

        ' The used range: from A1 to the last row and column holding a cell.
        Public ReadOnly Property Range As CellRange Implements IWorksheet.Range
            Get
                Return New CellRange(Me, 1, 1, Cells.Keys.Select(Function(k) k.Item1).DefaultIfEmpty(1).Max(), Cells.Keys.Select(Function(k) k.Item2).DefaultIfEmpty(1).Max())
            End Get
        End Property

        Public ReadOnly Property Rows(ByVal index As Integer) As CellRange Implements IWorksheet.Rows
            Get
                Return New CellRange(Me, index + 1, 1, index + 1, Integer.MaxValue)
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal index As Integer) As CellRange Implements IWorksheet.Columns
            Get
                Return New CellRange(Me, 1, index + 1, Integer.MaxValue, index + 1)
            End Get
        End Property

        Public Sub SetText(ByVal row As Integer, ByVal column As Integer, ByVal text As String) Implements IWorksheet.SetText
            Cell(row, column).Value = text
        End Sub

        Public Function GetText(ByVal row As Integer, ByVal column As Integer) As String Implements IWorksheet.GetText
            Return If(Cells.ContainsKey((row, column)), TryCast(Cells((row, column)).Value, String), Nothing)
        End Function

        Public Sub SetNumber(ByVal row As Integer, ByVal column As Integer, ByVal value As Double) Implements IWorksheet.SetNumber
            Cell(row, column).Value = value
        End Sub

        Public Sub SetBlank(ByVal row As Integer, ByVal column As Integer) Implements IWorksheet.SetBlank
            Cell(row, column).Value = Nothing
        End Sub

        ' Numbers stay numbers and dates dates; anything else is kept as its text.
        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object) Implements IWorksheet.SetValue
            Select Case Type.GetTypeCode(If(value, "").GetType())
                Case TypeCode.SByte To TypeCode.Decimal : Cell(row, column).Value = Convert.ToDouble(value)
                Case TypeCode.DateTime : Cell(row, column).Value = value
                Case Else : Cell(row, column).Value = Convert.ToString(value)
            End Select
        End Sub

        ' Widens the column (in characters) to its longest value.
        Public Sub AutofitColumn(ByVal column As Integer) Implements IWorksheet.AutofitColumn
            ' The width counts the characters of each value's text, a fixed 16 for dates and 8 for
            ' an empty column, and ignores font name, size and bold, whereas XlsIO measures the
            ' text in each cell's font.
            Dim longest As Integer = Cells.Where(Function(kv) kv.Key.Item2 = column).Select(Function(kv) If(TypeOf kv.Value.Value Is Date, 16, Convert.ToString(kv.Value.Value).Length)).DefaultIfEmpty(8).Max()
            Widths(column) = Math.Min(255, longest + 2)
        End Sub
    End Class

    ' A block of cells; its style setters change the cells the block holds at the time.
    Public Class CellRange
        Friend ReadOnly Sheet As Worksheet
        Private ReadOnly m_top, m_left, m_bottom, m_right As Integer
        Public ReadOnly Property CellStyle As RangeStyle

        Friend Sub New(ByVal sheet As Worksheet, ByVal top As Integer, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer)
            Me.Sheet = sheet : m_top = top : m_left = left : m_bottom = bottom : m_right = right
            CellStyle = New RangeStyle(Me)
        End Sub

        Friend Function Cells() As List(Of XlsCell)
            Return Sheet.Cells.Where(Function(kv) kv.Key.Item1 >= m_top AndAlso kv.Key.Item1 <= m_bottom AndAlso kv.Key.Item2 >= m_left AndAlso kv.Key.Item2 <= m_right).Select(Function(kv) kv.Value).ToList()
        End Function

        Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As CellRange
            Get
                Return New CellRange(Sheet, row, column, row, column)
            End Get
        End Property

        Public WriteOnly Property DateTime As Date
            Set(ByVal value As Date)
                Sheet.Cell(m_top, m_left).Value = value
            End Set
        End Property

        Public Sub AutofitColumns()
            For c As Integer = m_left To m_right
                Sheet.AutofitColumn(c)
            Next
        End Sub
    End Class

    Public Class RangeStyle
        Private ReadOnly m_range As CellRange
        Public ReadOnly Property Font As RangeFont
        Public ReadOnly Property Borders As RangeBorders

        Friend Sub New(ByVal range As CellRange)
            m_range = range
            Font = New RangeFont(range)
            Borders = New RangeBorders(range)
        End Sub

        Public WriteOnly Property NumberFormat As String
            Set(ByVal value As String)
                m_range.Cells().ForEach(Sub(c) c.NumberFormat = value)
            End Set
        End Property
    End Class

    Public Class RangeFont
        Private ReadOnly m_range As CellRange

        Friend Sub New(ByVal range As CellRange)
            m_range = range
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(ByVal value As Boolean)
                m_range.Cells().ForEach(Sub(c) c.Bold = value)
            End Set
        End Property

        Public WriteOnly Property Size As Double
            Set(ByVal value As Double)
                m_range.Cells().ForEach(Sub(c) c.Size = value)
            End Set
        End Property

        Public WriteOnly Property FontName As String
            Set(ByVal value As String)
                m_range.Cells().ForEach(Sub(c) c.FontName = value)
            End Set
        End Property
    End Class

    Public Class RangeBorders
        Private ReadOnly m_range As CellRange
        Private ReadOnly m_borders As New Dictionary(Of ExcelBordersIndex, RangeBorder)

        Friend Sub New(ByVal range As CellRange)
            m_range = range
        End Sub

        Public WriteOnly Property LineStyle As ExcelLineStyle
            Set(ByVal value As ExcelLineStyle)
                m_range.Cells().ForEach(Sub(c) c.Border = value <> ExcelLineStyle.None)
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal index As ExcelBordersIndex) As RangeBorder
            Get
                If Not m_borders.ContainsKey(index) Then m_borders(index) = New RangeBorder
                Return m_borders(index)
            End Get
        End Property
    End Class

    Public Class RangeBorder
        ''' <summary>
        ''' Only stored: SaveAs writes no diagonal lines, unlike XlsIO, where a shown diagonal
        ''' border is drawn in the saved file.
        ''' </summary>
        Public Property ShowDiagonalLine As Boolean
    End Class

End Namespace
