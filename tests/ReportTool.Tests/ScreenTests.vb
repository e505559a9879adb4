Imports System.Globalization
Imports System.Reflection
Imports a3KReportTool
Imports NPOI.HSSF.UserModel
Imports Syncfusion.Windows.Forms.Grid

''' <summary>
''' The screens driven as a user drives them (control values, list choices, button clicks, grid clicks)
''' while a DialogCloser works each window: settings, filter with its pickers, export options, the
''' new/open report dialog, and the report tab's drill-down and detail columns.
''' </summary>
Public Class ScreenTests
    Implements IDisposable

    ''' <summary>
    ''' A unique temp folder for each test instance holds XML files, database copies and exported
    ''' sheets.
    ''' </summary>
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "screen" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_dir)
    End Sub

    ''' <summary>
    ''' Some tests put a connection into SharedModule, so it is cleared before the folder is
    ''' removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SharedModule.DominoConnect = Nothing
        Directory.Delete(m_dir, True)
    End Sub

    ''' <summary>
    ''' A user's click on a grid cell (row 0: its header): the cell becomes current, and the grid's view
    ''' gets the click at the cell's right edge, where a drop-down cell has its button.
    ''' </summary>
    Private Shared Sub ClickCell(ByVal grid As GridControlBase, ByVal row As Integer, ByVal col As Integer, Optional ByVal clicks As Integer = 1, Optional ByVal button As MouseButtons = MouseButtons.Left)
        ' The grid must hold exactly one DataGridView child, and that child receives the mouse
        ' events.
        Dim view As DataGridView = grid.Controls.OfType(Of DataGridView).Single()
        ' The grid counts rows and columns from 1, with row 0 as the header, so the current cell
        ' is set in those terms.
        grid.CurrentCell.Activate(row, col)
        ' The DataGridView counts from 0, with -1 for the header row, hence col - 1 and row - 1; x
        ' = width - 3 and y = 3 land just inside the cell's right edge. For example, row 0 and col
        ' 4 give column index 3 and row index -1.
        Dim e As New DataGridViewCellMouseEventArgs(col - 1, row - 1, view.Columns(col - 1).Width - 3, 3, New MouseEventArgs(button, clicks, 0, 0, 0))
        ' Picks one of four handlers: OnColumnHeaderMouseClick for row 0 with one click, or
        ' OnCellMouseDoubleClick for a body row with two.
        Dim name As String = If(row = 0, "OnColumnHeader", "OnCell") & If(clicks = 2, "MouseDoubleClick", "MouseClick")
        ' The handlers are protected, so they are reached through reflection and run as if a user
        ' had clicked.
        GetType(DataGridView).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, {e})
    End Sub

    Private Shared Function Names(ByVal list As IEnumerable) As String()
        ' Column names of ColumnDescription items in list order, used to compare list boxes and
        ' report column lists.
        Return list.Cast(Of ColumnDescription).Select(Function(c) c.ColumnName).ToArray()
    End Function

    ''' <summary>The first sheet's rows, each as its cells' texts in the given columns (numbers invariant), joined by "|".</summary>
    Private Shared Function Sheet(ByVal file As String, ByVal ParamArray cols() As Integer) As String()
        Using fs As New FileStream(file, FileMode.Open)
            Dim s = New HSSFWorkbook(fs).GetSheetAt(0)
            ' Rows run from 0 to LastRowNum, so a missing row in between still yields a line of ""
            ' cells joined by "|".
            Return Enumerable.Range(0, s.LastRowNum + 1).Select(Function(r) String.Join("|", cols.Select(Function(c)
                    Dim cell = If(s.GetRow(r) Is Nothing, Nothing, s.GetRow(r).GetCell(c))
                    If cell Is Nothing Then Return ""
                    ' Numbers use the invariant culture, so 1.5 never reads "1,5"; text cells are
                    ' trimmed.
                    Return If(cell.CellType = NPOI.SS.UserModel.CellType.Numeric, cell.NumericCellValue.ToString(CultureInfo.InvariantCulture), cell.StringCellValue.Trim())
                End Function))).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub SettingsMoveAndOrderGroupsAndOKWritesThemBack()
        ' The report starts with one group column in the target list; the handler below empties
        ' the list, refills it and reorders it.
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum, "region")
        Using closer As New DialogCloser(Function(f)
                                             Dim dlg As dlgFormSettings = TryCast(f, dlgFormSettings)
                                             If dlg Is Nothing Then Return False
                                             ' With no group column OK is refused (a message) and the dialog stays.
                                             dlg.listBoxTarget.SelectedIndex = 0
                                             dlg.btnMoveLeft.PerformClick()
                                             dlg.btnOK.PerformClick()
                                             Assert.Equal(DialogResult.None, dlg.DialogResult)
                                             ' region (the last available), then product after it; product (the last
                                             ' group) back and again after region; then product up to the top.
                                             For Each i As Integer In {1, 0}
                                                 ' Index 1 (region) moves first, which shifts product
                                                 ' to index 0 for the second move, so the target
                                                 ' reads region, product.
                                                 dlg.listBoxSource.SelectedIndex = i
                                                 dlg.btnMoveRight.PerformClick()
                                             Next
                                             Assert.Equal({"region", "product"}, Names(dlg.listBoxTarget.Items))
                                             dlg.listBoxTarget.SelectedIndex = 1
                                             ' Product goes back to the source, where it is the
                                             ' only item, and then returns to the end of the
                                             ' target.
                                             dlg.btnMoveLeft.PerformClick()
                                             Assert.Equal({"product"}, Names(dlg.listBoxSource.Items))
                                             dlg.listBoxSource.SelectedIndex = 0
                                             dlg.btnMoveRight.PerformClick()
                                             dlg.listBoxTarget.SelectedIndex = 1
                                             ' Up on the second item swaps it with the first,
                                             ' giving product, region.
                                             dlg.btnUp.PerformClick()
                                             Assert.Equal({"product", "region"}, Names(dlg.listBoxTarget.Items))
                                             Assert.Equal(0, dlg.listBoxSource.Items.Count)
                                             dlg.cbCatSumColumn.SelectedValue = "qty"
                                             ' The function list is indexed by the CalcFunction
                                             ' value, so Avg's number selects the Avg entry.
                                             dlg.cbFunction.SelectedIndex = Report.CalcFunction.Avg
                                             dlg.btnOK.PerformClick()
                                             Return True
                                         End Function)
            Using dlg As New dlgFormSettings With {.report = rt}
                Assert.Equal(DialogResult.OK, dlg.ShowDialog())
            End Using
            ' The collected texts are the dialog's title, then the message shown when OK was
            ' refused.
            Assert.Equal({"Report options", "Choose at least one column to group by."}, closer.Texts)
        End Using
        ' OK writes the group order, the now-empty unused list, the summary column and the
        ' function back into the report.
        Assert.Equal({"product", "region"}, Names(rt.CurrentGroups))
        Assert.Empty(rt.UnSelectedGroups)
        Assert.Equal("qty", rt.CurrentSummaryColumn.ColumnName)
        Assert.Equal(Report.CalcFunction.Avg, rt.currentFunction)
    End Sub

    <Fact>
    Public Sub FilterPickersWriteTheColumnFiltersAndOKJoinsThem()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        ' The pickers write Filter and FilterDescription straight into these column objects, so
        ' they can be read after the dialog has closed.
        Dim cols = rt.FilterColumns.Cast(Of ColumnDescription).ToDictionary(Function(c) c.ColumnName)
        Using closer As New DialogCloser(Function(f)
                                             ' Each window is handled by its type; any other
                                             ' window returns False and stays with DialogCloser.
                                             If TypeOf f Is dlgFormPickFilter Then
                                                 With DirectCast(f, dlgFormPickFilter)
                                                     ' Reopened, the picker selects the value picked before.
                                                     If cols("region").Filter <> "" Then Assert.Equal({"Land's End"}, .ListBox1.SelectedItems.Cast(Of String))
                                                     .ListBox1.SelectedItem = "Land's End"
                                                     .btnOK.PerformClick()
                                                 End With
                                             ElseIf TypeOf f Is dlgFormPickNumber Then
                                                 With DirectCast(f, dlgFormPickNumber)
                                                     ' Between 50 and 20 is refused; then from 30 (the hidden 20 no longer counts).
                                                     .cbCompar.SelectedIndex = 2
                                                     .dt1.DoubleValue = 50 : .dt2.DoubleValue = 20
                                                     .btnOK.PerformClick()
                                                     Assert.Equal(DialogResult.None, .DialogResult)
                                                     ' Index 0 takes a single lower bound, and the
                                                     ' range's 20 is no longer read, which gives
                                                     ' "amount>=30" and "from 30".
                                                     .cbCompar.SelectedIndex = 0
                                                     .dt1.DoubleValue = 30
                                                     .btnOK.PerformClick()
                                                     Assert.Equal(DialogResult.OK, .DialogResult)
                                                 End With
                                             ElseIf TypeOf f Is dlgFormPickDate Then
                                                 With DirectCast(f, dlgFormPickDate)
                                                     ' A start after the end is refused; an empty start is the first date (3/1).
                                                     .dt1.Value = #3/4/2024# : .dt2.Value = #3/2/2024#
                                                     .btnOK.PerformClick()
                                                     Assert.Equal("The end date must not be earlier than the start date.", .ErrorProvider1.GetError(.dt2))
                                                     Assert.Equal(DialogResult.None, .DialogResult)
                                                     ' An empty start takes the first date in the data,
                                                     ' 3/1, which appears in the filter as #03/01/2024#.
                                                     .dt1.IsNullDate = True
                                                     .btnOK.PerformClick()
                                                 End With
                                             ElseIf TypeOf f Is dlgFormFilter Then
                                                 With DirectCast(f, dlgFormFilter)
                                                     ' The filter cells' buttons of region, amount and d1 (rows 1, 3, 4).
                                                     For Each row As Integer In {1, 1, 3, 4}
                                                         ClickCell(.GridDataBoundGrid1, row, 4)
                                                     Next
                                                     ' The apostrophe is doubled inside the quotes, as
                                                     ' the DataView filter syntax requires.
                                                     Assert.Equal("region IN ('Land''s End')", cols("region").Filter)
                                                     Assert.Equal("Land's End", cols("region").FilterDescription)
                                                     ' Delete clears the filter of the selected row (region).
                                                     .GridDataBoundGrid1.Controls.OfType(Of DataGridView).Single().Rows(0).Selected = True
                                                     .ButtonAdv1.PerformClick()
                                                     ' OR joins the two filters that remain.
                                                     .rbOr.Checked = True
                                                     .btnOK.PerformClick()
                                                 End With
                                             Else
                                                 Return False
                                             End If
                                             Return True
                                         End Function)
            Using dlg As New dlgFormFilter(rt)
                Assert.Equal(DialogResult.OK, dlg.ShowDialog())
            End Using
            ' The collected texts are the filter dialog's title, then one picker title for each of
            ' the four clicks.
            Assert.Equal({"Report options", "Select filter values", "Select filter values", "Select filter values", "Select filter values"}, closer.Texts)
        End Using
        ' Delete emptied both region's filter and its description.
        Assert.Equal({"", ""}, {cols("region").Filter, cols("region").FilterDescription})
        Assert.Equal({"amount>=30", "from 30"}, {cols("amount").Filter, cols("amount").FilterDescription})
        Assert.Equal(Report.eFilterOperator._Or, rt.FilterOperator)
        ' Only amount and d1 are left, each in parentheses and joined by OR; the date range runs
        ' from the first date, 3/1, to the chosen 3/2.
        Assert.Equal("(amount>=30) OR (d1>=#03/01/2024# AND d1<=#03/02/2024#)", rt.CustomFilter)
    End Sub

    <Fact>
    Public Sub ExportWritesGroupTotalsWithTheirRowsOrAlone()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Dim files As New List(Of String)
        ' Three exports run on one bound tab; files collects each path, and its count tells the
        ' handler which run it is in.
        Using rep As cReport = BindReport(rt)
            Using closer As New DialogCloser(Function(f)
                                                 Dim dlg As dlgExportOptions = TryCast(f, dlgExportOptions)
                                                 If dlg Is Nothing Then Return False
                                                 ' The first and third runs take rb2 (details with
                                                 ' summary); the second takes rb3 (groups with
                                                 ' summary).
                                                 CType(If(files.Count = 1, dlg.rb3, dlg.rb2), RadioButton).Checked = True
                                                 Assert.True(dlg.GridDataBoundGrid1.Visible)
                                                 ' Count and amount summed, qty averaged: the drop-down's function table gives the Ids.
                                                 Dim fns As DataTable = dlg.GridDataBoundGrid1.DataBoundGridModel.ColStyles(5).DataSource
                                                 Dim items As IList = dlg.GridDataBoundGrid1.DataSource
                                                 For i As Integer = 0 To 2
                                                     ' The first three items get Sum, Sum and Average,
                                                     ' each set through the Id found for its Title.
                                                     items(i).SummaryFunction = fns.Select("Title = '" & {"Sum", "Sum", "Average"}(i) & "'")(0)("Id")
                                                 Next
                                                 Dim view As DataGridView = dlg.GridDataBoundGrid1.Controls.OfType(Of DataGridView).Single()
                                                 ' The grid shows the titles back, which confirms
                                                 ' that the Ids were set correctly.
                                                 Assert.Equal({"Sum", "Sum", "Average"}, view.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(4).FormattedValue)))
                                                 files.Add(Path.Combine(m_dir, "export" & files.Count & ".xls"))
                                                 dlg.txtFileNameExp.Text = files.Last()
                                                 ' The same options as ExportDetail: the file name is
                                                 ' set, cb1 is unchecked, then OK is clicked.
                                                 dlg.cb1.Checked = False
                                                 dlg.btnOK.PerformClick()
                                                 Return True
                                             End Function)
                rep.Export()
                rep.Export()
                ' Details with summary again, with the averaged qty removed from the detail grid.
                ClickCell(rep.gridDetail, 0, 4, button:=MouseButtons.Right)
                rep.tsmDeleteColumn.PerformClick()
                rep.Export()
            End Using
        End Using
        ' Details with summary: each group's totals above its groups or rows.
        Assert.Equal("|region|product|amount (Sum)|qty (Average)|d1|Count (Sum)", Sheet(files(0), 0, 1, 2, 3, 4, 5, 6)(0))
        ' Each group's totals come before its subgroups or rows: Overview 200 from 5 rows, Land's
        ' End 180 from 3, then A 150 from 2, followed by its rows 100 and 50.
        Assert.Equal({"Overview|200|5", "Land's End|180|3", "A|150|2", "|100|", "|50|", "B|30|1", "|30|", "South|20|2", "A|15|1", "|15|", "B|5|1", "|5|"},
                     Sheet(files(0), 0, 3, 6).Skip(1))
        ' Groups with summary: the totals only.
        Assert.Equal({"|amount (Sum)|qty (Average)|Count (Sum)", "Overview|200|3|5", "Land's End|180|2|3", "A|150|1.5|2", "B|30|3|1", "South|20|4.5|2", "A|15|4|1", "B|5|5|1"},
                     Sheet(files(1), 0, 1, 2, 3))
        ' The hidden summarized column comes after the shown ones.
        Assert.Equal({"|amount (Sum)|d1|qty (Average)|Count (Sum)", "Overview|200||3|5", "Land's End|180||2|3", "A|150||1.5|2", "|100|45352|1|"},
                     Sheet(files(2), 0, 3, 4, 5, 6).Take(5))
    End Sub

    <Fact>
    Public Sub ReportDialogEnablesOKOnAChoiceAndAsksDatesOnlyWhenNeeded()
        ' A copy of the sample plus one saved private run of R02 gives the Open mode a single
        ' entry.
        Dim db As String = Path.Combine(m_dir, "Reports.nsf")
        File.Copy(SampleDatabase(), db)
        SharedModule.DominoConnect = New DominoConnect("local!!" & db)
        Dim run As New ReportDoc(ReportDefinitions.GetReportDefinition("R02"), #1/1/1900#, #12/31/4000#)
        run.RunReportQuery()
        Call New ReportDoc(run.Id).SaveReport("My regions", False)
        Dim lines As New List(Of String)
        Using closer As New DialogCloser(Function(f)
                                             Dim dlg As dlgFormReport = TryCast(f, dlgFormReport)
                                             If dlg Is Nothing Then Return False
                                             ' Each line records the window title and whether OK
                                             ' is enabled before anything is chosen.
                                             lines.Add(dlg.Text & " " & dlg.btnOK.Enabled)
                                             ' Items are tried in descending text order; the first
                                             ' item whose choice shows the date group ends the
                                             ' loop, so later items are not tried.
                                             For Each item As ListViewItem In dlg.lvPorocila.Items.Cast(Of ListViewItem).OrderByDescending(Function(i) i.Text)
                                                 item.Selected = True
                                                 lines.Add(item.Text & " " & dlg.btnOK.Enabled & " " & dlg.gpControl.Visible)
                                                 If dlg.gpControl.Visible Then Exit For
                                                 ' An item that asks for no dates is deselected, so
                                                 ' the next choice starts from nothing selected.
                                                 item.Selected = False
                                             Next
                                             If dlg.gpControl.Visible Then
                                                 With DirectCast(dlg.inputControl, cInputReport)
                                                     ' A start after the end makes OK refuse, with the
                                                     ' error on dt2; the line records DialogResult None
                                                     ' together with that text.
                                                     .dt1.Value = #6/30/2024# : .dt2.Value = #3/1/2024#
                                                     dlg.btnOK.PerformClick()
                                                     lines.Add(dlg.DialogResult.ToString() & " " & .ErrorProvider1.GetError(.dt2))
                                                     ' Valid dates, which InputParameters returns after
                                                     ' OK.
                                                     .dt1.Value = #3/1/2024# : .dt2.Value = #6/30/2024#
                                                 End With
                                             Else
                                                 ' In Open mode the only saved run asks for no dates,
                                                 ' so it is selected again before OK.
                                                 dlg.lvPorocila.Items(0).Selected = True
                                             End If
                                             dlg.btnOK.PerformClick()
                                             Return True
                                         End Function)
            ' One dialog per mode, each answered by the same handler.
            For Each mode As dlgFormReport.eFormReportType In {dlgFormReport.eFormReportType.Report, dlgFormReport.eFormReportType.ProcessAnalyse, dlgFormReport.eFormReportType.Open}
                Using dlg As New dlgFormReport(mode)
                    Assert.Equal(DialogResult.OK, dlg.ShowDialog())
                    If mode = dlgFormReport.eFormReportType.Open Then
                        ' A saved run takes no input, so InputParameters is Nothing.
                        Assert.Null(dlg.InputParameters)
                    Else
                        Assert.Equal({#3/1/2024#, #6/30/2024#}, {dlg.InputParameters("dt1"), dlg.InputParameters("dt2")})
                    End If
                End Using
            Next
        End Using
        Dim refused As String = "None The end date must not be earlier than the start date."
        ' Per mode: the title with OK disabled, then each tried item with OK enabled and whether
        ' dates are asked. "Invoices by region" asks for none, so "Invoices by customer" is tried
        ' after it and asks for dates.
        Assert.Equal({"New report False", "Invoices by region True False", "Invoices by customer True True", refused,
                      "New process analysis False", "Purchase order approvals True True", refused,
                      "Open saved report False", "My regions True False"}, lines)
    End Sub

    <Fact>
    Public Sub CloseRemovesTheCurrentTabWhileAControlInItHasTheFocus()
        Dim db As String = Path.Combine(m_dir, "Reports.nsf")
        File.Copy(SampleDatabase(), db)
        ' The dialog handler picks "Invoices by region" each time OpenReport shows it.
        SharedModule.DominoConnect = New DominoConnect("local!!" & db)
        Using closer As New DialogCloser(Function(f)
                                             Dim dlg As dlgFormReport = TryCast(f, dlgFormReport)
                                             If dlg Is Nothing Then Return False
                                             dlg.lvPorocila.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Invoices by region").Selected = True
                                             dlg.btnOK.PerformClick()
                                             Return True
                                         End Function), main As New frmMain
            main.Show()
            Dim reps As cReport() = {main.OpenReport(dlgFormReport.eFormReportType.Report), main.OpenReport(dlgFormReport.eFormReportType.Report)}
            Dim tabs As TabControl = main.Controls.OfType(Of TabControl).Single()
            ' The "Close" item sits in the first menu of the main form's menu strip.
            Dim closeItem As ToolStripItem = CType(main.MainMenuStrip.Items(0), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Close")
            Dim until As Date = Now.AddSeconds(30)
            ' Loading goes on after OpenReport returns, so messages are pumped until both tabs
            ' report m_IsFullInit, for at most 30 seconds.
            While reps.Any(Function(r) Not r.m_IsFullInit) AndAlso Now < until
                Application.DoEvents()
            End While
            For Each left As Integer In {1, 0}
                ' Focus is inside the selected tab's detail grid when Close is clicked; after each
                ' click one tab fewer remains.
                main.ActiveControl = CType(tabs.SelectedTab.Controls(0), cReport).gridDetail
                closeItem.PerformClick()
                main.Refresh()
                Assert.Equal(left, tabs.TabCount)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GroupDoubleClickGoesDownALevelAndTheBarBackUp()
        ' R01 to R13 with amounts 1 to 13, R14 with A 10 and B 4: 14 groups at the top.
        Dim rows = Enumerable.Range(1, 13).Select(Function(i) New Object() {"R" & i.ToString("00"), "A", CDbl(i)}).Concat({New Object() {"R14", "A", 10.0}, New Object() {"R14", "B", 4.0}}).ToArray()
        ' Grouped by region and then product, the sums are 1 to 13 for R01 to R13 and 14 for R14,
        ' 105 in all.
        Dim rt As New Report("R1", dlgFormReport.eFormReportType.Report, WriteXml(m_dir, Table("sales", {"region:S:cat=1", "product:S:cat=1", "amount:D"}, rows)), False, "m3")
        rt.InitializeReport("Sales", {"region", "product"}, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Using rep As cReport = BindReport(rt)
            ' The totals label uses the report's summary format, so the expected texts are built
            ' with that format and hold in any culture.
            Dim fmt As String = rt.GetFormatForSummaryColumn()
            ' One string describes the screen: group names in grid order, the totals label, the
            ' detail label and the detail row count.
            Dim shown = Function() String.Join(",", Enumerable.Range(1, rep.gridGroups.Model.RowCount).Select(Function(r) rep.gridGroups(r, 1).Text)) & "; " &
                            rep.lblSkupajNaziv.Text & rep.lblSkupajVrednost.Text & "; " & rep.lblDetail.Text & "; " & rep.gridDetail.Model.RowCount
            ' Groups are listed by descending sum, R14 (14) first and R01 (1) last, and all 15
            ' rows appear in the details.
            Dim top As String = "R14,R13,R12,R11,R10,R09,R08,R07,R06,R05,R04,R03,R02,R01; Total: Overview" & (105.0).ToString(fmt) & "; Details: all records; 15"
            Assert.Equal(top, shown())
            ' The chart shows the 11 largest groups and one point for the other 3.
            Dim ser = rep.ChartControl1.Series(0)
            ' Points 0 to 10 are R14 to R04; point 11, "Others", adds R03 + R02 + R01 = 3 + 2 + 1
            ' = 6.
            Assert.Equal({"12", "Others", "6"}, {ser.Points.Count.ToString(), ser.Styles(11).Text, ser.Points(11).YValues(0).ToString()})

            ' A double click on row 1 (R14) opens its products, A with 10 and B with 4, for a sum
            ' of 14 and two detail rows.
            ClickCell(rep.gridGroups, 1, 1, 2)
            Assert.Equal("A,B; Total: R14" & (14.0).ToString(fmt) & "; Details: R14; 2", shown())
            Assert.Equal(2, rep.ChartControl1.Series(0).Points.Count)

            ' Selecting the first bar, the main bar, returns to the top level.
            rep.NavigationView1.SelectedBar = rep.NavigationView1.SelectedBars(0)
            Assert.Equal(top, shown())
        End Using
    End Sub

    <Fact>
    Public Sub SaveDialogEnablesOKOnlyForAName()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        ' An empty name makes the save dialog open with OK disabled.
        rt.ReportName = ""
        rt.BuildCategoryTable()
        Dim enabled As New List(Of Boolean)
        Using rep As cReport = BindReport(rt), closer As New DialogCloser(Function(f)
                                                                                ' DirectCast expects the save dialog to be the only
                                                                                ' window shown during this test.
                                                                                Dim dlg As dlgSaveReport = DirectCast(f, dlgSaveReport)
                                                                                ' OK is recorded before and after a name is typed.
                                                                                enabled.Add(dlg.btnOK.Enabled)
                                                                                dlg.txtReportName.Text = "Mine"
                                                                                enabled.Add(dlg.btnOK.Enabled)
                                                                                Return False
                                                                            End Function)
            rep.SaveReport()
        End Using
        Assert.Equal({False, True}, enabled)
    End Sub

    <Fact>
    Public Sub HeaderDoubleClickOpensNoLink()
        Dim rt As New Report("R1", dlgFormReport.eFormReportType.Report, WriteXml(m_dir, Table("links", {"region:S:cat=1", "l1:S"}, {"North", "notes://server/db/1"})), False, "m3")
        rt.InitializeReport("Links", {"region"}, "", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        ' The test has no assertion and passes when the double click on column 1's header
        ' completes without an exception.
        Using rep As cReport = BindReport(rt)
            ' The header's value is the column's caption, which is no link to start.
            ClickCell(rep.gridDetail, 0, 1, 2)
        End Using
    End Sub

    <Fact>
    Public Sub DeletedDetailColumnComesBackAfterTheClickedOne()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Using rep As cReport = BindReport(rt)
            ' Columns are counted from 1 to ColCount with hidden ones skipped, so a deleted column
            ' keeps its place in the numbering.
            Dim headers = Function() String.Join(",", Enumerable.Range(1, rep.gridDetail.Model.ColCount).Where(Function(c) Not rep.gridDetail.Model.HideCols(c)).Select(Function(c) rep.gridDetail(0, c).Text))
            ' A right click on a header opens the column menu for that column.
            ClickCell(rep.gridDetail, 0, 2, button:=MouseButtons.Right)
            ' Deleting product (column 2) hides the column rather than removing it from the model.
            rep.tsmDeleteColumn.PerformClick()
            Assert.Equal("region,amount,qty,d1", headers())
            ' With product hidden, column 4 is still qty, and its menu offers only the hidden
            ' product to add back.
            ClickCell(rep.gridDetail, 0, 4, button:=MouseButtons.Right)
            Assert.Equal("product", Assert.Single(rep.tsmAddColumn.DropDownItems.Cast(Of ToolStripItem)).Text)
            ' The added column is placed directly after the clicked qty, before d1.
            rep.tsmAddColumn.DropDownItems(0).PerformClick()
            rep.cmGridDetail.Close()
            Assert.Equal("region,amount,qty,product,d1", headers())
        End Using
    End Sub

End Class
