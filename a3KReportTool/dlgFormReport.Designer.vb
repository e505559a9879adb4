<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFormReport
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFormReport))
        Me.GradientPanel1 = New Syncfusion.Windows.Forms.Tools.GradientPanel()
        Me.btnOK = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnCancel = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.GradientPanel2 = New Syncfusion.Windows.Forms.Tools.GradientPanel()
        Me.lvPorocila = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GradientLabel1 = New Syncfusion.Windows.Forms.Tools.GradientLabel()
        Me.GradientLabel2 = New Syncfusion.Windows.Forms.Tools.GradientLabel()
        Me.txtIzbranoPorocilo = New Syncfusion.Windows.Forms.Tools.TextBoxExt()
        Me.lblIzbranoPorocilo = New Syncfusion.Windows.Forms.Tools.AutoLabel()
        Me.gpControl = New Syncfusion.Windows.Forms.Tools.GradientPanel()
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel1.SuspendLayout()
        CType(Me.GradientPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel2.SuspendLayout()
        CType(Me.txtIzbranoPorocilo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gpControl, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GradientPanel1.Location = New System.Drawing.Point(3, 480)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 1)
        Me.GradientPanel1.Size = New System.Drawing.Size(620, 30)
        Me.GradientPanel1.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2007
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.Location = New System.Drawing.Point(466, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 22)
        Me.btnOK.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2007
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(541, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 22)
        Me.btnCancel.TabIndex = 6
        '
        'GradientPanel2
        '
        Me.GradientPanel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.GradientPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GradientPanel2.Controls.Add(Me.lvPorocila)
        Me.GradientPanel2.Location = New System.Drawing.Point(8, 38)
        Me.GradientPanel2.Name = "GradientPanel2"
        Me.GradientPanel2.Size = New System.Drawing.Size(293, 410)
        Me.GradientPanel2.TabIndex = 8
        '
        'lvPorocila
        '
        Me.lvPorocila.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvPorocila.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvPorocila.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvPorocila.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPorocila.FullRowSelect = True
        Me.lvPorocila.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvPorocila.Location = New System.Drawing.Point(0, 0)
        Me.lvPorocila.MultiSelect = False
        Me.lvPorocila.Name = "lvPorocila"
        Me.lvPorocila.Size = New System.Drawing.Size(291, 408)
        Me.lvPorocila.SmallImageList = Me.ImageList1
        Me.lvPorocila.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvPorocila.TabIndex = 5
        Me.lvPorocila.UseCompatibleStateImageBehavior = False
        Me.lvPorocila.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Report definitions"
        Me.ColumnHeader1.Width = 273
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "viewListImage.png")
        Me.ImageList1.Images.SetKeyName(1, "viewListImageProces.png")
        '
        'GradientLabel1
        '
        Me.GradientLabel1.BackgroundColor = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)))
        Me.GradientLabel1.BorderSides = System.Windows.Forms.Border3DSide.Bottom
        Me.GradientLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GradientLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.GradientLabel1.Location = New System.Drawing.Point(326, 8)
        Me.GradientLabel1.Name = "GradientLabel1"
        Me.GradientLabel1.Size = New System.Drawing.Size(291, 23)
        Me.GradientLabel1.TabIndex = 15
        Me.GradientLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GradientLabel2
        '
        Me.GradientLabel2.BackgroundColor = New Syncfusion.Drawing.BrushInfo(Syncfusion.Drawing.GradientStyle.None, System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer)))
        Me.GradientLabel2.BorderSides = System.Windows.Forms.Border3DSide.Bottom
        Me.GradientLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GradientLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.GradientLabel2.Location = New System.Drawing.Point(9, 8)
        Me.GradientLabel2.Name = "GradientLabel2"
        Me.GradientLabel2.Size = New System.Drawing.Size(292, 23)
        Me.GradientLabel2.TabIndex = 16
        Me.GradientLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIzbranoPorocilo
        '
        Me.txtIzbranoPorocilo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIzbranoPorocilo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.txtIzbranoPorocilo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIzbranoPorocilo.Location = New System.Drawing.Point(54, 454)
        Me.txtIzbranoPorocilo.Name = "txtIzbranoPorocilo"
        Me.txtIzbranoPorocilo.OverflowIndicatorToolTipText = Nothing
        Me.txtIzbranoPorocilo.ReadOnly = True
        Me.txtIzbranoPorocilo.Size = New System.Drawing.Size(247, 20)
        Me.txtIzbranoPorocilo.TabIndex = 17
        '
        'lblIzbranoPorocilo
        '
        Me.lblIzbranoPorocilo.DX = -4
        Me.lblIzbranoPorocilo.DY = 2
        Me.lblIzbranoPorocilo.LabeledControl = Me.txtIzbranoPorocilo
        Me.lblIzbranoPorocilo.Location = New System.Drawing.Point(50, 456)
        Me.lblIzbranoPorocilo.Name = "lblIzbranoPorocilo"
        Me.lblIzbranoPorocilo.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lblIzbranoPorocilo.Size = New System.Drawing.Size(0, 16)
        Me.lblIzbranoPorocilo.TabIndex = 18
        Me.lblIzbranoPorocilo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gpControl
        '
        Me.gpControl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gpControl.Location = New System.Drawing.Point(326, 39)
        Me.gpControl.Name = "gpControl"
        Me.gpControl.Size = New System.Drawing.Size(291, 409)
        Me.gpControl.TabIndex = 19
        '
        'dlgFormReport
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(626, 510)
        Me.Controls.Add(Me.gpControl)
        Me.Controls.Add(Me.txtIzbranoPorocilo)
        Me.Controls.Add(Me.lblIzbranoPorocilo)
        Me.Controls.Add(Me.GradientLabel2)
        Me.Controls.Add(Me.GradientLabel1)
        Me.Controls.Add(Me.GradientPanel2)
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFormReport"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "dlgFormNewReport"
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel1.ResumeLayout(False)
        CType(Me.GradientPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel2.ResumeLayout(False)
        CType(Me.txtIzbranoPorocilo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gpControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GradientPanel1 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents btnCancel As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents GradientPanel2 As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents btnOK As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents lvPorocila As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GradientLabel1 As Syncfusion.Windows.Forms.Tools.GradientLabel
    Friend WithEvents GradientLabel2 As Syncfusion.Windows.Forms.Tools.GradientLabel
    Friend WithEvents txtIzbranoPorocilo As Syncfusion.Windows.Forms.Tools.TextBoxExt
    Friend WithEvents lblIzbranoPorocilo As Syncfusion.Windows.Forms.Tools.AutoLabel
    Friend WithEvents gpControl As Syncfusion.Windows.Forms.Tools.GradientPanel
    Friend WithEvents inputControl As System.Windows.Forms.UserControl
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
