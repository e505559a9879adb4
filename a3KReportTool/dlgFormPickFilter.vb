Public Class dlgFormPickFilter
    Private pSelectedString As String = ""
    Private pSelectedDisplayString As String = ""
    Private pColumnName As String

    'Property
    Public Property ColumnName() As String
        Get
            Return pColumnName
        End Get
        Set(ByVal value As String)
            pColumnName = value
        End Set
    End Property

    Public Property SelectedString() As String
        'return string tu user chon, thuong dung, dung de lai tren criteria
        Get
            Return pSelectedString
        End Get
        Set(ByVal value As String)
            pSelectedString = value
        End Set
    End Property

    Public ReadOnly Property SelectedStringDisplayFormatted() 
        'return string tu user chon, thuong dung, dung de lai tren criteria
        'neu dang day ra mot string formated theo kieu hien thi, ko nhat thiet la nhu pselectedstring
        Get
            Return pSelectedDisplayString
        End Get
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub LoadComponentsString()
        Me.btnOK.Text = My.Resources.RT_COMM_BTN_OK
        Me.btnCancel.Text = My.Resources.RT_COMM_BTN_CANCEL
        Me.GradientLabel2.Text = My.Resources.RT_COMM_TXT0006
        Me.Text = My.Resources.RT_COMM_TXT0006
    End Sub
    Private Sub dlgFormPickFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComponentsString()

        'clear all selected first, to make it in sync with pselectedstring
        ListBox1.SelectedItems.Clear()
        ' Empty means nothing was chosen last time, so the list stays unselected.
        If pSelectedString = "" Then Exit Sub

        'Matching theo format 'item1','itemwe','item@#l' => trong day se la item1, itemwe, item@#l
        ' Each quoted value, with its doubled quotes made single again: 'O''Hara' gives O'Hara.
        Dim myRegex As New System.Text.RegularExpressions.Regex("'((?:[^']|'')*)'")
        Dim aMatch As System.Text.RegularExpressions.Match
        'dung foreach de quet time enhancement, neu khong dung thi neu co ban ghi chon dc, ko thoat ra duoc
        For Each aMatch In myRegex.Matches(pSelectedString)
            ListBox1.SelectedItems.Add(aMatch.Groups(1).Value.Replace("''", "'"))
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim selectedItems As System.Windows.Forms.ListBox.SelectedObjectCollection

        selectedItems = ListBox1.SelectedItems
        'chi phu thuoc vao mga user chon
        If selectedItems.Count > 0 Then
            pSelectedDisplayString = selectedItems(0)
            pSelectedString = String.Format("'{0}'", CStr(selectedItems(0)).Replace("'", "''"))
            Dim i As Integer
            For i = 1 To selectedItems.Count - 1
                pSelectedDisplayString += "; " + selectedItems(i)

                pSelectedString &= String.Format(",'{0}'", CStr(selectedItems(i)).Replace("'", "''"))
            Next
            ' Example: ColumnName "City", picks A and O'Hara give "City IN ('A','O''Hara')" and
            ' display "A; O'Hara"; inner quotes are doubled.
            pSelectedString = String.Format("{0} IN ({1})", pColumnName, pSelectedString)
        Else
            ' An empty selection yields empty strings, not an empty IN list.
            pSelectedString = ""
            pSelectedDisplayString = ""
        End If

        'and close dialog
        selectedItems = Nothing
        ' btnOK has no DialogResult of its own, so this line is what closes the dialog with OK,
        ' even when nothing was picked.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


End Class
