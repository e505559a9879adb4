<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFormFilter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Dim GridBaseStyle1 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle2 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle3 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle4 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridStyleInfo1 As Syncfusion.Windows.Forms.Grid.GridStyleInfo = New Syncfusion.Windows.Forms.Grid.GridStyleInfo
        Me.GradientPanel1 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.btnOK = New Syncfusion.Windows.Forms.ButtonAdv
        Me.btnCancel = New Syncfusion.Windows.Forms.ButtonAdv
        Me.GradientLabel2 = New Syncfusion.Windows.Forms.Tools.GradientLabel
        Me.GridDataBoundGrid1 = New Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
        Me.cmGrid = New Syncfusion.Windows.Forms.Tools.ContextMenuStripEx
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.rbAnd = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbOr = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.ButtonAdv1 = New Syncfusion.Windows.Forms.ButtonAdv
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel1.SuspendLayout()
        CType(Me.GridDataBoundGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmGrid.SuspendLayout()
        CType(Me.rbAnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbOr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.Border3DStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.GradientPanel1.BorderSides = System.Windows.Forms.Border3DSide.Top
        Me.GradientPanel1.Controls.Add(Me.btnOK)
        Me.GradientPanel1.Controls.Add(Me.btnCancel)
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GradientPanel1.IgnoreThemeBackground = True
        Me.GradientPanel1.Location = New System.Drawing.Point(3, 301)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 1)
        Me.GradientPanel1.Size = New System.Drawing.Size(674, 30)
        Me.GradientPanel1.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Appearance = CType(3, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.Location = New System.Drawing.Point(520, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 22)
        Me.btnOK.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Appearance = CType(3, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(595, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 22)
        Me.btnCancel.TabIndex = 6
        '
        'GradientLabel2
        '
        Me.GradientLabel2.BackgroundColor = New Syncfusion.Drawing.BrushInfo(CType(0, Syncfusion.Drawing.GradientStyle), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)))
        Me.GradientLabel2.BorderSides = System.Windows.Forms.Border3DSide.Bottom
        Me.GradientLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GradientLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.GradientLabel2.Location = New System.Drawing.Point(9, 8)
        Me.GradientLabel2.Name = "GradientLabel2"
        Me.GradientLabel2.Size = New System.Drawing.Size(665, 23)
        Me.GradientLabel2.TabIndex = 16
        Me.GradientLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridDataBoundGrid1
        '
        Me.GridDataBoundGrid1.AllowDragSelectedCols = True
        Me.GridDataBoundGrid1.AllowResizeToFit = False
        Me.GridDataBoundGrid1.AllowSelection = CType((((Syncfusion.Windows.Forms.Grid.GridSelectionFlags.Row Or Syncfusion.Windows.Forms.Grid.GridSelectionFlags.Cell) _
                    Or Syncfusion.Windows.Forms.Grid.GridSelectionFlags.Multiple) _
                    Or Syncfusion.Windows.Forms.Grid.GridSelectionFlags.AlphaBlend), Syncfusion.Windows.Forms.Grid.GridSelectionFlags)
        Me.GridDataBoundGrid1.BackColor = System.Drawing.Color.White
        GridBaseStyle1.Name = "Row Header"
        GridBaseStyle1.StyleInfo.BaseStyle = "Header"
        GridBaseStyle1.StyleInfo.CellType = "RowHeaderCell"
        GridBaseStyle1.StyleInfo.Enabled = True
        GridBaseStyle1.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left
        GridBaseStyle2.Name = "Column Header"
        GridBaseStyle2.StyleInfo.BaseStyle = "Header"
        GridBaseStyle2.StyleInfo.CellType = "ColumnHeaderCell"
        GridBaseStyle2.StyleInfo.Clickable = False
        GridBaseStyle2.StyleInfo.Enabled = False
        GridBaseStyle2.StyleInfo.Font.Bold = False
        GridBaseStyle2.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        GridBaseStyle3.Name = "Standard"
        GridBaseStyle3.StyleInfo.CheckBoxOptions.CheckedValue = "True"
        GridBaseStyle3.StyleInfo.CheckBoxOptions.UncheckedValue = "False"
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
        Me.GridDataBoundGrid1.BaseStylesMap.AddRange(New Syncfusion.Windows.Forms.Grid.GridBaseStyle() {GridBaseStyle1, GridBaseStyle2, GridBaseStyle3, GridBaseStyle4})
        Me.GridDataBoundGrid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridDataBoundGrid1.ContextMenuStrip = Me.cmGrid
        Me.GridDataBoundGrid1.ControllerOptions = CType(243, Syncfusion.Windows.Forms.Grid.GridControllerOptions)
        Me.GridDataBoundGrid1.DefaultColWidth = 100
        Me.GridDataBoundGrid1.EnableAddNew = False
        Me.GridDataBoundGrid1.EnableEdit = False
        Me.GridDataBoundGrid1.EnableRemove = False
        Me.GridDataBoundGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridDataBoundGrid1.GridVisualStyles = CType(4, Syncfusion.Windows.Forms.GridVisualStyles)
        Me.GridDataBoundGrid1.Location = New System.Drawing.Point(9, 34)
        Me.GridDataBoundGrid1.Name = "GridDataBoundGrid1"
        Me.GridDataBoundGrid1.Office2007ScrollBars = True
        Me.GridDataBoundGrid1.Office2007ScrollBarsColorScheme = CType(1, Syncfusion.Windows.Forms.Office2007ColorScheme)
        Me.GridDataBoundGrid1.OptimizeInsertRemoveCells = True
        Me.GridDataBoundGrid1.ResizeColsBehavior = CType(119, Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior)
        Me.GridDataBoundGrid1.ResizeRowsBehavior = CType(0, Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior)
        Me.GridDataBoundGrid1.ShowCurrentCellBorderBehavior = CType(4, Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder)
        Me.GridDataBoundGrid1.Size = New System.Drawing.Size(665, 225)
        Me.GridDataBoundGrid1.SmartSizeBox = False
        Me.GridDataBoundGrid1.SortBehavior = CType(0, Syncfusion.Windows.Forms.Grid.GridSortBehavior)
        Me.GridDataBoundGrid1.TabIndex = 17
        GridStyleInfo1.DropDownStyle = CType(1, Syncfusion.Windows.Forms.Grid.GridDropDownStyle)
        GridStyleInfo1.Font.Bold = False
        GridStyleInfo1.Font.Facename = "Microsoft Sans Serif"
        GridStyleInfo1.Font.Italic = False
        GridStyleInfo1.Font.Size = 8.25!
        GridStyleInfo1.Font.Strikeout = False
        GridStyleInfo1.Font.Underline = False
        GridStyleInfo1.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.White)
        GridStyleInfo1.ShowButtons = CType(3, Syncfusion.Windows.Forms.Grid.GridShowButtons)
        GridStyleInfo1.Themed = False
        Me.GridDataBoundGrid1.TableStyle = GridStyleInfo1
        Me.GridDataBoundGrid1.Text = "GridDataBoundGrid2"
        Me.GridDataBoundGrid1.ThemesEnabled = True
        Me.GridDataBoundGrid1.TransparentBackground = True
        Me.GridDataBoundGrid1.UseListChangedEvent = True
        '
        'cmGrid
        '
        Me.cmGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDelete})
        Me.cmGrid.Name = "ContextMenuStripEx1"
        Me.cmGrid.Size = New System.Drawing.Size(76, 26)
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.Size = New System.Drawing.Size(75, 22)
        '
        'rbAnd
        '
        Me.rbAnd.Checked = True
        Me.rbAnd.Location = New System.Drawing.Point(143, 270)
        Me.rbAnd.Name = "rbAnd"
        Me.rbAnd.Size = New System.Drawing.Size(49, 21)
        Me.rbAnd.TabIndex = 18
        Me.rbAnd.Text = "AND"
        Me.rbAnd.ThemesEnabled = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 273)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 19
        '
        'rbOr
        '
        Me.rbOr.Location = New System.Drawing.Point(198, 270)
        Me.rbOr.Name = "rbOr"
        Me.rbOr.Size = New System.Drawing.Size(52, 21)
        Me.rbOr.TabIndex = 20
        Me.rbOr.Text = "OR"
        Me.rbOr.ThemesEnabled = False
        '
        'ButtonAdv1
        '
        Me.ButtonAdv1.Appearance = CType(3, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.ButtonAdv1.Location = New System.Drawing.Point(525, 265)
        Me.ButtonAdv1.Name = "ButtonAdv1"
        Me.ButtonAdv1.Size = New System.Drawing.Size(149, 22)
        Me.ButtonAdv1.TabIndex = 21
        '
        'dlgFormFilter
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(680, 331)
        Me.Controls.Add(Me.rbOr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonAdv1)
        Me.Controls.Add(Me.rbAnd)
        Me.Controls.Add(Me.GridDataBoundGrid1)
        Me.Controls.Add(Me.GradientLabel2)
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFormFilter"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel1.ResumeLayout(False)
        CType(Me.GridDataBoundGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmGrid.ResumeLayout(False)
        CType(Me.rbAnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbOr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GradientPanel1 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents btnCancel As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnOK As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents GradientLabel2 As Syncfusion.Windows.Forms.Tools.GradientLabel
    Friend WithEvents inputControl As System.Windows.Forms.UserControl
    Friend WithEvents GridDataBoundGrid1 As Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
    Friend WithEvents rbAnd As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbOr As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents ButtonAdv1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents cmGrid As Syncfusion.Windows.Forms.Tools.ContextMenuStripEx
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
End Class
