<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cReport
    Inherits a3KReportTool.cTabFactory

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If Not m_report Is Nothing Then
                m_report.Dispose()
                m_report = Nothing
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim series6 As Syncfusion.Windows.Forms.Chart.ChartSeries
        Dim GridBaseStyle1 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle2 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle3 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle4 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridStyleInfo1 As Syncfusion.Windows.Forms.Grid.GridStyleInfo = New Syncfusion.Windows.Forms.Grid.GridStyleInfo
        series6 = New Syncfusion.Windows.Forms.Chart.ChartSeries
        Dim GridStyleInfo5 As Syncfusion.Windows.Forms.Grid.GridStyleInfo
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cReport))
        GridStyleInfo5 = New Syncfusion.Windows.Forms.Grid.GridStyleInfo
        Me.gpControl = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.SplitContainerAdv1 = New Syncfusion.Windows.Forms.Tools.SplitContainerAdv
        Me.SplitContainerAdv2 = New Syncfusion.Windows.Forms.Tools.SplitContainerAdv
        Me.gridGroups = New Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
        Me.GridBoundColumn1 = New Syncfusion.Windows.Forms.Grid.GridBoundColumn
        Me.GridBoundColumn2 = New Syncfusion.Windows.Forms.Grid.GridBoundColumn
        Me.pnlSkupaj = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.lblSkupajNaziv = New System.Windows.Forms.Label
        Me.lblSkupajVrednost = New System.Windows.Forms.Label
        Me.NavigationView1 = New Syncfusion.Windows.Forms.Tools.NavigationView
        Me.gpPanelGraph = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.ChartControl1 = New Syncfusion.Windows.Forms.Chart.ChartControl
        Me.tsGraph = New Syncfusion.Windows.Forms.Tools.ToolStripEx
        Me.tsbPieChart = New System.Windows.Forms.ToolStripButton
        Me.tsbColumnChart = New System.Windows.Forms.ToolStripButton
        Me.gpPanelBottom = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.gridDetail = New Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
        Me.gpPanelDetailHeader = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.lblDetail = New System.Windows.Forms.Label
        Me.gpControlTop = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.filterLink = New System.Windows.Forms.LinkLabel
        Me.lblReport = New System.Windows.Forms.Label
        Me.cmCalcFunction = New Syncfusion.Windows.Forms.Tools.ContextMenuStripEx(Me.components)
        Me.mnuSum = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAvg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.cmGridDetail = New Syncfusion.Windows.Forms.Tools.ContextMenuStripEx(Me.components)
        Me.tsmAddColumn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteColumn = New System.Windows.Forms.ToolStripMenuItem
        Me.cmGraphOstalo = New Syncfusion.Windows.Forms.Tools.ContextMenuStripEx(Me.components)
        Me.timerKeydown = New System.Windows.Forms.Timer(Me.components)
        CType(Me.gpControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpControl.SuspendLayout()
        CType(Me.SplitContainerAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerAdv1.Panel1.SuspendLayout()
        Me.SplitContainerAdv1.Panel2.SuspendLayout()
        Me.SplitContainerAdv1.SuspendLayout()
        CType(Me.SplitContainerAdv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerAdv2.Panel1.SuspendLayout()
        Me.SplitContainerAdv2.Panel2.SuspendLayout()
        Me.SplitContainerAdv2.SuspendLayout()
        CType(Me.gridGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSkupaj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSkupaj.SuspendLayout()
        CType(Me.NavigationView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gpPanelGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpPanelGraph.SuspendLayout()
        Me.tsGraph.SuspendLayout()
        CType(Me.gpPanelBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpPanelBottom.SuspendLayout()
        CType(Me.gridDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gpPanelDetailHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpPanelDetailHeader.SuspendLayout()
        CType(Me.gpControlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpControlTop.SuspendLayout()
        Me.cmCalcFunction.SuspendLayout()
        Me.cmGridDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpControl
        '
        Me.gpControl.BackColor = System.Drawing.Color.White
        Me.gpControl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gpControl.Controls.Add(Me.SplitContainerAdv1)
        Me.gpControl.Controls.Add(Me.gpControlTop)
        Me.gpControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpControl.Location = New System.Drawing.Point(0, 0)
        Me.gpControl.Name = "gpControl"
        Me.gpControl.Size = New System.Drawing.Size(1020, 608)
        Me.gpControl.TabIndex = 3
        Me.gpControl.Visible = False
        '
        'SplitContainerAdv1
        '
        Me.SplitContainerAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAdv1.Location = New System.Drawing.Point(0, 20)
        Me.SplitContainerAdv1.Name = "SplitContainerAdv1"
        Me.SplitContainerAdv1.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'SplitContainerAdv1.Panel1
        '
        Me.SplitContainerAdv1.Panel1.Controls.Add(Me.SplitContainerAdv2)
        '
        'SplitContainerAdv1.Panel2
        '
        Me.SplitContainerAdv1.Panel2.Controls.Add(Me.gpPanelBottom)
        Me.SplitContainerAdv1.Size = New System.Drawing.Size(1020, 588)
        Me.SplitContainerAdv1.SplitterDistance = 289
        Me.SplitContainerAdv1.SplitterWidth = 3
        Me.SplitContainerAdv1.TabIndex = 13
        Me.SplitContainerAdv1.Text = "SplitContainerAdv1"
        '
        'SplitContainerAdv2
        '
        Me.SplitContainerAdv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAdv2.FixedPanel = Syncfusion.Windows.Forms.Tools.Enums.FixedPanel.Panel1
        Me.SplitContainerAdv2.IsSplitterFixed = True
        Me.SplitContainerAdv2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerAdv2.Name = "SplitContainerAdv2"
        '
        'SplitContainerAdv2.Panel1
        '
        Me.SplitContainerAdv2.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.SplitContainerAdv2.Panel1.Controls.Add(Me.gridGroups)
        Me.SplitContainerAdv2.Panel1.Controls.Add(Me.pnlSkupaj)
        Me.SplitContainerAdv2.Panel1.Controls.Add(Me.NavigationView1)
        Me.SplitContainerAdv2.Panel1.Padding = New System.Windows.Forms.Padding(1)
        Me.SplitContainerAdv2.Panel1MinSize = 400
        '
        'SplitContainerAdv2.Panel2
        '
        Me.SplitContainerAdv2.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainerAdv2.Panel2.Controls.Add(Me.gpPanelGraph)
        Me.SplitContainerAdv2.Size = New System.Drawing.Size(1020, 289)
        Me.SplitContainerAdv2.SplitterDistance = 400
        Me.SplitContainerAdv2.SplitterWidth = 3
        Me.SplitContainerAdv2.TabIndex = 0
        Me.SplitContainerAdv2.Text = "SplitContainerAdv2"
        '
        'gridGroups
        '
        Me.gridGroups.ActivateCurrentCellBehavior = Syncfusion.Windows.Forms.Grid.GridCellActivateAction.None
        Me.gridGroups.AllowDragSelectedCols = True
        Me.gridGroups.AllowResizeToFit = False
        Me.gridGroups.BackColor = System.Drawing.Color.White
        GridBaseStyle1.Name = "Row Header"
        GridBaseStyle1.StyleInfo.BaseStyle = "Header"
        GridBaseStyle1.StyleInfo.CellType = "RowHeaderCell"
        GridBaseStyle1.StyleInfo.Enabled = True
        GridBaseStyle1.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left
        GridBaseStyle2.Name = "Column Header"
        GridBaseStyle2.StyleInfo.BaseStyle = "Header"
        GridBaseStyle2.StyleInfo.CellType = "ColumnHeaderCell"
        GridBaseStyle2.StyleInfo.Clickable = True
        GridBaseStyle2.StyleInfo.Enabled = True
        GridBaseStyle2.StyleInfo.Font.Bold = False
        GridBaseStyle2.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        GridBaseStyle3.Name = "Standard"
        GridBaseStyle3.StyleInfo.CheckBoxOptions.CheckedValue = "True"
        GridBaseStyle3.StyleInfo.CheckBoxOptions.UncheckedValue = "False"
        GridBaseStyle3.StyleInfo.Clickable = False
        GridBaseStyle3.StyleInfo.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Window)
        GridBaseStyle4.Name = "Header"
        GridBaseStyle4.StyleInfo.Borders.Bottom = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid)
        GridBaseStyle4.StyleInfo.Borders.Left = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid)
        GridBaseStyle4.StyleInfo.Borders.Right = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid)
        GridBaseStyle4.StyleInfo.Borders.Top = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid)
        GridBaseStyle4.StyleInfo.CellType = "Header"
        GridBaseStyle4.StyleInfo.Font.Bold = True
        GridBaseStyle4.StyleInfo.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control)
        GridBaseStyle4.StyleInfo.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
        Me.gridGroups.BaseStylesMap.AddRange(New Syncfusion.Windows.Forms.Grid.GridBaseStyle() {GridBaseStyle1, GridBaseStyle2, GridBaseStyle3, GridBaseStyle4})
        Me.gridGroups.ControllerOptions = CType(16, Syncfusion.Windows.Forms.Grid.GridControllerOptions)
        Me.gridGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridGroups.EnableAddNew = False
        Me.gridGroups.EnableEdit = False
        Me.gridGroups.EnableRemove = False
        Me.gridGroups.GridBoundColumns.AddRange(New Syncfusion.Windows.Forms.Grid.GridBoundColumn() {Me.GridBoundColumn1, Me.GridBoundColumn2})
        Me.gridGroups.GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2007Black
        Me.gridGroups.ListBoxSelectionMode = System.Windows.Forms.SelectionMode.One
        Me.gridGroups.Location = New System.Drawing.Point(1, 22)
        Me.gridGroups.Name = "gridGroups"
        Me.gridGroups.Office2007ScrollBars = True
        Me.gridGroups.Office2007ScrollBarsColorScheme = Syncfusion.Windows.Forms.Office2007ColorScheme.Silver
        Me.gridGroups.Properties.BackgroundColor = System.Drawing.Color.White
        Me.gridGroups.Properties.MarkColHeader = False
        Me.gridGroups.Properties.RowHeaders = False
        Me.gridGroups.ResizeColsBehavior = Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior.None
        Me.gridGroups.ResizeRowsBehavior = Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior.None
        Me.gridGroups.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.GrayWhenLostFocus
        Me.gridGroups.Size = New System.Drawing.Size(398, 240)
        Me.gridGroups.SmartSizeBox = False
        Me.gridGroups.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.None
        Me.gridGroups.TabIndex = 1
        GridStyleInfo1.CellAppearance = Syncfusion.Windows.Forms.Grid.GridCellAppearance.Flat
        GridStyleInfo1.ReadOnly = True
        GridStyleInfo1.Themed = False
        GridStyleInfo1.WrapText = True
        Me.gridGroups.TableStyle = GridStyleInfo1
        Me.gridGroups.Text = "GridDataBoundGrid1"
        Me.gridGroups.ThemesEnabled = True
        '
        'GridBoundColumn1
        '
        Me.GridBoundColumn1.MappingName = "Description"
        Me.GridBoundColumn1.ReadOnly = True
        Me.GridBoundColumn1.StyleInfo.CellType = "TextBox"
        Me.GridBoundColumn1.StyleInfo.CellValueType = GetType(String)
        Me.GridBoundColumn1.StyleInfo.Clickable = True
        Me.GridBoundColumn1.StyleInfo.ReadOnly = True
        Me.GridBoundColumn1.StyleInfo.TextAlign = Syncfusion.Windows.Forms.Grid.GridTextAlign.Left
        Me.GridBoundColumn1.StyleInfo.Trimming = System.Drawing.StringTrimming.EllipsisCharacter
        Me.GridBoundColumn1.StyleInfo.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
        Me.GridBoundColumn1.StyleInfo.WrapText = True
        '
        'GridBoundColumn2
        '
        Me.GridBoundColumn2.MappingName = "Value"
        Me.GridBoundColumn2.ReadOnly = True
        Me.GridBoundColumn2.StyleInfo.Format = "#0.00"
        Me.GridBoundColumn2.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Me.GridBoundColumn2.StyleInfo.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
        '
        'pnlSkupaj
        '
        Me.pnlSkupaj.BackColor = System.Drawing.Color.White
        Me.pnlSkupaj.BorderSides = System.Windows.Forms.Border3DSide.Top
        Me.pnlSkupaj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSkupaj.Controls.Add(Me.lblSkupajNaziv)
        Me.pnlSkupaj.Controls.Add(Me.lblSkupajVrednost)
        Me.pnlSkupaj.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSkupaj.Location = New System.Drawing.Point(1, 262)
        Me.pnlSkupaj.Name = "pnlSkupaj"
        Me.pnlSkupaj.Size = New System.Drawing.Size(398, 26)
        Me.pnlSkupaj.TabIndex = 2
        '
        'lblSkupajNaziv
        '
        Me.lblSkupajNaziv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkupajNaziv.Location = New System.Drawing.Point(0, 0)
        Me.lblSkupajNaziv.Name = "lblSkupajNaziv"
        Me.lblSkupajNaziv.Size = New System.Drawing.Size(296, 24)
        Me.lblSkupajNaziv.TabIndex = 0
        Me.lblSkupajNaziv.Text = "Label1"
        Me.lblSkupajNaziv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSkupajVrednost
        '
        Me.lblSkupajVrednost.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSkupajVrednost.Location = New System.Drawing.Point(296, 0)
        Me.lblSkupajVrednost.Name = "lblSkupajVrednost"
        Me.lblSkupajVrednost.Size = New System.Drawing.Size(100, 24)
        Me.lblSkupajVrednost.TabIndex = 1
        Me.lblSkupajVrednost.Text = "Label1"
        Me.lblSkupajVrednost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NavigationView1
        '
        Me.NavigationView1.AllowEditMode = False
        Me.NavigationView1.BorderColor = System.Drawing.Color.Navy
        Me.NavigationView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationView1.ForeColor = System.Drawing.Color.Black
        Me.NavigationView1.Location = New System.Drawing.Point(1, 1)
        Me.NavigationView1.Name = "NavigationView1"
        Me.NavigationView1.Office2007ColorTheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.NavigationView1.ShowRootBarText = True
        Me.NavigationView1.Size = New System.Drawing.Size(398, 21)
        Me.NavigationView1.TabIndex = 0
        Me.NavigationView1.Text = "NavigationView1"
        '
        'gpPanelGraph
        '
        Me.gpPanelGraph.BorderColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.gpPanelGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gpPanelGraph.Controls.Add(Me.ChartControl1)
        Me.gpPanelGraph.Controls.Add(Me.tsGraph)
        Me.gpPanelGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpPanelGraph.Location = New System.Drawing.Point(0, 0)
        Me.gpPanelGraph.Name = "gpPanelGraph"
        Me.gpPanelGraph.Size = New System.Drawing.Size(617, 289)
        Me.gpPanelGraph.TabIndex = 5
        '
        'ChartControl1
        '
        Me.ChartControl1.AcceptFocus = False
        Me.ChartControl1.AllowGradientPalette = True
        Me.ChartControl1.AutoHighlight = True
        Me.ChartControl1.ChartArea.BackInterior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.White)
        Me.ChartControl1.ChartArea.BorderColor = System.Drawing.Color.Gray
        Me.ChartControl1.ChartArea.XAxesLayoutMode = Syncfusion.Windows.Forms.Chart.ChartAxesLayoutMode.SideBySide
        Me.ChartControl1.ChartArea.YAxesLayoutMode = Syncfusion.Windows.Forms.Chart.ChartAxesLayoutMode.SideBySide
        Me.ChartControl1.DisplayChartContextMenu = False
        Me.ChartControl1.DisplaySeriesContextMenu = False
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.ElementsSpacing = 0
        Me.ChartControl1.Indexed = True
        '
        '
        '
        Me.ChartControl1.Legend.Alignment = Syncfusion.Windows.Forms.Chart.ChartAlignment.Center
        Me.ChartControl1.Legend.Behavior = Syncfusion.Windows.Forms.Chart.ChartDockingFlags.Dockable
        Me.ChartControl1.Legend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ChartControl1.Legend.ItemsSize = New System.Drawing.Size(10, 10)
        Me.ChartControl1.Legend.Location = New System.Drawing.Point(535, 133)
        Me.ChartControl1.Legend.MinimumSize = New System.Drawing.Size(80, 0)
        Me.ChartControl1.Legend.OnlyColumnsForFloating = False
        Me.ChartControl1.LegendsPlacement = Syncfusion.Windows.Forms.Chart.ChartPlacement.Outside
        Me.ChartControl1.Location = New System.Drawing.Point(0, 23)
        Me.ChartControl1.MinZoomFactorX = 1.0E-05
        Me.ChartControl1.MinZoomFactorY = 1.0E-05
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.NeedPerformance = True
        Me.ChartControl1.Palette = Syncfusion.Windows.Forms.Chart.ChartColorPalette.Office2007
        Me.ChartControl1.PrimaryXAxis.DrawGrid = False
        Me.ChartControl1.PrimaryXAxis.ForeColor = System.Drawing.Color.Black
        Me.ChartControl1.PrimaryXAxis.GridLineType.BackColor = System.Drawing.Color.Gray
        Me.ChartControl1.PrimaryXAxis.GridLineType.ForeColor = System.Drawing.Color.Gray
        Me.ChartControl1.PrimaryXAxis.HidePartialLabels = True
        Me.ChartControl1.PrimaryXAxis.IsVisible = False
        Me.ChartControl1.PrimaryYAxis.GridLineType.BackColor = System.Drawing.Color.Gray
        Me.ChartControl1.PrimaryYAxis.GridLineType.ForeColor = System.Drawing.Color.Gray
        series6.Name = "Default0"
        series6.Text = "Default0"
        Me.ChartControl1.Series.Add(series6)
        Me.ChartControl1.ShowScrollBars = False
        Me.ChartControl1.ShowToolTips = True
        Me.ChartControl1.Size = New System.Drawing.Size(615, 264)
        Me.ChartControl1.TabIndex = 4
        Me.ChartControl1.Text = "test"
        Me.ChartControl1.Title.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ChartControl1.Title.Name = "Default"
        Me.ChartControl1.Titles.Add(Me.ChartControl1.Title)
        '
        'tsGraph
        '
        Me.tsGraph.AutoSize = False
        Me.tsGraph.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.tsGraph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsGraph.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsGraph.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGraph.Image = Nothing
        Me.tsGraph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPieChart, Me.tsbColumnChart})
        Me.tsGraph.Location = New System.Drawing.Point(0, 0)
        Me.tsGraph.Name = "tsGraph"
        Me.tsGraph.Office12Mode = False
        Me.tsGraph.OfficeColorScheme = Syncfusion.Windows.Forms.Tools.ToolStripEx.ColorScheme.Metallic
        Me.tsGraph.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsGraph.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tsGraph.ShowItemToolTips = True
        Me.tsGraph.Size = New System.Drawing.Size(615, 23)
        Me.tsGraph.TabIndex = 3
        '
        'tsbPieChart
        '
        Me.tsbPieChart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPieChart.Image = CType(resources.GetObject("tsbPieChart.Image"), System.Drawing.Image)
        Me.tsbPieChart.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tsbPieChart.Name = "tsbPieChart"
        Me.tsbPieChart.Size = New System.Drawing.Size(23, 20)
        '
        'tsbColumnChart
        '
        Me.tsbColumnChart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbColumnChart.Image = CType(resources.GetObject("tsbColumnChart.Image"), System.Drawing.Image)
        Me.tsbColumnChart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbColumnChart.Name = "tsbColumnChart"
        Me.tsbColumnChart.Size = New System.Drawing.Size(23, 20)
        '
        'gpPanelBottom
        '
        Me.gpPanelBottom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.gpPanelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gpPanelBottom.Controls.Add(Me.gridDetail)
        Me.gpPanelBottom.Controls.Add(Me.gpPanelDetailHeader)
        Me.gpPanelBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpPanelBottom.Location = New System.Drawing.Point(0, 0)
        Me.gpPanelBottom.Name = "gpPanelBottom"
        Me.gpPanelBottom.Size = New System.Drawing.Size(1020, 296)
        Me.gpPanelBottom.TabIndex = 0
        '
        'gridDetail
        '
        Me.gridDetail.AllowDragSelectedCols = True
        Me.gridDetail.ControllerOptions = CType(209, Syncfusion.Windows.Forms.Grid.GridControllerOptions)
        Me.gridDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridDetail.EnableAddNew = False
        Me.gridDetail.EnableEdit = False
        Me.gridDetail.EnableRemove = False
        Me.gridDetail.GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2007Black
        Me.gridDetail.ListBoxSelectionMode = System.Windows.Forms.SelectionMode.One
        Me.gridDetail.Location = New System.Drawing.Point(0, 23)
        Me.gridDetail.Name = "gridDetail"
        Me.gridDetail.Office2007ScrollBars = True
        Me.gridDetail.Office2007ScrollBarsColorScheme = Syncfusion.Windows.Forms.Office2007ColorScheme.Silver
        Me.gridDetail.OptimizeInsertRemoveCells = True
        Me.gridDetail.Properties.MarkRowHeader = False
        Me.gridDetail.Properties.PrintRowHeader = False
        Me.gridDetail.Properties.ResizingCellsLinesColor = System.Drawing.Color.Black
        Me.gridDetail.Properties.RowHeaders = False
        Me.gridDetail.ResizeColsBehavior = CType(54, Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior)
        Me.gridDetail.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.GrayWhenLostFocus
        Me.gridDetail.Size = New System.Drawing.Size(1018, 271)
        Me.gridDetail.SmartSizeBox = False
        Me.gridDetail.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.SingleClick
        Me.gridDetail.TabIndex = 1
        GridStyleInfo5.AutoSize = True
        GridStyleInfo5.ReadOnly = True
        GridStyleInfo5.ShowButtons = Syncfusion.Windows.Forms.Grid.GridShowButtons.Show
        GridStyleInfo5.Trimming = System.Drawing.StringTrimming.EllipsisCharacter
        Me.gridDetail.TableStyle = GridStyleInfo5
        Me.gridDetail.Text = "GridDataBoundGrid1"
        Me.gridDetail.ThemesEnabled = True
        '
        'gpPanelDetailHeader
        '
        Me.gpPanelDetailHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.gpPanelDetailHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gpPanelDetailHeader.Controls.Add(Me.lblDetail)
        Me.gpPanelDetailHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpPanelDetailHeader.Location = New System.Drawing.Point(0, 0)
        Me.gpPanelDetailHeader.Name = "gpPanelDetailHeader"
        Me.gpPanelDetailHeader.Size = New System.Drawing.Size(1018, 23)
        Me.gpPanelDetailHeader.TabIndex = 0
        '
        'lblDetail
        '
        Me.lblDetail.BackColor = System.Drawing.Color.Transparent
        Me.lblDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail.ForeColor = System.Drawing.Color.Black
        Me.lblDetail.Location = New System.Drawing.Point(0, 0)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(1018, 23)
        Me.lblDetail.TabIndex = 1
        Me.lblDetail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gpControlTop
        '
        Me.gpControlTop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gpControlTop.Controls.Add(Me.filterLink)
        Me.gpControlTop.Controls.Add(Me.lblReport)
        Me.gpControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpControlTop.Location = New System.Drawing.Point(0, 0)
        Me.gpControlTop.Name = "gpControlTop"
        Me.gpControlTop.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.gpControlTop.Size = New System.Drawing.Size(1020, 20)
        Me.gpControlTop.TabIndex = 12
        '
        'filterLink
        '
        Me.filterLink.AutoEllipsis = True
        Me.filterLink.Dock = System.Windows.Forms.DockStyle.Right
        Me.filterLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.filterLink.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.filterLink.Location = New System.Drawing.Point(735, 0)
        Me.filterLink.Name = "filterLink"
        Me.filterLink.Size = New System.Drawing.Size(283, 20)
        Me.filterLink.TabIndex = 1
        Me.filterLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReport
        '
        Me.lblReport.AutoSize = True
        Me.lblReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReport.Location = New System.Drawing.Point(0, 3)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(42, 14)
        Me.lblReport.TabIndex = 0
        Me.lblReport.Text = "Label2"
        '
        'cmCalcFunction
        '
        Me.cmCalcFunction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSum, Me.mnuAvg, Me.mnuPAll, Me.mnuPGroup})
        Me.cmCalcFunction.Name = "cmCalcFunction"
        Me.cmCalcFunction.Size = New System.Drawing.Size(76, 92)
        '
        'mnuSum
        '
        Me.mnuSum.Name = "mnuSum"
        Me.mnuSum.Size = New System.Drawing.Size(75, 22)
        Me.mnuSum.Tag = "0"
        '
        'mnuAvg
        '
        Me.mnuAvg.Name = "mnuAvg"
        Me.mnuAvg.Size = New System.Drawing.Size(75, 22)
        Me.mnuAvg.Tag = "1"
        '
        'mnuPAll
        '
        Me.mnuPAll.Name = "mnuPAll"
        Me.mnuPAll.Size = New System.Drawing.Size(75, 22)
        Me.mnuPAll.Tag = "2"
        '
        'mnuPGroup
        '
        Me.mnuPGroup.Name = "mnuPGroup"
        Me.mnuPGroup.Size = New System.Drawing.Size(75, 22)
        Me.mnuPGroup.Tag = "3"
        '
        'cmGridDetail
        '
        Me.cmGridDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddColumn, Me.tsmDeleteColumn})
        Me.cmGridDetail.Name = "cmGridDetail"
        Me.cmGridDetail.Size = New System.Drawing.Size(76, 48)
        '
        'tsmAddColumn
        '
        Me.tsmAddColumn.Image = My.Resources.column_add
        Me.tsmAddColumn.Name = "tsmAddColumn"
        Me.tsmAddColumn.Size = New System.Drawing.Size(75, 22)
        '
        'tsmDeleteColumn
        '
        Me.tsmDeleteColumn.Image = My.Resources.column_delete
        Me.tsmDeleteColumn.Name = "tsmDeleteColumn"
        Me.tsmDeleteColumn.Size = New System.Drawing.Size(75, 22)
        Me.tsmDeleteColumn.Tag = "-1"
        '
        'cmGraphOstalo
        '
        Me.cmGraphOstalo.AutoSize = False
        Me.cmGraphOstalo.Name = "cmGraphOstalo"
        Me.cmGraphOstalo.ShowImageMargin = False
        Me.cmGraphOstalo.Size = New System.Drawing.Size(150, 300)
        '
        'timerKeydown
        '
        Me.timerKeydown.Interval = 1000
        '
        'cReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gpControl)
        Me.Name = "cReport"
        Me.Size = New System.Drawing.Size(1020, 608)
        Me.Controls.SetChildIndex(Me.gpControl, 0)
        CType(Me.gpControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpControl.ResumeLayout(False)
        Me.SplitContainerAdv1.Panel1.ResumeLayout(False)
        Me.SplitContainerAdv1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerAdv1.ResumeLayout(False)
        Me.SplitContainerAdv2.Panel1.ResumeLayout(False)
        Me.SplitContainerAdv2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerAdv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerAdv2.ResumeLayout(False)
        CType(Me.gridGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSkupaj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSkupaj.ResumeLayout(False)
        CType(Me.NavigationView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gpPanelGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpPanelGraph.ResumeLayout(False)
        Me.tsGraph.ResumeLayout(False)
        Me.tsGraph.PerformLayout()
        CType(Me.gpPanelBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpPanelBottom.ResumeLayout(False)
        CType(Me.gridDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gpPanelDetailHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpPanelDetailHeader.ResumeLayout(False)
        CType(Me.gpControlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpControlTop.ResumeLayout(False)
        Me.gpControlTop.PerformLayout()
        Me.cmCalcFunction.ResumeLayout(False)
        Me.cmGridDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gpControl As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents gpControlTop As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents filterLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents SplitContainerAdv1 As Syncfusion.Windows.Forms.Tools.SplitContainerAdv
    Friend WithEvents SplitContainerAdv2 As Syncfusion.Windows.Forms.Tools.SplitContainerAdv
    Friend WithEvents NavigationView1 As Syncfusion.Windows.Forms.Tools.NavigationView
    Friend WithEvents gridGroups As Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
    Friend WithEvents GridBoundColumn1 As Syncfusion.Windows.Forms.Grid.GridBoundColumn
    Friend WithEvents GridBoundColumn2 As Syncfusion.Windows.Forms.Grid.GridBoundColumn
    Friend WithEvents pnlSkupaj As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents lblSkupajVrednost As System.Windows.Forms.Label
    Friend WithEvents lblSkupajNaziv As System.Windows.Forms.Label
    Friend WithEvents cmCalcFunction As Syncfusion.Windows.Forms.Tools.ContextMenuStripEx
    Friend WithEvents mnuSum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsGraph As Syncfusion.Windows.Forms.Tools.ToolStripEx
    Friend WithEvents tsbColumnChart As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPieChart As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChartControl1 As Syncfusion.Windows.Forms.Chart.ChartControl
    Friend WithEvents gpPanelGraph As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents gpPanelBottom As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents gridDetail As Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
    Friend WithEvents gpPanelDetailHeader As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents lblDetail As System.Windows.Forms.Label
    Friend WithEvents cmGridDetail As Syncfusion.Windows.Forms.Tools.ContextMenuStripEx
    Friend WithEvents tsmAddColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmGraphOstalo As Syncfusion.Windows.Forms.Tools.ContextMenuStripEx
    Private WithEvents timerKeydown As System.Windows.Forms.Timer
End Class
