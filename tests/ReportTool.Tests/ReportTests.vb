Imports a3KReportTool
Imports NPOI.HSSF.UserModel

''' <summary>
''' The report jobs that need no database, on small XML files written as the report agent writes
''' them (DataSet.WriteXml with the schema, so the columns keep their cat/filter/format properties).
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' A unique temp folder for each test instance holds the XML files that WriteXml writes;
    ''' Dispose removes it along with its contents.
    ''' </summary>
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "report" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_dir, True)
    End Sub

    ''' <summary>
    ''' Processes P1, P2 (Orders) and P3 (Invoices, no steps). P1 has two Approved steps of Ann, one
    ''' of Bob and a Rejected one of Ann; P2 an Approved step of Ann and a pending step with neither
    ''' status nor person (nor durations).
    ''' </summary>
    Private Function Process(ByVal existSteps As Boolean, ByVal category() As String, ByVal summary As String) As Report
        ' P2 has no end date (Nothing in p3), and P3 is the only Invoices process; c1 is the
        ' process table's only category and filter column.
        Dim p As DataTable = Table("process3K", {"p1:S", "p2:T", "p3:T", "p4:S", "p5:D", "p6:D", "p7:D", "c1:S:cat=1:filter=1"},
            {"P1", #1/1/2024#, #1/9/2024#, "Done", 10.0, 20.0, 4.0, "Orders"}, {"P2", #1/2/2024#, Nothing, "Open", 4.0, 8.0, 2.0, "Orders"},
            {"P3", #1/3/2024#, #1/4/2024#, "Done", 6.0, 6.0, 0.0, "Invoices"})
        ' Step rows point at their process through s1. The last P2 row has no status, person or
        ' durations, so it drops out wherever steps are grouped by status.
        Dim s As DataTable = Table("step3K", {"s1:S", "s2:S", "s3:S", "s4:S", "s5:T", "s6:T", "s7:D", "s8:D", "s9:S"},
            {"P1", "Approved", "Ann", Nothing, #1/1/2024#, #1/2/2024#, 2.0, 3.0, "approve"},
            {"P1", "Approved", "Ann", Nothing, #1/3/2024#, #1/4/2024#, 4.0, 5.0, "approve"},
            {"P1", "Approved", "Bob", "Cy", #1/5/2024#, #1/6/2024#, 3.0, 3.0, "approve"},
            {"P1", "Rejected", "Ann", Nothing, #1/7/2024#, #1/9/2024#, 5.0, 6.0, "reject"},
            {"P2", "Approved", "Ann", Nothing, #1/2/2024#, #1/3/2024#, 1.0, 1.0, "approve"},
            {"P2", Nothing, Nothing, Nothing, #1/3/2024#, Nothing, Nothing, Nothing, "wait"})
        ' Both tables go into one file. existSteps decides whether step rows are joined to their
        ' process, and "m2" is the duration format that GetFormatForSummaryColumn later returns.
        Dim rt As New Report("P1", dlgFormReport.eFormReportType.ProcessAnalyse, WriteXml(m_dir, p, s), existSteps, "m2")
        rt.InitializeReport("Approvals", category, summary, Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Return rt
    End Function

    ''' <summary>The group row at the path of descriptions below the root.</summary>
    Private Shared Function Group(ByVal rt As Report, ByVal ParamArray path() As String) As DataRow
        ' Starts at the root (row 0) and at each level takes the one child with that description;
        ' Single fails the test if a step of the path is missing or ambiguous.
        Dim row As DataRow = rt.GroupDataTable.Rows(0)
        For Each d As String In path
            row = rt.GroupDataTable.AsEnumerable().Single(Function(r) r("ParentId").Equals(row("Id")) AndAlso CStr(r("Description")) = d)
        Next
        Return row
    End Function

    Private Shared Function Totals(ByVal row As DataRow) As Double()
        ' Values are rounded to two decimals, so a share such as 150/180 compares as 83.33.
        Return {"Sum", "Avg", "PAll", "PGroup"}.Select(Function(c) Math.Round(CDbl(row(c)), 2)).ToArray()
    End Function

    Private Shared Function Sums(ByVal bar As Object, ByVal rt As Report) As String()
        ' Each bar's Tag is a group Id, looked up with Rows.Find, so Id must be the table's
        ' primary key; an entry reads like "South=20".
        Return DirectCast(bar.Bars, IEnumerable).Cast(Of Object).Select(Function(b) CStr(b.Text & "=" & CDbl(rt.GroupDataTable.Rows.Find(b.Tag)("Sum")))).ToArray()
    End Function

    <Fact>
    Public Sub ReportGroupsItsRowsIntoTotalsAndBars()
        ' Sales holds five rows: Land's End A 100 and 50, Land's End B 30, South A 15 and South B
        ' 5, which total 200.
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        ' The values are Sum, Avg, PAll (share of the grand total) and PGroup (share of the
        ' parent); for the root that gives 200, 200/5 = 40, 100 and 100.
        Assert.Equal({200.0, 40, 100, 100}, Totals(Group(rt)))
        Assert.Equal({180.0, 60, 90, 90}, Totals(Group(rt, "Land's End")))
        ' Land's End/A: 100 + 50 = 150, an average of 75, 150/200 = 75 % of the total and 150/180
        ' = 83.33 % of its parent.
        Assert.Equal({150.0, 75, 75, 83.33}, Totals(Group(rt, "Land's End", "A")))
        ' South/B: 5 of 200 is 2.5 %, and 5 of South's 20 is 25 %.
        Assert.Equal({5.0, 5, 2.5, 25}, Totals(Group(rt, "South", "B")))
        ' A leaf has one child row, its own copy, for the group grid.
        Dim leaf As DataRow = Group(rt, "South", "A")
        Assert.Equal(15.0, Assert.Single(rt.GroupDataTable.Select("ParentId = " & leaf("Id")))("Sum"))

        ' The main bar mirrors the group tree: the root as "Overview", one child bar per region,
        ' one per product below that, and no bars under a leaf.
        Dim bar = rt.MainBar
        Assert.Equal("Overview", bar.Text)
        Assert.Equal(Group(rt)("Id"), bar.Tag)
        Assert.Equal({"Land's End=180", "South=20"}, Sums(bar, rt))
        Assert.Equal({"A=15", "B=5"}, Sums(bar.Bars(1), rt))
        Assert.Empty(bar.Bars(1).Bars(0).Bars)
    End Sub

    <Fact>
    Public Sub FilterDetailGridShowsTheRowsOfTheChosenGroup()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        ' The returned text is the group's path joined by " / ", and FilterView keeps only that
        ' group's rows, here 100 and 50.
        Assert.Equal("Land's End / A", rt.FilterDetailGrid(CInt(Group(rt, "Land's End", "A")("Id"))))
        Assert.Equal({100.0, 50}, rt.FilterView.Cast(Of DataRowView).Select(Function(r) CDbl(r("amount"))))
        Assert.Equal("product", rt.CurrentGroupColumnsCaptions)

        ' The root gives an empty path and all five rows.
        Assert.Equal("", rt.FilterDetailGrid(CInt(Group(rt)("Id"))))
        Assert.Equal(5, rt.FilterView.Count)
        Assert.Equal("region", rt.CurrentGroupColumnsCaptions)
        ' An Id that belongs to no group is an error.
        Assert.Throws(Of ApplicationException)(Function() rt.FilterDetailGrid(999))

        ' A date group with a time of day takes its whole day, and a rounded number its own value.
        rt = New Report("R2", dlgFormReport.eFormReportType.Report, WriteXml(m_dir, Table("times", {"d1:T:cat=1", "amount:D:cat=1:format=F0"},
            {#3/1/2024 10:30:00 AM#, 12.4}, {#3/1/2024 10:30:00 AM#, 12.6}, {#3/2/2024#, 12.4})), False, "m3")
        rt.InitializeReport("Times", {"d1", "amount"}, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        ' The day is built with the current culture's short date, the same text that the group
        ' description uses.
        Dim day As String = #3/1/2024#.ToShortDateString()
        Assert.Equal(day & " / 12", rt.FilterDetailGrid(CInt(Group(rt, day, "12")("Id"))))
        Assert.Equal({12.4}, rt.FilterView.Cast(Of DataRowView).Select(Function(r) CDbl(r("amount"))))
    End Sub

    <Fact>
    Public Sub ColumnFiltersJoinIntoTheCustomFilterThatRestrictsTheTotals()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        ' Filters are set on the report's own column objects, which is where BuildFilterString
        ' reads them.
        Dim cols = rt.FilterColumns.Cast(Of ColumnDescription).ToDictionary(Function(c) c.ColumnName)
        cols("product").Filter = "product = 'A'" : cols("product").FilterDescription = "A"
        cols("amount").Filter = "amount >= 30" : cols("amount").FilterDescription = ">= 30"
        rt.BuildFilterString()
        ' Each column filter is wrapped in parentheses and joined with FilterOperator, which
        ' defaults to AND.
        Assert.Equal("(product = 'A') AND (amount >= 30)", rt.CustomFilter)
        Assert.Equal("Filter: product=A and amount >= 30", rt.BuildFilterStringDisplay())
        ' The groups must be rebuilt before the filter reaches the totals. With AND only Land's
        ' End's A rows, 100 and 50, pass, so the total is 150 and there is no South bar.
        rt.BuildCategoryTable()
        Assert.Equal({"Land's End=150"}, Sums(rt.MainBar, rt))

        rt.FilterOperator = Report.eFilterOperator._Or
        rt.BuildFilterString()
        Assert.Equal("(product = 'A') OR (amount >= 30)", rt.CustomFilter)
        Assert.Equal("Filter: product=A or amount >= 30", rt.BuildFilterStringDisplay())
        ' With OR, Land's End passes 100, 50 and 30 (180), and South passes its A row of 15 but
        ' not its 5.
        rt.BuildCategoryTable()
        Assert.Equal({"Land's End=180", "South=15"}, Sums(rt.MainBar, rt))
        ' The drill-down keeps the custom filter's OR apart from the group condition.
        rt.FilterDetailGrid(CInt(Group(rt, "South")("Id")))
        ' Only the 15 row shows, so the drill-down applies (custom filter) AND region = South; the
        ' group condition is not merged into the OR, which would let in rows with amount >= 30
        ' from another region.
        Assert.Equal(15.0, Assert.Single(rt.FilterView.Cast(Of DataRowView))("amount"))
    End Sub

    <Fact>
    Public Sub SummaryFormatFollowsTheFunctionAndTheColumn()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Dim summary = rt.SummaryColumns.Cast(Of ColumnDescription).ToDictionary(Function(c) c.ColumnName)
        Dim formats As New List(Of String)
        ' The count column csNumber is tested next to amount and qty, each with Sum, Avg and PAll.
        For Each col As String In {"amount", "qty", Report.csNumber}
            rt.CurrentSummaryColumn = summary(col)
            For Each fn As Report.CalcFunction In {Report.CalcFunction.Sum, Report.CalcFunction.Avg, Report.CalcFunction.PAll}
                rt.currentFunction = fn
                formats.Add(rt.GetFormatForSummaryColumn())
            Next
        Next
        ' Read in threes per column: amount keeps "#,##0.00" for Sum and Avg; qty and the count
        ' give "#0" for a Sum and "#0.00" for an Avg; every PAll share is "#0.00".
        Assert.Equal({"#,##0.00", "#,##0.00", "#0.00", "#0", "#0.00", "#0.00", "#0", "#0.00", "#0.00"}, formats)
    End Sub

    <Fact>
    Public Sub LoadNeedsAFileAndAKnownGroupColumn()
        ' An empty path and a path to no file fail with different exception types.
        Assert.Throws(Of ArgumentException)(Function() New Report("R1", dlgFormReport.eFormReportType.Report, "", False, "m3"))
        Assert.Throws(Of ApplicationException)(Function() New Report("R1", dlgFormReport.eFormReportType.Report, Path.Combine(m_dir, "none.xml"), False, "m3"))
        ' Without steps, the action column cgAction is not available to group on, which leaves no
        ' grouping column at all.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() Process(False, {Report.cgAction}, "_aw"))
        Assert.Equal("The report has no grouping columns.", ex.Message)
    End Sub

    <Fact>
    Public Sub ProcessAnalysisJoinsTheStepsByStatusApproverAndAction()
        ' One joined row is made per process and combination: P1 Approved/Ann, P1 Approved/Bob, P1
        ' Rejected/Ann and P2 Approved/Ann give 4 rows. P3 has no steps, and P2's pending step has
        ' no status.
        Dim rt As Report = Process(True, {Report.cgStatus, Report.cgApprover, Report.cgAction}, "_aw")
        Assert.Equal("s7", rt.CurrentSummaryColumn.ColumnName)
        Assert.Equal(4, rt.FilterView.Count)
        ' Approved is 2 + 4 + 3 + 1 = 10 in s7 and Rejected is 5; under Approved, Ann has 2 + 4 +
        ' 1 = 7 and Bob has 3.
        Assert.Equal({"Approved=10", "Rejected=5"}, Sums(rt.MainBar, rt))
        Assert.Equal({"Ann=7", "Bob=3"}, Sums(rt.MainBar.Bars(0), rt))
        Assert.Equal("Approved / Ann / approve", rt.FilterDetailGrid(CInt(Group(rt, "Approved", "Ann", "approve")("Id"))))
        ' One joined row per process: P1's two steps are summed and their dates listed.
        Assert.Equal({"P1=6", "P2=1"}, rt.FilterView.Cast(Of DataRowView).Select(Function(r) r("p1") & "=" & r("s7")))
        ' P1's two merged steps put both of their start times into s5, one per line.
        Assert.Equal(2, CStr(rt.FilterView(0)("s5")).Split(vbLf).Length)
    End Sub

    <Fact>
    Public Sub StatusAloneJoinsOnlyStepsThatHaveAStatus()
        ' "_ad" resolves to s8: Approved is 3 + 5 + 3 + 1 = 12 and Rejected is 6.
        Dim rt As Report = Process(True, {Report.cgStatus}, "_ad")
        Assert.Equal("s8", rt.CurrentSummaryColumn.ColumnName)
        Assert.Equal({"Approved=12", "Rejected=6"}, Sums(rt.MainBar, rt))
        rt.FilterDetailGrid(CInt(Group(rt, "Approved")("Id")))
        ' Grouped by status alone, all three Approved steps of P1 merge, so s3 lists Ann, Ann and
        ' Bob; P2 lists Ann only.
        Assert.Equal({"Ann" & vbLf & "Ann" & vbLf & "Bob", "Ann"}, rt.FilterView.Cast(Of DataRowView).Select(Function(r) CStr(r("s3"))))
    End Sub

    <Fact>
    Public Sub WithoutStepsStatusAndDurationComeFromTheProcess()
        ' Without steps, "_aw" resolves to the process column p5, and the status groups take the
        ' p4 values Done and Open.
        Dim rt As Report = Process(False, {Report.cgStatus}, "_aw")
        Assert.Equal("p5", rt.CurrentSummaryColumn.ColumnName)
        Assert.Equal(3, rt.FilterView.Count)
        ' Done is P1's 10 plus P3's 6; Open is P2's 4.
        Assert.Equal({"Done=16", "Open=4"}, Sums(rt.MainBar, rt))
        Assert.Equal("m2", rt.GetFormatForSummaryColumn())
    End Sub

    ''' <summary>Exports the tab's detail rows through the export dialog (detail only, not opened) into file.</summary>
    Private Shared Sub ExportDetail(ByVal rep As cReport, ByVal file As String)
        ' The handler fills in the export dialog and clicks OK. For any other window it returns
        ' False and leaves that window to DialogCloser.
        Using closer As New DialogCloser(Function(f)
                                             Dim dlg As dlgExportOptions = TryCast(f, dlgExportOptions)
                                             If dlg Is Nothing Then Return False
                                             dlg.txtFileNameExp.Text = file
                                             dlg.cb1.Checked = False
                                             dlg.btnOK.PerformClick()
                                             Return True
                                         End Function)
            rep.Export()
            ' Only the export dialog's title is collected, so no message box appeared during the
            ' export.
            Assert.Equal({"Export to Excel"}, closer.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheDrilledDownDetailToExcel()
        Dim rt As Report = Sales(m_dir, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Dim file As String = Path.Combine(m_dir, "export.xls")
        Using rep As cReport = BindReport(rt)
            ' Drilled to South, the export holds only South's rows.
            rt.FilterDetailGrid(CInt(Group(rt, "South")("Id")))
            ExportDetail(rep, file)
        End Using
        Using fs As New FileStream(file, FileMode.Open)
            Dim sheet = New HSSFWorkbook(fs).GetSheetAt(0)
            ' Row 0 holds the headers, with amount in the third column; rows 1 and 2 are South's
            ' two rows, and row 3 does not exist.
            Assert.Equal("amount", sheet.GetRow(0).GetCell(2).StringCellValue)
            Assert.Equal(15.0, sheet.GetRow(1).GetCell(2).NumericCellValue)
            Assert.Equal(#3/5/2024#, CDate(sheet.GetRow(2).GetCell(4).DateCellValue))
            Assert.Null(sheet.GetRow(3))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesMoreDetailRowsThanAShortCounts()
        ' 33000 rows is more than Short.MaxValue (32767); i Mod 3 spreads the rows over regions
        ' R0, R1 and R2.
        Dim rows = Enumerable.Range(1, 33000).Select(Function(i) New Object() {"R" & (i Mod 3), CDbl(i)}).ToArray()
        Dim rt As New Report("R1", dlgFormReport.eFormReportType.Report, WriteXml(m_dir, Table("many", {"region:S:cat=1", "amount:D"}, rows)), False, "m3")
        rt.InitializeReport("Many", {"region"}, "amount", Report.CalcFunction.Sum)
        rt.BuildCategoryTable()
        Dim file As String = Path.Combine(m_dir, "many.xls")
        Using rep As cReport = BindReport(rt)
            ExportDetail(rep, file)
        End Using
        Using fs As New FileStream(file, FileMode.Open)
            ' With the header in row 0, the last data row sits at index 33000 and holds amount
            ' 33000.
            Assert.Equal(33000.0, New HSSFWorkbook(fs).GetSheetAt(0).GetRow(33000).GetCell(1).NumericCellValue)
        End Using
    End Sub

End Class
