Imports System.Windows.Forms
Imports Syncfusion.Windows.Forms


Public Class dlgFormSettings

    ''' <summary>
    ''' the Report
    ''' </summary>
    ''' <remarks></remarks>
    Private m_report As Report

    ''' <summary>
    ''' Must be set before the dialog is shown, because Load reads m_report straight away.
    ''' </summary>
    Public Property report() As Report
        Get
            Return m_report
        End Get
        Set(ByVal value As Report)
            m_report = value
        End Set
    End Property

    ''' <summary>
    ''' set the string for each components
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadComponentsString()

        'set the title common
        btnOK.Text = My.Resources.RT_COMM_BTN_OK
        btnCancel.Text = My.Resources.RT_COMM_BTN_CANCEL

        'string specific to this window
        GradientLabel2.Text = My.Resources.RT_FSET_TXT0002
        btnDown.Text = My.Resources.RT_FSET_TXT0004
        btnUp.Text = My.Resources.RT_FSET_TXT0003
        btnMoveLeft.Text = My.Resources.RT_FSET_TXT0005
        btnMoveRight.Text = My.Resources.RT_FSET_TXT0006
        Label2.Text = My.Resources.RT_FSET_TXT0007
        Label1.Text = My.Resources.RT_FSET_TXT0008
        GradientLabel1.Text = My.Resources.RT_FSET_TXT0009
        Label4.Text = My.Resources.RT_FSET_TXT0010
        Label3.Text = My.Resources.RT_FSET_TXT0009

        ' the title of the windows
        Me.Text = My.Resources.RT_COMM_TXT0007

    End Sub

    '**************************************************************************
    ' List to select the current sorting order 
    ' and the list of unselected colmns
    '**************************************************************************
    Private sourceList As ArrayList
    Private targetList As ArrayList

    ''' <summary>
    ''' Init target list
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitTargetList()
        ' Clearing DataSource first makes the box read the ArrayList again, since an ArrayList
        ' raises no change events. An empty list is left unbound. A new BindingContext gives the
        ' box a new CurrencyManager, since the old one keeps its position when the list shrank.
        listBoxTarget.DataSource = Nothing
        If targetList.Count > 0 Then
            listBoxTarget.BindingContext = New BindingContext()
            listBoxTarget.DataSource = targetList
            listBoxTarget.ValueMember = "ColumnName"
            listBoxTarget.DisplayMember = "ColumnCaption"
        End If
    End Sub

    ''' <summary>
    ''' Init source list
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitSourceList()

        ' init List colunm box (with a new BindingContext, as in InitTargetList)
        listBoxSource.DataSource = Nothing
        If sourceList.Count > 0 Then
            listBoxSource.BindingContext = New BindingContext()
            listBoxSource.DataSource = sourceList
            listBoxSource.ValueMember = "ColumnName"
            listBoxSource.DisplayMember = "ColumnCaption"
        End If
    End Sub

    ''' <summary>
    ''' Counts _a1 as 1 and _a2 as 2, so Num tells which are grouped: 0 none, 1 only _a1, 2 only
    ''' _a2, 3 both. Returns True for none, or for only _a1 when the report has no steps; any case
    ''' with _a2 returns False.
    ''' </summary>
    Private Function ShowOnlyMainTable() As Boolean

        Dim Num As Short = 0
        Dim Cpt As Integer
        For Cpt = 0 To targetList.Count - 1
            If CType(targetList(Cpt), ColumnDescription).ColumnNameOrig = Report.cgStatus Then Num = CType(Num + 1, Short)
            If CType(targetList(Cpt), ColumnDescription).ColumnNameOrig = Report.cgApprover Then Num = CType(Num + 2, Short)
        Next
        If Num <> 0 Then
            If Num = 1 Then
                'If Return True to Show Only the main table, Must test if not One Steps
                If m_report.ExistSteps = True Then Return False
            Else
                Return False
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' Init the list of summary columns
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitSummaryColumn()

        ' Init summary column  box
        'if report type is statistic analysing reports Or Return True
        ' Show columns Of all tables used (Summary Step Column p7 in report type step Or Main table = Step not used)
        If m_report.ReportType = dlgFormReport.eFormReportType.ProcessAnalyse AndAlso ShowOnlyMainTable() = False Then
            'Show different columns of summary
            Dim listSummary As ArrayList = m_report.SummaryColumns
            Dim cpt As Short
            For cpt = 0 To listSummary.Count - 1
                ' if Column is Summary Step (p7)
                If CType(listSummary(cpt), ColumnDescription).ColumnName = Report.cProcessNumSteps Then
                    report.summaryNumStep = CType(listSummary(cpt), ColumnDescription)
                    Exit For
                End If
            Next cpt
            ' The p7 column is held in summaryNumStep while it is out of the list, so the Else
            ' branch can put it back. If p7 was already taken out on an earlier call, the loop
            ' finds nothing and the held value is kept.
            If Not (report.summaryNumStep Is Nothing) Then listSummary.Remove(report.summaryNumStep)
            listSummary = Nothing
        ElseIf Not (report.summaryNumStep Is Nothing) Then
            ' Unlike the group lists, the report's SummaryColumns is edited in place here, before
            ' OK is pressed.
            m_report.SummaryColumns.Add(report.summaryNumStep)
            'Step Only
            report.summaryNumStep = Nothing
        End If
        ' init List colunm box
        cbCatSumColumn.DataSource = Nothing
        cbCatSumColumn.DataSource = m_report.SummaryColumns
        cbCatSumColumn.ValueMember = "ColumnName"
        cbCatSumColumn.DisplayMember = "ColumnCaption"

        ' p7 is no longer in the list, so IndexOf would give -1. The first column is chosen and
        ' made current instead.
        If m_report.CurrentSummaryColumn.ColumnName = Report.cProcessNumSteps AndAlso Not report.summaryNumStep Is Nothing Then
            cbCatSumColumn.SelectedIndex = 0
            cbCatSumColumn.Text = CType(cbCatSumColumn.SelectedItem, ColumnDescription).ColumnCaption
            m_report.CurrentSummaryColumn = CType(cbCatSumColumn.SelectedItem, ColumnDescription)
        Else
            ' If the current column is not in the list, IndexOf gives -1 and the box shows no
            ' selection.
            cbCatSumColumn.SelectedIndex = m_report.SummaryColumns.IndexOf(m_report.CurrentSummaryColumn)
        End If


    End Sub


    Private Sub initFunctions()
        cbFunction.DataSource = Report.FunctionsTitles
        ' currentFunction is an index into FunctionsTitles and must be -1 or in range, or the
        ' ComboBox throws.
        cbFunction.SelectedIndex = m_report.currentFunction
    End Sub

    ''' <summary>
    ''' Initialises the settings to display
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initializeSettings()
        InitSourceList()
        InitTargetList()
        InitSummaryColumn()
        initFunctions()
    End Sub

    '*******************************************************************************
    'Procedure to init the window from the element of the report
    'each element which currently run on the letterhead is added
    '*******************************************************************************
    Private Sub dlgFormSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadComponentsString()
        ' Clone is a shallow copy. The ColumnDescription items are shared with the report, but
        ' adding, removing or reordering stays local until OK.
        sourceList = m_report.UnSelectedGroups.Clone 'Copy to not change the report
        targetList = m_report.CurrentGroups.Clone 'Copy to not change the report
        initializeSettings()
        listBoxSource.Focus()

    End Sub

    Private Sub btnMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveRight.Click
        Dim selectedIndex As Integer = listBoxSource.SelectedIndex

        If (selectedIndex >= 0) Then
            Dim col As ColumnDescription = CType(listBoxSource.SelectedItem, ColumnDescription)
            Dim index As Integer = listBoxTarget.SelectedIndex
            If (index >= 0) Then
                ' Inserts just after the selected target row, or appends when no row is selected.
                targetList.Insert(index + 1, col)
            Else
                targetList.Add(col)
            End If

            sourceList.Remove(col)

            InitSourceList()
            InitTargetList()
            ' if Column is _a1 or _a2 reinit
            If col.ColumnNameOrig = Report.cgStatus Or col.ColumnNameOrig = Report.cgApprover Then
                ' Moving _a1 or _a2 changes what ShowOnlyMainTable returns, and so whether p7 is
                ' offered.
                InitSummaryColumn()
            End If
        End If
    End Sub

    Private Sub btnMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLeft.Click
        Dim selectedIndex As Integer = listBoxTarget.SelectedIndex
        If (selectedIndex >= 0) Then
            Dim col As ColumnDescription = CType(listBoxTarget.SelectedItem, ColumnDescription)
            Dim index As Integer = listBoxSource.SelectedIndex
            sourceList.Add(col)
            targetList.Remove(col)

            InitSourceList()
            InitTargetList()
            ' Selection dans la liste source la colonne qui viens juste de se faire déplacée
            listBoxSource.SelectedIndex = sourceList.Count - 1
            ' if Column is _a1 or _a2 reinit
            If col.ColumnNameOrig = Report.cgStatus Or col.ColumnNameOrig = Report.cgApprover Then
                InitSummaryColumn()
            End If
        End If
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim selectedIndex As Integer = listBoxTarget.SelectedIndex
        ' Index 0 is already the top row.
        If (selectedIndex > 0) Then
            Dim col As ColumnDescription = CType(listBoxTarget.SelectedItem, ColumnDescription)
            targetList.Remove(col)
            ' After Remove the list is one shorter, so selectedIndex - 1 is still a valid
            ' position.
            targetList.Insert(selectedIndex - 1, col)
            InitTargetList()
            listBoxTarget.SelectedIndex = selectedIndex - 1
        End If
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim selectedIndex As Integer = listBoxTarget.SelectedIndex
        If (selectedIndex >= 0) Then
            If selectedIndex < (targetList.Count - 1) Then
                Dim col As ColumnDescription = CType(listBoxTarget.SelectedItem, ColumnDescription)
                targetList.Remove(col)
                ' Example with 4 rows, index 2: after Remove there are 3 rows, and Insert at 3
                ' appends.
                targetList.Insert(selectedIndex + 1, col)
                InitTargetList()
                listBoxTarget.SelectedIndex = selectedIndex + 1
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' btnOK has no DialogResult of its own, so the dialog stays open until DialogResult is set
        ' below.
        If targetList.Count = 0 Then
            MsgBox(My.Resources.RT_FSET_TXT0001, MsgBoxStyle.Exclamation)
        Else
            ' With no selection (the current column is not in the list) the current column stays.
            If cbCatSumColumn.SelectedItem IsNot Nothing Then m_report.CurrentSummaryColumn = CType(cbCatSumColumn.SelectedItem, ColumnDescription)
            m_report.currentFunction = cbFunction.SelectedIndex
            ' group
            m_report.CurrentGroups.Clear()
            Dim cpt As Integer
            For cpt = 0 To targetList.Count - 1
                m_report.CurrentGroups.Add(targetList(cpt))
            Next cpt
            ' sort
            m_report.UnSelectedGroups.Clear()
            For cpt = 0 To sourceList.Count - 1
                m_report.UnSelectedGroups.Add(sourceList(cpt))
            Next
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub cbCatSumColumn_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCatSumColumn.SelectionChangeCommitted
        m_report.CurrentSummaryColumn = CType(cbCatSumColumn.SelectedItem, ColumnDescription)
    End Sub

End Class
