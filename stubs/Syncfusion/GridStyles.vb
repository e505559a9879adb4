' Stand-in for Syncfusion.Windows.Forms.Grid (Syncfusion Essential Grid): cell styles, ranges, enums,
' event arguments and the print document base that our grids and printGridReport use.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports Syncfusion.Drawing

Namespace Syncfusion.Windows.Forms

    Public Enum GridVisualStyles
        Office2007Blue = 1
        Office2007Silver
        Office2007Black
    End Enum

End Namespace

Namespace Syncfusion.Windows.Forms.Grid

    Public Enum GridBorderStyle
        None = 0
        Solid = 1
    End Enum
    Public Enum GridHorizontalAlignment
        Left
        Center
        Right
    End Enum
    Public Enum GridVerticalAlignment
        Middle = 1
    End Enum
    Public Enum GridTextAlign
        Left = 1
    End Enum
    Public Enum GridCellAppearance
        Flat = 1
    End Enum
    Public Enum GridCellActivateAction
        None
    End Enum
    <Flags> Public Enum GridControllerOptions
        None = 0
    End Enum
    Public Enum GridDropDownStyle
        [Default]
    End Enum
    <Flags> Public Enum GridResizeCellsBehavior
        None = 0
    End Enum
    Public Enum GridShowCurrentCellBorder
        GrayWhenLostFocus = 1
    End Enum
    Public Enum GridSortBehavior
        None
        SingleClick
    End Enum
    Public Enum GridShowButtons
        Hide
        Show
    End Enum
    <Flags> Public Enum GridSelectionFlags
        Row = 1
        Cell = 2
        Multiple = 4
        AlphaBlend = 8
    End Enum

    ' A cell's style; the grid fills CellValue/CellValueType/Text/Format for the cell it describes.
    Public Class GridStyleInfo
        Public Property CellAppearance As GridCellAppearance
        Public Property [ReadOnly] As Boolean
        Public Property Themed As Boolean
        Public Property WrapText As Boolean
        Public Property AutoSize As Boolean
        Public Property Enabled As Boolean
        Public Property Clickable As Boolean
        Public Property ShowButtons As GridShowButtons
        Public Property Trimming As StringTrimming
        Public Property DropDownStyle As GridDropDownStyle
        Public Property Font As New GridFontInfo
        Public Property Interior As BrushInfo
        Public Property Borders As New GridBordersInfo
        Public Property CheckBoxOptions As New GridCheckBoxCellInfo
        Public Property BaseStyle As String
        Public Property CellType As String
        Public Property HorizontalAlignment As GridHorizontalAlignment
        Public Property VerticalAlignment As GridVerticalAlignment
        Public Property TextAlign As GridTextAlign
        Public Property CellValueType As Type
        Public Property CellValue As Object
        Public Property Text As String = ""
        Public Property Format As String = ""
        Public Property ChoiceList As Specialized.StringCollection
        Public Property DataSource As Object
        Public Property ValueMember As String
        Public Property DisplayMember As String
    End Class

    Public Class GridFontInfo
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
        Public Property Strikeout As Boolean
        Public Property Facename As String
        Public Property Size As Single
    End Class

    Public Class GridBordersInfo
        Public Property Top As GridBorder
        Public Property Bottom As GridBorder
        Public Property Left As GridBorder
        Public Property Right As GridBorder
    End Class

    Public Class GridBorder
        Public ReadOnly Property Style As GridBorderStyle
        Public Sub New(ByVal style As GridBorderStyle)
            Me.Style = style
        End Sub
    End Class

    Public Class GridCheckBoxCellInfo
        Public Property CheckedValue As String
        Public Property UncheckedValue As String
    End Class

    Public Class GridBaseStyle
        Public Property Name As String
        Public Property StyleInfo As New GridStyleInfo
    End Class

    ' A cell, row or whole-table range in grid coordinates (row 0 = header row, column 0 = row header).
    Public Class GridRangeInfo
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property Left As Integer
        Public ReadOnly Property IsRows As Boolean

        Private Sub New(ByVal top As Integer, ByVal bottom As Integer, ByVal left As Integer, ByVal isRows As Boolean)
            Me.Top = top : Me.Bottom = bottom : Me.Left = left : Me.IsRows = isRows
        End Sub
        Public Shared Function Table() As GridRangeInfo
            Return New GridRangeInfo(0, Integer.MaxValue, 0, False)
        End Function
        Public Shared Function Row(ByVal rowIndex As Integer) As GridRangeInfo
            Return Rows(rowIndex, rowIndex)
        End Function
        Public Shared Function Rows(ByVal top As Integer, ByVal bottom As Integer) As GridRangeInfo
            Return New GridRangeInfo(top, bottom, 0, True)
        End Function
        Public Shared Function Cell(ByVal rowIndex As Integer, ByVal colIndex As Integer) As GridRangeInfo
            Return New GridRangeInfo(rowIndex, rowIndex, colIndex, False)
        End Function
    End Class

    Public Class GridCellClickEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property MouseEventArgs As MouseEventArgs
        Public Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal e As MouseEventArgs)
            Me.RowIndex = rowIndex : Me.ColIndex = colIndex : MouseEventArgs = e
        End Sub
    End Class

    Public Class GridCellMouseEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer)
            Me.RowIndex = rowIndex : Me.ColIndex = colIndex
        End Sub
    End Class

    Public Class GridCurrentCellActivatingEventArgs
        Inherits CancelEventArgs
        Public Property RowIndex As Integer
        Public Property ColIndex As Integer
    End Class

    Public Class GridCellButtonClickedEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer)
            Me.RowIndex = rowIndex : Me.ColIndex = colIndex
        End Sub
    End Class

    ' Raised for each shown cell: a handler may set Text and Handled to replace the formatted text.
    Public Class GridCellTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Style As GridStyleInfo
        Public ReadOnly Property Value As Object
        Public Property Text As String
        Public Property Handled As Boolean
        Public Sub New(ByVal style As GridStyleInfo, ByVal text As String)
            Me.Style = style : Value = style.CellValue : Me.Text = text
        End Sub
    End Class

    Public Class GridResizingColumnsEventArgs
        Inherits CancelEventArgs
    End Class

    ' Print document for a grid; printGridReport overrides OnBeginPrint/OnPrintPage/OnEndPrint and draws the grid itself.
    Public Class GridPrintDocument
        Inherits PrintDocument
        ''' <summary>
        ''' Both arguments are ignored in this stub, so the document prints nothing by itself.
        ''' Syncfusion's GridPrintDocument, by contrast, prints the pages of the grid it is given.
        ''' </summary>
        Public Sub New(ByVal grid As GridControlBase, ByVal printPreview As Boolean)
        End Sub
    End Class

End Namespace
