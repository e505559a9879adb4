' Stand-in for the Lotus Notes client's COM classes (Notes.NotesSession and the database, view,
' document, item and attachment objects it hands out), with the members that DominoConnect,
' ReportDefinitions, SavedReports and ReportDoc call by late binding. A database is a local XML
' file of documents with items and attachments:
' <database><document noteid="8F6"><item name="form"><v>reportDef</v></item>...
' <file name="report.xml">(base64)</file></document></database>
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Linq

<ProgId("Notes.NotesSession"), ComVisible(True)>
Public Class NotesSession

    ' The server part names no machine: every database is a local file, a relative path being
    ' taken from the current folder.
    Public Function GetDatabase(ByVal server As String, ByVal file As String) As NotesDatabase
        Return New NotesDatabase(Path.GetFullPath(file))
    End Function

    Public ReadOnly Property UserName() As String
        Get
            Return Environment.UserName
        End Get
    End Property

    Public ReadOnly Property CommonUserName() As String
        Get
            Return Environment.UserName
        End Get
    End Property

End Class

Public Class NotesDatabase
    Private ReadOnly m_path As String
    ' The report runs (one BackgroundWorker a tab) and the UI thread use the file at once.
    Private Shared ReadOnly m_fileLock As New Object

    Friend Sub New(ByVal filePath As String)
        m_path = filePath
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return File.Exists(m_path)
        End Get
    End Property

    Public Function GetView(ByVal name As String) As NotesView
        Return New NotesView(Me, name)
    End Function

    Public Function GetAgent(ByVal name As String) As NotesAgent
        If name = "(reportExecution)" Then Return New NotesAgent(Me)
        Return Nothing
    End Function

    Public Function CreateDocument() As NotesDocument
        Return New NotesDocument(Me, <document/>)
    End Function

    ''' <summary>The documents as the file holds them now (fresh copies).</summary>
    Friend Function Documents() As List(Of NotesDocument)
        SyncLock m_fileLock
            Return (From e In XDocument.Load(m_path).Root.Elements("document") Select New NotesDocument(Me, e)).ToList
        End SyncLock
    End Function

    ''' <summary>Writes a document into the file in place of the stored one with its note ID; a
    ''' new document gets the next free note ID.</summary>
    Friend Sub Store(ByVal doc As XElement)
        SyncLock m_fileLock
            Dim x As XDocument = XDocument.Load(m_path)
            Dim stored = x.Root.Elements("document")
            If doc.@noteid Is Nothing Then doc.@noteid = Hex(stored.Max(Function(e) Convert.ToInt32(e.@noteid, 16)) + 4)
            stored.Where(Function(e) e.@noteid = doc.@noteid).Remove()
            x.Root.Add(New XElement(doc))
            x.Save(m_path)
        End SyncLock
    End Sub

End Class

Public Class NotesView
    Private ReadOnly m_db As NotesDatabase
    Private ReadOnly m_name As String
    Private m_entries As List(Of NotesViewEntry)

    Friend Sub New(ByVal db As NotesDatabase, ByVal name As String)
        m_db = db
        m_name = name
        Refresh()
    End Sub

    Public Sub Refresh()
        m_entries = (From d In m_db.Documents Let c = Columns(d) Where c IsNot Nothing Select New NotesViewEntry(d, c)).ToList
    End Sub

    ''' <summary>The view design: Nothing when the document is not in the view, else its column
    ''' values; column 1 is the key column.</summary>
    Private Function Columns(ByVal d As NotesDocument) As String()
        Select Case m_name.ToLower & "|" & d.Text("form")
            Case "reportdef|reportDef"
                Return {d.Text("idReport"), d.Text("reportName"), d.Text("idReportType"), d.Text("inputDates")}
            Case "getdocs|reportDef"
                Return {"1#0#" & d.Text("idReport")}
            Case "execnoteid|reportExec"
                Return {d.NoteID}
            Case "reportexec|reportExec"
                ' Saved runs that are public or the current user's own.
                If d.Text("isSaved") = "1" AndAlso (d.Text("isPublic") = "1" OrElse d.Text("reportUserName") = Environment.UserName) Then
                    Return {d.NoteID, d.Text("reportName"), d.Text("idReportType")}
                End If
        End Select
        Return Nothing
    End Function

    Public ReadOnly Property AllEntries() As NotesViewEntryCollection
        Get
            Return New NotesViewEntryCollection(m_entries)
        End Get
    End Property

    Public Function GetDocumentByKey(ByVal key As String, Optional ByVal exactMatch As Boolean = False) As NotesDocument
        Return (From e In m_entries Let k = CStr(e.ColumnValues(1))
                Where If(exactMatch, k = key, k.StartsWith(key)) Select e.Document).FirstOrDefault
    End Function

End Class

Public Class NotesViewEntryCollection
    Private ReadOnly m_entries As List(Of NotesViewEntry)

    Friend Sub New(ByVal entries As List(Of NotesViewEntry))
        m_entries = entries
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_entries.Count
        End Get
    End Property

    ''' <summary>Counted from 1.</summary>
    Public Function GetNthEntry(ByVal n As Integer) As NotesViewEntry
        Return m_entries(n - 1)
    End Function

End Class

Public Class NotesViewEntry
    Friend ReadOnly Document As NotesDocument
    Private ReadOnly m_values As New Collection

    Friend Sub New(ByVal doc As NotesDocument, ByVal values As String())
        Document = doc
        For Each v As String In values
            m_values.Add(v)
        Next
    End Sub

    ''' <summary>Counted from 1; answers both cv(3) and cv.Item(3).</summary>
    Public ReadOnly Property ColumnValues() As Collection
        Get
            Return m_values
        End Get
    End Property

End Class

Public Class NotesDocument
    Private ReadOnly m_db As NotesDatabase
    Private ReadOnly m_doc As XElement

    Friend Sub New(ByVal db As NotesDatabase, ByVal doc As XElement)
        m_db = db
        m_doc = doc
    End Sub

    Public ReadOnly Property NoteID() As String
        Get
            Return If(m_doc.@noteid, "")
        End Get
    End Property

    Private Function Items(ByVal name As String) As IEnumerable(Of XElement)
        Return m_doc.Elements("item").Where(Function(i) String.Equals(i.@name, name, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function GetFirstItem(ByVal name As String) As NotesItem
        Dim e As XElement = Items(name).FirstOrDefault
        If e Is Nothing Then Return Nothing
        Return New NotesItem(e)
    End Function

    ''' <summary>The first value as text, "" when the item is absent.</summary>
    Friend Function Text(ByVal name As String) As String
        Return If(Items(name).Elements("v").FirstOrDefault?.Value, "")
    End Function

    Private Function PutItem(ByVal e As XElement) As NotesItem
        Items(e.@name).Remove()
        m_doc.Add(e)
        Return New NotesItem(e)
    End Function

    ''' <summary>A value or an array of values; dates keep their type.</summary>
    Public Function ReplaceItemValue(ByVal name As String, ByVal value As Object) As NotesItem
        Dim e As XElement = <item name=<%= name %>/>
        For Each v As Object In If(TypeOf value Is Array, CType(value, Array), {value})
            If TypeOf v Is Date Then
                e.Add(<v t="d"><%= XmlConvert.ToString(CDate(v), XmlDateTimeSerializationMode.RoundtripKind) %></v>)
            Else
                e.Add(<v><%= CStr(v) %></v>)
            End If
        Next
        Return PutItem(e)
    End Function

    Public Function CopyItem(ByVal item As NotesItem, ByVal newName As String) As NotesItem
        If item Is Nothing Then Return Nothing
        Dim e As New XElement(item.Element)
        If newName <> "" Then e.@name = newName
        Return PutItem(e)
    End Function

    ''' <summary>Keeps a file as the attachment of a rich-text item (type 1).</summary>
    Friend Sub EmbedFile(ByVal itemName As String, ByVal fileName As String, ByVal filePath As String)
        PutItem(<item name=<%= itemName %> type="1"/>)
        m_doc.Elements("file").Where(Function(f) f.@name = fileName).Remove()
        m_doc.Add(<file name=<%= fileName %>><%= Convert.ToBase64String(File.ReadAllBytes(filePath)) %></file>)
    End Sub

    Public Function GetAttachment(ByVal fileName As String) As NotesEmbeddedObject
        Dim e As XElement = m_doc.Elements("file").FirstOrDefault(Function(f) f.@name = fileName)
        If e Is Nothing Then Return Nothing
        Return New NotesEmbeddedObject(e)
    End Function

    ''' <summary>Writes the document into the database file.</summary>
    Public Function Save(Optional ByVal force As Boolean = False, Optional ByVal createResponse As Boolean = False, Optional ByVal markRead As Boolean = False) As Boolean
        m_db.Store(m_doc)
        Return True
    End Function

End Class

Public Class NotesItem
    Friend ReadOnly Element As XElement

    Friend Sub New(ByVal e As XElement)
        Element = e
    End Sub

    ''' <summary>An array: Date() for a date item, else String().</summary>
    Public ReadOnly Property Values() As Object
        Get
            Dim vs = Element.Elements("v")
            If vs.Any(Function(v) v.@t = "d") Then
                Return vs.Select(Function(v) XmlConvert.ToDateTime(v.Value, XmlDateTimeSerializationMode.RoundtripKind)).ToArray
            End If
            Return vs.Select(Function(v) v.Value).ToArray
        End Get
    End Property

    ''' <summary>1 for rich text, 1280 for text.</summary>
    Public ReadOnly Property Type() As Integer
        Get
            Return CInt(If(Element.@type, "1280"))
        End Get
    End Property

    Public WriteOnly Property IsAuthors() As Boolean
        Set(ByVal value As Boolean)
            Element.@authors = If(value, "1", Nothing)
        End Set
    End Property

End Class

Public Class NotesEmbeddedObject
    Private ReadOnly m_file As XElement

    Friend Sub New(ByVal e As XElement)
        m_file = e
    End Sub

    Public Sub ExtractFile(ByVal filePath As String)
        File.WriteAllBytes(filePath, Convert.FromBase64String(m_file.Value))
    End Sub

End Class
