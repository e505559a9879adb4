Imports System.Windows.Forms

Public Class dlgSaveReport

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

    Private Sub LoadComponentsString()
        Me.btnOK.Text = My.Resources.RT_COMM_BTN_OK
        Me.btnCancel.Text = My.Resources.RT_COMM_BTN_CANCEL
        Me.cbJavno.Text = My.Resources.RT_FSAV_TXT0001


        Me.AutoLabel1.Text = My.Resources.RT_FSAV_TXT0002
        Me.Text = My.Resources.RT_FSAV_TXT0003
    End Sub

    Private Sub txtReportName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReportName.TextChanged
        ' Any character, spaces included, enables OK; clearing the name disables it again.
        Me.btnOK.Enabled = Me.txtReportName.TextLength > 0
    End Sub

    Private Sub dlgSaveReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All captions come from resources here; the designer sets no text on these controls.
        Me.LoadComponentsString()
        ' OK starts as the name given before Load allows: disabled for an empty name.
        txtReportName_TextChanged(Me.txtReportName, EventArgs.Empty)
    End Sub

End Class
