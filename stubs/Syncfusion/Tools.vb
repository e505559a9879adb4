' Stand-in for Syncfusion.Windows.Forms.Tools (Syncfusion Essential WinForms tools): panels, labels, check and
' radio buttons, text boxes, split container, menus, tool strip, tab control, flow layout and button edit, each
' on the nearest Windows Forms control. Style-only properties just keep their value.
Imports System.ComponentModel
Imports System.Globalization
Imports Syncfusion.Drawing

Namespace Syncfusion.Windows.Forms.Tools

    ' A panel that paints a BrushInfo background and a border on the chosen sides (Fixed3D draws Border3DStyle,
    ' FixedSingle a BorderColor line); children are laid out inside the border.
    Public Class GradientPanel
        Inherits Panel
        Implements ISupportInitialize
        Private m_border As BorderStyle = BorderStyle.Fixed3D
        Private m_brush As BrushInfo
        Public Property Border3DStyle As Border3DStyle = Border3DStyle.Sunken
        Public Property BorderSides As Border3DSide = Border3DSide.All
        Public Property BorderColor As Color = SystemColors.WindowFrame
        Public Property IgnoreThemeBackground As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return m_border
            End Get
            Set(ByVal value As BorderStyle)
                m_border = value : PerformLayout() : Invalidate()
            End Set
        End Property

        Public Property BackgroundColor As BrushInfo
            Get
                Return m_brush
            End Get
            Set(ByVal value As BrushInfo)
                m_brush = value : Invalidate()
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = MyBase.DisplayRectangle
                Dim w As Integer = If(m_border = BorderStyle.None, 0, If(m_border = BorderStyle.FixedSingle, 1, 2))
                Dim l As Integer = If((BorderSides And Border3DSide.Left) <> 0, w, 0), t As Integer = If((BorderSides And Border3DSide.Top) <> 0, w, 0)
                Return New Rectangle(r.X + l, r.Y + t, r.Width - l - If((BorderSides And Border3DSide.Right) <> 0, w, 0), r.Height - t - If((BorderSides And Border3DSide.Bottom) <> 0, w, 0))
            End Get
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If m_brush IsNot Nothing Then m_brush.Fill(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_border = BorderStyle.Fixed3D Then
                ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle, BorderSides)
            ElseIf m_border = BorderStyle.FixedSingle Then
                Dim r As Rectangle = ClientRectangle
                Using p As New Pen(BorderColor)
                    If (BorderSides And Border3DSide.Top) <> 0 Then e.Graphics.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
                    If (BorderSides And Border3DSide.Bottom) <> 0 Then e.Graphics.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
                    If (BorderSides And Border3DSide.Left) <> 0 Then e.Graphics.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1)
                    If (BorderSides And Border3DSide.Right) <> 0 Then e.Graphics.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                End Using
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A label on a BrushInfo background with a 3D border (BorderStyle is a Border3DStyle) on the chosen sides.
    Public Class GradientLabel
        Inherits Label
        Private m_brush As BrushInfo
        Public Property BorderSides As Border3DSide = Border3DSide.All
        Public Shadows Property BorderStyle As Border3DStyle = Border3DStyle.Etched

        Public Property BackgroundColor As BrushInfo
            Get
                Return m_brush
            End Get
            Set(ByVal value As BrushInfo)
                m_brush = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If m_brush IsNot Nothing Then m_brush.Fill(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, BorderStyle, BorderSides)
        End Sub
    End Class

    ' A self-sizing label; with a LabeledControl it keeps itself left of that control: its right edge at the
    ' control's left edge + DX, its top at the control's top + DY.
    Public Class AutoLabel
        Inherits Label
        Private m_ctl As Control
        Public Property DX As Integer
        Public Property DY As Integer

        Public Sub New()
            AutoSize = True
        End Sub

        Public Property LabeledControl As Control
            Get
                Return m_ctl
            End Get
            Set(ByVal value As Control)
                If m_ctl IsNot Nothing Then RemoveHandler m_ctl.LocationChanged, AddressOf Place
                m_ctl = value
                If m_ctl IsNot Nothing Then AddHandler m_ctl.LocationChanged, AddressOf Place
                Place(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub Place(ByVal sender As Object, ByVal e As EventArgs)
            If m_ctl IsNot Nothing Then Location = New Point(m_ctl.Left + DX - Width, m_ctl.Top + DY)
        End Sub

        ' Size and place changes (the form's auto-scaling moves labels too) are followed by placing it anew.
        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            Place(Me, e)
        End Sub

        Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
            MyBase.OnLocationChanged(e)
            Place(Me, e)
        End Sub
    End Class

    Public Class RadioButtonAdv
        Inherits RadioButton
        Implements ISupportInitialize
        Public Event CheckChanged As EventHandler
        Public Property ThemesEnabled As Boolean

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckChanged(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckBoxAdv
        Inherits CheckBox
        Implements ISupportInitialize
        Public Property ThemesEnabled As Boolean
        Public Property BorderColor As Color
        Public Property HotBorderColor As Color
        Public Property GradientStart As Color
        Public Property GradientEnd As Color
        Public Property ShadowColor As Color
        Public Property ShadowOffset As Point
        Public Property ImageCheckBoxSize As Size

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TextBoxExt
        Inherits TextBox
        Implements ISupportInitialize
        Public Property BorderColor As Color
        Public Property OverflowIndicatorToolTipText As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A text box for a Double: shows DoubleValue with two decimals, takes typed numbers back, and has a null
    ' state (empty text when UseNullString) that shows NullString. EnforceMinMaxDuringValidating keeps the value
    ' within MinValue..MaxValue when the box is left.
    Public Class DoubleTextBox
        Inherits TextBoxExt
        Private m_value As Double
        Private m_null As Boolean
        Private m_showing As Boolean
        Private m_nullString As String = ""
        Public Property MinValue As Double = Double.MinValue
        Public Property MaxValue As Double = Double.MaxValue
        Public Property UseNullString As Boolean
        Public Property EnforceMinMaxDuringValidating As Boolean
        Public Property NegativeInputPendingOnSelectAll As Boolean
        Public Property ThemesEnabled As Boolean
        Public Property Border3DStyle As Border3DStyle

        Public Property DoubleValue As Double
            Get
                Return m_value
            End Get
            Set(ByVal value As Double)
                m_value = value : m_null = False : ShowValue()
            End Set
        End Property

        Public Property NullState As Boolean
            Get
                Return m_null
            End Get
            Set(ByVal value As Boolean)
                m_null = value : ShowValue()
            End Set
        End Property

        Public Property NullString As String
            Get
                Return m_nullString
            End Get
            Set(ByVal value As String)
                m_nullString = value : ShowValue()
            End Set
        End Property

        Private Sub ShowValue()
            m_showing = True
            ' This stub always shows two decimals. Syncfusion's DoubleTextBox takes its number of
            ' decimals from its NumberDecimalDigits setting.
            Text = If(m_null, If(UseNullString, m_nullString, ""), m_value.ToString("N2", CultureInfo.CurrentCulture))
            m_showing = False
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not m_showing Then
                Dim d As Double
                If Text.Trim() = "" Then
                    m_null = True : m_value = 0
                ElseIf Double.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
                    m_null = False : m_value = d
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse nf.NumberDecimalSeparator.Contains(e.KeyChar) OrElse nf.NumberGroupSeparator.Contains(e.KeyChar) OrElse nf.NegativeSign.Contains(e.KeyChar))
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If EnforceMinMaxDuringValidating AndAlso Not m_null Then m_value = Math.Min(MaxValue, Math.Max(MinValue, m_value))
            ShowValue()
            MyBase.OnValidating(e)
        End Sub
    End Class

    ' Syncfusion's orientation names the way the panels are stacked: Horizontal (the default) puts them side by
    ' side, Vertical one above the other - the opposite of SplitContainer's splitter orientation.
    Public Class SplitContainerAdv
        Inherits SplitContainer

        Public Shadows Property Orientation As Orientation
            Get
                Return If(MyBase.Orientation = Orientation.Vertical, Orientation.Horizontal, Orientation.Vertical)
            End Get
            Set(ByVal value As Orientation)
                MyBase.Orientation = If(value = Orientation.Vertical, Orientation.Horizontal, Orientation.Vertical)
            End Set
        End Property

        Public Shadows Property FixedPanel As Enums.FixedPanel
            Get
                Return CType(MyBase.FixedPanel, Enums.FixedPanel)
            End Get
            Set(ByVal value As Enums.FixedPanel)
                MyBase.FixedPanel = CType(value, System.Windows.Forms.FixedPanel)
            End Set
        End Property
    End Class

    Public Class ContextMenuStripEx
        Inherits ContextMenuStrip
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ToolStripEx
        Inherits ToolStrip
        Public Enum ColorScheme
            Metallic
        End Enum
        Public Property Image As Image
        Public Property Office12Mode As Boolean
        Public Property OfficeColorScheme As ColorScheme

        Public Sub New()
            MyBase.New()
        End Sub

        ' Mono's ToolStrip puts its items on the left whatever RightToLeft says; right-aligned items go right.
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            For Each it As ToolStripItem In Items
                it.Alignment = If(RightToLeft = RightToLeft.Yes, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            Next
            MyBase.OnLayout(e)
        End Sub

        ' Mono's system renderer leaves out BackColor, and Mono does not repaint a tool strip when it changes.
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Using b As New SolidBrush(BackColor)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End Sub

        Public Shadows Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                MyBase.BackColor = value : Invalidate()
            End Set
        End Property
    End Class

    Public Class TabControlAdv
        Inherits TabControl
    End Class

    Public Class TabPageAdv
        Inherits TabPage

        Public Sub New(ByVal text As String)
            MyBase.New(text)
        End Sub
    End Class

    ' Lays out the children of ContainerControl in one row, centred within the container's display area.
    Public Class FlowLayout
        Inherits Component
        Implements ISupportInitialize
        Private m_container As Control

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ContainerControl As Control
            Get
                Return m_container
            End Get
            Set(ByVal value As Control)
                If m_container IsNot Nothing Then RemoveHandler m_container.Layout, AddressOf DoLayout
                m_container = value
                If m_container IsNot Nothing Then AddHandler m_container.Layout, AddressOf DoLayout
            End Set
        End Property

        Private Sub DoLayout(ByVal sender As Object, ByVal e As LayoutEventArgs)
            Const gap As Integer = 6
            Dim r As Rectangle = m_container.DisplayRectangle ' (on Mono, within the padding)
            Dim items As List(Of Control) = m_container.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
            ' In this stub the children never wrap to a second row and the gap is always 6 pixels.
            ' Syncfusion's FlowLayout instead starts a new row when its children do not fit the
            ' width.
            Dim x As Integer = r.X + (r.Width - items.Sum(Function(c) c.Width) - gap * (items.Count - 1)) \ 2
            For Each c As Control In items
                c.Location = New Point(x, Math.Max(0, Math.Min(r.Y + (r.Height - c.Height) \ 2, m_container.ClientSize.Height - c.Height)))
                x += c.Width + gap
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum ButtonTypes
        Normal
    End Enum

    Public Class ButtonEditChildButton
        Inherits ButtonAdv
        Public Property ButtonType As ButtonTypes
        Public Property PreferredWidth As Integer = 18
    End Class

    ' A text box with buttons on its right (Buttons, each PreferredWidth wide), inside one border.
    Public Class ButtonEdit
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Buttons As New List(Of ButtonEditChildButton)
        Public Property TextBox As TextBoxExt
        Public Property ButtonStyle As ButtonAppearance
        Public Property Border3DStyle As Border3DStyle

        Public Sub New()
            MyBase.BorderStyle = BorderStyle.FixedSingle
            BackColor = SystemColors.Window
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim x As Integer = ClientSize.Width
            For Each b As ButtonEditChildButton In Buttons
                x -= b.PreferredWidth
                b.SetBounds(x, 0, b.PreferredWidth, ClientSize.Height)
            Next
            If TextBox IsNot Nothing Then TextBox.SetBounds(3, (ClientSize.Height - TextBox.Height) \ 2, x - 4, TextBox.Height)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.Tools.Enums
    Public Enum FixedPanel
        Panel1 = 1
    End Enum
End Namespace
