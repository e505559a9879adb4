Imports a3KReportTool

''' <summary>
''' The database jobs (list, run, save, reopen) through the real classes, each on a copy of the
''' sample database (stubs/Domino/Reports.nsf) in a temp folder.
''' </summary>
Public Class DominoTests
    Implements IDisposable

    ''' <summary>
    ''' A new folder under the temp path for each test class instance; xUnit builds a fresh instance
    ''' for every test, so each test works on its own copy of the database, and the Guid's "N" form
    ''' keeps hyphens out of the folder name.
    ''' </summary>
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "domino" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Path of the copied database; "local!!" followed by this path is what DominoConnect receives.
    ''' </summary>
    Private ReadOnly m_db As String = Path.Combine(m_dir, "Reports.nsf")

    ''' <summary>
    ''' Every test starts from an untouched copy of the sample. The connection goes into
    ''' SharedModule, where ReportDefinitions, ReportDoc and SavedReports reach it without being
    ''' handed one.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_dir)
        File.Copy(SampleDatabase(), m_db)
        SharedModule.DominoConnect = New DominoConnect("local!!" & m_db)
    End Sub

    ''' <summary>
    ''' The shared connection is cleared first, so nothing after this test keeps pointing at the
    ''' folder that the recursive delete then removes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SharedModule.DominoConnect = Nothing
        Directory.Delete(m_dir, True)
    End Sub

    ''' <summary>
    ''' Runs a definition for the period d1..d2 the way the application does. The returned ReportDoc
    ''' carries the Id that saves and reopens key on, and the XML file that Load reads.
    ''' </summary>
    Private Function RunReport(ByVal id As String, ByVal d1 As Date, ByVal d2 As Date) As ReportDoc
        Dim rdoc As New ReportDoc(ReportDefinitions.GetReportDefinition(id), d1, d2)
        rdoc.RunReportQuery()
        Return rdoc
    End Function

    ''' <summary>
    ''' Opens the run's XML file with the run's own defaults (category, summary, function), then
    ''' builds the group table; these tests always call InitializeReport before BuildCategoryTable.
    ''' </summary>
    Private Function Load(ByVal rdoc As ReportDoc, ByVal type As dlgFormReport.eFormReportType) As Report
        Dim rt As New Report(rdoc.Id, type, rdoc.XMLFile, rdoc.existSteps, rdoc.DurationFormat)
        rt.InitializeReport(rdoc.Name, rdoc.DefaultCategory, rdoc.DefaultSummary, rdoc.DefaultFunction)
        rt.BuildCategoryTable()
        Return rt
    End Function

    ''' <summary>
    ''' Row 0 of GroupDataTable is the root group, so the rows whose ParentId is the root's Id make
    ''' up the first level; with a root Id of 1 the filter reads "ParentId = 1".
    ''' </summary>
    Private Function TopGroups(ByVal rt As Report) As Integer
        Dim root As Object = rt.GroupDataTable.Rows(0)("Id")
        Return rt.GroupDataTable.Select("ParentId = " & root.ToString()).Length
    End Function

    <Fact>
    Public Sub ReportDefinitionsListBothTypes()
        ' Each Id maps to its name followed by "#" and a digit; this type lists only the two
        ' report definitions.
        Dim reports As New ReportDefinitions(ReportDefinitions.eReportDefinitionsType.Report)
        Assert.Equal(2, reports.Count)
        Assert.Equal("Invoices by customer#1", reports("R01"))
        Assert.Equal("Invoices by region#0", reports("R02"))
        ' The process type lists its single definition, so Assert.Single fails if a report
        ' definition shows up here.
        Dim processes As New ReportDefinitions(ReportDefinitions.eReportDefinitionsType.ProcessAnalyse)
        Assert.Equal("Purchase order approvals#1", Assert.Single(processes.Values.Cast(Of String)))

        Dim p As reportDefinition = ReportDefinitions.GetReportDefinition("P01")
        Assert.Equal({"c1", "_a2"}, p.DefaultCategory)
        Assert.Equal("_aw", p.DefaultSummary)
        Assert.Equal("2", p.StatusInclude(0))
        Assert.Equal("_ac", ReportDefinitions.GetReportDefinition("R02").DefaultSummary)
    End Sub

    <Fact>
    Public Sub GetReportDefinitionOfAnUnknownIdThrows()
        ' An unknown Id is an error rather than Nothing.
        Assert.Throws(Of ApplicationException)(Function() ReportDefinitions.GetReportDefinition("X99"))
    End Sub

    <Fact>
    Public Sub NewReportRunsForItsPeriodAndLoads()
        ' Only March to June 2024: the detail view holds 16 rows, and every d1 falls inside that
        ' period.
        Dim rdoc As ReportDoc = RunReport("R01", #3/1/2024#, #6/30/2024#)
        Dim rt As Report = Load(rdoc, dlgFormReport.eFormReportType.Report)
        ' A fresh, unsaved run shows its name with a trailing "*"; a reopened saved run shows the
        ' saved name instead.
        Assert.Equal("Invoices by customer*", rt.ReportName)
        Assert.Equal(16, rt.FilterView.Count)
        Assert.All(rt.FilterView.Cast(Of DataRowView), Sub(r) Assert.InRange(CDate(r("d1")), #3/1/2024#, #6/30/2024#))
        Assert.Equal("amt", rt.CurrentSummaryColumn.ColumnName)
        Assert.Equal("#,##0.00", rt.GetFormatForSummaryColumn())

        ' The whole year: 14 customers at the first level (the chart's "other" point).
        Assert.Equal(14, TopGroups(Load(RunReport("R01", #1/1/1900#, #12/31/4000#), dlgFormReport.eFormReportType.Report)))
    End Sub

    <Fact>
    Public Sub ProcessAnalysisRunsWithSteps()
        ' A period from 1900 to 4000 takes in every row of the sample.
        Dim rdoc As ReportDoc = RunReport("P01", #1/1/1900#, #12/31/4000#)
        Assert.True(rdoc.existSteps)
        Assert.Equal("m2", rdoc.DurationFormat)
        Dim rt As Report = Load(rdoc, dlgFormReport.eFormReportType.ProcessAnalyse)
        Assert.Equal(5, TopGroups(rt))
        ' The definition's "_aw" summary resolves to the step column s7 because this run has
        ' steps; without steps the same key resolves to p5.
        Assert.Equal("s7", rt.CurrentSummaryColumn.ColumnName)
        Assert.Equal(Report.CalcFunction.Avg, rt.currentFunction)
        ' Both the step duration column and the process duration column take the run's
        ' DurationFormat.
        Assert.Equal("m2", rt.GetFormatForColumn("s7"))
        Assert.Equal("m2", rt.GetFormatForColumn("p5"))
    End Sub

    <Fact>
    Public Sub SavedReportsListPrivateAndPublicSaves()
        Dim mine As ReportDoc = RunReport("R01", #1/1/1900#, #12/31/4000#)
        Dim team As ReportDoc = RunReport("P01", #1/1/1900#, #12/31/4000#)
        ' No run is listed before it has been saved.
        Assert.Empty(New SavedReports())

        ' The save goes through a second ReportDoc opened by Id; True marks the save as public.
        Call New ReportDoc(mine.Id).SaveReport("My invoices", False)
        Call New ReportDoc(team.Id).SaveReport("Team approvals", True)
        Dim reopened As New ReportDoc(mine.Id)
        Assert.True(reopened.IsSaved)
        Assert.False(reopened.IsPublic)
        Assert.True(New ReportDoc(team.Id).IsPublic)
        ' The public save writes "*" as the first value of the AvtorjiVS item on the run's
        ' document, which is found by its key in the execNoteId view.
        Dim teamDoc As Object = SharedModule.DominoConnect.db.GetView("execNoteId").GetDocumentByKey(team.Id, True)
        Assert.Equal("*", teamDoc.GetFirstItem("AvtorjiVS").Values(0))

        Dim list As New SavedReports()
        Assert.Equal(2, list.Count)
        ' Each value is "0" (private) or "1" (public) followed by the saved name.
        Assert.Equal("0My invoices", list(mine.Id))
        Assert.Equal("1Team approvals", list(team.Id))

        ' Another user's runs: only the public one is listed.
        For Each id As String In {mine.Id, team.Id}
            ' Each run's reportUserName is rewritten and the document saved, so the current user
            ' no longer owns either run.
            Dim doc As Object = SharedModule.DominoConnect.db.GetView("execNoteId").GetDocumentByKey(id, True)
            doc.ReplaceItemValue("reportUserName", "someone else")
            doc.Save(True, False, True)
        Next
        Assert.Equal(team.Id, Assert.Single(New SavedReports().Keys.Cast(Of String)))
    End Sub

    <Fact>
    Public Sub SavedRunReopensFromItsAttachment()
        Dim rdoc As ReportDoc = RunReport("R01", #3/1/2024#, #6/30/2024#)
        Call New ReportDoc(rdoc.Id).SaveReport("Spring invoices", False)
        ' With the run's XML file gone, reopening must write the file again from the saved
        ' document's attachment.
        File.Delete(rdoc.XMLFile)

        Dim reopened As New ReportDoc(rdoc.Id)
        ' The attachment is written to report.xml in the temp path, not under the run's own file
        ' name.
        Assert.Equal(Path.Combine(Path.GetTempPath(), "report.xml"), reopened.XMLFile)
        Dim rt As Report = Load(reopened, dlgFormReport.eFormReportType.Report)
        Assert.Equal("Spring invoices", rt.ReportName)
        ' The rebuilt file holds the same 16 spring rows.
        Assert.Equal(16, rt.FilterView.Count)
    End Sub

    <Fact>
    Public Sub DominoConnectChecksThePath()
        ' The common user name equals the Windows user name here.
        Assert.Equal(Environment.UserName, SharedModule.DominoConnect.CommonUserName)
        Assert.Throws(Of ApplicationException)(Function() New DominoConnect(""))
        ' A missing database is wrapped in an outer exception, and the inner exception's message
        ' names the file.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Function() New DominoConnect("local!!" & Path.Combine(m_dir, "missing.nsf")))
        Assert.Contains("missing.nsf", ex.InnerException.Message)
    End Sub

End Class
