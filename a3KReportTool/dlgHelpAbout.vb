Imports System
Imports System.Windows.Forms

Public Class dlgHelpAbout

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.ColorScheme = SharedModule.selectedColorTheme

    End Sub

    Private Sub dlgHelpAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnOK.Text = My.Resources.RT_COMM_BTN_OK

        lblProduct.Text = My.Application.Info.ProductName
        lblVersion.Text = "Ver.: " & My.Application.Info.Version.ToString(2)
        lblCopyright.Text = My.Application.Info.Copyright
        Try
            lblUserName.Text = SharedModule.DominoConnect.CommonUserName
            lblCompany.Text = CustomerId
            lblLicenceType.Text = LicenceType
            ' The prefixed evaluation text appears only when a date string is present.
            If EvaluationDate.Length > 0 Then
                lblEvalDate.Text = String.Format("{0} {1}", My.Resources.RT_FHA_TXT0001, EvaluationDate)
            Else
                lblEvalDate.Text = ""
            End If
        Catch ex As Exception
            ' Any failure here, such as EvaluationDate being Nothing, clears all four labels, even
            ' ones already filled.
            lblUserName.Text = ""
            lblCompany.Text = ""
            lblLicenceType.Text = ""
            lblEvalDate.Text = ""
        End Try
        lblWarning.Text = My.Resources.RT_FHA_TXT0002

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub
End Class
