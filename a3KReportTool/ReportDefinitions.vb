''' <summary>
''' reportDefinition wraps a late-bound Domino document and exposes its items by name.
''' ReportDefinitions is a Hashtable filled during construction from the "reportDef" view, keeping
''' only entries whose type column matches the requested kind. GetReportDefinition finds one
''' document in the "getDocs" view by a composed key and wraps it in a reportDefinition. Both
''' classes rely on SharedModule.DominoConnect.db being connected before they are used.
''' </summary>
Public Class reportDefinition
    ''' <summary>
    ''' The document is held as Object, so every member call below is resolved at run time.
    ''' </summary>
    Private m_doc As Object

    Protected Friend Sub New(ByVal doc As Object)
        m_doc = doc
    End Sub

    Public ReadOnly Property Name() As String
        Get
            ' Only the first value of a possibly multi-valued item is used; Type and Id read their
            ' items the same way.
            Return CStr(m_doc.getFirstItem("reportName").values()(0))
        End Get
    End Property

    Public ReadOnly Property Type() As String
        Get
            Return CStr(m_doc.getFirstItem("idReportType").values()(0))
        End Get
    End Property

    Public ReadOnly Property Id() As String
        Get
            Return CStr(m_doc.getFirstItem("idReport").values()(0))
        End Get
    End Property

    Public ReadOnly Property DefaultCategory() As String()
        Get
            ' Unlike Name, this returns the whole values array, not just its first element.
            Return m_doc.getFirstItem("catDefault").values
        End Get
    End Property

    Public ReadOnly Property DefaultSummary() As String
        Get
            Dim sum As Object = m_doc.getFirstItem("numDefault")
            ' A missing item and an empty first value both fall back to Report.csNumber.
            If sum Is Nothing Then Return Report.csNumber
            Dim vsum As Object = sum.values
            If vsum(0) <> "" Then
                Return vsum(0)
            Else
                Return Report.csNumber
            End If
        End Get
    End Property

    Public ReadOnly Property DefaultFunction() As String
        Get
            Dim sum As Object = m_doc.getFirstItem("numFunction")
            ' The integer 0 is converted to the String "0" because the property is typed String.
            If sum Is Nothing Then Return 0
            Return sum.values()(0)
        End Get
    End Property

    Public ReadOnly Property ReportNeedInputParameters() As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllAuthors() As Object
        Get
            ' AllAuthors, AllReaders and AvtorjiVS return the item object itself, while BralciVS
            ' returns the item's values.
            Return m_doc.GetFirstItem("AllAuthors")
        End Get
    End Property

    Public ReadOnly Property AllReaders() As Object
        Get
            Return m_doc.GetFirstItem("AllReaders")
        End Get
    End Property

    Public ReadOnly Property AvtorjiVS() As Object
        Get
            Return m_doc.GetFirstItem("AvtorjiVS")
        End Get
    End Property

    Public ReadOnly Property BralciVS() As Object
        Get
            Return m_doc.getFirstItem("BralciVS").values
        End Get
    End Property

    Public ReadOnly Property StatusInclude() As Object
        Get
            Dim statusi As Object = m_doc.getFirstItem("statusInclude")
            ' A missing item yields an empty String rather than an array, so callers can receive
            ' either type.
            If statusi Is Nothing Then Return ""
            Return statusi.values
        End Get
    End Property

    Public ReadOnly Property DurationFormat() As Object
        Get
            Dim izpFormat As Object = m_doc.getFirstItem("processDurationFormat")
            ' A missing item yields the String "2"; otherwise the result is the values array.
            If izpFormat Is Nothing Then Return "2"
            Return izpFormat.values
        End Get
    End Property

End Class


Public Class ReportDefinitions
    Inherits Hashtable
    Private m_reportDefinitionType As eReportDefinitionsType

    Public Enum eReportDefinitionsType
        Report = 1
        ProcessAnalyse = 2
    End Enum

    ''' <summary>
    ''' This is the first segment of the lookup key built in GetReportDefinition.
    ''' </summary>
    Public Const DocType As Integer = 1

    Public Sub New(ByVal reportDefinitionType As eReportDefinitionsType)
        m_reportDefinitionType = reportDefinitionType
        GetReportDefinitions()
    End Sub

    Private Sub GetReportDefinitions()
        Dim reportDefView As Object = SharedModule.DominoConnect.db.getView("reportDef")
        ' The view is refreshed so that its entries reflect recent document changes before they
        ' are read.
        reportDefView.refresh()
        Dim viewEntries As Object = reportDefView.AllEntries
        If viewEntries.count > 0 Then
            Dim viewEntry As Object
            Dim i As Int16
            ' View entries are numbered from 1, which is why the loop runs from 1 to count.
            For i = 1 To viewEntries.count
                viewEntry = viewEntries.GetNthentry(i)
                Dim columnValues As Object = viewEntry.ColumnValues
                ' Column 3 holds the numeric type, compared with the enum: 1 for Report, 2 for
                ' ProcessAnalyse.
                If CInt(columnValues(3)) = m_reportDefinitionType Then
                    ' The key comes from column 1 and the value joins columns 2 and 4, for example
                    ' "Sales" and "X" give "Sales#X"; Hashtable.Add throws on a duplicate key.
                    Me.Add(columnValues(1), columnValues(2) + "#" + columnValues(4))
                End If
            Next
        End If
    End Sub

    Public Shared Function GetReportDefinition(ByVal idReportDefinition As String) As reportDefinition
        ' An empty id is rejected here, while Nothing fails earlier with a NullReferenceException
        ' when Length is read.
        If idReportDefinition.Length = 0 Then
            Throw New ArgumentException(My.Resources.RT_DDFS_ERR0001, "idReportDefinition")
        End If
        Dim docsView As Object = SharedModule.DominoConnect.db.getView("getDocs")
        docsView.refresh()
        ' For an id "R7", the key is "1#0#R7".
        Dim reportDefinitionDoc As Object = docsView.getDocumentByKey(ReportDefinitions.DocType & "#" & 0 & "#" & idReportDefinition)
        If reportDefinitionDoc Is Nothing Then
            ' A missing document raises the same resource message as an empty id, but as an
            ' ApplicationException.
            Throw New ApplicationException(My.Resources.RT_DDFS_ERR0001)
        End If
        Return New reportDefinition(reportDefinitionDoc)
    End Function

End Class
