' Loads a report's data from an XML file, whose inline schema is read along with it, into a
' DataSet and exposes the first table as the data source. Id, IsSaved and IsPublic are plain
' settable values, and Dispose releases the table and the data set.
Imports System.IO

Public Class ReportFactory

#Region "Class members"
    Protected m_ds As DataSet
    Protected m_dataSource As DataTable
    ''' <summary>
    ''' Read through IsSettingAllowed.
    ''' </summary>
    Protected m_isSettingAllowed As Boolean

    Protected m_id As String
    Protected m_isSaved As Boolean = False
    Protected m_isPublic As Boolean = False

    Protected m_reportType As dlgFormReport.eFormReportType

#End Region

#Region "Properties"

    Public ReadOnly Property IsSettingAllowed() As Boolean
        Get
            Return m_isSettingAllowed
        End Get
    End Property

    Public Property IsSaved() As Boolean
        Get
            Return m_isSaved
        End Get
        Set(ByVal value As Boolean)
            m_isSaved = value
        End Set
    End Property

    Public Property IsPublic() As Boolean
        Get
            Return m_isPublic
        End Get
        Set(ByVal value As Boolean)
            m_isPublic = value
        End Set
    End Property

    Public Property Id() As String
        Get
            Return m_id
        End Get
        Set(ByVal value As String)
            m_id = value
        End Set
    End Property

#End Region

#Region "Public interface"

    'open xml work file and load datasource into table
    Public Sub New(ByVal idReport As String, ByVal xmlFilePath As String)
        m_id = idReport

        ' An empty path is rejected before any reading, with the same message ErrorMessage uses
        ' when a report has no error text.
        If xmlFilePath.Length = 0 Then
            Throw New System.ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (xmlFilePath)")
        End If
        Try
            m_ds = New DataSet
            ' ReadSchema applies the schema embedded in the file, so column types come from the
            ' XML rather than being inferred.
            m_ds.ReadXml(xmlFilePath, XmlReadMode.ReadSchema)
            ' Only the first table is used; a file with no tables fails here and lands in the
            ' Catch.
            m_dataSource = m_ds.Tables(0)
        Catch ex As Exception
            ' The wrapped exception carries only the original message, not the original exception.
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Overridable Sub Dispose()
        ' The table is disposed before the DataSet that contains it, and both fields are cleared
        ' afterward.
        m_dataSource.Dispose()
        m_dataSource = Nothing

        m_ds.Dispose()
        m_ds = Nothing
    End Sub

#End Region

End Class
