<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cInputReport
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
		Me.dt2 = New Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
		Me.AutoLabel2 = New Syncfusion.Windows.Forms.Tools.AutoLabel
		Me.dt1 = New Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
		Me.AutoLabel1 = New Syncfusion.Windows.Forms.Tools.AutoLabel
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GradientPanel1.SuspendLayout()
		CType(Me.dt2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dt2.Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dt1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dt1.Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GradientPanel1
		'
		Me.GradientPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer))
		Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.GradientPanel1.Controls.Add(Me.dt2)
		Me.GradientPanel1.Controls.Add(Me.AutoLabel2)
		Me.GradientPanel1.Controls.Add(Me.dt1)
		Me.GradientPanel1.Controls.Add(Me.AutoLabel1)
		Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
		Me.GradientPanel1.Name = "GradientPanel1"
		Me.GradientPanel1.Size = New System.Drawing.Size(279, 189)
		Me.GradientPanel1.TabIndex = 0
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
		Me.dt2.Calendar.GridLines = CType(1, Syncfusion.Windows.Forms.Grid.GridBorderStyle)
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
		Me.dt2.Calendar.Style = CType(4, Syncfusion.Windows.Forms.VisualStyle)
		Me.dt2.Calendar.TabIndex = 0
		Me.dt2.Calendar.WeekFont = New System.Drawing.Font("Verdana", 8.0!)
		Me.dt2.Calendar.WeekInterior = New Syncfusion.Drawing.BrushInfo(CType(4, Syncfusion.Drawing.GradientStyle), System.Drawing.Color.PeachPuff, System.Drawing.Color.AntiqueWhite)
		'
		'
		'
		Me.dt2.Calendar.NoneButton.Appearance = CType(6, Syncfusion.Windows.Forms.ButtonAppearance)
		Me.dt2.Calendar.NoneButton.Location = New System.Drawing.Point(134, 0)
		Me.dt2.Calendar.NoneButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
		Me.dt2.Calendar.NoneButton.Size = New System.Drawing.Size(72, 20)
		Me.dt2.Calendar.NoneButton.Text = "None"
		Me.dt2.Calendar.NoneButton.UseVisualStyle = True
		'
		'
		'
		Me.dt2.Calendar.TodayButton.Appearance = CType(6, Syncfusion.Windows.Forms.ButtonAppearance)
		Me.dt2.Calendar.TodayButton.Location = New System.Drawing.Point(0, 0)
		Me.dt2.Calendar.TodayButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
		Me.dt2.Calendar.TodayButton.Size = New System.Drawing.Size(134, 20)
		Me.dt2.Calendar.TodayButton.Text = "Today"
		Me.dt2.Calendar.TodayButton.UseVisualStyle = True
		Me.dt2.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.dt2.CalendarTitleForeColor = System.Drawing.SystemColors.ControlText
		Me.dt2.Culture = New System.Globalization.CultureInfo("sl-SI")
		Me.dt2.DropDownImage = Nothing
		Me.dt2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dt2.IsNullDate = True
		Me.dt2.Location = New System.Drawing.Point(97, 32)
		Me.dt2.MinValue = New Date(CType(0, Long))
		Me.dt2.Name = "dt2"
		Me.dt2.Office2007Theme = Syncfusion.Windows.Forms.Office2007Theme.Silver
		Me.dt2.ShowCheckBox = False
		Me.dt2.Size = New System.Drawing.Size(123, 20)
		Me.dt2.Style = CType(4, Syncfusion.Windows.Forms.VisualStyle)
		Me.dt2.TabIndex = 25
		Me.dt2.UseCurrentCulture = True
		'
		'AutoLabel2
		'
		Me.AutoLabel2.AutoSize = False
		Me.AutoLabel2.DX = 0
		Me.AutoLabel2.DY = 0
		Me.AutoLabel2.Location = New System.Drawing.Point(3, 32)
		Me.AutoLabel2.Name = "AutoLabel2"
		Me.AutoLabel2.Size = New System.Drawing.Size(88, 20)
		Me.AutoLabel2.TabIndex = 24
		Me.AutoLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
		Me.dt1.Calendar.GridLines = CType(1, Syncfusion.Windows.Forms.Grid.GridBorderStyle)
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
		Me.dt1.Calendar.Style = CType(4, Syncfusion.Windows.Forms.VisualStyle)
		Me.dt1.Calendar.TabIndex = 0
		Me.dt1.Calendar.WeekFont = New System.Drawing.Font("Verdana", 8.0!)
		Me.dt1.Calendar.WeekInterior = New Syncfusion.Drawing.BrushInfo(CType(4, Syncfusion.Drawing.GradientStyle), System.Drawing.Color.PeachPuff, System.Drawing.Color.AntiqueWhite)
		'
		'
		'
		Me.dt1.Calendar.NoneButton.Appearance = CType(6, Syncfusion.Windows.Forms.ButtonAppearance)
		Me.dt1.Calendar.NoneButton.Location = New System.Drawing.Point(134, 0)
		Me.dt1.Calendar.NoneButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
		Me.dt1.Calendar.NoneButton.Size = New System.Drawing.Size(72, 20)
		Me.dt1.Calendar.NoneButton.Text = "None"
		Me.dt1.Calendar.NoneButton.UseVisualStyle = True
		'
		'
		'
		Me.dt1.Calendar.TodayButton.Appearance = CType(6, Syncfusion.Windows.Forms.ButtonAppearance)
		Me.dt1.Calendar.TodayButton.Location = New System.Drawing.Point(0, 0)
		Me.dt1.Calendar.TodayButton.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Silver
		Me.dt1.Calendar.TodayButton.Size = New System.Drawing.Size(134, 20)
		Me.dt1.Calendar.TodayButton.Text = "Today"
		Me.dt1.Calendar.TodayButton.UseVisualStyle = True
		Me.dt1.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.dt1.CalendarTitleForeColor = System.Drawing.SystemColors.ControlText
		Me.dt1.Culture = New System.Globalization.CultureInfo("sl-SI")
		Me.dt1.DropDownImage = Nothing
		Me.dt1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dt1.IsNullDate = True
		Me.dt1.Location = New System.Drawing.Point(97, 6)
		Me.dt1.MinValue = New Date(CType(0, Long))
		Me.dt1.Name = "dt1"
		Me.dt1.Office2007Theme = Syncfusion.Windows.Forms.Office2007Theme.Silver
		Me.dt1.ShowCheckBox = False
		Me.dt1.Size = New System.Drawing.Size(123, 20)
		Me.dt1.Style = CType(4, Syncfusion.Windows.Forms.VisualStyle)
		Me.dt1.TabIndex = 23
		Me.dt1.UseCurrentCulture = True
		'
		'AutoLabel1
		'
		Me.AutoLabel1.AutoSize = False
		Me.AutoLabel1.DX = 0
		Me.AutoLabel1.DY = 0
		Me.AutoLabel1.Location = New System.Drawing.Point(2, 6)
		Me.AutoLabel1.Name = "AutoLabel1"
		Me.AutoLabel1.Size = New System.Drawing.Size(88, 20)
		Me.AutoLabel1.TabIndex = 21
		Me.AutoLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ErrorProvider1
		'
		Me.ErrorProvider1.ContainerControl = Me
		'
		'cInputReport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.GradientPanel1)
		Me.Name = "cInputReport"
		Me.Size = New System.Drawing.Size(279, 189)
		CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GradientPanel1.ResumeLayout(False)
		CType(Me.dt2.Calendar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dt2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dt1.Calendar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dt1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents GradientPanel1 As Syncfusion.Windows.Forms.Tools.GradientPanel
	Friend WithEvents AutoLabel1 As Syncfusion.Windows.Forms.Tools.AutoLabel
	Friend WithEvents dt1 As Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
	Friend WithEvents dt2 As Syncfusion.Windows.Forms.Tools.DateTimePickerAdv
	Friend WithEvents AutoLabel2 As Syncfusion.Windows.Forms.Tools.AutoLabel
	Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
