' Holds the settings of one pivot-table column: its current and original names, a caption, filter
' text with a description, a summary-function code and a temporary flag. The constructor copies
' the given name into both the current and the original name. Renaming the column through
' ColumnName later leaves ColumnNameOrig at the first name. Every property is plain get/set
' storage with no validation.
Imports System.ComponentModel

''' <summary>
''' Describes a column in PivotTable.
''' </summary>
Public Class ColumnDescription
    Private m_columnName As String
    Private m_columnCaption As String
    ''' <summary>
    ''' Filter and FilterDescription stay Nothing until they are assigned.
    ''' </summary>
    Private m_Filter As String
    Private m_FilterDescription As String
    ''' <summary>
    ''' The starting value -1 matches the DefaultValue(-1) attribute on SummaryFunction, so property
    ''' grids and designer serialization treat -1 as unchanged.
    ''' </summary>
    Private m_SummaryFunction As Integer = -1
    Private m_columnNameOrig As String
    Private m_temporaryDisable As Boolean = False

    Public Sub New(ByVal columnName As String, ByVal columnCaption As String)
        m_columnName = columnName
        m_columnCaption = columnCaption
        ' The original name is set only here or through its own setter, never by the ColumnName
        ' setter.
        m_columnNameOrig = columnName
    End Sub

    Public Property ColumnName() As String
        Get
            Return m_columnName
        End Get
        Set(ByVal value As String)
            m_columnName = value
        End Set
    End Property

    Public Property ColumnCaption() As String
        Get
            Return m_columnCaption
        End Get
        Set(ByVal value As String)
            m_columnCaption = value
        End Set
    End Property

    Public Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal value As String)
            m_Filter = value
        End Set
    End Property

    Public Property FilterDescription() As String
        Get
            Return m_FilterDescription
        End Get
        Set(ByVal value As String)
            m_FilterDescription = value
        End Set
    End Property

    <DefaultValue(-1)> _
    Public Property SummaryFunction() As Integer
        Get
            Return m_SummaryFunction
        End Get
        Set(ByVal value As Integer)
            m_SummaryFunction = value
        End Set
    End Property


    ''' <summary>
    ''' The original name of the column.
    ''' </summary>
    Public Property ColumnNameOrig() As String
        Get
            Return m_columnNameOrig
        End Get
        Set(ByVal value As String)
            m_columnNameOrig = value
        End Set
    End Property

    ''' <summary>
    ''' If the field is temporary (used only for some assemble function (_sum ...) on a field in {), than this property sets to True.
    ''' </summary>
    Public Property TemporaryDisable() As Boolean
        Get
            Return m_temporaryDisable
        End Get
        Set(ByVal value As Boolean)
            m_temporaryDisable = value
        End Set
    End Property

End Class
