<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFormPickNumber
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
        Me.lbl2 = New System.Windows.Forms.Label
        Me.dt1 = New Syncfusion.Windows.Forms.Tools.DoubleTextBox
        Me.dt2 = New Syncfusion.Windows.Forms.Tools.DoubleTextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel1.SuspendLayout()
        CType(Me.dt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GradientPanel1.Size = New System.Drawing.Size(401, 29)
        Me.GradientPanel1.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.Location = New System.Drawing.Point(247, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 21)
        Me.btnOK.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(322, 3)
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
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(254, 38)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(15, 13)
        Me.lbl2.TabIndex = 26
        Me.lbl2.Text = "in"
        '
        'dt1
        '
        Me.dt1.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.dt1.BorderColor = System.Drawing.Color.DarkGray
        Me.dt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dt1.DoubleValue = 0.0R
        Me.dt1.Location = New System.Drawing.Point(275, 5)
        Me.dt1.Name = "dt1"
        Me.dt1.NegativeInputPendingOnSelectAll = False
        Me.dt1.NullString = "0"
        Me.dt1.OverflowIndicatorToolTipText = Nothing
        Me.dt1.Size = New System.Drawing.Size(108, 20)
        Me.dt1.TabIndex = 27
        Me.dt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dt1.ThemesEnabled = False
        Me.dt1.UseNullString = True
        '
        'dt2
        '
        Me.dt2.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.dt2.BorderColor = System.Drawing.Color.DarkGray
        Me.dt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dt2.DoubleValue = 0.0R
        Me.dt2.EnforceMinMaxDuringValidating = True
        Me.dt2.Location = New System.Drawing.Point(275, 31)
        Me.dt2.Name = "dt2"
        Me.dt2.NegativeInputPendingOnSelectAll = False
        Me.dt2.NullString = "0"
        Me.dt2.OverflowIndicatorToolTipText = Nothing
        Me.dt2.Size = New System.Drawing.Size(108, 20)
        Me.dt2.TabIndex = 28
        Me.dt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dt2.ThemesEnabled = False
        Me.dt2.UseNullString = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'dlgFormPickNumber
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(407, 87)
        Me.Controls.Add(Me.dt2)
        Me.Controls.Add(Me.dt1)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.GradientPanel1)
        Me.Controls.Add(Me.txtColumnName)
        Me.Controls.Add(Me.cbCompar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFormPickNumber"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel1.ResumeLayout(False)
        CType(Me.dt1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents dt1 As Syncfusion.Windows.Forms.Tools.DoubleTextBox
    Friend WithEvents dt2 As Syncfusion.Windows.Forms.Tools.DoubleTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
