Imports Syncfusion.Windows.Forms

''' <summary>
''' Base of a report tab: loads its report in BackgroundWorker1 while LoadingCircle1 turns, and
''' offers the commands that the main window calls on the current tab.
''' </summary>
Public Class cTabFactory
    Inherits UserControl

    Protected WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    Protected LoadingCircle1 As New LoadingCircle With {.Dock = DockStyle.Fill, .Visible = False}

    ''' <summary>
    ''' CreationType 0 with ReportDefinitionId, dt1 and dt2 runs a new report; CreationType 1 with
    ''' ReportId opens a saved one.
    ''' </summary>
    Public params As Hashtable
    Public m_reportType As dlgFormReport.eFormReportType
    Public m_IsFullInit As Boolean

    'chart colours
    Protected color1 As Color = Color.SteelBlue
    Protected color2 As Color = Color.Orange
    Protected color3 As Color = Color.ForestGreen
    Protected color4 As Color = Color.Firebrick
    Protected color5 As Color = Color.MediumPurple
    Protected color6 As Color = Color.SaddleBrown
    Protected color7 As Color = Color.HotPink
    Protected color8 As Color = Color.Gray
    Protected color9 As Color = Color.Olive
    Protected color10 As Color = Color.DarkCyan
    Protected color11 As Color = Color.Gold
    Protected color12 As Color = Color.LightSlateGray

    Public Sub New()
        Me.Controls.Add(LoadingCircle1)
    End Sub

    Public Overridable ReadOnly Property myReport() As Report
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Called when the load has ended; the tab's commands work only after a successful load.
    ''' </summary>
    Protected Sub InitializationDone(ByVal success As Boolean)
        m_IsFullInit = success
    End Sub

    Public Overridable Sub ShowSettings()
    End Sub

    Public Overridable Sub SaveReport()
    End Sub

    Public Overridable Sub ShowFilter()
    End Sub

    Public Overridable Sub Export()
    End Sub

    Public Overridable Sub Print()
    End Sub

    Public Overridable Sub ChangeColorScheme(ByVal theme As Office2007Theme, ByVal forecolor As Color, ByVal tpBackColor As Color, ByVal whBackColor As Color)
        Me.ForeColor = forecolor
        Me.BackColor = tpBackColor
    End Sub

End Class
