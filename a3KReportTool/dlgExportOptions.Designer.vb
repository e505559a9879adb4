<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgExportOptions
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
        Dim GridBaseStyle5 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle6 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle7 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridBaseStyle8 As Syncfusion.Windows.Forms.Grid.GridBaseStyle = New Syncfusion.Windows.Forms.Grid.GridBaseStyle
        Dim GridStyleInfo1 As Syncfusion.Windows.Forms.Grid.GridStyleInfo = New Syncfusion.Windows.Forms.Grid.GridStyleInfo
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgExportOptions))
        Me.GradientPanel1 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.btnOK = New Syncfusion.Windows.Forms.ButtonAdv
        Me.btnCancel = New Syncfusion.Windows.Forms.ButtonAdv
        Me.grb1 = New Syncfusion.Windows.Forms.Tools.GradientLabel
        Me.GridDataBoundGrid1 = New Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
        Me.rb1 = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.GradientPanel2 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.rb3 = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.rb2 = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.grb2 = New Syncfusion.Windows.Forms.Tools.GradientLabel
        Me.lbl1 = New System.Windows.Forms.Label
        Me.ButtonEdit1 = New Syncfusion.Windows.Forms.Tools.ButtonEdit
        Me.ButtonEditChildButton1 = New Syncfusion.Windows.Forms.Tools.ButtonEditChildButton
        Me.txtFileNameExp = New Syncfusion.Windows.Forms.Tools.TextBoxExt
        Me.cb1 = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel1.SuspendLayout()
        CType(Me.GridDataBoundGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GradientPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel2.SuspendLayout()
        CType(Me.rb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonEdit1.SuspendLayout()
        CType(Me.txtFileNameExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GradientPanel1.Location = New System.Drawing.Point(3, 245)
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
        'grb1
        '
        Me.grb1.BackgroundColor = New Syncfusion.Drawing.BrushInfo(CType(0, Syncfusion.Drawing.GradientStyle), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)))
        Me.grb1.BorderSides = System.Windows.Forms.Border3DSide.Bottom
        Me.grb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grb1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.grb1.Location = New System.Drawing.Point(9, 8)
        Me.grb1.Name = "grb1"
        Me.grb1.Size = New System.Drawing.Size(237, 23)
        Me.grb1.TabIndex = 16
        Me.grb1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridDataBoundGrid1
        '
        Me.GridDataBoundGrid1.AllowDragSelectedCols = True
        Me.GridDataBoundGrid1.AllowResizeToFit = False
        Me.GridDataBoundGrid1.AllowSelection = CType((((Syncfusion.Windows.Forms.Grid.GridSelectionFlags.Row Or Syncfusion.Windows.Forms.Grid.GridSelectionFlags.Cell) _
                    Or Syncfusion.Windows.Forms.Grid.GridSelectionFlags.Multiple) _
                    Or Syncfusion.Windows.Forms.Grid.GridSelectionFlags.AlphaBlend), Syncfusion.Windows.Forms.Grid.GridSelectionFlags)
        Me.GridDataBoundGrid1.BackColor = System.Drawing.Color.White
        GridBaseStyle5.Name = "Row Header"
        GridBaseStyle5.StyleInfo.BaseStyle = "Header"
        GridBaseStyle5.StyleInfo.CellType = "RowHeaderCell"
        GridBaseStyle5.StyleInfo.Enabled = True
        GridBaseStyle5.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left
        GridBaseStyle6.Name = "Column Header"
        GridBaseStyle6.StyleInfo.BaseStyle = "Header"
        GridBaseStyle6.StyleInfo.CellType = "ColumnHeaderCell"
        GridBaseStyle6.StyleInfo.Clickable = False
        GridBaseStyle6.StyleInfo.Enabled = False
        GridBaseStyle6.StyleInfo.Font.Bold = False
        GridBaseStyle6.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        GridBaseStyle7.Name = "Standard"
        GridBaseStyle7.StyleInfo.CheckBoxOptions.CheckedValue = "True"
        GridBaseStyle7.StyleInfo.CheckBoxOptions.UncheckedValue = "False"
        GridBaseStyle7.StyleInfo.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Window)
        GridBaseStyle8.Name = "Header"
        GridBaseStyle8.StyleInfo.Borders.Bottom = New Syncfusion.Windows.Forms.Grid.GridBorder(CType(1, Syncfusion.Windows.Forms.Grid.GridBorderStyle))
        GridBaseStyle8.StyleInfo.Borders.Left = New Syncfusion.Windows.Forms.Grid.GridBorder(CType(1, Syncfusion.Windows.Forms.Grid.GridBorderStyle))
        GridBaseStyle8.StyleInfo.Borders.Right = New Syncfusion.Windows.Forms.Grid.GridBorder(CType(1, Syncfusion.Windows.Forms.Grid.GridBorderStyle))
        GridBaseStyle8.StyleInfo.Borders.Top = New Syncfusion.Windows.Forms.Grid.GridBorder(CType(1, Syncfusion.Windows.Forms.Grid.GridBorderStyle))
        GridBaseStyle8.StyleInfo.CellType = "Header"
        GridBaseStyle8.StyleInfo.Font.Bold = True
        GridBaseStyle8.StyleInfo.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control)
        GridBaseStyle8.StyleInfo.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle
        Me.GridDataBoundGrid1.BaseStylesMap.AddRange(New Syncfusion.Windows.Forms.Grid.GridBaseStyle() {GridBaseStyle5, GridBaseStyle6, GridBaseStyle7, GridBaseStyle8})
        Me.GridDataBoundGrid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridDataBoundGrid1.ControllerOptions = CType(243, Syncfusion.Windows.Forms.Grid.GridControllerOptions)
        Me.GridDataBoundGrid1.DefaultColWidth = 100
        Me.GridDataBoundGrid1.EnableAddNew = False
        Me.GridDataBoundGrid1.EnableRemove = False
        Me.GridDataBoundGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridDataBoundGrid1.GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2007Black
        Me.GridDataBoundGrid1.Location = New System.Drawing.Point(253, 39)
        Me.GridDataBoundGrid1.Name = "GridDataBoundGrid1"
        Me.GridDataBoundGrid1.Office2007ScrollBars = True
        Me.GridDataBoundGrid1.Office2007ScrollBarsColorScheme = CType(1, Syncfusion.Windows.Forms.Office2007ColorScheme)
        Me.GridDataBoundGrid1.OptimizeInsertRemoveCells = True
        Me.GridDataBoundGrid1.ResizeColsBehavior = CType(119, Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior)
        Me.GridDataBoundGrid1.ResizeRowsBehavior = Syncfusion.Windows.Forms.Grid.GridResizeCellsBehavior.None
        Me.GridDataBoundGrid1.ShowCurrentCellBorderBehavior = CType(4, Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder)
        Me.GridDataBoundGrid1.Size = New System.Drawing.Size(421, 126)
        Me.GridDataBoundGrid1.SmartSizeBox = False
        Me.GridDataBoundGrid1.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.None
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
        'rb1
        '
        Me.rb1.Checked = True
        Me.rb1.Location = New System.Drawing.Point(3, 3)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(231, 21)
        Me.rb1.TabIndex = 22
        Me.rb1.ThemesEnabled = False
        '
        'GradientPanel2
        '
        Me.GradientPanel2.BackColor = System.Drawing.SystemColors.Control
        Me.GradientPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GradientPanel2.Controls.Add(Me.rb3)
        Me.GradientPanel2.Controls.Add(Me.rb2)
        Me.GradientPanel2.Controls.Add(Me.rb1)
        Me.GradientPanel2.Location = New System.Drawing.Point(9, 39)
        Me.GradientPanel2.Name = "GradientPanel2"
        Me.GradientPanel2.Size = New System.Drawing.Size(237, 126)
        Me.GradientPanel2.TabIndex = 23
        '
        'rb3
        '
        Me.rb3.Location = New System.Drawing.Point(3, 57)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(231, 21)
        Me.rb3.TabIndex = 24
        Me.rb3.ThemesEnabled = False
        '
        'rb2
        '
        Me.rb2.Location = New System.Drawing.Point(3, 30)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(231, 21)
        Me.rb2.TabIndex = 23
        Me.rb2.ThemesEnabled = False
        '
        'grb2
        '
        Me.grb2.BackgroundColor = New Syncfusion.Drawing.BrushInfo(CType(0, Syncfusion.Drawing.GradientStyle), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)))
        Me.grb2.BorderSides = System.Windows.Forms.Border3DSide.Bottom
        Me.grb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grb2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.grb2.Location = New System.Drawing.Point(252, 8)
        Me.grb2.Name = "grb2"
        Me.grb2.Size = New System.Drawing.Size(422, 23)
        Me.grb2.TabIndex = 24
        Me.grb2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(6, 178)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(0, 13)
        Me.lbl1.TabIndex = 25
        '
        'ButtonEdit1
        '
        Me.ButtonEdit1.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.ButtonEdit1.Buttons.Add(Me.ButtonEditChildButton1)
        Me.ButtonEdit1.ButtonStyle = CType(6, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.ButtonEdit1.Controls.Add(Me.ButtonEditChildButton1)
        Me.ButtonEdit1.Controls.Add(Me.txtFileNameExp)
        Me.ButtonEdit1.Location = New System.Drawing.Point(9, 197)
        Me.ButtonEdit1.Name = "ButtonEdit1"
        Me.ButtonEdit1.Size = New System.Drawing.Size(400, 21)
        Me.ButtonEdit1.TabIndex = 26
        Me.ButtonEdit1.TextBox = Me.txtFileNameExp
        '
        'ButtonEditChildButton1
        '
        Me.ButtonEditChildButton1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonEditChildButton1.ButtonType = CType(11, Syncfusion.Windows.Forms.Tools.ButtonTypes)
        Me.ButtonEditChildButton1.Image = CType(resources.GetObject("ButtonEditChildButton1.Image"), System.Drawing.Image)
        Me.ButtonEditChildButton1.Name = "ButtonEditChildButton1"
        Me.ButtonEditChildButton1.PreferredWidth = 18
        Me.ButtonEditChildButton1.TabIndex = 1
        Me.ButtonEditChildButton1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'txtFileNameExp
        '
        Me.txtFileNameExp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFileNameExp.Location = New System.Drawing.Point(3, 4)
        Me.txtFileNameExp.Name = "txtFileNameExp"
        Me.txtFileNameExp.OverflowIndicatorToolTipText = Nothing
        Me.txtFileNameExp.Size = New System.Drawing.Size(376, 13)
        Me.txtFileNameExp.TabIndex = 0
        '
        'cb1
        '
        Me.cb1.Checked = True
        Me.cb1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb1.Location = New System.Drawing.Point(415, 197)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(259, 21)
        Me.cb1.TabIndex = 27
        Me.cb1.ThemesEnabled = False
        '
        'dlgExportOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(680, 275)
        Me.Controls.Add(Me.cb1)
        Me.Controls.Add(Me.ButtonEdit1)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.grb2)
        Me.Controls.Add(Me.GradientPanel2)
        Me.Controls.Add(Me.GridDataBoundGrid1)
        Me.Controls.Add(Me.grb1)
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgExportOptions"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel1.ResumeLayout(False)
        CType(Me.GridDataBoundGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GradientPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel2.ResumeLayout(False)
        CType(Me.rb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonEdit1.ResumeLayout(False)
        Me.ButtonEdit1.PerformLayout()
        CType(Me.txtFileNameExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GradientPanel1 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents btnCancel As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnOK As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents grb1 As Syncfusion.Windows.Forms.Tools.GradientLabel
    Friend WithEvents inputControl As System.Windows.Forms.UserControl
    Friend WithEvents GridDataBoundGrid1 As Syncfusion.Windows.Forms.Grid.GridDataBoundGrid
    Friend WithEvents rb1 As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents GradientPanel2 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents rb3 As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents rb2 As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents grb2 As Syncfusion.Windows.Forms.Tools.GradientLabel
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents ButtonEdit1 As Syncfusion.Windows.Forms.Tools.ButtonEdit
    Friend WithEvents ButtonEditChildButton1 As Syncfusion.Windows.Forms.Tools.ButtonEditChildButton
    Friend WithEvents txtFileNameExp As Syncfusion.Windows.Forms.Tools.TextBoxExt
    Friend WithEvents cb1 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
End Class
