<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFormPickDate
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
        Me.components = New System.ComponentModel.Container
        Me.GradientPanel1 = New Syncfusion.Windows.Forms.Tools.GradientPanel
        Me.btnOK = New Syncfusion.Windows.Forms.ButtonAdv
        Me.btnCancel = New Syncfusion.Windows.Forms.ButtonAdv
        Me.txtColumnName = New System.Windows.Forms.TextBox
        Me.cbCompar = New System.Windows.Forms.ComboBox
        Me.dt1 = New Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
        Me.dt2 = New Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
        Me.lbl2 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel1.SuspendLayout()
        CType(Me.dt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt1.Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt2.Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.Border3DStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.GradientPanel1.BorderColor = System.Drawing.Color.Black
        Me.GradientPanel1.BorderSides = System.Windows.Forms.Border3DSide.Top
        Me.GradientPanel1.Controls.Add(Me.btnOK)
        Me.GradientPanel1.Controls.Add(Me.btnCancel)
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GradientPanel1.IgnoreThemeBackground = True
        Me.GradientPanel1.Location = New System.Drawing.Point(3, 58)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 1)
        Me.GradientPanel1.Size = New System.Drawing.Size(394, 29)
        Me.GradientPanel1.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2003
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.Location = New System.Drawing.Point(240, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 21)
        Me.btnOK.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2003
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(315, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 21)
        Me.btnCancel.TabIndex = 6
        '
        'txtColumnName
        '
        Me.txtColumnName.BackColor = System.Drawing.Color.White
        Me.txtColumnName.Location = New System.Drawing.Point(6, 5)
        Me.txtColumnName.Multiline = True
        Me.txtColumnName.Name = "txtColumnName"
        Me.txtColumnName.ReadOnly = True
        Me.txtColumnName.Size = New System.Drawing.Size(170, 21)
        Me.txtColumnName.TabIndex = 18
        '
        'cbCompar
        '
        Me.cbCompar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCompar.FormattingEnabled = True
        Me.cbCompar.Location = New System.Drawing.Point(182, 5)
        Me.cbCompar.Name = "cbCompar"
        Me.cbCompar.Size = New System.Drawing.Size(87, 21)
        Me.cbCompar.TabIndex = 17
        '
        'dt1
        '
        Me.dt1.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.dt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        '
        '
        Me.dt1.Calendar.AllowMultipleSelection = False
        Me.dt1.Calendar.Culture = New System.Globalization.CultureInfo("sl-SI")
        Me.dt1.Calendar.DaysFont = New System.Drawing.Font("Verdana", 8.0!)
        Me.dt1.Calendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt1.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dt1.Calendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dt1.Calendar.GridLines = Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid
        Me.dt1.Calendar.HeaderEndColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dt1.Calendar.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dt1.Calendar.HeaderHeight = 20
        Me.dt1.Calendar.HeaderStartColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.dt1.Calendar.HeadForeColor = System.Drawing.SystemColors.ControlText
        Me.dt1.Calendar.HeadGradient = True
        Me.dt1.Calendar.Location = New System.Drawing.Point(0, 0)
        Me.dt1.Calendar.Name = "monthCalendar"
        Me.dt1.Calendar.Office2007Theme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt1.Calendar.ScrollButtonSize = New System.Drawing.Size(24, 24)
        Me.dt1.Calendar.SelectedDates = New Date(-1) {}
        Me.dt1.Calendar.Size = New System.Drawing.Size(206, 174)
        Me.dt1.Calendar.SizeToFit = True
        Me.dt1.Calendar.Style = Syncfusion.Windows.Forms.VisualStyle.Metro
        Me.dt1.Calendar.TabIndex = 0
        Me.dt1.Calendar.ThemedEnabledScrollButtons = False
        Me.dt1.Calendar.WeekFont = New System.Drawing.Font("Verdana", 8.0!)
        Me.dt1.Calendar.WeekInterior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.BackwardDiagonal, System.Drawing.Color.PeachPuff, System.Drawing.Color.AntiqueWhite)
        '
        '
        '
        Me.dt1.Calendar.NoneButton.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.dt1.Calendar.NoneButton.Location = New System.Drawing.Point(134, 0)
        Me.dt1.Calendar.NoneButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt1.Calendar.NoneButton.Size = New System.Drawing.Size(72, 20)
        Me.dt1.Calendar.NoneButton.Text = "None"
        Me.dt1.Calendar.NoneButton.UseVisualStyle = True
        '
        '
        '
        Me.dt1.Calendar.TodayButton.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.dt1.Calendar.TodayButton.Location = New System.Drawing.Point(0, 0)
        Me.dt1.Calendar.TodayButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt1.Calendar.TodayButton.Size = New System.Drawing.Size(134, 20)
        Me.dt1.Calendar.TodayButton.Text = "Today"
        Me.dt1.Calendar.TodayButton.UseVisualStyle = True
        Me.dt1.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.dt1.CalendarTitleForeColor = System.Drawing.SystemColors.ControlText
        Me.dt1.Culture = New System.Globalization.CultureInfo("sl-SI")
        Me.dt1.DropDownImage = My.Resources.calendar1
        Me.dt1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt1.IsNullDate = True
        Me.dt1.Location = New System.Drawing.Point(275, 5)
        Me.dt1.MinValue = New Date(CType(0, Long))
        Me.dt1.Name = "dt1"
        Me.dt1.Office2007Theme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt1.ShowCheckBox = False
        Me.dt1.Size = New System.Drawing.Size(104, 20)
        Me.dt1.Style = Syncfusion.Windows.Forms.VisualStyle.Metro
        Me.dt1.TabIndex = 24
        Me.dt1.UseCurrentCulture = True
        Me.dt1.Value = New Date(2009, 10, 15, 9, 21, 10, 118)
        '
        'dt2
        '
        Me.dt2.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.dt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        '
        '
        Me.dt2.Calendar.AllowMultipleSelection = False
        Me.dt2.Calendar.Culture = New System.Globalization.CultureInfo("sl-SI")
        Me.dt2.Calendar.DaysFont = New System.Drawing.Font("Verdana", 8.0!)
        Me.dt2.Calendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt2.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dt2.Calendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dt2.Calendar.GridLines = Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid
        Me.dt2.Calendar.HeaderEndColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dt2.Calendar.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dt2.Calendar.HeaderHeight = 20
        Me.dt2.Calendar.HeaderStartColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.dt2.Calendar.HeadForeColor = System.Drawing.SystemColors.ControlText
        Me.dt2.Calendar.HeadGradient = True
        Me.dt2.Calendar.Location = New System.Drawing.Point(0, 0)
        Me.dt2.Calendar.Name = "monthCalendar"
        Me.dt2.Calendar.Office2007Theme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt2.Calendar.ScrollButtonSize = New System.Drawing.Size(24, 24)
        Me.dt2.Calendar.SelectedDates = New Date(-1) {}
        Me.dt2.Calendar.Size = New System.Drawing.Size(206, 174)
        Me.dt2.Calendar.SizeToFit = True
        Me.dt2.Calendar.Style = Syncfusion.Windows.Forms.VisualStyle.Metro
        Me.dt2.Calendar.TabIndex = 0
        Me.dt2.Calendar.WeekFont = New System.Drawing.Font("Verdana", 8.0!)
        Me.dt2.Calendar.WeekInterior = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.BackwardDiagonal, System.Drawing.Color.PeachPuff, System.Drawing.Color.AntiqueWhite)
        '
        '
        '
        Me.dt2.Calendar.NoneButton.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.dt2.Calendar.NoneButton.Location = New System.Drawing.Point(134, 0)
        Me.dt2.Calendar.NoneButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt2.Calendar.NoneButton.Size = New System.Drawing.Size(72, 20)
        Me.dt2.Calendar.NoneButton.Text = "None"
        Me.dt2.Calendar.NoneButton.UseVisualStyle = True
        '
        '
        '
        Me.dt2.Calendar.TodayButton.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.dt2.Calendar.TodayButton.Location = New System.Drawing.Point(0, 0)
        Me.dt2.Calendar.TodayButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt2.Calendar.TodayButton.Size = New System.Drawing.Size(134, 20)
        Me.dt2.Calendar.TodayButton.Text = "Today"
        Me.dt2.Calendar.TodayButton.UseVisualStyle = True
        Me.dt2.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.dt2.CalendarTitleForeColor = System.Drawing.SystemColors.ControlText
        Me.dt2.Culture = New System.Globalization.CultureInfo("sl-SI")
        Me.dt2.DropDownImage = My.Resources.calendar1
        Me.dt2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt2.IsNullDate = True
        Me.dt2.Location = New System.Drawing.Point(275, 32)
        Me.dt2.MinValue = New Date(CType(0, Long))
        Me.dt2.Name = "dt2"
        Me.dt2.Office2007Theme = Syncfusion.Windows.Forms.Office2007Theme.Silver
        Me.dt2.ShowCheckBox = False
        Me.dt2.Size = New System.Drawing.Size(104, 20)
        Me.dt2.Style = Syncfusion.Windows.Forms.VisualStyle.Metro
        Me.dt2.TabIndex = 25
        Me.dt2.UseCurrentCulture = True
        Me.dt2.Value = New Date(2009, 10, 15, 9, 21, 10, 477)
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(254, 39)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(15, 13)
        Me.lbl2.TabIndex = 26
        Me.lbl2.Text = linkOperatorText
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'dlgFormPickDate
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(400, 87)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.dt2)
        Me.Controls.Add(Me.dt1)
        Me.Controls.Add(Me.GradientPanel1)
        Me.Controls.Add(Me.txtColumnName)
        Me.Controls.Add(Me.cbCompar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFormPickDate"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel1.ResumeLayout(False)
        CType(Me.dt1.Calendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt2.Calendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GradientPanel1 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents btnCancel As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnOK As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents inputControl As System.Windows.Forms.UserControl
    Friend WithEvents txtColumnName As System.Windows.Forms.TextBox
    Friend WithEvents cbCompar As System.Windows.Forms.ComboBox
    Friend WithEvents dt1 As Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
    Friend WithEvents dt2 As Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
