' A date filter dialog. The caller sets ColumnName and optionally SelectedString, then shows the
' form. On load, an earlier filter string is parsed back into the comparison choice and the two
' pickers. On OK, these become a filter expression with #MM/dd/yyyy# literals plus a localized
' display text. Combo index 0 means >=, 1 means <=, and 2 means a range that uses both pickers.
Imports Syncfusion.Windows.Forms.Tools

Public Class dlgFormPickDate
    ''' <summary>
    ''' The order of these texts must match the combo indices, because Load adds them in this order
    ''' and btnOK_Click looks them up by SelectedIndex.
    ''' </summary>
    Private compareFunctions As String() = New String() {My.Resources.RT_FPIC_TXT0001, My.Resources.RT_FPIC_TXT0002, My.Resources.RT_FPIC_TXT0003}
    Const linkOperatorText = "in"
    Private pSelectedString As String = ""
    Private pSelectedDisplayString As String = ""
    Private pColumnName As String
    ''' <summary>
    ''' A new DateTimeFormatInfo is culture-independent, so "/" in the formats stays a literal slash
    ''' and parsing does not follow the user's locale.
    ''' </summary>
    Private di As New System.Globalization.DateTimeFormatInfo
    Public Property SelectedString() As String
        Get
            Return pSelectedString
        End Get
        Set(ByVal value As String)
            pSelectedString = value
        End Set
    End Property

    Public ReadOnly Property SelectedStringDisplayFormatted()
        Get
            Return pSelectedDisplayString
        End Get
    End Property
    Public Property ColumnName() As String
        Get
            Return pColumnName
        End Get
        Set(ByVal value As String)
            pColumnName = value
        End Set
    End Property

    ''' <summary>
    ''' Both pickers share the caller's date bounds, which Load and btnOK_Click also use as defaults
    ''' for empty dates.
    ''' </summary>
    Public Sub New(ByVal minDate As DateTime, ByVal maxDate As DateTime)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        dt1.MinValue = minDate
        dt1.MaxValue = maxDate
        dt2.MinValue = minDate
        dt2.MaxValue = maxDate
    End Sub

    Private Sub LoadComponentsString()
        btnOK.Text = My.Resources.RT_COMM_BTN_OK
        btnCancel.Text = My.Resources.RT_COMM_BTN_CANCEL
        dt1.NullString = My.Resources.RT_COMM_TXT0008
        dt2.NullString = My.Resources.RT_COMM_TXT0008
        Me.Text = My.Resources.RT_COMM_TXT0006
    End Sub
    Private Sub cbCompar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCompar.SelectedIndexChanged
        ' Only the range choice shows the second picker. Hiding it nulls dt2, so checkValues then
        ' always passes.
        dt2.Visible = (cbCompar.SelectedIndex = 2)
        lbl2.Visible = dt2.Visible
        If dt2.Visible = False Then dt2.IsNullDate = True
    End Sub

    Private Sub dlgFormPickDatum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComponentsString()
        cbCompar.Items.AddRange(compareFunctions)

        If pSelectedString = "" Then
            cbCompar.SelectedIndex = 2
            dt1.Value = dt1.MinValue
            dt2.Value = dt2.MaxValue
        Else

            '****************************************************************************************
            Dim regex As New Text.RegularExpressions.Regex("(?<=#)\d{1,2}[/.]\d{1,2}[/.]\d{2,4}(?=#)|\<\=|\>\=")
            Dim myMatchCollection As Text.RegularExpressions.MatchCollection = regex.Matches(pSelectedString)
            'for date is "mm/dd/yyyy" format
            If myMatchCollection.Count = 4 Then
                dt1.Value = Date.Parse(myMatchCollection.Item(1).Value, di)
                dt2.Value = Date.Parse(myMatchCollection.Item(3).Value, di)
                cbCompar.SelectedIndex = 2
            ElseIf myMatchCollection.Count = 2 Then
                If myMatchCollection.Item(0).Value = ">=" Then
                    cbCompar.SelectedIndex = 0
                Else
                    cbCompar.SelectedIndex = 1
                End If
                dt1.Value = Date.Parse(myMatchCollection.Item(1).Value, di)
                dt2.IsNullDate = True
            Else
                ' Any other match count falls back to a full range between the picker bounds.
                cbCompar.SelectedIndex = 2
                dt1.Value = dt1.MinValue
                dt2.Value = dt2.MaxValue
            End If
        End If
        '****************************************************************************************

    End Sub

    Private Function checkValues() 'As Boolean
        ' This passes when either date is empty or the two dates are in order, so equal dates are
        ' allowed. The error is shown beside dt2.
        If dt1.IsNullDate Or dt2.IsNullDate Or dt1.Value <= dt2.Value Then
            ErrorProvider1.SetError(dt2, "")
            Return True

        Else
            ErrorProvider1.SetError(dt2, My.Resources.RT_CINP_ERR0001)
            Return False
        End If
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not checkValues() Then Return
        Select Case cbCompar.SelectedIndex
            Case 0
                ' An empty date takes the bound that makes the filter cover everything: the
                ' minimum for >= and the maximum for <=.
                If dt1.IsNullDate Then dt1.Value = dt1.MinValue
                pSelectedString = String.Format(di, "{0}>=#{1:MM/dd/yyyy}#", pColumnName, dt1.Value)
                ' The display text uses the current culture's short date because no provider is
                ' given.
                pSelectedDisplayString = String.Format("{0} {1:d}", _
                                   compareFunctions(cbCompar.SelectedIndex), dt1.Value)
            Case 1
                If dt1.IsNullDate Then dt1.Value = dt1.MaxValue
                pSelectedString = String.Format(di, "{0}<=#{1:MM/dd/yyyy}#", pColumnName, dt1.Value)
                pSelectedDisplayString = String.Format("{0} {1:d}", _
                                   compareFunctions(cbCompar.SelectedIndex), dt1.Value)
            Case 2
                If dt1.IsNullDate Then dt1.Value = dt1.MinValue
                If dt2.IsNullDate Then dt2.Value = dt2.MaxValue
                pSelectedString = String.Format(di, "{0}>=#{1:MM/dd/yyyy}# AND {0}<=#{2:MM/dd/yyyy}#", pColumnName, dt1.Value, dt2.Value)
                pSelectedDisplayString = String.Format("{0} {1:d} {2} {3:d}", _
                                   compareFunctions(cbCompar.SelectedIndex), dt1.Value, linkOperatorText, dt2.Value)

        End Select
        ' Setting DialogResult closes the modal form. A failed check returns earlier, so the
        ' dialog stays open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dt1_OnPopup(ByVal sender As Object, ByVal e As System.EventArgs) Handles dt1.OnPopup
        Dim dtpAdv As DateTimePickerAdv = sender
        ' The Today button is hidden when today lies past the picker's maximum. Only the maximum
        ' is checked.
        If dtpAdv.MaxValue < Today() Then
            dt1.Calendar.TodayButton.Visible = False
        Else
            dt1.Calendar.TodayButton.Visible = True
        End If
    End Sub
End Class
