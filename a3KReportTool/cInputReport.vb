' Collects an optional date range for a report. checkInputValues records whether the panel is
' visible and rejects a start date later than the end date. GetInputParameters turns the two
' pickers into a table keyed "dt1" and "dt2". ToString describes the chosen range as a caption
' suffix. Both pickers start empty when the control loads.
Imports System.Windows.Forms

Public Class cInputReport : Inherits System.Windows.Forms.UserControl : Implements inputInterface

    Private m_ParamsNeeded As Boolean

    Private Sub LoadComponentsString()
        AutoLabel1.Text = My.Resources.RT_CINP_TXT0001
        AutoLabel2.Text = My.Resources.RT_CINP_TXT0002

        dt1.Calendar.NoneButton.Text = My.Resources.RT_CINP_TXT0003
        dt1.NullString = My.Resources.RT_COMM_TXT0008
        dt1.Calendar.TodayButton.Text = My.Resources.RT_CINP_TXT0004

        dt2.Calendar.NoneButton.Text = My.Resources.RT_CINP_TXT0003
        dt2.NullString = My.Resources.RT_COMM_TXT0008
        dt2.Calendar.TodayButton.Text = My.Resources.RT_CINP_TXT0004

    End Sub


    Public Function GetInputParameters() As System.Collections.Hashtable Implements inputInterface.GetInputParameters
        Dim ParamList As New Hashtable
        ' An empty picker, or a check that found the panel hidden, yields a fixed bound instead:
        ' 1900-01-01 for dt1 and 4000-12-31 for dt2, which leaves that side of the range open.
        If (dt1.IsNullDate = True) OrElse (Not m_ParamsNeeded) Then
            ParamList.Add("dt1", New Date(1900, 1, 1).Date)
        Else
            ParamList.Add("dt1", dt1.Value)
        End If

        If (dt2.IsNullDate = True) OrElse (Not m_ParamsNeeded) Then
            ParamList.Add("dt2", New Date(4000, 12, 31).Date)
        Else
            ParamList.Add("dt2", dt2.Value)
        End If
        Return ParamList
    End Function

    Public Function checkInputValues() As Boolean Implements inputInterface.checkInputValues
        ' GetInputParameters reads this flag, so it must run first. Until it runs, or while the
        ' panel is hidden, both bounds fall back to the wide defaults.
        m_ParamsNeeded = Me.Visible

        ' The dates are compared only when both are set, so an empty side never fails the check.
        If (dt1.IsNullDate = False) AndAlso (dt2.IsNullDate = False) Then
            If (dt1.Value > dt2.Value) Then
                ErrorProvider1.SetError(dt2, My.Resources.RT_CINP_ERR0001)
                Return False
            End If
        End If
        ' Clearing with an empty string removes any message left by an earlier failed check.
        ErrorProvider1.SetError(dt2, "")
        Return True
    End Function

    Private Sub cInputReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComponentsString()
        ' With both pickers empty, the default request covers the open range.
        dt1.IsNullDate = True
        dt2.IsNullDate = True
    End Sub

    Public Overrides Function ToString() As String

        ' With only one date set, a resource label precedes that date; with both set, the text is
        ' " (start - end)" in short date format.
        If (dt1.IsNullDate = True) AndAlso (dt2.IsNullDate = True) Then Return ""

        If (dt1.IsNullDate = True) Then Return String.Format(" ({0} {1:d})", My.Resources.RT_FPIC_TXT0002, dt2.Value)
        If (dt2.IsNullDate = True) Then Return String.Format(" ({0} {1:d})", My.Resources.RT_FPIC_TXT0001, dt1.Value)

        Return String.Format(" ({0:d} - {1:d})", dt1.Value, dt2.Value)

    End Function

End Class
