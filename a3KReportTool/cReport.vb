Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.XlsIO
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Chart
Imports Syncfusion.Windows.Forms.Tools.Navigation
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class cReport
    Inherits cTabFactory

    ''' <summary>
    ''' At most 12 chart points are drawn. When there are more groups, drawChart shows the first 11
    ''' on their own and folds the rest into one summed point at index 11.
    ''' </summary>
    Private Const cMaxSeriesLength = 12
    ''' <summary>
    ''' Chart labels longer than this are cut by DisplayLabelForGraph. A 25-character description
    ''' becomes its first 18 characters plus "...".
    ''' </summary>
    Private Const cMaxTextLength = 20
    ''' <summary>
    ''' FormatDetailGrid caps each detail column's width at this many pixels after binding.
    ''' </summary>
    Private Const cMaxColWidth = 250

    ''' <summary>
    ''' The report loaded by the background worker. It stays Nothing until
    ''' BackgroundWorker1_RunWorkerCompleted assigns it, so handlers that read it assume loading has
    ''' finished.
    ''' </summary>
    Private m_report As Report
    ''' <summary>
    ''' View over the report's group table that feeds gridGroups and the chart. The selected
    ''' navigation bar filters it by ParentId, and it is sorted by the current function column or by
    ''' Description.
    ''' </summary>
    Private m_viewGroups As DataView
    ''' <summary>
    ''' Maps a source column name to its 1-based worksheet column during an export. Every export
    ''' method rebuilds it, and WriteDataToExcel reads it.
    ''' </summary>
    Private exIndex As Hashtable
    ''' <summary>
    ''' The next free worksheet column while export headers are laid out. After the header loops it
    ''' is the column that WriteDataToExcel uses for the record-count summary.
    ''' </summary>
    Private exCounter As Integer
    ''' <summary>
    ''' Top-level group of the current export. WriteDataToExcel divides by it for PAll percentages.
    ''' It is set just before writing and cleared afterwards.
    ''' </summary>
    Private topGroup As Syncfusion.Grouping.Group
    Private x As ChartFancyToolTipController
    ''' <summary>
    ''' Legend item currently shown in bold, or -1 for none. InitChart resets it and the chart mouse
    ''' enter and leave handlers update it.
    ''' </summary>
    Private m_highlightedIndex As Integer
    Private handleME As Boolean = True
    ''' <summary>
    ''' Cleared while FormatDetailGrid caps column widths, so that Model_ResizingColumns does not
    ''' refit row heights for each width it changes.
    ''' </summary>
    Private handleResize As Boolean = True
    ''' <summary>
    ''' Characters typed into the detail grid for type-ahead search. timerKeydown_Tick empties it
    ''' after a pause.
    ''' </summary>
    Private buffer As String = String.Empty
    ''' <summary>
    ''' Column that type-ahead search matches against. It is set by the last cell click in the
    ''' detail grid.
    ''' </summary>
    Private gridDetailSortColumn As Short = 0
    ''' <summary>
    ''' Chart style chosen by the toolbar buttons. InitChart applies it to the first series.
    ''' </summary>
    Private pChartType As Syncfusion.Windows.Forms.Chart.ChartSeriesType = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Column

    ''' <summary>
    ''' Setting the title updates both the on-screen label and the report's stored name. Reading it
    ''' returns the label text.
    ''' </summary>
    Public Property ReportTitle() As String
        Get
           Return lblReport.Text
        End Get
        Set(ByVal value As String)
            lblReport.Text = value
            m_report.ReportName = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the current calculation function's title in parentheses. SetValueColumnHeader appends
    ''' it to the value column header.
    ''' </summary>
    Private ReadOnly Property DisplayFunctionTitle() As String
        Get
            Return String.Format("({0})", Report.FunctionsTitles(m_report.currentFunction))
        End Get
    End Property

    Public Overrides ReadOnly Property myReport() As a3KReportTool.Report
        Get
            Return m_report
        End Get
    End Property

    Private Sub LoadComponentsString()
        tsbPieChart.Text = My.Resources.RT_CREP_TXT0014
        tsbColumnChart.Text = My.Resources.RT_CREP_TXT0009
        lblDetail.Text = My.Resources.RT_CREP_TXT0013
        GridBoundColumn1.HeaderText = My.Resources.RT_CREP_TXT0007
        GridBoundColumn2.HeaderText = My.Resources.RT_CREP_TXT0008
        mnuSum.Text = My.Resources.RT_COMM_TXT0001
        mnuAvg.Text = My.Resources.RT_COMM_TXT0002
        mnuPAll.Text = My.Resources.RT_COMM_TXT0003
        mnuPGroup.Text = My.Resources.RT_COMM_TXT0004
        tsmAddColumn.Text = My.Resources.RT_CREP_TXT0011
        tsmDeleteColumn.Text = My.Resources.RT_CREP_TXT0012
    End Sub

    ''' <summary>
    ''' Hides the grid panel and shows the loading indicator, wires the formatting and legend
    ''' handlers, then starts the background load. BackgroundWorker1_RunWorkerCompleted later swaps
    ''' the indicator for the real content.
    ''' </summary>
    Private Sub cReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.timerKeydown.Enabled = False
        gridDetailSortColumn = 0
        LoadComponentsString()

        gpControl.Visible = False

        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True

        AddHandler Me.ChartControl1.Legend.FilterItems, AddressOf Legend_FilterItems
        AddHandler Me.gridDetail.Model.QueryCellFormattedText, AddressOf Model_QueryCellFormattedText
        AddHandler Me.gridGroups.Model.QueryCellFormattedText, AddressOf Model_QueryCellFormattedText

        ' The worker receives the inherited params table. DoWork requires its CreationType key and
        ' the keys that go with the chosen creation type.
        BackgroundWorker1.RunWorkerAsync(params)
    End Sub

    ''' <summary>
    ''' Refits detail row heights whenever the bound list changes, so wrapped text stays visible.
    ''' The refit is skipped when the grid has no rows.
    ''' </summary>
    Private Sub Binder_BindingListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        If gridDetail.Model.RowCount > 0 Then
            gridDetail.Model.RowHeights.ResizeToFit(GridRangeInfo.Table())
        End If
    End Sub

    ''' <summary>
    ''' Refits row heights after a column is resized, because narrower columns can wrap more text.
    ''' handleResize suppresses this while FormatDetailGrid adjusts widths itself.
    ''' </summary>
    Private Sub Model_ResizingColumns(ByVal sender As Object, ByVal e As Global.Syncfusion.Windows.Forms.Grid.GridResizingColumnsEventArgs)
        If handleResize Then
            gridDetail.Model.RowHeights.ResizeToFit(GridRangeInfo.Table())
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The worker thread does not inherit the UI culture. Setting it from the language setting
        ' makes resource strings and error messages below come out in the chosen language.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.RT_LANG_ID)

        Dim hParams As Hashtable = CType(e.Argument, Hashtable)
        If Not (hParams.ContainsKey("CreationType")) Then
            Throw New ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (CreationType)")
        End If

        ' CreationType 0 builds a new, unsaved report from a report definition and the date range
        ' dt1 to dt2 by running its query. Any other value reopens a stored report by ReportId and
        ' keeps its saved and public flags.
        If (hParams.Item("CreationType") = 0) Then
            If Not (hParams.ContainsKey("ReportDefinitionId")) Then
                Throw New ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (ReportDefinitionId)")
            End If
            If Not (hParams.ContainsKey("dt1")) Then
                Throw New ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (dt1)")
            End If
            If Not (hParams.ContainsKey("dt2")) Then
                Throw New ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (dt2)")
            End If

            ' If no definition is found, e.Result stays unset.
            Dim rd As reportDefinition = ReportDefinitions.GetReportDefinition(CType(hParams.Item("ReportDefinitionId"), String))
            If Not (rd Is Nothing) Then
                Dim rt As Report
                Dim rdoc As New ReportDoc(rd, CType(hParams.Item("dt1"), DateTime), CType(hParams.Item("dt2"), DateTime), "", "")
                ' The query must run before the Report is constructed, because the constructor
                ' takes the XML file, step flag and duration format that this run produces.
                rdoc.RunReportQuery()
                rt = New Report(rdoc.Id, m_reportType, rdoc.XMLFile, rdoc.existSteps, rdoc.DurationFormat)
                rt.IsSaved = False
                rt.IsPublic = False
                rt.InitializeReport(rdoc.Name, rdoc.DefaultCategory, rdoc.DefaultSummary, rdoc.DefaultFunction)
                ' BuildCategoryTable fills the group table that the UI later wraps in
                ' m_viewGroups. Calling it here keeps that work off the UI thread.
                rt.BuildCategoryTable()
                e.Result = rt
            End If
        Else
            If Not (hParams.ContainsKey("ReportId")) Then
                Throw New ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (ReportDefinitionId)")
            End If

            Dim rdoc As ReportDoc = New ReportDoc(CType(hParams.Item("ReportId"), String))
            If Not (rdoc Is Nothing) Then
                Dim rt As Report
                rt = New Report(rdoc.Id, m_reportType, rdoc.XMLFile, rdoc.existSteps, rdoc.DurationFormat)
                rt.IsSaved = rdoc.IsSaved
                rt.IsPublic = rdoc.IsPublic
                rt.InitializeReport(rdoc.Name, rdoc.DefaultCategory, rdoc.DefaultSummary, rdoc.DefaultFunction)
                rt.BuildCategoryTable()
                e.Result = rt
            End If
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the view after the settings or filter dialog changes the report. It recomputes the
    ''' group table, rebinds both grids and resets the navigation bars. Any exception is shown to
    ''' the user instead of propagating.
    ''' </summary>
    Public Sub ReInit()
        Try
            Me.SuspendLayout()

            m_report.BuildCategoryTable()

            InitChart()

            GridBoundColumn2.MappingName = m_report.currentFunction.ToString
            GridBoundColumn2.StyleInfo.Format = m_report.GetFormatForSummaryColumn()

            ' Moves the sort onto the new function column and keeps its direction, unless the view
            ' is already sorted by that column or by Description. For example, "[Sum] desc"
            ' becomes "[Avg] desc" when the function is Avg, while "[Description] asc" is left as
            ' it is.
            If Not m_viewGroups.Sort.StartsWith("[" & m_report.currentFunction.ToString & "]") AndAlso Not m_viewGroups.Sort.StartsWith("[Description]") Then
                Dim sort() As String = m_viewGroups.Sort.Split(" "c)
                If sort.Length > 1 Then
                    m_viewGroups.Sort = "[" & m_report.currentFunction.ToString & "] " & sort(1)
                Else
                    m_viewGroups.Sort = "[" & m_report.currentFunction.ToString & "]"
                End If
            End If

            ' Columns must be re-read after MappingName changes, or the grid keeps showing the
            ' previous function's column.
            gridGroups.Binder.InitializeColumns()

            gridGroups.Refresh()

            ' Clearing and re-adding MainBar and selecting it raises BarSelectionChanged. That
            ' handler refilters the group view, redraws the chart and refilters the detail grid.
            NavigationView1.Bars.Clear()
            NavigationView1.Bars.Add(m_report.MainBar)
            NavigationView1.SelectedBar = m_report.MainBar

            gridDetail.SuspendLayout()
            gridDetail.DataSource = m_report.FilterView
            FormatDetailGrid()
            gridDetail.ResumeLayout(False)

            Me.ResumeLayout()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub SetValueColumnHeader()
        ' The header combines the report's calculated-column title with the function title,
        ' separated by a space.
        GridBoundColumn2.HeaderText = String.Format("{0} {1}", m_report.DisplayCalculateColumnTitle, DisplayFunctionTitle)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread when loading ends. On success it binds the loaded report to the label,
    ''' grids, chart and navigation. On failure it shows the worker's error message in the loading
    ''' indicator. Either way it reports the outcome through InitializationDone.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' First, handle the case where an exception was thrown.
        Try
            Me.SuspendLayout()
            ' The control is hidden while it is rebuilt, and the Finally block always shows it
            ' again and re-enables layout, even after an error.
            Me.Visible = False
            If (e.Error Is Nothing) Then
                Me.Controls().Remove(LoadingCircle1)
                LoadingCircle1.Active = False
                LoadingCircle1.Dispose()

                m_report = TryCast(e.Result, Report)
                lblReport.Text = m_report.ReportName
                gpControl.Visible = True

                GridBoundColumn2.MappingName = m_report.currentFunction.ToString
                GridBoundColumn2.StyleInfo.Format = m_report.GetFormatForSummaryColumn()


                InitChart()

                m_viewGroups = New DataView(m_report.GroupDataTable)
                ' The initial sort is descending by the current function. drawChart therefore
                ' places the largest groups first and folds the smallest into its "other" point.
                m_viewGroups.Sort = "[" & m_report.currentFunction.ToString & "] desc"

                ' The detail grid is bound only once. Later rebinding happens in ReInit.
                If gridDetail.DataSource Is Nothing Then
                    gridDetail.SuspendLayout()
                    gridDetail.DataSource = m_report.FilterView
                    FormatDetailGrid()
                    gridDetail.ResumeLayout()
                End If
                ' Adding and selecting MainBar triggers BarSelectionChanged, which performs the
                ' first group filtering and chart drawing.
                NavigationView1.Bars.Add(m_report.MainBar)
                NavigationView1.SelectedBar = m_report.MainBar
                MyBase.InitializationDone(True)

            Else
                LoadingCircle1.ShowError(e.Error.Message)
                MyBase.InitializationDone(False)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            Me.ResumeLayout(True)
            Me.Refresh()
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only for the four duration codes m0 to m3. These are not .NET format strings:
    ''' formatDurationAsString renders them for display, and charts and Excel use "#0.00" instead.
    ''' </summary>
    Private Function IsMyCustomFormat(ByVal format As String) As Boolean
        If format = "m0" OrElse format = "m1" OrElse format = "m2" OrElse format = "m3" Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Fills the totals labels for the navigation node with this id. It looks the row up by primary
    ''' key in the group table. When no row matches, it shows a generic caption and an empty value.
    ''' </summary>
    Private Sub SetLabelSkupaj(ByVal id As Integer)
        Dim drNav As DataRow = m_report.GroupDataTable.Rows.Find(id)
        If Not (drNav Is Nothing) Then
            lblSkupajNaziv.Text = My.Resources.RT_CREP_TXT0001 + drNav.Item("Description")
            ' Under PGroup a node is 100 percent of itself, so the label shows 100.00 without
            ' reading the row.
            If m_report.currentFunction = Report.CalcFunction.PGroup Then
                lblSkupajVrednost.Text = String.Format("{0:#0.00}", 100)
            Else
                If IsMyCustomFormat(GridBoundColumn2.StyleInfo.Format) Then
                    lblSkupajVrednost.Text = formatDurationAsString(GridBoundColumn2.StyleInfo.Format, drNav.Item(m_report.currentFunction.ToString))
                Else
                    ' The value column's format string is inserted into a composite format. For
                    ' example, format "N2" produces "{0:N2}".
                    lblSkupajVrednost.Text = String.Format("{0:" & GridBoundColumn2.StyleInfo.Format & "}", drNav.Item(m_report.currentFunction.ToString))
                End If
            End If
        Else
            lblSkupajNaziv.Text = My.Resources.RT_CREP_TXT0002
            lblSkupajVrednost.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs when a navigation bar is selected. The bar's Tag is a group id: the group grid shows
    ''' that node's children, and the totals label, chart and detail filter all follow the same
    ''' node.
    ''' </summary>
    Private Sub NavigationView1_BarSelectionChanged(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.Navigation.BarSelectionChangedEventArgs) Handles NavigationView1.BarSelectionChanged
        gridGroups.SuspendInvalidate()

        ' For example, a bar tagged 5 gives the filter "ParentId=5", so only the direct children
        ' of node 5 remain in the view.
        m_viewGroups.RowFilter = "ParentId=" & e.Bar.Tag

        gridGroups.DataSource = m_viewGroups

        SetLabelSkupaj(CInt(e.Bar.Tag))
        FormatGroupGrid()
        drawChart()

        ' FilterDetailGrid returns a description of the active detail filter. An empty result
        ' means the detail grid is unfiltered, and a different caption is used.
        Dim txt As String = m_report.FilterDetailGrid(e.Bar.Tag)
        If txt = "" Then
            lblDetail.Text = My.Resources.RT_CREP_TXT0003
        Else
            lblDetail.Text = My.Resources.RT_CREP_TXT0004 & txt
        End If

        GridBoundColumn1.HeaderText = m_report.CurrentGroupColumnsCaptions

        gridGroups.ResumeInvalidate()

        ' Invalidates the header row so the new group-column captions and value header are
        ' repainted.
        gridGroups.InvalidateRange(GridRangeInfo.Row(0))
    End Sub

    ''' <summary>
    ''' Sets the header height, refreshes the value header and fixes column 2 at 100 pixels. Column
    ''' 1 takes the rest of the client width, so a 500-pixel grid gives it 400 plus the scroll
    ''' offset.
    ''' </summary>
    Private Sub FormatGroupGrid()
        Me.gridGroups.SuspendLayout()
        gridGroups.SetRowHeight(0, 0, 30)
        SetValueColumnHeader()

        gridGroups.SetColWidth(2, 2, 100)
        gridGroups.SetColWidth(1, 1, gridGroups.ClientSize.Width - 100 + gridGroups.AutoScrollOffset.X)

        gridGroups.Refresh()
        Me.gridGroups.ResumeLayout()
    End Sub

    ''' <summary>
    ''' A right-click on the value column header opens the function menu, and the click is cancelled
    ''' so the grid does not act on it. A left-click on any header sorts by that column and redraws
    ''' the chart, because the chart takes its points in view order.
    ''' </summary>
    Private Sub gridGroups_CellClick(ByVal sender As System.Object, ByVal e As Global.Syncfusion.Windows.Forms.Grid.GridCellClickEventArgs) Handles gridGroups.CellClick
        If e.MouseEventArgs.Button = System.Windows.Forms.MouseButtons.Right AndAlso e.RowIndex = 0 AndAlso e.ColIndex = 2 Then
            cmCalcFunction.Show(DirectCast(sender, Control), e.MouseEventArgs.Location)
            e.Cancel = True
        End If
        If e.MouseEventArgs.Button = System.Windows.Forms.MouseButtons.Left AndAlso e.RowIndex = 0 Then
            gridGroups.SortColumn(e.ColIndex)
            drawChart()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a data row drills down. It reads the id in the first column of the current
    ''' view row and selects the child bar with that tag. If no child bar matches, nothing happens.
    ''' </summary>
    Private Sub gridGroups_CellDoubleClick(ByVal sender As Object, ByVal e As Global.Syncfusion.Windows.Forms.Grid.GridCellClickEventArgs) Handles gridGroups.CellDoubleClick
        If e.RowIndex > 0 Then
            If gridGroups.Binder.CurrentPosition >= 0 Then
                Dim id As Integer = m_viewGroups(gridGroups.Binder.CurrentPosition).Item(0)

                For Each bar As Bar In NavigationView1.SelectedBar.Bars
                    If bar.Tag = id Then
                        NavigationView1.SelectedBar = bar
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' A right-click on a header records the column and opens the column menu. Right-clicks are
    ''' cancelled everywhere so they neither sort nor select. Any click also sets the column that
    ''' type-ahead search uses.
    ''' </summary>
    Private Sub gridDetail_CellClick(ByVal sender As Object, ByVal e As GridCellClickEventArgs) Handles gridDetail.CellClick
        If e.MouseEventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            If e.RowIndex = 0 Then
                ' The clicked column is kept on the second menu item's Tag. The opening, delete
                ' and add handlers read it back through tsmDeleteColumn.Tag.
                DirectCast(cmGridDetail.Items(1), ToolStripMenuItem).Tag = e.ColIndex
                cmGridDetail.Show(DirectCast(sender, Control), e.MouseEventArgs.Location, ToolStripDropDownDirection.Default)
            End If
            e.Cancel = True
        End If
        gridDetailSortColumn = e.ColIndex
    End Sub
    Private Sub gridGroups_CellMouseHoverEnter(ByVal sender As Object, ByVal e As Global.Syncfusion.Windows.Forms.Grid.GridCellMouseEventArgs) Handles gridGroups.CellMouseHover, gridGroups.CellMouseHoverEnter
    End Sub

    ''' <summary>
    ''' Every current-cell activation in both grids is moved to column 0.
    ''' </summary>
    Private Sub Grid_CurrentCellActivating(ByVal sender As System.Object, ByVal e As Global.Syncfusion.Windows.Forms.Grid.GridCurrentCellActivatingEventArgs) Handles gridGroups.CurrentCellActivating, gridDetail.CurrentCellActivating
        e.ColIndex = 0
    End Sub

    ''' <summary>
    ''' Column widths depend on the client width, so they are recomputed on resize once the report
    ''' is fully initialized.
    ''' </summary>
    Private Sub gridGroups_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridGroups.Resize
        If m_IsFullInit Then
            FormatGroupGrid()
        End If
    End Sub

    ''' <summary>
    ''' Shortens long descriptions for chart labels and legend entries. Tooltips keep the full text.
    ''' </summary>
    Private Function DisplayLabelForGraph(ByVal value As String) As String
        If value.Length > cMaxTextLength Then
            Return value.Substring(0, cMaxTextLength - 2) & "..."
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the single chart series from the group view in its current order and sort. It draws
    ''' nothing, and hides the chart and its type buttons, when the view has no rows or 360 or more
    ''' rows. It is re-run on every navigation, sort and function change.
    ''' </summary>
    Private Sub drawChart()
        ChartControl1.SuspendLayout()
        ChartControl1.Series.Clear()
        Dim conv As Double
        Dim ser As New ChartSeries("Group", pChartType)
        conv = 1
        ' For the m0 and m1 formats, Sum and Avg values are divided by WorkHours before plotting.
        ' With WorkHours of 8, a Sum of 20 is plotted as 2.5.
        If GridBoundColumn2.StyleInfo.Format = "m0" OrElse GridBoundColumn2.StyleInfo.Format = "m1" Then
            If m_report.currentFunction = Report.CalcFunction.Sum OrElse m_report.currentFunction = Report.CalcFunction.Avg Then
                conv = WorkHours
            End If
        End If

        If m_viewGroups.Count > 0 AndAlso m_viewGroups.Count < 360 Then
            Dim i As Integer
            If m_viewGroups.Count <= cMaxSeriesLength Then
                For i = 0 To m_viewGroups.Count - 1
                    ' Each point carries the value and the group id as its two Y values.
                    ' ChartRegionClick reads the id from YValues(1) to navigate to that group.
                    ser.Points.Add(i, m_viewGroups(i).Item(m_report.currentFunction.ToString) / conv, m_viewGroups(i).Item("id"))
                    ser.Styles(i).Text = DisplayLabelForGraph(m_viewGroups(i).Item("Description"))
                    ser.Styles(i).ToolTip = m_viewGroups(i).Item("Description")
                Next
            Else
                ' With more than 12 rows, rows 0 to 10 become individual points. Rows 11 onward
                ' are summed into point 11. For example, 15 rows give 11 points plus one point
                ' holding rows 11 to 14.
                For i = 0 To 10
                    ser.Points.Add(i, m_viewGroups(i).Item(m_report.currentFunction.ToString) / conv, m_viewGroups(i).Item("id"))
                    ser.Styles(i).Text = DisplayLabelForGraph(m_viewGroups(i).Item("Description"))
                    ser.Styles(i).ToolTip = m_viewGroups(i).Item("Description")
                Next

                Dim val As Double = 0

                For j As Integer = 11 To (m_viewGroups.Count - 1)
                    val += m_viewGroups(j).Item(m_report.currentFunction.ToString) / conv
                Next

                ' The folded point gets id -1 and the "other" caption. ChartRegionClick recognises
                ' it by index 11 together with that caption and opens a menu listing the folded
                ' groups.
                ser.Points.Add(11, New Double() {val, -1})
                ser.Styles(11).Text = My.Resources.RT_CREP_TXT0005
                ser.Styles(11).ToolTip = My.Resources.RT_CREP_TXT0005
            End If

            ' Duration codes are not valid numeric format strings, so tooltips fall back to two
            ' decimals for them.
            If IsMyCustomFormat(GridBoundColumn2.StyleInfo.Format) Then
                ser.PointsToolTipFormat = "{2}: {4:#0.00}"
            Else
                ser.PointsToolTipFormat = "{2}: {4:" & GridBoundColumn2.StyleInfo.Format & "}"
            End If

            ser.Style.TextOffset = 1
            ser.Style.DisplayText = False
            ser.Style.HighlightInterior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.LightBlue)
            ChartControl1.Series.Add(ser)
            InitChart()
            ' The style handler is attached to the newly added series each time, because
            ' Series.Clear removed the previous series along with its handler.
            AddHandler ChartControl1.Series(0).PrepareStyle, AddressOf Series_PrepareStyle
            ChartControl1.Legend.ShowSymbol = True


            ChartControl1.Visible = True
            tsbColumnChart.Visible = True
            tsbPieChart.Visible = True

            ChartControl1.Redraw(True)
        Else
            ChartControl1.Visible = False
            tsbColumnChart.Visible = False
            tsbPieChart.Visible = False
        End If
        ChartControl1.ResumeLayout()
        ChartControl1.Refresh()
        handleME = True
        ' One handler at a time: drawChart runs on every navigation, sort and function change.
        RemoveHandler ChartControl1.ChartRegionMouseEnter, AddressOf ChartControl1_ChartRegionMouseEnter
        AddHandler ChartControl1.ChartRegionMouseEnter, AddressOf ChartControl1_ChartRegionMouseEnter
    End Sub
    ''' <summary>
    ''' Replaces the default legend with one entry per point of the first series, labelled with that
    ''' point's text. The legend therefore lists groups rather than series.
    ''' </summary>
    Private Sub Legend_FilterItems(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Chart.ChartLegendFilterItemsEventArgs)
        e.Items.Clear()
        Dim items As ChartLegendItemsCollection = New ChartLegendItemsCollection

        For index As Integer = 0 To ChartControl1.Series(0).Points.Count - 1
            Dim item As New ChartSeriesLegendItem(ChartControl1.Series(0), index)
            item.Text = ChartControl1.Series(0).Styles(index).Text
            item.Spacing = 2
            items.Add(item)
        Next
        e.Items = items

    End Sub

    ''' <summary>
    ''' Gives points 0 to 11 the twelve fixed gradient colours, which matches the 12-point limit in
    ''' drawChart. Pie slices get grey borders and columns get black borders.
    ''' </summary>
    Private Sub Series_PrepareStyle(ByVal sender As Object, ByVal args As ChartPrepareStyleInfoEventArgs)
        Dim series As ChartSeries = TryCast(sender, ChartSeries)
        If Not series Is Nothing Then
            args.Style.Border.Width = 0.1
            If series.Type = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Pie Then
                args.Style.Border.Color = System.Drawing.Color.Gray
            Else
                args.Style.Border.Color = System.Drawing.Color.Black
            End If


            If args.Index = 0 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color1)
            ElseIf args.Index = 1 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color2)
            ElseIf args.Index = 2 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color3)

            ElseIf args.Index = 3 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color4)

            ElseIf args.Index = 4 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color5)

            ElseIf args.Index = 5 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color6)

            ElseIf args.Index = 6 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color7)

            ElseIf args.Index = 7 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color8)

            ElseIf args.Index = 8 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color9)

            ElseIf args.Index = 9 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color10)

            ElseIf args.Index = 10 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color11)

            ElseIf args.Index = 11 Then
                args.Style.Interior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.ForwardDiagonal, color12)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the chart type, axis format and title to the first series. It requires that series
    ''' to exist, and it resets the legend highlight because the legend items are rebuilt.
    ''' </summary>
    Private Sub InitChart()
        ChartControl1.Series(0).Style.DisplayText = False
        ChartControl1.ShowLegend = True
        If GridBoundColumn2.StyleInfo.Format = "m0" Then
        End If

        If IsMyCustomFormat(GridBoundColumn2.StyleInfo.Format) Then
            ChartControl1.PrimaryYAxis.Format = "#0.00"
        Else
            ChartControl1.PrimaryYAxis.Format = GridBoundColumn2.StyleInfo.Format
        End If

        m_highlightedIndex = -1
        ' The chart title follows the value column header, so SetValueColumnHeader must run first
        ' for the title to name the current function.
        ChartControl1.Title.Text = GridBoundColumn2.HeaderText

        If pChartType = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Column Then
            ChartControl1.Series(0).Type = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Column
            ChartControl1.ShowToolTips = True
        Else
            ChartControl1.Series(0).Type = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Pie
            ChartControl1.Series(0).OptimizePiePointPositions = True
            ChartControl1.Series(0).ConfigItems.PieItem.PieType = Syncfusion.Windows.Forms.Chart.ChartPieType.Bevel
            ChartControl1.Palette = ChartColorPalette.Office2007


            ChartControl1.Series(0).ConfigItems.PieItem.FillMode = ChartPieFillMode.AllPie
            ChartControl1.Series(0).Style.TextOrientation = Syncfusion.Windows.Forms.Chart.ChartTextOrientation.UpLeft

            ChartControl1.ShowToolTips = True

        End If

    End Sub
    ''' <summary>
    ''' The four function menu items act as radio buttons. The clicked item's Tag is the new
    ''' CalcFunction. The other items are unchecked, then the value column, sort, header, totals
    ''' label and chart are rebuilt for that function.
    ''' </summary>
    Private Sub mnuCalcFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSum.Click, mnuAvg.Click, mnuPAll.Click, mnuPGroup.Click
        Dim m As ToolStripMenuItem = sender
        m.Checked = True
        m_report.currentFunction = m.Tag
        Dim mm As ToolStripMenuItem

        For Each mm In cmCalcFunction.Items
            If mm Is m Then Continue For
            If mm.Checked Then
                mm.Checked = False
            End If
        Next

        gridGroups.SuspendLayout()

        GridBoundColumn2.MappingName = m_report.currentFunction.ToString
        GridBoundColumn2.StyleInfo.Format = m_report.GetFormatForSummaryColumn()

        ' Uses the same sort rewrite as ReInit, so switching from Sum to Avg keeps a descending
        ' sort on the new column.
        If Not m_viewGroups.Sort.StartsWith("[" & m_report.currentFunction.ToString & "]") AndAlso Not m_viewGroups.Sort.StartsWith("[Description]") Then
            Dim sort() As String = m_viewGroups.Sort.Split(" "c)
            If sort.Length > 1 Then
                m_viewGroups.Sort = "[" & m_report.currentFunction.ToString & "] " & sort(1)
            Else
                m_viewGroups.Sort = "[" & m_report.currentFunction.ToString & "]"
            End If
        End If

        gridGroups.Binder.InitializeColumns()

        SetValueColumnHeader()

        gridGroups.Refresh()

        gridGroups.ResumeLayout()


        ' The totals label reads the new function's column for the currently selected node.
        SetLabelSkupaj(CInt(NavigationView1.SelectedBar.Tag))

        drawChart()
    End Sub

    ''' <summary>
    ''' Selects the child of the current bar whose Tag equals the given group id. The resulting
    ''' BarSelectionChanged event redraws everything. If no child matches, nothing happens.
    ''' </summary>
    Private Sub SelectNavigationBar(ByVal tag As Integer)
        For Each bar As Bar In NavigationView1.SelectedBar.Bars
            If bar.Tag = tag Then
                NavigationView1.SelectedBar = bar
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks outside any point, where PointIndex is negative, are ignored. A click on the folded
    ''' "other" point lists its groups in a menu. Any other point navigates to its group.
    ''' </summary>
    Private Sub ChartControl1_ChartRegionClick(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Chart.ChartRegionMouseEventArgs) Handles ChartControl1.ChartRegionClick
        If e.Region.PointIndex < 0 Then Exit Sub

        ' The mouse-enter handler is detached here. drawChart re-attaches it, and drawChart runs
        ' when the click leads to a navigation.
        RemoveHandler ChartControl1.ChartRegionMouseEnter, AddressOf ChartControl1_ChartRegionMouseEnter

        If e.Region.PointIndex = 11 AndAlso ChartControl1.Series(e.Region.SeriesIndex).Styles(e.Region.PointIndex).Text = My.Resources.RT_CREP_TXT0005 Then
            cmGraphOstalo.Items.Clear()
            Dim i As Integer
            For i = 11 To m_viewGroups.Count - 1
                ' Each menu entry shows a shortened description and the value in the column's
                ' format. The group id is kept on the item's Tag for cmToolStripMenuItem_Click.
                Dim toolStripMenuItem As ToolStripItem = cmGraphOstalo.Items.Add(String.Format("{0} ({1:" & GridBoundColumn2.StyleInfo.Format & "})", DisplayLabelForGraph(m_viewGroups(i).Item("Description")), m_viewGroups(i).Item(m_report.currentFunction.ToString)))
                toolStripMenuItem.Tag = m_viewGroups(i).Item("id")
                AddHandler toolStripMenuItem.Click, AddressOf Me.cmToolStripMenuItem_Click
            Next

            Dim maxSirina As Double = 0
            Dim maxVisina As Double = 0

            For i = 0 To cmGraphOstalo.Items.Count - 1
                If cmGraphOstalo.Items(i).Width > maxSirina Then
                    maxSirina = cmGraphOstalo.Items(i).Width
                End If
                maxVisina = maxVisina + cmGraphOstalo.Items(i).Height
            Next
            cmGraphOstalo.Width = maxSirina
            ' The menu is as wide as its widest item and 10 pixels taller than its items combined,
            ' up to 300. For example, eight 22-pixel items give 186, while twenty items are capped
            ' at 300.
            cmGraphOstalo.Height = IIf(maxVisina < 300, maxVisina + 10, 300)
            cmGraphOstalo.Show(ChartControl1, e.Point)
        Else
            ' YValues(1) holds the group id that drawChart stored with the point.
            Dim category As Integer = ChartControl1.Series(e.Region.SeriesIndex).Points(e.Region.PointIndex).YValues(1)
            SelectNavigationBar(category)
        End If
    End Sub

    ''' <summary>
    ''' Navigates to the group id stored on the clicked item of the "other" menu.
    ''' </summary>
    Private Sub cmToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim toolStripMenuItem As ToolStripItem = DirectCast(sender, ToolStripItem)
        Dim id As Integer = CType(toolStripMenuItem.Tag, Integer)
        SelectNavigationBar(id)

    End Sub

    ''' <summary>
    ''' Changes only the series type. The existing points are kept and redrawn.
    ''' </summary>
    Private Sub tsbColumnChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbColumnChart.Click
        pChartType = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Column
        Me.InitChart()
        ChartControl1.Refresh()

    End Sub

    Private Sub tsbPieChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPieChart.Click
        pChartType = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Pie
        Me.InitChart()

        ChartControl1.Refresh()

    End Sub

    ''' <summary>
    ''' Takes header text and format for each bound column from the report by column index. It hides
    ''' the l1 and p1 helper columns and caps wide columns at cMaxColWidth. handleResize is cleared
    ''' during the capping so the resize handler does not refit rows for each change.
    ''' </summary>
    Private Sub FormatDetailGrid()
        Dim i As Integer
        For i = 0 To gridDetail.Binder.InternalColumns.Count - 1
            gridDetail.Binder.InternalColumns(i).HeaderText = m_report.GetHeaderForColumn(i)
            gridDetail.Binder.InternalColumns(i).StyleInfo.Format = m_report.GetFormatForColumn(i)

        Next
        If gridDetail.Binder.InternalColumns.Contains("l1") Then
            gridDetail.Model.Cols.Hidden("l1") = True
        End If
        If gridDetail.Binder.InternalColumns.Contains("p1") Then
            gridDetail.Model.Cols.Hidden("p1") = True
        End If
        handleResize = False
        Dim index As Short
        For index = 0 To gridDetail.Model.ColCount - 1
            If gridDetail.Model.ColWidths.Item(index) > cMaxColWidth Then
                gridDetail.Model.ColWidths.Item(index) = cMaxColWidth
            End If
        Next
        handleResize = True

        gridDetail.Refresh()
    End Sub

    ''' <summary>
    ''' Renders a value as text according to a duration code. m0 gives days with two decimals, m1
    ''' gives whole days and hours, m2 gives hours with two decimals, m3 gives whole hours and
    ''' minutes. Unknown codes give an empty string.
    ''' </summary>
    Private Function formatDurationAsString(ByVal fr As String, ByVal value As Double) As Object
        Select Case fr

            Case "m0"
                Dim y0 As Double = value / WorkHours

                Return String.Format("{0:#0.00}d", y0)
            Case "m1"
                Dim hOut As Double = value / WorkHours
                ' Fix truncates toward zero. With WorkHours of 8, a value of 20 gives 2.5 days,
                ' which is shown as "2d 4h".
                Dim d0 As Integer = Fix(hOut)
                Dim h0 As Integer = Fix((hOut - d0) * WorkHours)

                Return String.Format("{0}d {1}h", d0, h0)
            Case "m2"
                Return String.Format("{0:#0.00}h", value)
            Case "m3"
                ' The value is read as hours, so 1.75 becomes 1 hour and 0.75 × 60 = 45 minutes,
                ' giving "1h 45min".
                Dim d0 As Integer = Fix(value)
                Dim h0 As Integer = Fix((value - d0) * 60)

                Return String.Format("{0}h {1}min", d0, h0)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Shared by both grids. For Double cells whose format is a duration code, it replaces the
    ''' displayed text with the duration rendering, and Handled stops the grid applying the code as
    ''' a numeric format. Empty cells are left to the grid.
    ''' </summary>
    Private Sub Model_QueryCellFormattedText(ByVal sender As Object, ByVal e As Global.Syncfusion.Windows.Forms.Grid.GridCellTextEventArgs)
        Try
            If e.Style.CellValueType Is GetType(Double) AndAlso e.Style.Text.Length > 0 AndAlso IsMyCustomFormat(e.Style.Format) Then
                e.Text = formatDurationAsString(e.Style.Format, e.Value)

                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the settings dialog only when the report allows settings. On OK the view is rebuilt,
    ''' and then the filter link text is refreshed.
    ''' </summary>
    Public Overrides Sub ShowSettings()
        MyBase.ShowSettings()

        If m_report.IsSettingAllowed Then
            Dim formSettings As New dlgFormSettings
            formSettings.report = m_report
            If formSettings.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ReInit()
                filterLink.Text = m_report.BuildFilterStringDisplay()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Public reports are not saved here. The name proposed in the dialog has its trailing
    ''' asterisks removed, so "Sales*" is offered as "Sales". A cancelled dialog leaves everything
    ''' unchanged.
    ''' </summary>
    Public Overrides Sub SaveReport()
        MyBase.SaveReport()

        If Not m_report.IsPublic Then
            Dim formSave As New dlgSaveReport
            formSave.txtReportName.Text = m_report.ReportName.TrimEnd("*"c)
            If formSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim origReport As New ReportDoc(m_report.Id)
            origReport.SaveReport(formSave.txtReportName.Text, formSave.cbJavno.Checked)
            ReportTitle = formSave.txtReportName.Text
            ' Assumes the control is hosted directly in a TabPageAdv, whose caption is kept in
            ' step with the report name.
            CType(Me.Parent, Syncfusion.Windows.Forms.Tools.TabPageAdv).Text = formSave.txtReportName.Text
            m_report.IsSaved = True
            m_report.IsPublic = formSave.cbJavno.Checked
        End If
    End Sub

    ''' <summary>
    ''' On OK the filter link text is updated first, then ReInit rebuilds the groups and the detail
    ''' grid under the new filter.
    ''' </summary>
    Public Overrides Sub ShowFilter()
        MyBase.ShowFilter()

        Dim f As New dlgFormFilter(m_report)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            filterLink.Text = m_report.BuildFilterStringDisplay()
            ReInit()
        End If
    End Sub

    ''' <summary>
    ''' Hides the detail column stored in the item's Tag, which is the header right-clicked in
    ''' gridDetail_CellClick. The data stays bound, and the column can be restored from the add
    ''' menu.
    ''' </summary>
    Private Sub tsmDeleteColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteColumn.Click
        Dim m As ToolStripMenuItem = sender

        gridDetail.Model.HideCols.Item(m.Tag) = True
        gridDetail.Invalidate()
    End Sub
    Private Sub cmGridDetail_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmGridDetail.Opening
        ' Delete is allowed only when a column is recorded and more than one column would stay
        ' visible. For example, 5 columns with 4 hidden leaves 1 visible column, so Delete is
        ' disabled.
        tsmDeleteColumn.Enabled = tsmDeleteColumn.Tag > -1 AndAlso gridDetail.Model.ColCount - gridDetail.Model.ColHiddenEntries.Count > 1

        tsmAddColumn.DropDownItems.Clear()
        Dim cc As Integer
        With gridDetail
            For cc = 1 To .Model.ColCount
                If .Model.HideCols(cc) Then
                    ' The hidden columns are offered for re-adding, except the l1 and p1 helper
                    ' columns, which FormatDetailGrid always hides.
                    If Not .Binder.InternalColumns.Item(.Binder.ColIndexToField(cc)).MappingName = "p1" AndAlso Not .Binder.InternalColumns.Item(.Binder.ColIndexToField(cc)).MappingName = "l1" Then

                        Dim textAddColumn As String = .Binder.InternalColumns.Item(.Binder.ColIndexToField(cc)).HeaderText
                        Dim addColumn As ToolStripMenuItem = tsmAddColumn.DropDownItems.Add(textAddColumn, tsmAddColumn.Image, AddressOf Me.tsmAddColumn_Click)
                        addColumn.Tag = cc
                    End If
                End If
            Next
        End With
        tsmAddColumn.Enabled = tsmAddColumn.DropDownItems.Count > 0

    End Sub

    ''' <summary>
    ''' Shows the chosen hidden column again and moves it next to the right-clicked column. A column
    ''' from further right is placed just after the clicked column, and one from the left is moved
    ''' to the clicked column's index.
    ''' </summary>
    Private Sub tsmAddColumn_Click(ByVal sender As Object, ByVal e As EventArgs)
        gridDetail.SuspendLayout()
        Dim add As ToolStripMenuItem = sender
        gridDetail.Model.HideCols.Item(add.Tag) = False
        If add.Tag > tsmDeleteColumn.Tag Then
            gridDetail.Model.Cols.MoveRange(add.Tag, 1, tsmDeleteColumn.Tag + 1)
        Else
            gridDetail.Model.Cols.MoveRange(add.Tag, 1, tsmDeleteColumn.Tag)
        End If
        gridDetail.Invalidate()
        gridDetail.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Passes the theme to the base class, then applies it to both grids and the navigation view.
    ''' Any theme other than Blue or Silver is mapped to Black.
    ''' </summary>
    Public Overrides Sub ChangeColorScheme(ByVal theme As Syncfusion.Windows.Forms.Office2007Theme, ByVal forecolor As System.Drawing.Color, ByVal tpBackColor As System.Drawing.Color, ByVal whBackColor As System.Drawing.Color)
        MyBase.ChangeColorScheme(theme, forecolor, tpBackColor, whBackColor)
        Me.SuspendLayout()
        Select Case theme
            Case Office2007Theme.Blue
                gridDetail.GridVisualStyles = GridVisualStyles.Office2007Blue
                gridGroups.GridVisualStyles = GridVisualStyles.Office2007Blue
                NavigationView1.Office2007ColorTheme = Office2007Theme.Blue

            Case Office2007Theme.Silver
                gridDetail.GridVisualStyles = GridVisualStyles.Office2007Silver
                gridGroups.GridVisualStyles = GridVisualStyles.Office2007Silver
                NavigationView1.Office2007ColorTheme = Office2007Theme.Silver

            Case Else
                gridDetail.GridVisualStyles = GridVisualStyles.Office2007Black
                gridGroups.GridVisualStyles = GridVisualStyles.Office2007Black
                NavigationView1.Office2007ColorTheme = Office2007Theme.Black

        End Select
        tsGraph.BackColor = whBackColor

        gpPanelDetailHeader.BackColor = whBackColor
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The three option buttons pick the export: the detail rows only, detail rows under group
    ''' summaries, or group summaries only. When the open option is checked, the saved file is
    ''' started with its associated application. Errors in any step are shown to the user.
    ''' </summary>
    Public Overrides Sub Export()
        Try
            Dim snemalnik As New dlgExportOptions(m_report)
            If snemalnik.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If snemalnik.rb1.Checked Then
                    ExportDetailGrid(snemalnik.txtFileNameExp.Text)
                ElseIf snemalnik.rb2.Checked Then
                    ExportDatailWithSummary(snemalnik.txtFileNameExp.Text)
                ElseIf snemalnik.rb3.Checked Then
                    ExportGroupsWithSummary(snemalnik.txtFileNameExp.Text)
                End If

                If snemalnik.cb1.Checked Then
                    Dim p As New System.Diagnostics.Process
                    p.StartInfo.FileName = snemalnik.txtFileNameExp.Text
                    p.Start()
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a grouping engine over the filtered detail view. Each summarized column except the
    ''' count column gets a DoubleAggregate summary named "BDblAgg" plus the column name, which
    ''' WriteDataToExcel reads back. Records are grouped by the report's current group columns, in
    ''' ascending order.
    ''' </summary>
    Private Function createGroupEngine() As Engine
        Dim groupEngine As New Engine
        groupEngine.SetSourceList(m_report.FilterView)
        Dim columnDescription As ColumnDescription
        For Each columnDescription In m_report.SummaryColumns
            If columnDescription.SummaryFunction >= 0 AndAlso columnDescription.ColumnName <> Report.csNumber Then
                Dim summaryDescriptor As SummaryDescriptor = New SummaryDescriptor("BDblAgg" & columnDescription.ColumnName, columnDescription.ColumnName, SummaryType.DoubleAggregate)
                groupEngine.TableDescriptor.Summaries.Add(summaryDescriptor)
            End If
        Next
        Dim columnDescription1 As ColumnDescription
        For Each columnDescription1 In m_report.CurrentGroups
            groupEngine.TableDescriptor.GroupedColumns.Add(columnDescription1.ColumnName, System.ComponentModel.ListSortDirection.Ascending)
        Next
        Return groupEngine
    End Function

    ''' <summary>
    ''' Writes one row per group, with no detail records. Column 1 holds the indented group label,
    ''' each summarized column follows from column 2, and the record-count column comes last.
    ''' Duration codes are written as "#0.00".
    ''' </summary>
    Private Sub ExportGroupsWithSummary(ByVal fileName As String)
        Dim excelEngine As ExcelEngine
        Dim application As IApplication
        Dim workbook As IWorkbook
        Dim sheet As IWorksheet

        Dim groupEngine As Engine = createGroupEngine()

        exIndex = New Hashtable
        exCounter = 2

        excelEngine = New ExcelEngine()
        application = excelEngine.Excel
        workbook = application.Workbooks.Create(1)
        sheet = workbook.Worksheets(0)

        Dim iColErFunc As Integer = -1

        For Each colDesc As ColumnDescription In m_report.SummaryColumns
            If colDesc.SummaryFunction >= 0 Then
                If colDesc.ColumnName <> Report.csNumber Then
                    ' Summary columns are numbered from 2 because column 1 holds group labels.
                    exIndex.Add(colDesc.ColumnName, exCounter)

                    sheet.SetText(1, exCounter, colDesc.ColumnCaption & " (" & Report.FunctionsTitles(colDesc.SummaryFunction) & ")")
                    exCounter += 1
                ElseIf colDesc.ColumnName = Report.csNumber Then
                    iColErFunc = colDesc.SummaryFunction
                End If
            End If
        Next
        ' The count column reuses exCounter, which WriteDataToExcel also writes to. It gets a
        ' header only when the count column has a summary function.
        If iColErFunc >= 0 Then
            sheet.SetText(1, exCounter, My.Resources.RT_COMM_TXT0005 & " (" & Report.FunctionsTitles(iColErFunc) & ")")
        End If

        sheet.SetText(1, 1, " ")

        sheet.Rows(0).CellStyle.Font.Bold = True
        sheet.Rows(0).CellStyle.Borders.LineStyle = ExcelLineStyle.Thin
        sheet.Rows(0).CellStyle.Borders.Item(ExcelBordersIndex.DiagonalDown).ShowDiagonalLine = False
        sheet.Rows(0).CellStyle.Borders.Item(ExcelBordersIndex.DiagonalUp).ShowDiagonalLine = False

        Dim group As Syncfusion.Grouping.Group = groupEngine.Table.TopLevelGroup
        topGroup = group
        ' startRow 2 leaves row 1 for the headers. WriteDataToExcel walks the group tree depth
        ' first.
        WriteDataToExcel(group, sheet, 2, False)

        sheet.Range.CellStyle.Font.Size = 8
        sheet.Range.CellStyle.Font.FontName = "Microsoft Sans Serif"
        sheet.Range.AutofitColumns()

        Dim entry As DictionaryEntry
        Dim formatString As String
        Dim en As IDictionaryEnumerator = exIndex.GetEnumerator()

        While (en.MoveNext)
            entry = DirectCast(en.Current, DictionaryEntry)

            formatString = m_report.GetFormatForColumn(entry.Key)
            If formatString <> "" Then
                If IsMyCustomFormat(formatString) Then
                    ' Columns(...) is zero-based while exIndex holds 1-based columns, hence the
                    ' subtraction of one.
                    sheet.Columns(entry.Value - 1).CellStyle.NumberFormat = "#0.00"
                Else
                    sheet.Columns(entry.Value - 1).CellStyle.NumberFormat = formatString
                End If

            End If
        End While
        workbook.SaveAs(fileName)
        workbook.Close()
        excelEngine.Dispose()
        topGroup = Nothing
        group = Nothing
        groupEngine.Dispose()
    End Sub

    ''' <summary>
    ''' Like ExportGroupsWithSummary, but the columns follow the visible detail grid columns, and
    ''' detail records are written under each leaf group. Summary cells are bold so group rows stand
    ''' out from detail rows.
    ''' </summary>
    Private Sub ExportDatailWithSummary(ByVal fileName As String)
        Dim excelEngine As ExcelEngine
        Dim application As IApplication
        Dim workbook As IWorkbook
        Dim sheet As IWorksheet

        Dim groupEngine As Engine = createGroupEngine()

        exIndex = New Hashtable
        exCounter = 2

        excelEngine = New ExcelEngine()
        application = excelEngine.Excel
        workbook = application.Workbooks.Create(1)
        sheet = workbook.Worksheets(0)

        Dim i As Integer
        With gridDetail
            For i = 1 To .Model.ColCount
                If Not .Model.HideCols(i) Then
                    ' Visible columns are numbered from 2 in display order, which leaves column 1
                    ' free for group labels.
                    exIndex.Add(.Binder.InternalColumns(.Binder.ColIndexToField(i)).MappingName, exCounter)
                    sheet.SetText(1, exCounter, .Binder.InternalColumns(.Binder.ColIndexToField(i)).HeaderText)
                    exCounter += 1
                End If
            Next
        End With

        ' A summarized column that is hidden in the detail grid gets its own column after the shown ones.
        For Each colDesc As ColumnDescription In m_report.SummaryColumns
            If colDesc.SummaryFunction >= 0 AndAlso colDesc.ColumnName <> Report.csNumber AndAlso Not exIndex.ContainsKey(colDesc.ColumnName) Then
                exIndex.Add(colDesc.ColumnName, exCounter)
                sheet.SetText(1, exCounter, colDesc.ColumnCaption)
                exCounter += 1
            End If
        Next

        ' Appends the function title to each summarized column's header, so a caption reads, for
        ' example, "Amount (Sum)". The count column is placed at exCounter after all the others.
        For Each colDesc As ColumnDescription In m_report.SummaryColumns
            If colDesc.SummaryFunction >= 0 Then
                If colDesc.ColumnName <> Report.csNumber Then
                    sheet.SetText(1, exIndex.Item(colDesc.ColumnName), sheet.GetText(1, exIndex.Item(colDesc.ColumnName)) & " (" & Report.FunctionsTitles(colDesc.SummaryFunction) & ")")
                ElseIf colDesc.ColumnName = Report.csNumber Then
                    sheet.SetText(1, exCounter, My.Resources.RT_COMM_TXT0005 & " (" & Report.FunctionsTitles(colDesc.SummaryFunction) & ")")
                End If
            End If
        Next

        sheet.Rows(0).CellStyle.Font.Bold = True
        sheet.Rows(0).CellStyle.Borders.LineStyle = ExcelLineStyle.Thin
        sheet.Rows(0).CellStyle.Borders.Item(ExcelBordersIndex.DiagonalDown).ShowDiagonalLine = False
        sheet.Rows(0).CellStyle.Borders.Item(ExcelBordersIndex.DiagonalUp).ShowDiagonalLine = False

        Dim group As Syncfusion.Grouping.Group = groupEngine.Table.TopLevelGroup
        topGroup = group
        WriteDataToExcel(group, sheet, 2, True)

        sheet.Range.CellStyle.Font.Size = 8
        sheet.Range.CellStyle.Font.FontName = "Microsoft Sans Serif"
        sheet.Columns(0).CellStyle.Font.Bold = True

        Dim entry As DictionaryEntry
        Dim formatString As String
        Dim en As IDictionaryEnumerator = exIndex.GetEnumerator()
        While (en.MoveNext)
            entry = DirectCast(en.Current, DictionaryEntry)

            formatString = m_report.GetFormatForColumn(entry.Key)
            If formatString <> "" Then
                If IsMyCustomFormat(formatString) Then
                    sheet.Columns(entry.Value - 1).CellStyle.NumberFormat = "#0.00"
                Else
                    sheet.Columns(entry.Value - 1).CellStyle.NumberFormat = formatString
                End If
            End If
            sheet.AutofitColumn(entry.Value)
        End While

        workbook.SaveAs(fileName)
        workbook.Close()
        excelEngine.Dispose()
        topGroup = Nothing
        group = Nothing
        groupEngine.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the row for group g, recurses into its subgroups, and for leaf groups writes their
    ''' records when exportDetail is set. startRow is ByRef so that every level advances the same
    ''' row counter. exIndex, exCounter and topGroup must already be set up by the caller.
    ''' </summary>
    Private Sub WriteDataToExcel(ByVal g As Syncfusion.Grouping.Group, ByVal sheet As IWorksheet, ByRef startRow As Integer, ByVal exportDetail As Boolean)
        Dim groupToReport As String
        Dim format1 As String

        If g.GroupLevel < 0 Then
            groupToReport = My.Resources.RT_DREP_TXT0001
        Else
            format1 = m_report.GetFormatForColumn(m_report.CurrentGroups(g.GroupLevel).ColumnName)

            ' The label is indented three spaces per level, so level 0 gets 3 spaces and level 1
            ' gets 6. The category is formatted with its group column's format.
            groupToReport = "".PadLeft((g.GroupLevel + 1) * 3) & String.Format("{0:" & format1 & "}", g.Category)
        End If
        sheet.SetText(startRow, 1, groupToReport)

        Dim columnDescription As ColumnDescription
        For Each columnDescription In m_report.SummaryColumns
            If columnDescription.SummaryFunction >= 0 Then
                If columnDescription.ColumnName <> Report.csNumber Then
                    Dim sum As DoubleAggregateSummary = g.GetSummary("BDblAgg" & columnDescription.ColumnName)
                    Select Case columnDescription.SummaryFunction
                        Case Report.CalcFunction.Sum
                            sheet.SetNumber(startRow, exIndex.Item(columnDescription.ColumnName), sum.Sum)
                        Case Report.CalcFunction.Avg
                            sheet.SetNumber(startRow, exIndex.Item(columnDescription.ColumnName), sum.Average)
                        Case Report.CalcFunction.PAll
                            Dim topsum As DoubleAggregateSummary = topGroup.GetSummary("BDblAgg" & columnDescription.ColumnName)
                            ' PAll divides the group's sum by the top group's sum. For example, 25
                            ' out of 200 is written as 12.5.
                            sheet.SetNumber(startRow, exIndex.Item(columnDescription.ColumnName), sum.Sum / topsum.Sum * 100)
                        Case Report.CalcFunction.PGroup
                            If g.GroupLevel < 0 Then
                                sheet.SetNumber(startRow, exIndex.Item(columnDescription.ColumnName), 100)
                            Else
                                ' PGroup divides by the parent group's sum instead, so sibling
                                ' groups add up to 100.
                                Dim topsum As DoubleAggregateSummary = g.ParentGroup.GetSummary("BDblAgg" & columnDescription.ColumnName)
                                sheet.SetNumber(startRow, exIndex.Item(columnDescription.ColumnName), sum.Sum / topsum.Sum * 100)
                            End If
                    End Select
                    sheet.Range.Item(startRow, exIndex.Item(columnDescription.ColumnName)).CellStyle.Font.Bold = exportDetail
                ElseIf columnDescription.ColumnName = Report.csNumber Then
                    Select Case columnDescription.SummaryFunction
                        Case Report.CalcFunction.Sum
                            ' The count column is computed from record counts rather than
                            ' aggregates. Sum writes the count, Avg writes 1, and the percentages
                            ' use the top group or the parent group, as for the other columns.
                            sheet.SetNumber(startRow, exCounter, g.GetRecordCount())
                        Case Report.CalcFunction.Avg
                            sheet.SetNumber(startRow, exCounter, 1)
                        Case Report.CalcFunction.PAll
                            sheet.SetNumber(startRow, exCounter, g.GetRecordCount() / topGroup.GetRecordCount() * 100)
                        Case Report.CalcFunction.PGroup
                            If g.GroupLevel < 0 Then
                                sheet.SetNumber(startRow, exCounter, 100)
                            Else
                                sheet.SetNumber(startRow, exCounter, g.GetRecordCount() / g.ParentGroup.GetRecordCount() * 100)
                            End If
                    End Select
                    sheet.Range.Item(startRow, exCounter).CellStyle.Font.Bold = exportDetail
                End If
            End If
        Next
        startRow += 1
        Dim i As Integer
        ' Only leaf groups write detail records, so each record appears once, under its deepest
        ' group.
        If g.Groups.Count > 0 Then
            For i = 0 To g.Groups.Count - 1
                WriteDataToExcel(g.Groups(i), sheet, startRow, exportDetail)
            Next
        Else
            If exportDetail Then
                For i = 0 To g.Records.Count - 1
                    Dim entry As DictionaryEntry
                    Dim en As IDictionaryEnumerator = exIndex.GetEnumerator()
                    While (en.MoveNext)
                        entry = DirectCast(en.Current, DictionaryEntry)

                        ' Each value is written with a type-appropriate call. Null becomes an
                        ' empty cell, Double a number, DateTime a date cell, and anything else is
                        ' written as it is.
                        If IsDBNull(g.Records(i).GetValue(entry.Key)) Then
                            sheet.SetBlank(startRow, entry.Value)
                        ElseIf g.Records(i).GetValue(entry.Key).GetType.Name = "Double" Then
                            sheet.SetNumber(startRow, entry.Value, g.Records(i).GetValue(entry.Key))
                        ElseIf g.Records(i).GetValue(entry.Key).GetType.Name = "DateTime" Then
                            sheet(startRow, entry.Value).DateTime = g.Records(i).GetValue(entry.Key)
                        Else
                            sheet.SetValue(startRow, entry.Value, g.Records(i).GetValue(entry.Key))
                        End If
                    End While
                    startRow += 1
                Next
            End If
        End If

    End Sub


    ''' <summary>
    ''' Exports the visible detail columns, starting at column 1 with no group-label column, and
    ''' every row of the grid's data source in order. Each value goes to its mapped column, so the
    ''' Hashtable's enumeration order does not matter.
    ''' </summary>
    Private Sub ExportDetailGrid(ByVal fileName As String)
        Dim startRow As Integer = 2
        exIndex = New Hashtable
        exCounter = 1

        Dim excelEngine As ExcelEngine
        Dim application As IApplication
        Dim workbook As IWorkbook
        Dim sheet As IWorksheet

        excelEngine = New ExcelEngine()
        application = excelEngine.Excel
        workbook = application.Workbooks.Create(1)
        sheet = workbook.Worksheets(0)

        Dim i As Integer
        With gridDetail
            For i = 1 To .Model.ColCount
                If Not .Model.HideCols(i) Then
                    exIndex.Add(.Binder.InternalColumns(.Binder.ColIndexToField(i)).MappingName, exCounter)
                    sheet.SetText(1, exCounter, .Binder.InternalColumns(.Binder.ColIndexToField(i)).HeaderText)
                    exCounter += 1
                End If
            Next
        End With

        sheet.Rows(0).CellStyle.Font.Bold = True
        sheet.Rows(0).CellStyle.Borders.LineStyle = ExcelLineStyle.Thin
        sheet.Rows(0).CellStyle.Borders.Item(ExcelBordersIndex.DiagonalDown).ShowDiagonalLine = False
        sheet.Rows(0).CellStyle.Borders.Item(ExcelBordersIndex.DiagonalUp).ShowDiagonalLine = False


        Dim j As Integer
        With gridDetail
            For j = 0 To .DataSource.count - 1
                Dim entry As DictionaryEntry
                Dim val As Object
                Dim en As IDictionaryEnumerator = exIndex.GetEnumerator()
                While (en.MoveNext)
                    entry = DirectCast(en.Current, DictionaryEntry)

                    val = .DataSource(j)(entry.Key)
                    If IsDBNull(val) Then
                        sheet.SetBlank(startRow, entry.Value)
                    ElseIf val.GetType.Name = "Double" Then
                        sheet.SetNumber(startRow, entry.Value, val)
                    ElseIf val.GetType.Name = "DateTime" Then
                        sheet(startRow, entry.Value).DateTime = val
                    Else
                        sheet.SetValue(startRow, entry.Value, val)
                    End If
                End While
                startRow += 1
            Next
        End With

        Dim entry1 As DictionaryEntry
        Dim formatString As String
        Dim en1 As IDictionaryEnumerator = exIndex.GetEnumerator()
        While (en1.MoveNext)
            entry1 = DirectCast(en1.Current, DictionaryEntry)

            formatString = m_report.GetFormatForColumn(entry1.Key)
            If formatString <> "" Then
                If IsMyCustomFormat(formatString) Then
                    sheet.Columns(entry1.Value - 1).CellStyle.NumberFormat = "#0.00"
                Else
                    sheet.Columns(entry1.Value - 1).CellStyle.NumberFormat = formatString
                End If
            End If
            sheet.AutofitColumn(entry1.Value)
        End While

        workbook.SaveAs(fileName)
        workbook.Close()
        excelEngine.Dispose()
    End Sub

    ''' <summary>
    ''' Shows a maximized landscape print preview of the group grid and the chart. The navigation
    ''' path is used as the subtitle. printGridEndPrint restores the grid layout when printing ends.
    ''' </summary>
    Public Overrides Sub Print()
        MyBase.Print()
        Try
            Dim printDoc As New printGridReport(gridGroups, ChartControl1, True)

            printDoc.DocumentName = m_report.ReportName
            printDoc.SubTitle = GetNavPath()
            AddHandler printDoc.MyOnEnd, AddressOf printGridEndPrint

            printDoc.DefaultPageSettings.Margins = New Printing.Margins(30, 30, 30, 30)
            printDoc.DefaultPageSettings.Landscape = True

            printDoc.myisPrintPreview = True
            Dim ppvw As New InheritedPrintPreview

            ppvw.Document = printDoc
            ppvw.BringToFront()
            ppvw.FindForm.WindowState = FormWindowState.Maximized
            ppvw.ShowDialog()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Printing may alter the group grid's layout, so its column widths and header are recomputed
    ''' afterwards.
    ''' </summary>
    Private Sub printGridEndPrint()
        FormatGroupGrid()
    End Sub

    ''' <summary>
    ''' Joins the texts of the selected bars with "/" and drops the trailing slash. For example,
    ''' bars Root, East and Shop give "Root/East/Shop" after the resource prefix. At least one bar
    ''' must be selected.
    ''' </summary>
    Private Function GetNavPath() As String

        Dim result As String = ""
        Dim i As Integer
        With Me.NavigationView1.SelectedBars
            For i = 0 To .Count - 1
                result = result & .Item(i).Text & "/"
            Next
        End With
        Return My.Resources.RT_CREP_TXT0006 & result.Substring(0, result.Length - 1)
    End Function
    ''' <summary>
    ''' When the report has an l1 column, double-clicking a data row starts that row's l1 value
    ''' through the shell. Rows with an empty value are ignored.
    ''' </summary>
    Private Sub gridDetail_DoubleClick(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.GridCellClickEventArgs) Handles gridDetail.CellDoubleClick
        With gridDetail
            If .Binder.InternalColumns.Contains("l1") Then
                Dim colIndex As Integer = .Binder.FieldToColIndex(.Binder.InternalColumns.IndexOf(.Binder.InternalColumns("l1")))

                Dim uri As String = .Item(e.RowIndex, colIndex).CellValue
                ' Row 0 is the header, whose value is the column caption, not a link.
                If uri <> "" AndAlso e.RowIndex > 0 Then
                    Process.Start(uri)
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Makes the legend entry of the hovered point bold and restores the previously bolded one, so
    ''' at most one entry is bold at a time. It acts only when AutoHighlight is on.
    ''' </summary>
    Private Sub ChartControl1_ChartRegionMouseEnter(sender As Object, e As Syncfusion.Windows.Forms.Chart.ChartRegionMouseEventArgs)

        If e.Region.IsChartPoint AndAlso e.Region.PointIndex <> m_highlightedIndex AndAlso ChartControl1.AutoHighlight Then
            Dim boldFont As Font = New Font(Me.ChartControl1.Legend.Font, FontStyle.Bold)

            ' Highlight current item.
            ChartControl1.Legend.Items(e.Region.PointIndex).ItemStyle.Font = boldFont

            ' Restore previous item if necessary.
            If m_highlightedIndex >= 0 Then
                ChartControl1.Legend.Items(m_highlightedIndex).ItemStyle.Font = ChartControl1.Legend.Font
            End If

            m_highlightedIndex = e.Region.PointIndex
        ElseIf ChartControl1.AutoHighlight AndAlso m_highlightedIndex >= 0 Then
        End If

    End Sub

    ''' <summary>
    ''' Leaving a chart region restores the bolded legend entry and clears the highlight index.
    ''' </summary>
    Private Sub ChartControl1_ChartRegionMouseLeave(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Chart.ChartRegionMouseEventArgs) Handles ChartControl1.ChartRegionMouseLeave

        If m_highlightedIndex >= 0 Then
            ChartControl1.Legend.Items(m_highlightedIndex).ItemStyle.Font = ChartControl1.Legend.Font
            m_highlightedIndex = -1
        End If

    End Sub

    Private Sub filterLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filterLink.Click
        ShowFilter()
    End Sub


    ''' <summary>
    ''' Fires once after typing pauses. It empties the type-ahead buffer and stops the timer until
    ''' the next key press starts it again.
    ''' </summary>
    Private Sub timerKeydown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerKeydown.Tick
        buffer = String.Empty
        Me.timerKeydown.Enabled = False
    End Sub

    ''' <summary>
    ''' Type-ahead search. Each key press extends the buffer and selects the first row whose text in
    ''' gridDetailSortColumn starts with it, ignoring case. It scrolls so the match sits about
    ''' mid-view: with 20 visible rows, a match at row 50 sets the top row to 40.
    ''' </summary>
    Private Sub gridDetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gridDetail.KeyPress
        Dim bMove As Boolean = False

        If Me.timerKeydown.Enabled = False Then
            Me.timerKeydown.Enabled = True
        End If
        buffer = buffer & CStr(e.KeyChar)

        Dim i As Integer

        For i = 0 To Me.gridDetail.Model.RowCount
            If Me.gridDetail(i, gridDetailSortColumn).Text.StartsWith(buffer, StringComparison.OrdinalIgnoreCase) Then
                Dim visRows As Integer = gridDetail.ViewLayout.LastVisibleRow - gridDetail.TopRowIndex

                If i > visRows / 2 Then
                    gridDetail.TopRowIndex = i - visRows / 2
                End If

                gridDetail.CurrentCell.MoveTo(GridRangeInfo.Cell(i, 1))
                gridDetail.CurrentCell.Activate(i, 1)
                gridDetail.ScrollCellInView(GridRangeInfo.Row(gridDetail.CurrentCell.RowIndex))
                Exit Sub
            End If
            bMove = True
        Next
    End Sub
End Class
