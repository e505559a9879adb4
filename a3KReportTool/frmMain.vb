Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' The main window: a tab per report and the commands that act on the current one.
''' </summary>
Public Class frmMain
    Inherits Office2007Form

    Private tabReports As New TabControlAdv With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Text = My.Resources.RT_MAIN_TXT0001
        Me.Size = New Size(1200, 800)
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim menu As New MenuStrip
        With menu.Items
            With AddMenu(.Add(My.Resources.RT_MAIN_TXT0021))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0002, Sub() OpenReport(dlgFormReport.eFormReportType.Report))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0003, Sub() OpenReport(dlgFormReport.eFormReportType.ProcessAnalyse)).Visible = IsProcess
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0004, Sub() OpenReport(dlgFormReport.eFormReportType.Open))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0008, Sub() OnCurrent(Sub(r) r.SaveReport()))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0011, AddressOf CloseReport)
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0018, AddressOf Me.Close)
            End With
            With AddMenu(.Add(My.Resources.RT_MAIN_TXT0005))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0006, Sub() OnCurrent(Sub(r) r.ShowSettings()))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0007, Sub() OnCurrent(Sub(r) r.ShowFilter()))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0009, Sub() OnCurrent(Sub(r) r.Export()))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0010, Sub() OnCurrent(Sub(r) r.Print()))
            End With
            With AddMenu(.Add(My.Resources.RT_MAIN_TXT0012))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0013, Sub() SetColorScheme(Office2007Theme.Blue))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0014, Sub() SetColorScheme(Office2007Theme.Silver))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0015, Sub() SetColorScheme(Office2007Theme.Black))
            End With
            With AddMenu(.Add(My.Resources.RT_MAIN_TXT0016))
                Command(.DropDownItems, My.Resources.RT_MAIN_TXT0017, Sub() Call New dlgHelpAbout().ShowDialog(Me))
            End With
        End With
        Me.Controls.Add(tabReports)
        Me.Controls.Add(menu)
        Me.MainMenuStrip = menu
        SetColorScheme(selectedColorTheme)
    End Sub

    Private Function AddMenu(ByVal item As ToolStripItem) As ToolStripMenuItem
        Return DirectCast(item, ToolStripMenuItem)
    End Function

    Private Function Command(ByVal items As ToolStripItemCollection, ByVal text As String, ByVal action As Action) As ToolStripItem
        Return items.Add(text, Nothing, Sub() action())
    End Function

    ''' <summary>
    ''' Asks for a report in the given mode and opens it in a new tab.
    ''' </summary>
    Friend Function OpenReport(ByVal mode As dlgFormReport.eFormReportType) As cReport
        Dim dlg As New dlgFormReport(mode)
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Return Nothing
        Dim item As ListViewItem = dlg.lvPorocila.SelectedItems(0)
        Dim rep As New cReport With {.Dock = DockStyle.Fill}
        If mode = dlgFormReport.eFormReportType.Open Then
            rep.m_reportType = item.ImageIndex + 1
            rep.params = New Hashtable From {{"CreationType", 1}, {"ReportId", item.Tag}}
        Else
            rep.m_reportType = mode
            rep.params = dlg.InputParameters
            rep.params.Add("CreationType", 0)
            rep.params.Add("ReportDefinitionId", item.Tag)
        End If
        Dim page As New TabPageAdv(If(dlg.ReportName = "", item.Text, dlg.ReportName))
        page.Controls.Add(rep)
        tabReports.TabPages.Add(page)
        tabReports.SelectedTab = page
        ApplyColorScheme(rep)
        Return rep
    End Function

    Private ReadOnly Property CurrentTab() As cTabFactory
        Get
            If tabReports.SelectedTab Is Nothing Then Return Nothing
            Return TryCast(tabReports.SelectedTab.Controls(0), cTabFactory)
        End Get
    End Property

    ''' <summary>
    ''' Runs a command on the current tab once its report has loaded.
    ''' </summary>
    Private Sub OnCurrent(ByVal action As Action(Of cTabFactory))
        If CurrentTab Is Nothing OrElse Not CurrentTab.m_IsFullInit Then
            RTMessageBox(My.Resources.RT_MAIN_TXT0020, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            action(CurrentTab)
        End If
    End Sub

    Private Sub CloseReport()
        ' Mono's TabControl throws when the page that holds the focus is removed, so the tab control takes it first.
        Me.ActiveControl = tabReports
        If tabReports.SelectedTab IsNot Nothing Then tabReports.TabPages.Remove(tabReports.SelectedTab)
    End Sub

    Friend Sub SetColorScheme(ByVal theme As Office2007Theme)
        selectedColorTheme = theme
        Me.ColorScheme = theme
        For Each page As TabPage In tabReports.TabPages
            ApplyColorScheme(DirectCast(page.Controls(0), cTabFactory))
        Next
    End Sub

    Private Sub ApplyColorScheme(ByVal tab As cTabFactory)
        Select Case selectedColorTheme
            Case Office2007Theme.Blue
                tab.ChangeColorScheme(selectedColorTheme, Color.Black, Color.FromArgb(227, 239, 255), Color.FromArgb(191, 219, 255))
            Case Office2007Theme.Silver
                tab.ChangeColorScheme(selectedColorTheme, Color.Black, Color.FromArgb(240, 241, 242), Color.FromArgb(208, 212, 221))
            Case Else
                tab.ChangeColorScheme(selectedColorTheme, Color.Black, Color.FromArgb(170, 170, 170), Color.FromArgb(200, 200, 200))
        End Select
    End Sub

End Class
