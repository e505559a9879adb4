' Lets the user edit the filter on each column of a Report and choose whether the filters combine
' with And or Or. On load, the grid is bound to the report's FilterColumns list, some columns and
' rows are hidden, and the current operator is shown. A cell button opens a picker chosen by the
' column's data type, and the picker's result is written back into that ColumnDescription. OK
' stores the operator and rebuilds the report's filter string. The clear button and its
' context-menu twin blank the filters of whole selected rows. The report must be supplied before
' Load, because Load reads m_report directly.
Imports Syncfusion.Windows.Forms.Grid
Public Class dlgFormFilter
    Private m_report As Report

    Public Sub New(ByVal report As Report)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_report = report

    End Sub
    Property report() As Report
        Get
            If IsNothing(m_report) Then
                Return Nothing
            Else
                Return m_report
            End If
        End Get
        Set(ByVal value As Report)
            m_report = value
        End Set
    End Property
    ''' <summary>
    ''' Fills captions from resources. The clear button and the Delete menu item share the same
    ''' text.
    ''' </summary>
    Private Sub LoadComponentsString()
        btnOK.Text = My.Resources.Resources.RT_COMM_BTN_OK
        btnCancel.Text = My.Resources.Resources.RT_COMM_BTN_CANCEL

        GradientLabel2.Text = My.Resources.Resources.RT_FFIL_TXT0003
        tsmDelete.Text = My.Resources.Resources.RT_FFIL_TXT0004
        Label1.Text = My.Resources.Resources.RT_FFIL_TXT0005
        ButtonAdv1.Text = My.Resources.Resources.RT_FFIL_TXT0004

        Text = My.Resources.Resources.RT_COMM_TXT0007
    End Sub
    Private Sub dlgFormFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Layout is suspended while columns, widths and rows are changed, and resumed at the end
        ' of Load.
        SuspendLayout()
        LoadComponentsString()

        GridDataBoundGrid1.Model.Options.SelectCellsMouseButtonsMask = Windows.Forms.MouseButtons.Left
        ' Binding the list makes each grid row after the header one ColumnDescription, so grid row
        ' i+1 shows list item i.
        GridDataBoundGrid1.DataSource = m_report.FilterColumns
        ' Columns 2 and 4 cannot be typed into, so filter values change only through the
        ' cell-button pickers or the clear action.
        GridDataBoundGrid1.DataBoundGridModel.ColStyles(4).CellType = "ComboBox"
        GridDataBoundGrid1.DataBoundGridModel.ColStyles(4).ReadOnly = True
        GridDataBoundGrid1.DataBoundGridModel.ColStyles(2).ReadOnly = True

        GridDataBoundGrid1.Binder.InternalColumns(1).HeaderText = My.Resources.Resources.RT_FFIL_TXT0001
        GridDataBoundGrid1.Binder.InternalColumns(3).HeaderText = My.Resources.Resources.RT_FFIL_TXT0002
        GridDataBoundGrid1.Model.HideCols(1) = True
        GridDataBoundGrid1.Model.HideCols(3) = True
        GridDataBoundGrid1.Model.HideCols(5) = True
        GridDataBoundGrid1.Model.HideCols(6) = True
        GridDataBoundGrid1.Model.HideCols(7) = True
        ' Column 4 is stretched to fill the rest of the grid. For a 400-pixel grid whose columns
        ' 0–3 total 150, it becomes 400 − 150 − 2 = 248.
        GridDataBoundGrid1.Model.ColWidths(4) = GridDataBoundGrid1.Width - GridDataBoundGrid1.Model.ColWidths.GetTotal(0, 3) - 2


        For i = 0 To m_report.FilterColumns.Count - 1
            Dim C As ColumnDescription
            C = CType(m_report.FilterColumns(i), ColumnDescription)
            ' Columns marked TemporaryDisable stay in the list but their rows are hidden. The +1
            ' skips the header row.
            If C.TemporaryDisable Then
                GridDataBoundGrid1.Model.HideRows(i + 1) = True
            End If
            C = Nothing
        Next

        If m_report.FilterOperator = Report.eFilterOperator._And Then
            rbAnd.Checked = True
        Else
            rbOr.Checked = True
        End If
        ResumeLayout(False)
        PerformLayout()

    End Sub

    Private Sub GridDataBoundGrid1_CellButtonClicked(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.GridCellButtonClickedEventArgs) Handles GridDataBoundGrid1.CellButtonClicked
        Dim C As ColumnDescription
        Dim T As Type

        ' The binder's current position is a list index, so it picks the ColumnDescription for the
        ' clicked row.
        C = CType(m_report.FilterColumns(GridDataBoundGrid1.Binder.CurrentPosition), ColumnDescription)
        T = m_report.ColumnDataType(C.ColumnName)

        ' The column's data type picks the picker. Types other than String, Date, Double or
        ' Integer fall through and nothing happens.
        If T Is GetType(String) Then

            Dim F As dlgFormPickFilter
            Dim LD As Object

            F = New dlgFormPickFilter
            ' The String picker lists the column's values. The current filter is passed in so the
            ' existing choice is preselected.
            LD = m_report.ColumnValues(C.ColumnName)
            F.ListBox1.DataSource = LD
            F.SelectedString = C.Filter
            F.ColumnName = C.ColumnName
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                C.FilterDescription = CStr(F.SelectedStringDisplayFormatted)
                C.Filter = F.SelectedString
                GridDataBoundGrid1.Refresh()
            End If
            F.Dispose()
        ElseIf T Is GetType(Date) Then

            Dim MinDate As Date
            Dim MaxDate As Date
            Dim F As dlgFormPickDate

            ' Date and number pickers get the column's minimum and maximum from the report as
            ' their range bounds.
            MinDate = CDate(m_report.MinColumnValue(C.ColumnName))
            MaxDate = CDate(m_report.MaxColumnValue(C.ColumnName))
            F = New dlgFormPickDate(MinDate, MaxDate)
            F.ColumnName = C.ColumnName
            F.SelectedString = C.Filter
            F.txtColumnName.Text = C.ColumnCaption
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                C.Filter = F.SelectedString
                C.FilterDescription = CStr(F.SelectedStringDisplayFormatted)
                GridDataBoundGrid1.Refresh()
            End If
            F.Dispose()
        ElseIf T Is GetType(Double) Or T Is GetType(Integer) Then
            Dim F As dlgFormPickNumber
            Dim MinNumber, MaxNumber As Double

            MinNumber = CDbl(m_report.MinColumnValue(C.ColumnName))
            MaxNumber = CDbl(m_report.MaxColumnValue(C.ColumnName))
            F = New dlgFormPickNumber(MinNumber, MaxNumber)
            F.ColumnName = C.ColumnName
            F.SelectedString = C.Filter
            F.txtColumnName.Text = C.ColumnCaption
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                C.Filter = F.SelectedString
                C.FilterDescription = CStr(F.SelectedStringDisplayFormatted)
                GridDataBoundGrid1.Refresh()
            End If
            F.Dispose()
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' IIf returns Object, so the chosen enum value goes through CInt and back to
        ' eFilterOperator.
        m_report.FilterOperator = CType(CInt(IIf(rbAnd.Checked, Report.eFilterOperator._And, Report.eFilterOperator._Or)), Report.eFilterOperator)
        ' The operator is set first so the rebuilt string uses it. The column filters were already
        ' written by the pickers.
        m_report.BuildFilterString()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ButtonAdv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv1.Click
        Dim I, J As Integer
        Dim C As ColumnDescription

        ' Only row selections are cleared. Cell or column selections are skipped.
        If GridDataBoundGrid1.Selections.Count > 0 Then
            For I = 0 To GridDataBoundGrid1.Selections.Ranges.Count - 1
                If GridDataBoundGrid1.Selections.Ranges(I).IsRows Then
                    For J = GridDataBoundGrid1.Selections.Ranges(I).Top To GridDataBoundGrid1.Selections.Ranges(I).Bottom
                        ' RowIndexToPosition turns a grid row into a list index, which accounts
                        ' for the header row.
                        C = CType(m_report.FilterColumns(GridDataBoundGrid1.Binder.RowIndexToPosition(J)), ColumnDescription)
                        C.Filter = ""
                        C.FilterDescription = ""
                    Next
                    GridDataBoundGrid1.Refresh()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The context menu opens only when something is selected and the first range is whole rows.
    ''' Later ranges are left to the clear handler.
    ''' </summary>
    Private Sub cmGrid_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmGrid.Opening
        If GridDataBoundGrid1.Selections.Count = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        If Not GridDataBoundGrid1.Selections.Ranges(0).IsRows Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub tsmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDelete.Click
        ' The Delete menu item runs the same clearing code as the clear button.
        ButtonAdv1_Click(ButtonAdv1, New System.EventArgs)
    End Sub
End Class
