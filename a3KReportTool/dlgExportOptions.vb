''' <summary>
''' Dialog that collects export settings for a report: a target .xls file name, radio-button and
''' check-box choices, and a grid of the report's summary columns where column 5 picks a function
''' from a combo box. On Load, captions come from resources, the function lookup table is built, the
''' grid is bound to m_report.SummaryColumns and styled, and a default file name is set. The rb1
''' handler is then run once, so the grid and grb2 match rb1's starting state. OK only sets
''' DialogResult.
''' </summary>
Public Class dlgExportOptions

    Private m_report As Report
    ''' <summary>
    ''' Lookup table for the grid's function combo column; createFunctionTable builds it once, and
    ''' every later call reuses it.
    ''' </summary>
    Private m_functionTable As DataTable

    Public Sub New(ByVal report As Report)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_report = report

    End Sub

    Public Property report() As Report
        Get
            Return m_report
        End Get
        Set(ByVal value As Report)
            m_report = value
        End Set
    End Property

    Private Sub LoadComponentsString()
        grb1.Text = My.Resources.RT_FEXOPT_GRB1TEXT
        grb2.Text = My.Resources.RT_FEXOPT_GRB2TEXT

        rb1.Text = My.Resources.RT_FEXOPT_RB1TEXT
        rb2.Text = My.Resources.RT_FEXOPT_RB2TEXT
        rb3.Text = My.Resources.RT_FEXOPT_RB3TEXT

        lbl1.Text = My.Resources.RT_FEXOPT_LBL1TEXT
        Me.Text = My.Resources.RT_FEXOPT_FRMTEXT
        cb1.Text = My.Resources.RT_FEXOPT_CB1TEXT


        btnOK.Text = My.Resources.RT_COMM_BTN_OK
        btnCancel.Text = My.Resources.RT_COMM_BTN_CANCEL
    End Sub

    Private Sub dlgExportOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SuspendLayout()

        LoadComponentsString()
        createFunctionTable()
        ' The column indexes below depend on the field order that SummaryColumns exposes to the
        ' grid.
        GridDataBoundGrid1.DataSource = m_report.SummaryColumns
        With GridDataBoundGrid1.DataBoundGridModel.ColStyles(5)
            .CellType = "ComboBox"
            .DropDownStyle = CType(3, Syncfusion.Windows.Forms.Grid.GridDropDownStyle)
            .ChoiceList = Nothing
            .DataSource = m_functionTable
            .ValueMember = "Id"
            .DisplayMember = "Title"
        End With

        GridDataBoundGrid1.DataBoundGridModel.ColStyles(2).ReadOnly = True
        GridDataBoundGrid1.Binder.InternalColumns(1).HeaderText = My.Resources.RT_FFIL_TXT0001
        GridDataBoundGrid1.Binder.InternalColumns(3).HeaderText = My.Resources.RT_FFIL_TXT0002
        GridDataBoundGrid1.Binder.InternalColumns(4).StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left

        GridDataBoundGrid1.Model.HideCols(1) = True
        GridDataBoundGrid1.Model.HideCols(3) = True
        GridDataBoundGrid1.Model.HideCols(4) = True

        ' Column 5 takes the remaining width: grid width minus the total of columns 0 to 4, minus
        ' 2. For example, a 400-wide grid whose columns 0 to 4 total 250 gets 148.
        GridDataBoundGrid1.Model.ColWidths(5) = GridDataBoundGrid1.Width - GridDataBoundGrid1.Model.ColWidths.GetTotal(0, 4) - 2
        ' The name is "exp" plus a yyMMdd-HHmmss timestamp, so each opening gets a fresh default
        ' name in My Documents.
        txtFileNameExp.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), String.Format("exp{0:yyMMdd-HHmmss}.xls", Now))

        ' The handler is called directly because setting up the form does not raise CheckChanged
        ' for the initial state.
        rb1_CheckChanged(rb1, New EventArgs)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub createFunctionTable()
        If m_functionTable Is Nothing Then
            m_functionTable = New DataTable("FunctionsTable")

            Dim c As DataColumn = m_functionTable.Columns.Add("Id", Type.GetType("System.Int32"))
            c = m_functionTable.Columns.Add("Title", Type.GetType("System.String"))
            ' Making Id the primary key makes the table reject duplicate ids.
            m_functionTable.PrimaryKey = New DataColumn() {m_functionTable.Columns("Id")}

            Dim r As DataRow
            r = m_functionTable.NewRow
            ' Id -1 is an extra first entry titled from resources. The other ids are 0-based
            ' positions in Report.FunctionsTitles, so an id maps straight back to its title index.
            r(0) = -1
            r(1) = My.Resources.RT_MAIN_TXT0019

            m_functionTable.Rows.Add(r)

            For i As Integer = 0 To Report.FunctionsTitles.Length - 1
                r = m_functionTable.NewRow
                r(0) = i
                r(1) = Report.FunctionsTitles(i)

                m_functionTable.Rows.Add(r)
            Next

        End If

    End Sub

    Private Sub ButtonEditChildButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEditChildButton1.Click
        Using dlg As New SaveFileDialog
            dlg.Filter = "Files(*.xls)|*.xls"
            dlg.DefaultExt = ".xls"
            dlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ' The dialog starts from the current text, and the box changes only if the user
            ' confirms with OK.
            dlg.FileName = txtFileNameExp.Text

            If dlg.ShowDialog() = DialogResult.OK Then
                txtFileNameExp.Text = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub rb1_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckChanged
        ' The grid and grb2 are shown only while rb1 is unchecked.
        GridDataBoundGrid1.Visible = Not rb1.Checked
        grb2.Visible = Not rb1.Checked
    End Sub
End Class
