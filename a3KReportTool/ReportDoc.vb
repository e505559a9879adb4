' Wraps a single report-execution document in the Domino database, reached through late-bound
' calls on m_doc. It is built either as a new document from a report definition and a date range,
' or by finding an existing one by note ID. RunReportQuery saves the document, runs the
' "(reportExecution)" agent on it and reloads it, after which XMLFile and ErrorMessage read what
' the agent wrote. SaveReport renames the document and marks it saved and, if asked, public. Every
' property reads the first value of a named item, so a new instance must hold a document before
' they are used.
Imports System.IO

<DebuggerNonUserCode()> _
Public Class ReportDoc
    ''' <summary>
    ''' Compared against the definition's Type in the first constructor to decide whether the status
    ''' and duration items are written.
    ''' </summary>
    Const DEF_PROCESS_STATE = "2" 'pretvedeli le procese, ki so preneseni ali zakljuceni
    Const DEF_DATE_MODE = "0" 'po datumu zakljucka posla

#Region "Properties"

    ''' <summary>
    ''' Late-bound Domino document; it is Nothing only after RunReportQuery's reload finds no
    ''' document.
    ''' </summary>
    Private m_doc As Object
    ''' <summary>
    ''' Empty for a newly built document until RunReportQuery sets it to the saved note ID.
    ''' </summary>
    Private m_id As String = ""

    Public ReadOnly Property Name() As String
        Get
            Return m_doc.getFirstItem("reportName").values(0)
        End Get
    End Property

    Public ReadOnly Property Id() As String
        Get
            Return m_id
        End Get
    End Property

    Private ReadOnly Property reportDefinitionId() As String
        Get
            Return m_doc.getFirstItem("idReport").values(0)
        End Get
    End Property

    Public ReadOnly Property IsSaved() As Boolean
        Get
            ' Returns False rather than failing when no document is held, so SaveReport and
            ' XMLFile see an unsaved report.
            If m_doc Is Nothing Then Return False
            Dim item As Object = m_doc.getFirstItem("isSaved")
            If item Is Nothing Then Return False
            Return item.values(0) = "1" 'false = ne, true = da
        End Get
    End Property

    Public ReadOnly Property IsPublic() As Boolean
        Get
            Dim item As Object = m_doc.getFirstItem("isPublic")
            If item Is Nothing Then Return False
            Return item.values(0) = "1" 'false = ne, true = da
        End Get
    End Property

#End Region

    'Domino document

    Public Sub New(ByVal reportDefinition As reportDefinition, ByVal d1 As DateTime, ByVal d2 As DateTime, _
        Optional ByVal processState As String = "", Optional ByVal processDateMode As String = "")
        m_doc = SharedModule.DominoConnect.db.CreateDocument
        m_doc.ReplaceItemValue("form", "reportExec")
        m_doc.ReplaceItemValue("idReport", reportDefinition.Id)
        ' The trailing asterisk marks a run that has not been named: a definition called "Sales"
        ' yields "Sales*" until SaveReport replaces it.
        m_doc.ReplaceItemValue("reportName", reportDefinition.Name & "*")
        m_doc.ReplaceItemValue("reportUserName", SharedModule.DominoConnect.UserName)
        m_doc.ReplaceItemValue("idReportType", reportDefinition.Type)

        m_doc.ReplaceItemValue("criteria1", d1)
        m_doc.ReplaceItemValue("criteria2", d2)

        If reportDefinition.Type = DEF_PROCESS_STATE Then
            m_doc.ReplaceItemValue("statusInclude", reportDefinition.StatusInclude)
            m_doc.ReplaceItemValue("processDurationFormat", reportDefinition.DurationFormat)
        End If

        ' Every new run starts private and unsaved; only SaveReport sets these items to "1".
        m_doc.Replaceitemvalue("isPublic", "0")
        m_doc.Replaceitemvalue("isSaved", "0")
        m_doc.ReplaceItemValue("defaultGroups", reportDefinition.DefaultCategory)
        m_doc.ReplaceItemValue("defaultSummary", reportDefinition.DefaultSummary)
        m_doc.ReplaceItemValue("numFunction", reportDefinition.DefaultFunction)

        'tle se avtomatsko nastavijo pravice en avtor: uporabnik, vsi vidijo
        m_doc.CopyItem(reportDefinition.AllAuthors, "")
        ' CopyItem with an empty new name keeps each copied item's own name.
        m_doc.CopyItem(reportDefinition.AllReaders, "")
        m_doc.CopyItem(reportDefinition.AvtorjiVS, "")
        ' Must follow the copy above, which would otherwise leave the definition's AvtorjiVS value
        ' in place; the current user becomes its only value.
        m_doc.ReplaceItemValue("AvtorjiVS", SharedModule.DominoConnect.UserName)
    End Sub

    ''' <summary>
    ''' The key is a note ID, the same value RunReportQuery stores in m_id and looks up in this
    ''' view.
    ''' </summary>
    Public Sub New(ByVal reportId As String)
        m_id = reportId

        Dim execView = SharedModule.DominoConnect.db.GetView("execNoteId")
        ' Refreshing first lets a document saved moments ago be found by the key lookup.
        execView.refresh()
        m_doc = execView.GetDocumentByKey(m_id, True)
        If m_doc Is Nothing Then
            Throw New ApplicationException(My.Resources.RT_DDOC_ERR0003)
        End If
    End Sub

    'Report Definition properties
    Public ReadOnly Property DefaultCategory() As String()
        Get
            Dim item As Object = m_doc.getFirstItem("defaultGroups")
            If item Is Nothing Then
                Throw New ApplicationException(My.Resources.RT_DDOC_ERR0001)
            End If
            Return item.values
        End Get
    End Property

    Public ReadOnly Property DefaultSummary() As String
        Get
            Dim item As Object = m_doc.getFirstItem("defaultSummary")
            If item Is Nothing Then
                ' A missing item and an empty first value both fall back to Report.csNumber.
                Return Report.csNumber
            End If
            If item.values(0) <> "" Then
                Return item.values(0)
            Else
                Return Report.csNumber
            End If
        End Get
    End Property

    Public ReadOnly Property DefaultFunction() As Report.CalcFunction
        Get
            Dim item As Object = m_doc.getFirstItem("numFunction")
            If item Is Nothing Then
                Return Report.CalcFunction.Sum
            End If
            If item.values(0) <> "" Then
                ' The stored string is converted to the enum by late binding; a missing or empty
                ' value gives Sum.
                Return item.values(0)
            Else
                Return Report.CalcFunction.Sum
            End If
        End Get
    End Property

    Public ReadOnly Property existSteps() As Boolean
        Get
            Dim item As Object = m_doc.getFirstItem("statusInclude")
            If item Is Nothing Then Return False
            ' True only when the first statusInclude value is exactly "2".
            Return item.values(0) = "2"
        End Get
    End Property


    Public ReadOnly Property DurationFormat() As String
        Get
            Dim item As Object = m_doc.getFirstItem("processDurationFormat")
            If item Is Nothing Then
                Return "m3"
            End If
            If item.values(0) <> "" Then
                ' The stored code is prefixed with "m": "2" gives "m2", and a missing or empty
                ' value gives "m3".
                Return "m" + item.values(0)
            Else
                Return "m3"
            End If
        End Get
    End Property

    Public Sub RunReportQuery()
        Try
            ' The document must be saved first so that it has a NoteID to pass to the agent.
            m_doc.save(True, False, True)
            m_id = m_doc.NoteID
            Dim agent = SharedModule.DominoConnect.db.GetAgent("(reportExecution)")
            agent.Run(m_id)
            ' The agent changes the stored document, so the in-memory copy is dropped and the
            ' document is read again through the refreshed view; if that lookup finds nothing,
            ' m_doc stays Nothing.
            m_doc = Nothing

            Dim execView = SharedModule.DominoConnect.db.GetView("execNoteId")
            execView.refresh()
            m_doc = execView.GetDocumentByKey(m_id, True)

        Catch ex As Exception
            ' Any failure while saving, running or reloading is wrapped, keeping the original as
            ' the inner exception.
            Throw New ApplicationException(My.Resources.RT_DDOC_ERR0002, ex)
        End Try
    End Sub

    Public Function ErrorMessage() As String
        Dim item As Object = m_doc.getfirstItem("reportError")
        If item Is Nothing Then
            ' A missing reportError item and an empty one both give the same generic message.
            Return My.Resources.RT_DCOM_ERR0001 & " (xmlFilePath)"
        End If

        If item.values(0) = "" Then
            Return My.Resources.RT_DCOM_ERR0001 & " (xmlFilePath)"
        Else
            Return item.values(0)
        End If
    End Function

    Public Function XMLFile() As String
        'return file path of GRID report if status = published

        If IsSaved = False Then
            Dim items As Object = m_doc.getfirstItem("XMLFileName")
            If items Is Nothing Then
                Throw New ApplicationException(ErrorMessage)
            End If

            ' A missing or empty file name is reported using the agent's error text from
            ' ErrorMessage.
            If items.values(0) = "" Then
                Throw New ApplicationException(ErrorMessage)
            Else
                Return items.values(0)
            End If
        Else
            Dim dir As String = Path.GetTempPath
            Dim items As Object = m_doc.getfirstItem("XMLResult")
            If items IsNot Nothing Then
                If items.Type = 1 Then
                    Dim att = m_doc.GetAttachment("report.xml")
                    If att Is Nothing Then Throw New ApplicationException(ErrorMessage)
                    ' The file always goes to the same name in the temp folder, so each call
                    ' overwrites the previous extraction.
                    Dim xmlFilePath As String = Path.Combine(dir, "report.xml")
                    att.ExtractFile(xmlFilePath)
                    Return xmlFilePath
                End If
            End If
        End If

        ' Reached when a saved report has no XMLResult item or its Type is not 1.
        Return ""
    End Function

    Public Sub SaveReport(ByVal newName As String, ByVal publicReport As Boolean)
        If m_doc Is Nothing Then Exit Sub

        m_doc.Replaceitemvalue("reportName", newName)
        m_doc.Replaceitemvalue("isSaved", "1")
        If publicReport Then
            'DB Definicija report-ja, ki vsebuje pravice.
            Dim rdef As reportDefinition = ReportDefinitions.GetReportDefinition(reportDefinitionId)
            m_doc.Replaceitemvalue("AvtorjiVS", rdef.BralciVS)
            m_doc.Replaceitemvalue("isPublic", "1")
        End If
        ' Nothing is persisted until this save; if m_doc is Nothing the method returns before
        ' changing anything.
        m_doc.save(True, False, True)
    End Sub

End Class
