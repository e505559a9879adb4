' Stand-in for the report database's agent "(reportExecution)" (NotesAgent), which ReportDoc runs
' with the note ID of a run document: it takes the data set that the run's report definition names
' (items dataSet and dateColumn; the data set is a document of the database holding the XML with
' its schema), keeps the rows whose date lies between criteria1 and criteria2 (and the rows of the
' following tables whose first column names a kept row), and leaves the result as an XML file with
' its inline schema: XMLFileName and the attachment "report.xml" of the rich-text item XMLResult,
' or reportError when it fails.
Imports System.Data
Imports System.IO

Public Class NotesAgent
    Private ReadOnly m_db As NotesDatabase

    Friend Sub New(ByVal db As NotesDatabase)
        m_db = db
    End Sub

    Public Sub Run(ByVal noteID As String)
        Dim docs As List(Of NotesDocument) = m_db.Documents
        Dim run As NotesDocument = docs.First(Function(d) d.NoteID = noteID)
        Try
            Dim def As NotesDocument = docs.First(Function(d) d.Text("form") = "reportDef" AndAlso d.Text("idReport") = run.Text("idReport"))
            Dim data As NotesDocument = docs.First(Function(d) d.Text("form") = "dataSet" AndAlso d.Text("dataSetName") = def.Text("dataSet"))
            Dim ds As New DataSet
            ds.ReadXml(New StringReader(data.Text("data")), XmlReadMode.ReadSchema)

            Dim d1 As Date = CDate(run.GetFirstItem("criteria1").Values(0)).Date
            Dim d2 As Date = CDate(run.GetFirstItem("criteria2").Values(0)).Date.AddDays(1)
            Dim main As DataTable = ds.Tables(0)
            For Each r As DataRow In main.Select()
                Dim d As Object = r(def.Text("dateColumn"))
                If IsDBNull(d) OrElse CDate(d) < d1 OrElse CDate(d) >= d2 Then r.Delete()
            Next
            Dim kept As List(Of Object) = main.Select().Select(Function(r) r(0)).ToList
            For Each t As DataTable In ds.Tables.Cast(Of DataTable).Skip(1)
                For Each r As DataRow In t.Select()
                    If Not kept.Contains(r(0)) Then r.Delete()
                Next
            Next
            ds.AcceptChanges()

            Dim xmlFile As String = Path.GetTempFileName
            ds.WriteXml(xmlFile, XmlWriteMode.WriteSchema)
            run.ReplaceItemValue("XMLFileName", xmlFile)
            run.EmbedFile("XMLResult", "report.xml", xmlFile)
            run.ReplaceItemValue("reportError", "")
        Catch ex As Exception
            run.ReplaceItemValue("XMLFileName", "")
            run.ReplaceItemValue("reportError", ex.Message)
        End Try
        run.Save()
    End Sub

End Class
