' Loads process report data from an XML file with an inline schema and turns it into a grouped
' summary: a tree of group rows with sums, averages and percentages, plus a matching navigation
' bar tree. The constructor reads the data. InitializeReport picks the candidate grouping, filter
' and summary columns and the defaults. BuildCategoryTable then chooses or builds the source
' table, applies the filter, runs the grouping engine and walks its groups recursively. For
' process analysis, grouping by the logical status, approver or action keys swaps in a table
' joining each process row with its aggregated steps, and the shared ColumnDescription objects are
' renamed to the physical columns. FilterDetailGrid later narrows the shared DataView to the group
' picked in the tree, combined with the custom filter.
Imports Syncfusion.Grouping     'Grouping, grid
Imports NavigationBar = Syncfusion.Windows.Forms.Tools.Navigation.Bar

Public Class Report

    ''' <summary>
    ''' Logical column keys that exist in no table. "_ac" selects a record count instead of a
    ''' numeric summary, "_aw" and "_ad" stand for work and calendar duration, and "_a1" to "_a3"
    ''' for step status, approver and action. SetGroupAndSummaryColumnsName maps the duration and
    ''' grouping keys onto the p- or s- columns below, depending on which source table is in use.
    ''' </summary>
    Public Const csNumber As String = "_ac"
    Private Const csDurationWork As String = "_aw"
    Private Const csDurationCal As String = "_ad"
    Public Const cgStatus As String = "_a1"
    Public Const cgApprover As String = "_a2"
    Public Const cgAction As String = "_a3"

    'Constants from ProcessReport Table
    Private Const cProcessUnid As String = "p1"
    ''' <summary>
    ''' Process table column names. FormatProcessTables gives these captions and formats, and the
    ''' source-table builders join on the unid column.
    ''' </summary>
    Private Const cProcessDtStart As String = "p2"
    Private Const cProcessDtFinish As String = "p3"
    Private Const cProcessStatus As String = "p4"
    Private Const cProcessDurationW As String = "p5"
    Private Const cProcessDurationC As String = "p6"
    Public Const cProcessNumSteps As String = "p7"

    'Constants from StepReport Table
    Private Const cStepUnid As String = "s1"
    ''' <summary>
    ''' Step table column names. s1 holds the process unid that steps are grouped and joined on, and
    ''' s2, s3 and s9 are the physical columns behind the logical status, approver and action keys.
    ''' </summary>
    Private Const cStepStatus As String = "s2"
    Private Const cStepPerson As String = "s3"
    Private Const cStepSubstitute As String = "s4"
    Private Const cStepDtStart As String = "s5"
    Private Const cStepDtFinish As String = "s6"
    Private Const cStepDurationW As String = "s7"
    Private Const cStepDurationC As String = "s8"
    Private Const cStepAction As String = "s9"

    ''' <summary>
    ''' Physical duration columns kept out of the summary candidates. For process analysis, the
    ''' logical "_aw" and "_ad" entries are offered instead and are pointed at the process or step
    ''' durations once the source table is known.
    ''' </summary>
    Private excludeSummarycolumns() As String = New String() {cProcessDurationW, cProcessDurationC, cStepDurationW, cStepDurationC}

    Private m_id As String
    Private m_reportType As dlgFormReport.eFormReportType
    Private m_reportName As String
    ''' <summary>
    ''' Holds the tables read from the XML file. Index 0 is the process table (m_main) and, for
    ''' process analysis, index 1 is the step table (m_step).
    ''' </summary>
    Private m_ds As DataSet
    ''' <summary>
    ''' Table the grouping runs over: m_main itself, or a joined process-and-step table that
    ''' SetDatasource rebuilds on each BuildCategoryTable call for process analysis.
    ''' </summary>
    Private m_dataSource As DataTable
    ''' <summary>
    ''' View over m_dataSource that is handed to the grouping engine. Its RowFilter carries the
    ''' custom filter and, after FilterDetailGrid, the drill-down path as well.
    ''' </summary>
    Private m_catView As DataView
    ''' <summary>
    ''' One row per node of the group tree: Id (auto-increment primary key), Description, Sum, Avg,
    ''' PAll, PGroup, ParentId (-1 for the root) and the raw Category value.
    ''' </summary>
    Private m_groupDataTable As DataTable

    Private m_main As DataTable                     'Process table
    Private m_step As DataTable                     'Step table

    Private m_isSettingAllowed As Boolean
    Private m_isSaved As Boolean = False
    Private m_isPublic As Boolean = False
    ''' <summary>
    ''' Whether the data has steps. It changes captions in FormatProcessTables, decides whether an
    ''' action category is offered, and decides whether status-only grouping needs the joined table.
    ''' </summary>
    Private m_existSteps As Boolean = False

    ''' <summary>
    ''' Chosen grouping columns in grouping order; entry i is the column for tree level i+1.
    ''' </summary>
    Private m_groups As New ArrayList
    Private m_summaryColumn As ColumnDescription
    ''' <summary>
    ''' All category candidates. CalculateDefaultGroup splits them between m_groups and m_subGroups.
    ''' </summary>
    Private m_categoryColumns As New ArrayList
    Private m_filterColumns As New ArrayList
    ''' <summary>
    ''' Summary candidates. Entry 0 is always the record count, added first by
    ''' BuildCategoryAndFilterColumns.
    ''' </summary>
    Private m_possibleSummary As New ArrayList

    Private m_calcFunction As CalcFunction = CalcFunction.Sum
    Private m_currentGroupColumnsCaptions As String
    ''' <summary>
    ''' Filter expression in DataView syntax, built by BuildFilterString from the per-column
    ''' filters. An empty string means no filter.
    ''' </summary>
    Private m_customFilter As String = ""
    Private m_customFilterOperator As String = "AND"

    Private m_filterOperator As eFilterOperator = eFilterOperator._And

    ''' <summary>
    ''' Root of the navigation tree returned by the last BuildCategoryTable call.
    ''' </summary>
    Private m_bar As NavigationBar

    'These fields represent the group column hidden for the user in setting step (altered not visible)
    Private m_subGroups As New ArrayList
    Private m_subSummary As New ArrayList

    'Format for depuration time
    Private m_durationFormat As String

    ''' <summary>
    ''' Display titles indexed by the CalcFunction value, so their order must stay Sum, Avg, PAll,
    ''' PGroup.
    ''' </summary>
    Public Shared FunctionsTitles() As String = New String() {My.Resources.RT_COMM_TXT0001, My.Resources.RT_COMM_TXT0002, My.Resources.RT_COMM_TXT0003, My.Resources.RT_COMM_TXT0004}
    Public summaryNumStep As ColumnDescription

#Region "Property"

    ''' <summary>
    ''' Becomes True only when InitializeReport runs.
    ''' </summary>
    ReadOnly Property IsSettingAllowed() As Boolean
        Get
            Return m_isSettingAllowed
        End Get
    End Property

    Public Property IsSaved() As Boolean
        Get
            Return m_isSaved
        End Get
        Set(ByVal Value As Boolean)
            m_isSaved = Value
        End Set
    End Property

    Public Property IsPublic() As Boolean
        Get
            Return m_isPublic
        End Get
        Set(ByVal Value As Boolean)
            m_isPublic = Value
        End Set
    End Property

    Public Property Id() As String
        Get
            Return m_id
        End Get
        Set(ByVal Value As String)
            m_id = Value
        End Set
    End Property

    ''' <summary>
    ''' The enum value is used directly as an array index. For example, CalcFunction.PAll (2) reads
    ''' the third title.
    ''' </summary>
    ReadOnly Property FunctionTitle(ByVal index As CalcFunction) As String
        Get
            Return FunctionsTitles(index)
        End Get
    End Property

    ''' <summary>
    ''' Nothing until the first BuildCategoryTable call creates the table.
    ''' </summary>
    ReadOnly Property GroupDataTable() As DataTable
        Get
            Return m_groupDataTable
        End Get
    End Property

    ReadOnly Property MainBar() As NavigationBar
        Get
            Return m_bar
        End Get
    End Property

    ''' <summary>
    ''' Reads through m_summaryColumn, which is set only once InitializeReport has run.
    ''' </summary>
    ReadOnly Property DisplayCalculateColumnTitle() As String
        Get
            Return m_summaryColumn.ColumnCaption
        End Get
    End Property

    ''' <summary>
    ''' The same view the grouping engine reads, so callers see the drill-down filter set by
    ''' FilterDetailGrid.
    ''' </summary>
    ReadOnly Property FilterView() As DataView
        Get
            Return m_catView
        End Get
    End Property

    ReadOnly Property CurrentGroups() As ArrayList
        Get
            Return m_groups
        End Get
    End Property

    ''' <summary>
    ''' Category candidates not chosen for grouping. SetGroupAndSummaryColumnsName disables the
    ''' step-based ones among them.
    ''' </summary>
    ReadOnly Property UnSelectedGroups() As ArrayList
        Get
            Return m_subGroups
        End Get
    End Property

    ReadOnly Property SummaryColumns() As ArrayList
        Get
            Return m_possibleSummary
        End Get
    End Property

    ReadOnly Property FilterColumns() As ArrayList
        Get
            Return m_filterColumns
        End Get
    End Property

    ''' <summary>
    ''' Read by BuildCategoryTable and BuildGroupDataTable. Entries taken from SummaryColumns get
    ''' their ColumnName remapped by SetGroupAndSummaryColumnsName.
    ''' </summary>
    Property CurrentSummaryColumn() As ColumnDescription
        Get
            Return m_summaryColumn
        End Get
        Set(ByVal Value As ColumnDescription)
            m_summaryColumn = Value
        End Set
    End Property

    Property currentFunction() As CalcFunction
        Get
            Return m_calcFunction
        End Get
        Set(ByVal Value As CalcFunction)
            m_calcFunction = Value
        End Set
    End Property

    Property ReportName() As String
        Get
            Return m_reportName
        End Get
        Set(ByVal Value As String)
            m_reportName = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting it directly bypasses BuildFilterString. BuildCategoryTable assigns the text
    ''' unchanged as a RowFilter, so it must be valid DataView expression syntax.
    ''' </summary>
    Property CustomFilter() As String
        Get
            Return m_customFilter
        End Get
        Set(ByVal Value As String)
            m_customFilter = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by FilterDetailGrid to the caption of the level below the row it was given, or of the
    ''' last level when that row is deepest.
    ''' </summary>
    ReadOnly Property CurrentGroupColumnsCaptions() As String
        Get
            Return m_currentGroupColumnsCaptions
        End Get
    End Property

    Property FilterOperator() As eFilterOperator
        Get
            Return m_filterOperator
        End Get
        Set(ByVal Value As eFilterOperator)
            m_filterOperator = Value
        End Set
    End Property

    'Format for depuration time
    Property DurationFormat() As String
        Get
            Return m_durationFormat
        End Get
        Set(ByVal Value As String)
            ' Changing it after construction does not touch the "format" properties that
            ' FormatProcessTables already attached to the duration columns.
            m_durationFormat = Value
        End Set
    End Property

    ReadOnly Property ReportType() As dlgFormReport.eFormReportType
        Get
            Return m_reportType
        End Get
    End Property

    ReadOnly Property ExistSteps() As Boolean
        Get
            Return m_existSteps
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Stores the settings, then reads the data set with its inline schema, so column types and any
    ''' extended properties stored in the schema are available. Table 0 is taken as the process
    ''' table. Only the process-analysis type also takes table 1 as the step table and sets
    ''' captions; for other types m_step stays Nothing.
    ''' </summary>
    Public Sub New(ByVal reportId As String, ByVal reportType As dlgFormReport.eFormReportType, ByVal xmlFilePath As String, ByVal existSteps As Boolean, ByVal durFormat As String)
        m_id = reportId
        m_reportType = reportType
        m_durationFormat = durFormat
        m_existSteps = existSteps

        ' This check sits before the Try, so this error is thrown as ArgumentException and is not
        ' wrapped.
        If xmlFilePath.Length = 0 Then Throw New ArgumentException(My.Resources.RT_DCOM_ERR0001 & " (xmlFilePath)")
        Try
            m_ds = New DataSet
            m_ds.ReadXml(xmlFilePath, XmlReadMode.ReadSchema)

            m_main = m_ds.Tables(0)
            If m_reportType = dlgFormReport.eFormReportType.ProcessAnalyse Then
                m_step = m_ds.Tables(1)
                FormatProcessTables()
            End If

        Catch ex As Exception
            ' Only the message carries over; the original exception type and stack are not kept.
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives process and step columns their display captions from resources and attaches a "format"
    ''' extended property to duration and step-count columns, which GetFormat later reads. When the
    ''' data has no steps, the process status and duration columns take the step captions instead.
    ''' Unmatched columns keep their schema caption. The Add calls need the columns to have no
    ''' "format" key yet, since a duplicate key makes the property collection throw.
    ''' </summary>
    Private Sub FormatProcessTables()
        Dim i As Short

        Dim colProcessParent As DataColumnCollection = m_main.Columns

        For i = 0 To colProcessParent.Count - 1
            Dim colname As String = colProcessParent(i).ColumnName
            If colname = cProcessDtStart Then
                colProcessParent(i).Caption = My.Resources.RT_DATA_PSTART
            ElseIf colname = cProcessDtFinish Then
                colProcessParent(i).Caption = My.Resources.RT_DATA_PFINISH
            ElseIf colname = cProcessStatus Then
                If m_existSteps Then
                    colProcessParent(i).Caption = My.Resources.RT_DATA_PSTATUS
                Else
                    colProcessParent(i).Caption = My.Resources.RT_DATA_SSTATUS
                End If
            ElseIf colname = cProcessDurationW Then
                If Me.m_existSteps Then
                    colProcessParent(i).Caption = My.Resources.RT_DATA_PDURW
                Else
                    colProcessParent(i).Caption = My.Resources.RT_DATA_SDURW
                End If
                ' GetFormat returns the codes "m0" to "m3" unchanged for any type; other codes go
                ' through its Double mapping.
                colProcessParent(i).ExtendedProperties.Add("format", m_durationFormat)
            ElseIf colname = cProcessDurationC Then
                If Me.m_existSteps Then
                    colProcessParent(i).Caption = My.Resources.RT_DATA_PDURC
                Else
                    colProcessParent(i).Caption = My.Resources.RT_DATA_SDURC
                End If
                colProcessParent(i).ExtendedProperties.Add("format", m_durationFormat)
            ElseIf colname = cProcessNumSteps Then
                colProcessParent(i).Caption = My.Resources.RT_DATA_PNUMS
                ' GetFormat maps "F0" to "#0", so step counts show without decimals.
                colProcessParent(i).ExtendedProperties.Add("format", "F0")
            End If
        Next

        colProcessParent = Nothing

        ' Reached only for process analysis, which is the only case where the constructor sets
        ' m_step.
        Dim colStepchild As DataColumnCollection = m_step.Columns

        For i = 0 To colStepchild.Count - 1
            Dim colname As String = colStepchild(i).ColumnName
            If colname = cStepStatus Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SSTATUS
            ElseIf colname = cStepPerson Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SAPPR
            ElseIf colname = cStepSubstitute Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SSUBS
            ElseIf colname = cStepDtStart Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SSTART
            ElseIf colname = cStepDtFinish Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SFINISH
            ElseIf colname = cStepDurationW Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SDURW
                colStepchild(i).ExtendedProperties.Add("format", Me.m_durationFormat)
            ElseIf colname = cStepDurationC Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SDURC
                colStepchild(i).ExtendedProperties.Add("format", Me.m_durationFormat)
            ElseIf colname = cStepAction Then
                colStepchild(i).Caption = My.Resources.RT_DATA_SACT
            End If
        Next

        colStepchild = Nothing

    End Sub

    ''' <summary>
    ''' Releases the view, group table, navigation bar and data tables, and clears the references.
    ''' m_groupDataTable, m_bar and m_dataSource are used without a Nothing check, so this expects
    ''' BuildCategoryTable to have run.
    ''' </summary>
    Public Sub Dispose()
        If Not m_catView Is Nothing Then m_catView.Dispose()
        m_catView = Nothing
        m_groupDataTable.Dispose()
        m_groupDataTable = Nothing
        m_bar.Dispose()
        m_bar = Nothing
        m_main = Nothing
        m_step = Nothing
        ' m_dataSource may be m_main itself, in which case the process table is disposed here
        ' before the data set.
        m_dataSource.Dispose()
        m_dataSource = Nothing
        m_ds.Dispose()
        m_ds = Nothing
    End Sub

    ''' <summary>
    ''' Must run once after the constructor and before BuildCategoryTable. It fills the candidate
    ''' lists first, then matches the default categories and summary against them, so the call order
    ''' here matters. Throws ApplicationException when none of the default categories exists.
    ''' </summary>
    Public Sub InitializeReport(ByVal reportName As String, ByVal defaultCategory() As String, ByVal defaultSummary As String, ByVal defaultFunction As CalcFunction)
        m_reportName = reportName
        m_isSettingAllowed = True

        BuildCategoryAndFilterColumns()
        CalculateDefaultGroup(defaultCategory)
        CalculateSummary(defaultSummary)
        m_calcFunction = defaultFunction
    End Sub

    ''' <summary>
    ''' Fills the candidate lists from column extended properties. "cat" = 1 makes a column
    ''' groupable, "filter" = 1 makes it filterable, and any Double column outside
    ''' excludeSummarycolumns becomes a summary candidate. One ColumnDescription object can sit in
    ''' several lists, so renaming it later affects each list. The lists are never cleared, so a
    ''' second call would duplicate entries.
    ''' </summary>
    Private Sub BuildCategoryAndFilterColumns()
        ' Added first, so index 0 is the record count and the default summary.
        m_possibleSummary.Add(New ColumnDescription(csNumber, My.Resources.RT_COMM_TXT0005))

        'For process table
        For i As Short = 0 To m_main.Columns.Count - 1
            Dim prop As PropertyCollection = m_main.Columns.Item(i).ExtendedProperties
            Dim mainColDesc As New ColumnDescription(m_main.Columns.Item(i).ColumnName, m_main.Columns.Item(i).Caption)

            ' ContainsKey skips columns without the property before the value is compared.
            If prop.ContainsKey("cat") AndAlso prop("cat") = 1 Then m_categoryColumns.Add(mainColDesc)
            If prop.ContainsKey("filter") AndAlso prop("filter") = 1 Then m_filterColumns.Add(mainColDesc)
            ' The type is checked by name, so only System.Double columns qualify. Integer or
            ' Decimal columns are not offered as summaries.
            If m_main.Columns.Item(i).DataType.Name = "Double" AndAlso _
                Not Me.excludeSummarycolumns.Contains(m_main.Columns.Item(i).ColumnName) Then
                m_possibleSummary.Add(mainColDesc)
            End If
        Next

        ' Step columns and the logical keys below join the candidate lists only for process
        ' analysis. The logical entries are the ones SetGroupAndSummaryColumnsName later renames.
        If m_reportType = dlgFormReport.eFormReportType.ProcessAnalyse Then
            'For step table
            For i As Short = 0 To m_step.Columns.Count - 1
                Dim prop As PropertyCollection = m_step.Columns.Item(i).ExtendedProperties
                Dim stepColDesc As New ColumnDescription(m_step.Columns.Item(i).ColumnName, m_step.Columns.Item(i).Caption)

                If prop.ContainsKey("cat") AndAlso prop("cat") = 1 Then m_categoryColumns.Add(stepColDesc)
                If prop.ContainsKey("filter") AndAlso prop("filter") = 1 Then m_filterColumns.Add(stepColDesc)
                If m_step.Columns.Item(i).DataType.Name = "Double" AndAlso _
                    Not Me.excludeSummarycolumns.Contains(m_step.Columns.Item(i).ColumnName) Then
                   m_possibleSummary.Add(stepColDesc)
                End If
            Next

            'Compose grouping, summary, and filter for step
            Dim actionColumn As New ColumnDescription(cgStatus, My.Resources.RT_DATA_SSTATUS) 'Status
            ' The same object goes into both lists, so its Filter and its ColumnName stay
            ' consistent whether it is reached as a category or as a filter.
            m_categoryColumns.Add(actionColumn)
            m_filterColumns.Add(actionColumn)
            Dim approverColumn As New ColumnDescription(cgApprover, My.Resources.RT_DATA_SAPPR)  'Approver
            m_categoryColumns.Add(approverColumn)
            m_filterColumns.Add(approverColumn)
            
            ' The action key is offered only when steps exist.
            If Me.m_existSteps Then
                Dim stepActionColumn As New ColumnDescription(cgAction, My.Resources.RT_DATA_SACTION)  'Action
                m_categoryColumns.Add(stepActionColumn)
                m_filterColumns.Add(stepActionColumn)
            End If
            
            ' Logical duration entries. SetGroupAndSummaryColumnsName points their ColumnName at
            ' the step or process duration column.
            Dim stepDurationWColumn As New ColumnDescription(csDurationWork, My.Resources.RT_DATA_SDURW)     'Duration work
            m_possibleSummary.Add(stepDurationWColumn)
           
            Dim stepDurationCColumn As New ColumnDescription(csDurationCal, My.Resources.RT_DATA_SDURC)    'Duration calendar
            m_possibleSummary.Add(stepDurationCColumn)
        End If

        ' CalculateSummary may replace this default.
        m_summaryColumn = m_possibleSummary(0)
    End Sub

    ''' <summary>
    ''' Builds m_groups from the requested names in the order given, matching each against
    ''' ColumnName and ignoring names that are not candidates. Every other candidate goes to
    ''' m_subGroups. For example, with candidates p2, _a1 and _a2 and defaults {"_a2", "p2"}, the
    ''' tree groups by approver first and start date second, and _a1 stays unselected.
    ''' </summary>
    Private Sub CalculateDefaultGroup(ByVal defaultCategory() As String)
        Dim i, j As Short
        For i = 0 To defaultCategory.Length - 1
            For j = 0 To m_categoryColumns.Count - 1
                If CType(m_categoryColumns(j), ColumnDescription).ColumnName = defaultCategory(i) Then
                    m_groups.Add(m_categoryColumns(j))
                    Exit For
                End If
            Next
        Next

        For i = 0 To m_categoryColumns.Count - 1
            If Not m_groups.Contains(m_categoryColumns(i)) Then
                m_subGroups.Add(m_categoryColumns(i))
            End If
        Next

        ' Checked after the split, so m_subGroups is already filled when this throws.
        If m_groups Is Nothing OrElse m_groups.Count < 1 Then Throw New ApplicationException(My.Resources.RT_DREP_ERR0002)
    End Sub

    ''' <summary>
    ''' Picks the candidate whose ColumnName equals the requested name. With no match, the record
    ''' count set by BuildCategoryAndFilterColumns stays in place.
    ''' </summary>
    Private Sub CalculateSummary(ByVal defaultSummary As String)
        Dim i As Integer
        For i = 0 To m_possibleSummary.Count - 1
            If CType(m_possibleSummary(i), ColumnDescription).ColumnName = defaultSummary Then
                m_summaryColumn = m_possibleSummary(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Encodes which logical step keys are grouped as bits: status 1, approver 2, action 4. For
    ''' example, grouping by approver and action gives 2 + 4 = 6, which SetDatasource maps to
    ''' SourceTableWithPersonAction. ColumnNameOrig is compared because ColumnName may already hold
    ''' a physical name from an earlier run.
    ''' </summary>
    Private Function CheckGroupedColumns() As Short
        Dim carry As Short = 0
        Dim i As Integer
        For i = 0 To m_groups.Count - 1
            If CType(m_groups(i), ColumnDescription).ColumnNameOrig = cgStatus Then
                carry += 1
            End If

            If CType(m_groups(i), ColumnDescription).ColumnNameOrig = cgApprover Then
                carry += 2
            End If

            If CType(m_groups(i), ColumnDescription).ColumnNameOrig = cgAction Then
                carry += 4
            End If
        Next
        Return carry
    End Function

    ''' <summary>
    ''' Builds the empty schema of the joined table: all process columns, then every step column
    ''' except the first, copied with caption and extended properties. Start and finish dates become
    ''' String columns because one group of steps stores several dates joined by line feeds. Step
    ''' column names must differ from process column names, or Columns.Add throws.
    ''' </summary>
    Private Function PrepareJoinedTable() As DataTable
        Dim joinTable As DataTable = m_main.Clone
        ' Each process row is loaded once per step group, and cloned unique constraints, such as a
        ' primary key, would reject those repeats.
        joinTable.Constraints.Clear()

        Dim field As DataColumn          'For extended properties
        For i = 1 To m_step.Columns.Count - 1
            field = joinTable.Columns.Add(m_step.Columns.Item(i).ColumnName, CType(IIf(m_step.Columns.Item(i).ColumnName = cStepDtStart OrElse _
                                                m_step.Columns.Item(i).ColumnName = cStepDtFinish, System.Type.GetType("System.String"), _
                                       m_step.Columns.Item(i).DataType), Type))
            For Each prop As DictionaryEntry In m_step.Columns.Item(i).ExtendedProperties
                field.ExtendedProperties.Add(prop.Key, prop.Value)
            Next
            field.Caption = m_step.Columns.Item(i).Caption
        Next

        Return joinTable
    End Function

    ''' <summary>
    ''' Formats a step date as the application culture's short date plus short time, through
    ''' GetFormat with "DT". DBNull becomes an empty string, so each joined list keeps one line per
    ''' step.
    ''' </summary>
    Private Function ProcessDateToString(ByVal dateValue As Object) As String
        If IsDBNull(dateValue) Then
            Return ""
        Else
            Return String.Format("{0:" & Me.GetFormat("DateTime", "DT") & "}", dateValue)
        End If
    End Function

    ''' <summary>
    ''' Builds the joined source for grouping by step status alone. Steps with a status are grouped
    ''' per process unid and status. Within a group, persons, substitutes, dates and actions are
    ''' joined with line feeds and durations are summed. An inner join then yields one row per
    ''' process and status, so processes without such steps drop out. For example, steps (A, X), (A,
    ''' Y) and (B, X) give row A with persons X and Y on two lines, and row B with X.
    ''' </summary>
    Private Function SourceTableWithStatus() As DataTable
        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepStatus)) _
                        Group s By id = s.Item(cStepUnid), status = s.Item(cStepStatus) _
                        Into g = Group _
                        Select id, status, _
                               person = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepPerson))).ToArray), _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepAction))).ToArray)

        ' Inner join on the process unid, pairing each process row with each of its step groups.
        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                ' Passing True adds the row as accepted. The process values fill the leading
                ' columns, which PrepareJoinedTable placed first, and the step values are then set
                ' by name.
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.person
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep
    End Function

    ''' <summary>
    ''' Same shape as SourceTableWithStatus, but steps with a person are grouped per process and
    ''' person. Statuses, substitutes, dates and actions are joined with line feeds, and the grouped
    ''' person fills the approver column.
    ''' </summary>
    Private Function SourceTableWithPerson() As DataTable
        'Definicion de un tabla de secuencia con una fila por cada cambio de estado del flujo
        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepPerson)) _
                        Group s By id = s.Item(cStepUnid), approver = s.Item(cStepPerson) _
                        Into g = Group _
                        Select id, _
                               status = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepStatus))).ToArray), _
                               approver, _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepAction))).ToArray)

        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = Me.PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.approver
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep

    End Function

    ''' <summary>
    ''' Groups by process, status and person together, keeping only steps with both set, so each row
    ''' carries a single status and approver. The remaining step fields are joined and the durations
    ''' summed.
    ''' </summary>
    Private Function SourceTableWithStatusPerson() As DataTable
        'Definicion de un tabla de secuencia con una fila por cada cambio de estado del flujo
        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepPerson)) AndAlso Not IsDBNull(s.Item(cStepStatus)) _
                        Group s By id = s.Item(cStepUnid), status = s.Item(cStepStatus), approver = s.Item(cStepPerson) _
                        Into g = Group _
                        Select id, status, approver, _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepAction))).ToArray)

        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.approver
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep
    End Function

    ''' <summary>
    ''' Groups by process and action for action-only grouping. The Where keeps steps with a person,
    ''' and statuses, persons, substitutes and dates are joined for each action.
    ''' </summary>
    Private Function SourceTableWithAction() As DataTable
        'Definicion de un tabla de secuencia con una fila por cada cambio de estado del flujo
        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepPerson)) _
                        Group s By id = s.Item(cStepUnid), action = s.Item(cStepAction) _
                        Into g = Group _
                        Select id, _
                               status = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepStatus))).ToArray), _
                               person = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepPerson))).ToArray), _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action

        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.person
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep
    End Function

    ''' <summary>
    ''' Groups by process, status and action, keeping steps that have a person. Persons, substitutes
    ''' and dates are joined for each group.
    ''' </summary>
    Private Function SourceTableWithStatusAction() As DataTable
        'Definicion de un tabla de secuencia con una fila por cada cambio de estado del flujo
        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepPerson)) _
                        Group s By id = s.Item(cStepUnid), status = s.Item(cStepStatus), action = s.Item(cStepAction) _
                        Into g = Group _
                        Select id, status, _
                               person = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepPerson))).ToArray), _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action

        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.person
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep
    End Function

    ''' <summary>
    ''' Groups by process, approver and action, keeping steps that have a person. Statuses,
    ''' substitutes and dates are joined for each group.
    ''' </summary>
    Private Function SourceTableWithPersonAction() As DataTable
        'Definicion de un tabla de secuencia con una fila por cada cambio de estado del flujo

        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepPerson)) _
                        Group s By id = s.Item(cStepUnid), approver = s.Item(cStepPerson), action = s.Item(cStepAction) _
                        Into g = Group _
                        Select id, _
                               status = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepStatus))).ToArray), _
                               approver, _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action

        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.approver
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep

    End Function

    ''' <summary>
    ''' Groups by all three step keys. With each key fixed, only substitutes and dates are joined,
    ''' and durations are summed over the steps sharing the combination.
    ''' </summary>
    Private Function SourceTableWithStatusPersonAction() As DataTable
        'Definicion de un tabla de secuencia con una fila por cada cambio de estado del flujo
        Dim dsProcess = From r In m_main.AsEnumerable
        Dim dsStep = From s In m_step.AsEnumerable Where Not IsDBNull(s.Item(cStepPerson)) _
                        Group s By id = s.Item(cStepUnid), status = s.Item(cStepStatus), approver = s.Item(cStepPerson), action = s.Item(cStepAction) _
                        Into g = Group _
                        Select id, status, approver, _
                               substitute = String.Join(vbLf, (From p In g Select NullValueToBlank(p.Item(cStepSubstitute))).ToArray), _
                               startdate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtStart))).ToArray), _
                               enddate = String.Join(vbLf, (From s In g Select Me.ProcessDateToString(s.Item(cStepDtFinish))).ToArray), _
                               durationW = g.Sum(Function(r) CDbl(r.Item(cStepDurationW))), _
                               durationC = g.Sum(Function(r) CDbl(r.Item(cStepDurationC))), _
                               action

        Dim ds = From m In dsProcess Join s In dsStep On m.Item(cProcessUnid) Equals s.id Select sRow = m, sFields = s
        Dim join_dsProcess_dsStep As DataTable = PrepareJoinedTable()

        With join_dsProcess_dsStep
            For Each stepRow In ds
                Dim dataRow As DataRow = .LoadDataRow(stepRow.sRow.ItemArray, True)
                dataRow.Item(cStepStatus) = stepRow.sFields.status
                dataRow.Item(cStepPerson) = stepRow.sFields.approver
                dataRow.Item(cStepSubstitute) = stepRow.sFields.substitute
                dataRow.Item(cStepDtStart) = stepRow.sFields.startdate
                dataRow.Item(cStepDtFinish) = stepRow.sFields.enddate
                dataRow.Item(cStepDurationW) = stepRow.sFields.durationW
                dataRow.Item(cStepDurationC) = stepRow.sFields.durationC
                dataRow.Item(cStepAction) = stepRow.sFields.action
            Next
        End With
        Return join_dsProcess_dsStep
    End Function

    ''' <summary>
    ''' Chooses the table the grouping runs over. For the plain report type, the process table is
    ''' used and its view is created on the first call only. Otherwise the grouped step keys decide:
    ''' none, or status alone when there are no steps, keeps the process table. Any other mix picks
    ''' the joined builder matching the bit value, and the descriptions are renamed to match. The
    ''' view is recreated each time, so an earlier RowFilter is dropped.
    ''' </summary>
    Private Sub SetDatasource()
        If Me.m_reportType = dlgFormReport.eFormReportType.Report Then
            If m_dataSource Is Nothing Then
                m_dataSource = m_main
                m_catView = New DataView(m_dataSource)
            End If
        Else
            'Revisar si el grupo contiene campos del subnivel
            Dim existStep As Short = CheckGroupedColumns()

            ' Without steps, status comes from the process status column, so no join is needed.
            If existStep = 0 OrElse (existStep = 1 AndAlso Not Me.m_existSteps) Then
                m_dataSource = m_main
                SetGroupAndSummaryColumnsName(False)
            Else
                Select Case existStep
                    Case 1
                        m_dataSource = SourceTableWithStatus()
                    Case 2
                        m_dataSource = SourceTableWithPerson()
                    Case 3
                        m_dataSource = SourceTableWithStatusPerson()
                    Case 4
                        m_dataSource = SourceTableWithAction()
                    Case 5
                        m_dataSource = SourceTableWithStatusAction()
                    Case 6
                        m_dataSource = SourceTableWithPersonAction()
                    Case 7
                        m_dataSource = SourceTableWithStatusPersonAction()
                End Select
                ' True selects the physical step columns: grouped status becomes s2 and durations
                ' s7/s8. With False, status maps to p4 and durations to p5/p6.
                SetGroupAndSummaryColumnsName(True)
            End If
            m_catView = New DataView(m_dataSource)
        End If
    End Sub

    ''' <summary>
    ''' Points the logical descriptions at the physical columns of the current source. Grouped
    ''' status, approver and action are enabled and renamed. Ungrouped ones are disabled, reset to
    ''' their logical name and lose any filter. If a filter was removed, the custom filter is
    ''' rebuilt from the ones left. Duration summaries follow the same flag as status.
    ''' </summary>
    Private Sub SetGroupAndSummaryColumnsName(ByVal isStatus As Boolean)
        Dim existFilterStep As Boolean = False
        Dim i As Integer
        For i = 0 To m_groups.Count - 1
            Dim coldesc As ColumnDescription = CType(m_groups(i), ColumnDescription)
            If coldesc.ColumnNameOrig = cgStatus Then
                coldesc.ColumnName = CStr(IIf(isStatus, cStepStatus, cProcessStatus))
                coldesc.TemporaryDisable = False
                'Special cases
            ElseIf coldesc.ColumnNameOrig = cgApprover Then
                ' Approver and action only reach here with the joined table, because SetDatasource
                ' joins whenever either is grouped; so they always map to step columns.
                If coldesc.ColumnName <> cStepPerson Then coldesc.ColumnName = cStepPerson
                coldesc.TemporaryDisable = False
            ElseIf coldesc.ColumnNameOrig = cgAction Then
                If coldesc.ColumnName <> cStepAction Then coldesc.ColumnName = cStepAction
                coldesc.TemporaryDisable = False
            End If
            coldesc = Nothing
        Next

        For i = 0 To m_subGroups.Count - 1
            Dim coldesc As ColumnDescription = CType(m_subGroups(i), ColumnDescription)
            If coldesc.ColumnNameOrig = cgStatus Then
                coldesc.TemporaryDisable = True
                coldesc.ColumnName = coldesc.ColumnNameOrig
                If coldesc.Filter <> "" Then
                    coldesc.Filter = ""
                    coldesc.FilterDescription = ""
                    existFilterStep = True
                End If
            ElseIf coldesc.ColumnNameOrig = cgApprover Then
                coldesc.TemporaryDisable = True
                coldesc.ColumnName = coldesc.ColumnNameOrig
                If coldesc.Filter <> "" Then
                    coldesc.Filter = ""
                    coldesc.FilterDescription = ""
                    existFilterStep = True
                End If
            ElseIf coldesc.ColumnNameOrig = cgAction Then
                coldesc.TemporaryDisable = True
                coldesc.ColumnName = coldesc.ColumnNameOrig
                If coldesc.Filter <> "" Then
                    coldesc.Filter = ""
                    coldesc.FilterDescription = ""
                    existFilterStep = True
                End If
            End If
            coldesc = Nothing
        Next
        ' This runs before BuildCategoryTable assigns m_customFilter to the view, so the removed
        ' filters never reach the RowFilter.
        If existFilterStep Then Me.BuildFilterString()

        ' Summary entries are shared objects, so this renaming also changes m_summaryColumn when
        ' it points at a duration entry.
        For i = 0 To m_possibleSummary.Count - 1
            Dim colDesc As ColumnDescription = CType(m_possibleSummary(i), ColumnDescription)
            If colDesc.ColumnNameOrig = csDurationCal Then 'works for both, process and step reports
                colDesc.ColumnName = CStr(IIf(isStatus, cStepDurationC, cProcessDurationC))
            ElseIf colDesc.ColumnNameOrig = csDurationWork Then
                colDesc.ColumnName = CStr(IIf(isStatus, cStepDurationW, cProcessDurationW))
            End If
            colDesc = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the whole group tree. It sets the source and view, applies the custom filter,
    ''' empties or creates the group table, configures the grouping engine on the view, and walks
    ''' the engine's groups into m_groupDataTable and a new navigation bar. FilterDetailGrid depends
    ''' on the rows this creates.
    ''' </summary>
    Public Sub BuildCategoryTable()
        Me.SetDatasource()

        ' Must follow SetDatasource, which may replace the view and rebuild m_customFilter.
        m_catView.RowFilter = m_customFilter

        CreateGroupTable()

        Dim engine As New Engine

        engine.SetSourceList(m_catView)

        ' The record count needs no descriptor; BuildGroupDataTable reads group record counts
        ' instead. The name "BDblAgg" must match the one GetSummary uses there.
        If m_summaryColumn.ColumnName <> csNumber Then
            Dim summ As New SummaryDescriptor("BDblAgg", m_summaryColumn.ColumnName, SummaryType.DoubleAggregate)
            engine.TableDescriptor.Summaries.Add(summ)
        End If

        Dim i As Integer
        For i = 0 To m_groups.Count - 1
            ' Columns are added in m_groups order, so engine level 1 groups by m_groups(0), level
            ' 2 by m_groups(1), and so on, using the physical names set just before.
            engine.TableDescriptor.GroupedColumns.Add(CType(m_groups(i), ColumnDescription).ColumnName, ComponentModel.ListSortDirection.Ascending)
        Next

        Dim topGroup As Group = engine.Table.TopLevelGroup

        'Se construye cada nivel del menu
        m_bar = BuildGroupDataTable(topGroup, -1, m_groups.Count)

        ' The engine is needed only for the walk; its results live on in m_groupDataTable and
        ' m_bar.
        engine.Dispose()
        engine = Nothing
    End Sub

    ''' <summary>
    ''' Adds one row for group g under parentId, then recurses into its subgroups and returns a bar
    ''' for g with child bars. topLevel counts the levels still below: the root gets m_groups.Count
    ''' and each child one less, so a node's group column is m_groups(Count - topLevel - 1). With
    ''' two groups, root children get topLevel 1 and index 0, grandchildren topLevel 0 and index 1.
    ''' Parents are added before children because the percentages look up the root and parent rows.
    ''' </summary>
    Private Function BuildGroupDataTable(ByVal g As Group, ByVal parentId As Integer, ByVal topLevel As Integer) As NavigationBar
        Dim formatstring As String = ""
        Dim theBar As NavigationBar = Nothing
        Dim dr As DataRow = m_groupDataTable.NewRow

        If parentId = -1 Then
            dr.Item("Description") = My.Resources.RT_DREP_TXT0001     'Overview
        Else
            ' The category text uses the display format of the column this level groups by.
            formatstring = GetFormatForColumn(CType(m_groups(m_groups.Count - topLevel - 1), ColumnDescription).ColumnName)
            dr.Item("Description") = String.Format("{0:" & formatstring & "}", g.Category)
            dr.Item("Category") = g.Category
        End If

        ' For a numeric summary, Sum and Avg come from the engine's double aggregate. PAll is the
        ' share of the root total and PGroup the share of the parent total. For example, a root
        ' sum of 200, a parent sum of 80 and a group sum of 20 give PAll 10 and PGroup 25.
        If m_summaryColumn.ColumnName <> csNumber Then
            Dim sum As DoubleAggregateSummary = CType(g.GetSummary("BDblAgg"), DoubleAggregateSummary)
            dr.Item("Sum") = sum.Sum
            dr.Item("Avg") = sum.Average
            If parentId = -1 Then
                dr.Item("PAll") = 100
                dr.Item("PGroup") = 100
            Else
                ' Rows(0) is the root, because CreateGroupTable empties the table and the root row
                ' is added first.
                dr.Item("PAll") = sum.Sum / m_groupDataTable.Rows(0).Item("Sum") * 100
                dr.Item("PGroup") = sum.Sum / m_groupDataTable.Rows.Find(parentId).Item("Sum") * 100
            End If
        Else
            ' For the record count, Sum holds the group's record count and Avg is fixed at 1. The
            ' percentages use these counts the same way.
            dr.Item("Sum") = g.GetRecordCount
            dr.Item("Avg") = 1
            If parentId = -1 Then
                dr.Item("PAll") = 100
                dr.Item("PGroup") = 100
            Else
                dr.Item("PAll") = dr.Item("Sum") / m_groupDataTable.Rows(0).Item("Sum") * 100
                dr.Item("PGroup") = dr.Item("Sum") / m_groupDataTable.Rows.Find(parentId).Item("Sum") * 100
            End If
        End If

        ' dr(0) is the auto-increment Id that NewRow assigned; child rows use it as their
        ' ParentId.
        dr.Item("ParentId") = parentId
        m_groupDataTable.Rows.Add(dr)

        ' The copy takes every column except Id, so it gets its own Id, and its ParentId is the
        ' leaf row it copies.
        If topLevel = 0 Then        'It creates the "View All" row
            Dim r As DataRow = m_groupDataTable.NewRow()
            For i As Integer = 1 To m_groupDataTable.Columns.Count - 1
                r(i) = dr(i)
            Next
            r.Item("ParentId") = dr(0)
            m_groupDataTable.Rows.Add(r)
        End If

        ' Se llama recursivamente para construir el siguiente nivel
        If topLevel >= 0 Then
            Dim title As String
            If parentId = -1 Then
                title = My.Resources.RT_DREP_TXT0001
            Else
                Dim str1 As String = String.Format("{0:" & formatstring & "}", g.Category)
                ' Bar titles are cut to 30 characters plus "...", so a 35-character category shows
                ' as 33 characters.
                If str1.Length > 30 Then
                    title = str1.Substring(0, 30) & "..."
                Else
                    title = str1
                End If
            End If

            theBar = New NavigationBar(title)
            ' The Tag carries the group row Id, the key FilterDetailGrid looks up.
            theBar.Tag = dr(0)
        End If

        Dim sgList As GroupsInDetailsCollectionEnumerator = g.Groups.GetEnumerator

        While sgList.MoveNext
            Dim sg As Group = sgList.Current
            Dim childBar As NavigationBar = BuildGroupDataTable(sg, CInt(dr(0)), topLevel - 1)
            ' Child bars are attached in engine group order, which follows the ascending sort set
            ' in BuildCategoryTable.
            If Not childBar Is Nothing Then theBar.Bars.Add(childBar)
        End While

        Return theBar
    End Function

    ''' <summary>
    ''' Creates the schema only once. Later calls just clear the rows, keeping the Id primary key
    ''' that Rows.Find relies on.
    ''' </summary>
    Private Sub CreateGroupTable()
        If m_groupDataTable Is Nothing Then
            m_groupDataTable = New DataTable("GroupDataTable")

            Dim col As DataColumn
            col = m_groupDataTable.Columns.Add("Id", System.Type.GetType("System.Int32"))
            col.AutoIncrement = True

            col = m_groupDataTable.Columns.Add("Description", System.Type.GetType("System.String"))
            col = m_groupDataTable.Columns.Add("Sum", System.Type.GetType("System.Double"))
            col = m_groupDataTable.Columns.Add("Avg", System.Type.GetType("System.Double"))
            col = m_groupDataTable.Columns.Add("PAll", System.Type.GetType("System.Double"))
            col = m_groupDataTable.Columns.Add("PGroup", System.Type.GetType("System.Double"))
            col = m_groupDataTable.Columns.Add("ParentId", System.Type.GetType("System.Int32"))
            col = m_groupDataTable.Columns.Add("Category", System.Type.GetType("System.Object"))

            m_groupDataTable.PrimaryKey = New DataColumn() {m_groupDataTable.Columns("Id")}
        Else
            m_groupDataTable.Clear()
        End If
    End Sub

    ''' <summary>
    ''' String values are quoted with apostrophes doubled for the DataView expression syntax. A date
    ''' matches the whole day, from d up to the next midnight. For example, 3 March gives &gt;=
    ''' #03/03/yyyy# and &lt; #03/04/yyyy#. A Double is compared with its round-trip invariant text,
    ''' and a null with IS NULL. Any other type gives an empty condition.
    ''' </summary>
    Private Function BuildFilterString(ByVal column As String, ByVal value As Object) As String
        If TypeOf value Is String Then
            Return column & "='" & CStr(value).Replace("'", "''") & "'"
        ElseIf TypeOf value Is Date Then
            Dim d As DateTime = CDate(value).Date
            ' In a custom format, "/" prints the culture's date separator, so a culture using "."
            ' would print that instead. The Replace turns those points back into slashes.
            Return String.Format("[{0}]>=#{1:MM/dd/yyyy}# and [{0}]< #{2:MM/dd/yyyy}#", column, d, d.AddDays(1)).Replace(".", "/")
        ElseIf TypeOf value Is Double Then
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "[{0}]={1:R}", column, value)
        ElseIf IsDBNull(value) Then
            Return String.Format("[{0}] IS NULL", column)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Turns a group row Id into a filter on the shared view and returns the path as text. It walks
    ''' from the row up to the root collecting Ids, then goes from the top level down, pairing each
    ''' ancestor's Category with that level's group column. For a grandchild in a tree grouped by
    ''' status then approver, level is 1, the filter is the status condition AND the approver
    ''' condition, and the description is the two category texts joined by " / ". Throws
    ''' ApplicationException when the Id is unknown.
    ''' </summary>
    Public Function FilterDetailGrid(ByVal currentId As Integer) As String
        Dim dataR As DataRow = m_groupDataTable.Rows.Find(currentId)
        Dim strFilterDescription As String = ""

        If dataR Is Nothing Then Throw New ApplicationException(My.Resources.RT_DREP_ERR0001)

        Dim level As Short = -1
        Dim parentIds As New ArrayList

        ' The root has ParentId -1, so the walk stops there without collecting it. Picking the
        ' root leaves level at -1, giving no path filter.
        While CInt(dataR.Item("ParentId")) >= 0
            level += 1
            parentIds.Add(dataR.Item("Id"))
            dataR = m_groupDataTable.Rows.Find(dataR.Item("ParentId"))
        End While

        Dim newFilter As String = ""

        For i As Short = 0 To level
            ' parentIds holds the picked row first and the top ancestor last, so index level - i
            ' visits them top down while i indexes m_groups.
            Dim subLevelDescription As String = CStr(m_groupDataTable.Rows.Find(parentIds(level - i)).Item("Description"))
            newFilter = newFilter + IIf(newFilter = "", "", " AND ") & _
                                    BuildFilterString(CType(m_groups(i), ColumnDescription).ColumnName, m_groupDataTable.Rows.Find(parentIds(level - i)).Item("Category"))

            strFilterDescription = strFilterDescription + IIf(strFilterDescription = "", subLevelDescription, " / " & subLevelDescription)
        Next

        ' Names the group column of the level below the picked row, or the last group column when
        ' the row is at the deepest level.
        If level = m_groups.Count - 1 Then
            m_currentGroupColumnsCaptions = CType(m_groups(level), ColumnDescription).ColumnCaption
        Else
            m_currentGroupColumnsCaptions = CType(m_groups(level + 1), ColumnDescription).ColumnCaption
        End If

        ' The custom filter and the path filter are ANDed, each wrapped in parentheses, so an OR
        ' inside the custom filter stays inside its own part.
        If m_customFilter = "" Then
            m_catView.RowFilter = newFilter
        Else
            If newFilter = "" Then
                m_catView.RowFilter = m_customFilter
            Else
                m_catView.RowFilter = String.Format("({0}) AND ({1})", m_customFilter, newFilter)
            End If
        End If

        Return strFilterDescription
    End Function

    ''' <summary>
    ''' Chooses a display pattern for the computed value. Percentages always get two decimals. A sum
    ''' uses the summary column's own format, or "#0" for the record count. An average of the count
    ''' gets two decimals, and an average of a column formatted "#0" is widened to "#0.00" to keep
    ''' fractions.
    ''' </summary>
    Public Function GetFormatForSummaryColumn() As String
        Select Case currentFunction
            Case CalcFunction.PAll, CalcFunction.PGroup
                Return "#0.00"
            Case CalcFunction.Sum
                If m_summaryColumn.ColumnName = csNumber Then
                    Return "#0"
                Else
                    Return GetFormatForColumn(CurrentSummaryColumn.ColumnName)
                End If
            Case CalcFunction.Avg
                If m_summaryColumn.ColumnName = csNumber Then
                    Return "#0.00"
                Else
                    Dim summaryCol As String = GetFormatForColumn(CurrentSummaryColumn.ColumnName)
                    If summaryCol = "#0" Then
                        Return "#0.00"
                    Else
                        Return summaryCol
                    End If
                End If
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Both overloads read m_dataSource, so they work only after SetDatasource has run through
    ''' BuildCategoryTable.
    ''' </summary>
    Public Function GetFormatForColumn(ByVal columnId As Integer) As String
        Return GetFormat(m_dataSource.Columns(columnId).DataType.Name, m_dataSource.Columns(columnId).ExtendedProperties)
    End Function

    Public Function GetFormatForColumn(ByVal columnName As String) As String
        Return GetFormat(m_dataSource.Columns(columnName).DataType.Name, m_dataSource.Columns(columnName).ExtendedProperties)
    End Function

    Public Function GetHeaderForColumn(ByVal columnId As Integer) As String
        Return m_dataSource.Columns(columnId).Caption
    End Function

    ''' <summary>
    ''' Reads the column's "format" extended property, using an empty code when it is missing.
    ''' </summary>
    Private Function GetFormat(ByVal typeName As String, ByVal ps As PropertyCollection) As String
        Dim format As String = ""
        If ps.ContainsKey("format") Then format = CStr(ps("format"))
        Return GetFormat(typeName, format)
    End Function

    ''' <summary>
    ''' Maps a format code and type name to a .NET format pattern. Duration codes "m0" to "m3" are
    ''' returned unchanged for any type. Dates use the application culture: "" or "D" gives short
    ''' date, "DT" date and time, "T" time. For Doubles, "F0" to "F4" give fixed decimals, "" gives
    ''' two, and "C" adds thousands separators; "F1" gives "#0.0", showing 3.14159 as 3.1. Strings,
    ''' other types and unknown codes give "".
    ''' </summary>
    Private Function GetFormat(ByVal typeName As String, ByVal customFormat As String) As String
        Select Case customFormat
            Case "m0", "m1", "m2", "m3" ' Duration types
                Return customFormat
        End Select

        Dim dformat As String = ""
        Dim fromApp As System.Globalization.DateTimeFormatInfo = My.Application.Culture.DateTimeFormat

        Select Case typeName
            Case "String"
                dformat = ""
            Case "DateTime"
                Select Case customFormat
                    Case "", "D"
                        dformat = fromApp.ShortDatePattern
                    Case "DT"
                        dformat = fromApp.ShortDatePattern & " " & fromApp.ShortTimePattern
                    Case "T"
                        dformat = fromApp.ShortTimePattern
                End Select
            Case "Double"
                Select Case customFormat
                    Case "F0"
                        dformat = "#0"
                    Case "F1"
                        dformat = "#0.0"
                    Case "", "F2"
                        dformat = "#0.00"
                    Case "F3"
                        dformat = "#0.000"
                    Case "F4"
                        dformat = "#0.0000"
                    Case "C"
                        dformat = "#,##0.00"
                End Select
            Case Else

        End Select
        Return dformat
    End Function

    ''' <summary>
    ''' Reads from m_dataSource, so after a join the step date columns report String.
    ''' </summary>
    Public Function ColumnDataType(ByVal columnName As String) As Type
        Return m_dataSource.Columns(columnName).DataType
    End Function

    ''' <summary>
    ''' Returns the column's distinct values read as strings and ordered by value. It scans the
    ''' whole m_dataSource, not the filtered view.
    ''' </summary>
    Public Function ColumnValues(ByVal columnName As String) As List(Of String)
        Dim stringList = From r In m_dataSource.AsEnumerable Order By r.Field(Of String)(columnName) Select r.Field(Of String)(columnName) Distinct
        Return stringList.ToList
    End Function

    ''' <summary>
    ''' Picks the typed Field accessor by column type, so Double and DateTime values compare by
    ''' value rather than as text; any other type is read as String. It scans the whole source and
    ''' ignores the view's filter.
    ''' </summary>
    Public Function MaxColumnValue(ByVal columnName As String) As Object
        Select Case Me.ColumnDataType(columnName)
            Case GetType(System.Double)
                Return (From r In m_dataSource.AsEnumerable Select r.Field(Of Double)(columnName)).Max
            Case GetType(System.DateTime)
                Return (From r In m_dataSource.AsEnumerable Select r.Field(Of DateTime)(columnName)).Max
            Case Else
                Return (From r In m_dataSource.AsEnumerable Select r.Field(Of String)(columnName)).Max
        End Select
    End Function

    ''' <summary>
    ''' Uses the same type dispatch as MaxColumnValue, returning the smallest value instead.
    ''' </summary>
    Public Function MinColumnValue(ByVal columnName As String) As Object
        Select Case Me.ColumnDataType(columnName)
            Case GetType(System.Double)
                Return (From r In m_dataSource.AsEnumerable Select r.Field(Of Double)(columnName)).Min
            Case GetType(System.DateTime)
                Return (From r In m_dataSource.AsEnumerable Select r.Field(Of DateTime)(columnName)).Min
            Case Else
                Return (From r In m_dataSource.AsEnumerable Select r.Field(Of String)(columnName)).Min
        End Select
    End Function

    ''' <summary>
    ''' Joins every non-empty column filter, each wrapped in parentheses, with the AND or OR chosen
    ''' in FilterOperator, and stores the result as the custom filter. For example, filters "a" and
    ''' "b" with OR give "(a) OR (b)". The result reaches the view on the next BuildCategoryTable or
    ''' FilterDetailGrid call.
    ''' </summary>
    Public Sub BuildFilterString()
        Dim carry As String = ""
        Dim col As ColumnDescription

        For Each col In FilterColumns
            If col.Filter <> "" Then
                If carry = "" Then
                    carry = String.Format("({0})", col.Filter)
                Else
                    carry = carry & BoolOperator() & String.Format("({0})", col.Filter)
                End If
            End If
        Next
        m_customFilter = carry
    End Sub

    ''' <summary>
    ''' With forDisplayOnly, the operator comes from localized resource text. Otherwise it is the
    ''' expression keyword padded with spaces.
    ''' </summary>
    Private Function BoolOperator(Optional ByVal forDisplayOnly As Boolean = False) As String
        If forDisplayOnly Then
            Return " " & IIf(FilterOperator = eFilterOperator._And, My.Resources.RT_FFIL_TXT0006, My.Resources.RT_FFIL_TXT0007) & " "
        Else 'Remember the SQL function is case insesitive
            Return CStr(IIf(FilterOperator = eFilterOperator._And, " AND ", " OR "))
        End If
    End Function

    ''' <summary>
    ''' Builds a readable form of the same filters. String columns show "caption=description" and
    ''' other types show "caption description", joined by the localized operator and prefixed with
    ''' "Filter: ". Returns "" when no filter is set. Each type is looked up in m_dataSource, so the
    ''' source must exist.
    ''' </summary>
    Public Function BuildFilterStringDisplay() As String
        Dim carry As String = ""
        Dim col As ColumnDescription
        For Each col In FilterColumns
            If col.Filter <> "" Then
                Dim tp As Type = ColumnDataType(col.ColumnName)
                If tp Is GetType(System.String) Then
                    If carry = "" Then
                        carry = "Filter: " & String.Format("{0}={1}", col.ColumnCaption, col.FilterDescription)
                    Else
                        carry = carry & BoolOperator(True) & String.Format("{0}={1}", col.ColumnCaption, col.FilterDescription)
                    End If
                Else
                    If carry = "" Then
                        carry = "Filter: " & String.Format("{0} {1}", col.ColumnCaption, col.FilterDescription)
                    Else
                        carry = carry & BoolOperator(True) & String.Format("{0} {1}", col.ColumnCaption, col.FilterDescription)
                    End If
                End If
            End If
        Next
        Return carry
    End Function

    ''' <summary>
    ''' Chooses how BuildFilterString joins the column filters.
    ''' </summary>
    Public Enum eFilterOperator As Integer
        _And = 0
        _Or = 1
    End Enum

    ''' <summary>
    ''' The values double as indexes into FunctionsTitles. GetFormatForSummaryColumn formats PAll
    ''' and PGroup as two-decimal percentages.
    ''' </summary>
    Public Enum CalcFunction As Integer
        Sum = 0
        Avg = 1
        PAll = 2
        PGroup = 3
    End Enum

End Class
