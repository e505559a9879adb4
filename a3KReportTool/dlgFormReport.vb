''' <summary>
''' A dialog that fills a list view with either report definitions or saved reports, depending on
''' the mode passed to the constructor. After it closes with OK, the caller reads the chosen item
''' back through ReportName and InputParameters. The Load handler builds the list; in Report and
''' ProcessAnalyse modes it also creates a cInputReport control hosted in gpControl, while Open mode
''' creates none and hides that panel. Selecting an item enables OK and shows the input panel only
''' when the item's second column reads "1". OK closes the dialog only if the input control, when
''' present, accepts its values.
''' </summary>
Public Class dlgFormReport
    Public Enum eFormReportType
        Report = 1
        ProcessAnalyse
        Open
    End Enum

    Private reportDefinitions As a3KReportTool.ReportDefinitions
    Private savedReports As a3KReportTool.SavedReports
    ''' <summary>
    ''' Set only in the constructor and read only by the Load handler, so the mode cannot change
    ''' once the form is built.
    ''' </summary>
    Private m_FormReportType As eFormReportType

    Public Sub New(ByVal formReportType As eFormReportType)
        MyBase.New()
        InitializeComponent()
        Me.m_FormReportType = formReportType
    End Sub

    Public ReadOnly Property InputParameters() As Hashtable
        Get

            ' Gives Nothing in Open mode, where no input control is created, or when the control
            ' does not implement inputInterface.
            Dim ipInterface As inputInterface = TryCast(Me.inputControl, inputInterface)

            If (ipInterface IsNot Nothing) Then
                Return ipInterface.GetInputParameters
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property ReportName() As String
        Get
            If (lvPorocila.SelectedItems.Count() > 0 AndAlso inputControl IsNot Nothing) Then
                ' The result is the selected item's text followed by the input control's string
                ' form, so in Open mode, with no input control, it is always empty.
                Return lvPorocila.SelectedItems(0).Text & CType(Me.inputControl, inputInterface).toString
            Else
                Return ""
            End If
        End Get
    End Property

    Private Sub LoadComponentsString()
        Me.btnOK.Text = Global.a3KReportTool.My.Resources.RT_COMM_BTN_OK
        Me.btnCancel.Text = Global.a3KReportTool.My.Resources.RT_COMM_BTN_CANCEL

        Me.GradientLabel1.Text = Global.a3KReportTool.My.Resources.RT_FREP_TXT0005
        Me.GradientLabel2.Text = Global.a3KReportTool.My.Resources.RT_FREP_TXT0003
        Me.lblIzbranoPorocilo.Text = Global.a3KReportTool.My.Resources.RT_FREP_TXT0004
    End Sub

    Private Sub dlgFormReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' OK stays disabled until the selection-changed handler reports a selected item.
        Me.btnOK.Enabled = False
        Me.lvPorocila.SuspendLayout()

        LoadComponentsString()

        Me.lvPorocila.Items.Clear()

        Select Case m_FormReportType
            Case eFormReportType.Open
                Me.GradientLabel2.Text = Global.a3KReportTool.My.Resources.RT_FREP_TXT0001

                Me.GradientLabel1.Visible = False
                Me.gpControl.Visible = False

                ' These fixed widths let the list side fill the space left by the hidden label and
                ' input panel.
                Me.GradientPanel2.Width = 597
                Me.GradientLabel2.Width = 597

                Me.txtIzbranoPorocilo.Width = 551

                Me.Text = Global.a3KReportTool.My.Resources.RT_FREP_TXT0002

                LoadOpenReports()

            Case eFormReportType.ProcessAnalyse
                Me.Text = Global.a3KReportTool.My.Resources.RT_MAIN_TXT0003

                Me.inputControl = New a3KReportTool.cInputReport
                Me.inputControl.Dock = DockStyle.Fill

                Me.gpControl.Controls.Add(Me.inputControl)
                Me.gpControl.Visible = False

                LoadNewReportDefinitions(a3KReportTool.ReportDefinitions.eReportDefinitionsType.ProcessAnalyse)

            Case eFormReportType.Report
                Me.Text = Global.a3KReportTool.My.Resources.RT_MAIN_TXT0002

                Me.inputControl = New a3KReportTool.cInputReport
                Me.inputControl.Dock = DockStyle.Fill

                Me.gpControl.Controls.Add(Me.inputControl)
                Me.gpControl.Visible = False

                LoadNewReportDefinitions(a3KReportTool.ReportDefinitions.eReportDefinitionsType.Report)
        End Select

        Me.lvPorocila.ResumeLayout()
    End Sub

    Private Sub LoadNewReportDefinitions(ByVal reportDefinitionsType As a3KReportTool.ReportDefinitions.eReportDefinitionsType)
        reportDefinitions = New a3KReportTool.ReportDefinitions(reportDefinitionsType)

        For Each de As DictionaryEntry In reportDefinitions

            ' Each definition value must contain a '#'; for example "Sales#1" gives item text
            ' "Sales" and a second column "1", which later makes the input panel show.
            Dim sArr() As String = CType(de.Value, String).Split("#"c)
            Dim lv As ListViewItem

            ' The image index is the definitions type's numeric value minus one, so each type gets
            ' its own icon.
            lv = lvPorocila.Items.Add(sArr(0), reportDefinitionsType - 1)
            lv.SubItems.Add(sArr(1))

            lv.Tag = de.Key

        Next

    End Sub

    Private Sub LoadOpenReports()
        savedReports = New a3KReportTool.SavedReports


        For Each de As DictionaryEntry In savedReports

            Dim s As String = de.Value.ToString
            ' The first character must be a digit and becomes the image index; the rest is the
            ' text, so "2Monthly" shows "Monthly" with image 2.
            Dim sT As Integer = CInt(s.Substring(0, 1))
            Dim sTxt As String = s.Substring(1, s.Length - 1)
            Dim lv As ListViewItem

            lv = lvPorocila.Items.Add(sTxt, sT)
            lv.Tag = de.Key
        Next


    End Sub

    Private Sub lvPorocila_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvPorocila.ItemSelectionChanged
        Me.btnOK.Enabled = e.IsSelected

        If e.IsSelected Then
            Me.txtIzbranoPorocilo.Text = e.Item.Text

            ' Saved reports have no second column, so for them the input panel stays hidden.
            Me.gpControl.Visible = (e.Item.SubItems.Count > 1) AndAlso (e.Item.SubItems(1).Text = "1")
        Else
            Me.txtIzbranoPorocilo.Text = ""

            Me.gpControl.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If (Me.lvPorocila.SelectedItems.Count > 0) Then
            If Me.inputControl IsNot Nothing Then
                Dim ipInterface As inputInterface = TryCast(Me.inputControl, inputInterface)
                ' If the input control rejects its values, no result is set and the dialog stays
                ' open.
                If (ipInterface.checkInputValues()) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                ' With no input control, any selection closes the dialog with OK.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
End Class
