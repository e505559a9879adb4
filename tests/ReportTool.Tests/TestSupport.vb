Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports a3KReportTool

' The tests share SharedModule's state (its connection and parameters), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes each modal window that the code under test opens and keeps its text (a message box's
''' message, else the window's caption); onShown may work the window first, and the windows it opens
''' are handled in turn. A failure in onShown closes the window and is thrown again at Dispose.
''' </summary>
Friend Class DialogCloser
    Implements IDisposable

    Private WithEvents m_timer As New Timer With {.Interval = 300, .Enabled = True}
    Private m_onShown As Func(Of Form, Boolean)
    Private ReadOnly m_working As New HashSet(Of Form)
    Private m_error As ExceptionDispatchInfo
    Public ReadOnly Texts As New List(Of String)

    ''' <param name="onShown">Works the window; returns True when it closed the window itself.</param>
    Public Sub New(Optional ByVal onShown As Func(Of Form, Boolean) = Nothing)
        m_onShown = onShown
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Not m_working.Add(f) Then Continue For
            Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(msg IsNot Nothing, CStr(msg.GetValue(f)), f.Text))
            ' Worked after the tick (Mono does not tick a timer again inside its tick), so that later ticks see the windows it opens.
            f.BeginInvoke(New Action(Sub() Work(f)))
        Next
    End Sub

    Private Sub Work(ByVal f As Form)
        Try
            If m_onShown Is Nothing OrElse Not m_onShown(f) Then f.Close()
        Catch ex As Exception
            If m_error Is Nothing Then m_error = ExceptionDispatchInfo.Capture(ex)
            f.Close()
        Finally
            m_working.Remove(f)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
        If m_error IsNot Nothing Then m_error.Throw()
    End Sub
End Class

Friend Module TestSupport

    ''' <summary>
    ''' Clears the start parameters that SharedModule keeps.
    ''' </summary>
    Public Sub ClearParams()
        Dim moduleType As Type = GetType(a3KReportTool.Report).Assembly.GetType("a3KReportTool.SharedModule")
        CType(moduleType.GetField("InitParams", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Hashtable).Clear()
    End Sub

    ''' <summary>The sample database, stubs/Domino/Reports.nsf (tests that change it use a copy).</summary>
    Public Function SampleDatabase() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "stubs/Domino/Reports.nsf"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "stubs/Domino/Reports.nsf")
    End Function

    ''' <summary>A table from "name:type[:prop=value...]" columns (S, D, T for String, Double, Date) and rows.</summary>
    Public Function Table(ByVal name As String, ByVal columns() As String, ByVal ParamArray rows()() As Object) As DataTable
        Dim t As New DataTable(name)
        For Each spec As String In columns
            Dim parts() As String = spec.Split(":"c)
            Dim c As DataColumn = t.Columns.Add(parts(0), If(parts(1) = "S", GetType(String), If(parts(1) = "D", GetType(Double), GetType(Date))))
            For Each p As String In parts.Skip(2)
                c.ExtendedProperties.Add(p.Split("="c)(0), p.Split("="c)(1))
            Next
        Next
        For Each r As Object() In rows
            t.Rows.Add(r)
        Next
        Return t
    End Function

    ''' <summary>Writes the tables into dir as the report agent writes them (WriteXml with the schema).</summary>
    Public Function WriteXml(ByVal dir As String, ByVal ParamArray tables() As DataTable) As String
        Dim ds As New DataSet("report")
        ds.Tables.AddRange(tables)
        Dim file As String = Path.Combine(dir, tables(0).TableName & ".xml")
        ds.WriteXml(file, XmlWriteMode.WriteSchema)
        Return file
    End Function

    ''' <summary>Sales by region and product: Land's End A 100 + 50, B 30; South A 15, B 5 (dates 3/1 to 3/5/2024).</summary>
    Public Function Sales(ByVal dir As String, ByVal summary As String, ByVal fn As Report.CalcFunction, ParamArray groups() As String) As Report
        Dim t As DataTable = Table("sales", {"region:S:cat=1:filter=1", "product:S:cat=1:filter=1", "amount:D:filter=1:format=C", "qty:D:format=F0", "d1:T:filter=1"},
            {"Land's End", "A", 100.0, 1.0, #3/1/2024#}, {"Land's End", "A", 50.0, 2.0, #3/2/2024#}, {"Land's End", "B", 30.0, 3.0, #3/3/2024#},
            {"South", "A", 15.0, 4.0, #3/4/2024#}, {"South", "B", 5.0, 5.0, #3/5/2024#})
        Dim rt As New Report("R1", dlgFormReport.eFormReportType.Report, WriteXml(dir, t), False, "m3")
        rt.InitializeReport("Sales", If(groups.Length > 0, groups, {"region", "product"}), summary, fn)
        Return rt
    End Function

    ''' <summary>A report tab bound to the built report by the tab's own end of loading (grids, bars, chart, detail).</summary>
    Public Function BindReport(ByVal rt As Report) As cReport
        Dim rep As New cReport
        GetType(cReport).GetMethod("BackgroundWorker1_RunWorkerCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(rep, {Nothing, New RunWorkerCompletedEventArgs(rt, Nothing, False)})
        Return rep
    End Function

End Module
