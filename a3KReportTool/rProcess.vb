' Defines a process report built on ReportFactory. The constructor hands the report id and XML
' path to the base class, and InitializeReport then records the report name, process state and
' date mode for later use.
Imports System
Imports Syncfusion.Windows.Forms.Chart
Imports Syncfusion.Windows.Forms.Grid

Public Class RProcess
    Inherits ReportFactory


    Public Const PROCESS_TABLE As String = "process3K"
    Public Const PERSON_TABLE As String = "person3K"

    Public Const STATUS_TABLE As String = "step3K"

    Private Const WORKING_TIME_COLUMN As String = "p10"

    Private Const CALENDAR_TIME_COLUMN As String = "p10"

    Private m_reportName As String
    Property ReportName() As String
        Get
            Return m_reportName
        End Get
        Set(ByVal value As String)
            m_reportName = value
        End Set
    End Property

    Private m_processState As String
    Private m_dateMode As String

    Public Sub New(ByVal reportId As String, ByVal xmlFilePath As String)
        MyBase.New(reportId, xmlFilePath)
    End Sub

    Public Sub InitializeReport(ByVal reportName As String, ByVal processState As String, ByVal dateMode As String)

        m_reportName = reportName
        ' Clears the flag inherited from ReportFactory, while the other three values are only
        ' stored, not checked.
        m_isSettingAllowed = False
        m_processState = processState
        m_dateMode = dateMode
    End Sub

    Public Sub prepareData()

    End Sub

End Class
