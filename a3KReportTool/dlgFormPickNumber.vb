''' <summary>
''' Lets the user choose a numeric condition on one column: at least a value, at most a value, or a
''' range between two values. On load, an existing SelectedString is read back with a regex to
''' preset the comparison and values; otherwise the full min-to-max range is preset. On OK,
''' checkValues rejects an inverted range, then SelectedString receives a filter expression and
''' SelectedStringDisplayFormatted receives readable text. Callers set ColumnName, and optionally
''' SelectedString, before showing the dialog.
''' </summary>
Public Class dlgFormPickNumber

    ''' <summary>
    ''' Order matters: index 0 is "at least", 1 is "at most" and 2 is the range, matching the
    ''' SelectedIndex cases in load and OK.
    ''' </summary>
    Private compareFunctions As String() = {My.Resources.RT_FPIC_TXT0001, My.Resources.RT_FPIC_TXT0002, My.Resources.RT_FPIC_TXT0003}
    Private Const linkOperatorText As String = "in"

    Private pSelectedString As String = ""
    Private pSelectedDisplayString As String = ""
    Private pColumnName As String
    ''' <summary>
    ''' A new NumberFormatInfo has invariant settings, so the expression is parsed and written with
    ''' "." as decimal separator whatever the user's culture.
    ''' </summary>
    Private ni As New System.Globalization.NumberFormatInfo

    Public Property SelectedString() As String
        Get
            Return Me.pSelectedString
        End Get
        Set(ByVal value As String)
            Me.pSelectedString = value
        End Set
    End Property

    ReadOnly Property SelectedStringDisplayFormatted() As Object
        Get
            Return Me.pSelectedDisplayString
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
    ''' Both editors share the same bounds, rounded to the two decimals that "#0.##" keeps in the
    ''' expression.
    ''' </summary>
    Public Sub New(ByVal minValue As Double, ByVal maxValue As Double)
        InitializeComponent()
        Me.dt1.MinValue = System.Math.Round(minValue, 2)
        Me.dt1.MaxValue = System.Math.Round(maxValue, 2)
        Me.dt2.MinValue = System.Math.Round(minValue, 2)
        Me.dt2.MaxValue = System.Math.Round(maxValue, 2)

    End Sub

    Private Sub LoadComponentsString()
        Me.btnOK.Text = My.Resources.RT_COMM_BTN_OK
        Me.btnCancel.Text = My.Resources.RT_COMM_BTN_CANCEL
        Me.Text = My.Resources.RT_COMM_TXT0006
    End Sub

    Private Sub cbCompar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCompar.SelectedIndexChanged
        Me.dt2.Visible = (Me.cbCompar.SelectedIndex = 2)
        Me.lbl2.Visible = Me.dt2.Visible
        ' A hidden second value is cleared so checkValues ignores it.
        If (Me.dt2.Visible = False) Then Me.dt2.NullState = True
    End Sub

    Private Sub dlgFormPickNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadComponentsString()
        cbCompar.Items.AddRange(compareFunctions)

        If (Me.pSelectedString = "") Then
            Me.cbCompar.SelectedIndex = 2
            Me.dt1.DoubleValue = dt1.MinValue
            Me.dt2.DoubleValue = dt2.MaxValue

        Else
            ' Matches each ">=" or "<=" token and the number directly after it, so "Price>=10.5
            ' AND Price<=20" yields ">=", "10.5", "<=", "20".
            Dim tReg As New System.Text.RegularExpressions.Regex("(?<=[\<|\>]\=)[-]{0,1}\d*[.,]{0,1}\d*|\<\=|\>\=")
            Dim matches As System.Text.RegularExpressions.MatchCollection = tReg.Matches(Me.pSelectedString)

            ' Four matches mean a range; items 1 and 3 hold the numbers.
            If (matches.Count = 4) Then
                Me.dt1.DoubleValue = Double.Parse(matches.Item(1).Value, ni)
                Me.dt2.DoubleValue = Double.Parse(matches.Item(3).Value, ni)
                Me.cbCompar.SelectedIndex = 2

            ElseIf (matches.Count = 2) Then
                ' Two matches mean a single bound, and the operator in item 0 picks the
                ' comparison.
                If (matches.Item(0).Value = ">=") Then
                    cbCompar.SelectedIndex = 0
                Else
                    cbCompar.SelectedIndex = 1
                End If
                dt1.DoubleValue = Double.Parse(matches.Item(1).Value, ni)
                dt2.NullState = True

            Else
                ' Any other match count, such as a foreign expression, falls back to the full
                ' range.
                cbCompar.SelectedIndex = 2
                dt1.DoubleValue = dt1.MinValue
                dt2.DoubleValue = dt2.MaxValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fails only when both values are set and the first exceeds the second, e.g. 30 and 20,
    ''' flagging the second editor.
    ''' </summary>
    Private Function checkValues()
        If (dt1.NullState = False AndAlso dt2.NullState = False) Then
            If (dt1.DoubleValue > dt2.DoubleValue) Then
                Me.ErrorProvider1.SetError(dt2, My.Resources.RT_FPIC_ERR0001)
                Return False
            End If
        End If
        ' Clears an error left by an earlier refused attempt.
        Me.ErrorProvider1.SetError(dt2, "")
        Return True
    End Function


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If (Not checkValues()) Then Exit Sub

        Select Case cbCompar.SelectedIndex
            Case 0
                ' An empty bound takes the editor limit that makes the condition widest: minimum
                ' here, maximum for "at most".
                If (dt1.NullState) Then dt1.DoubleValue = dt1.MinValue
                ' For column Price and 12.5 this gives "Price>=12.5"; a whole number such as 3
                ' gives "Price>=3".
                Me.pSelectedString = String.Format(ni, "{0}>={1:#0.##}", New Object() {pColumnName, dt1.DoubleValue})
                ' The display text uses the current culture and the localized comparison wording.
                pSelectedDisplayString = String.Format("{0} {1:#0.##}", compareFunctions(cbCompar.SelectedIndex), dt1.DoubleValue)

            Case 1
                If (dt1.NullState) Then dt1.DoubleValue = dt1.MaxValue
                Me.pSelectedString = String.Format(ni, "{0}<={1:#0.##}", New Object() {pColumnName, dt1.DoubleValue})
                pSelectedDisplayString = String.Format("{0} {1:#0.##}", compareFunctions(cbCompar.SelectedIndex), dt1.DoubleValue)

            Case 2
                If (dt1.NullState) Then dt1.DoubleValue = dt1.MinValue
                If (dt2.NullState) Then dt2.DoubleValue = dt2.MaxValue

                ' Repeating the column through {0} gives the four-token form that the load regex
                ' reads back.
                Me.pSelectedString = String.Format(ni, "{0}>={1:#0.##} AND {0}<={2:#0.##}", New Object() {pColumnName, dt1.DoubleValue, dt2.DoubleValue})
                pSelectedDisplayString = String.Format("{0} {1:#0.##} {2} {3:#0.##}", compareFunctions(cbCompar.SelectedIndex), dt1.DoubleValue, linkOperatorText, dt2.DoubleValue)
        End Select
        ' Closing here, not through btnOK's own DialogResult, keeps the dialog open on refused values.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
End Class
