' Stand-in for Syncfusion.Windows.Forms.Tools.DateTimePickerAdv (Syncfusion Essential WinForms tools): a date box
' that can be empty (IsNullDate, shown as NullString) and drops down a month calendar with Today and None buttons.
Imports System.ComponentModel
Imports System.Globalization
Imports Syncfusion.Drawing

Namespace Syncfusion.Windows.Forms.Tools

    ' The drop-down part: a month calendar with the Today and None buttons in a row under it.
    Public Class MonthCalendarAdv
        Inherits UserControl
        Implements ISupportInitialize
        ' Mono's MonthCalendar leaves out its day grid at fonts under 11 points.
        Friend ReadOnly Month As New MonthCalendar With {.MaxSelectionCount = 1, .ShowToday = False, .ShowTodayCircle = False, .Font = New Font(FontFamily.GenericSansSerif, 11.0F)}
        Private ReadOnly m_row As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 26, .Padding = New Padding(0, 1, 0, 1)}
        Public ReadOnly Property TodayButton As New ButtonAdv With {.Text = "Today", .Margin = Padding.Empty}
        Public ReadOnly Property NoneButton As New ButtonAdv With {.Text = "None", .Margin = Padding.Empty}
        ''' <summary>
        ''' From here through WeekInterior the properties are only stored and nothing in this stub
        ''' reads them, unlike Syncfusion's MonthCalendarAdv, where they change how the calendar is
        ''' drawn and selects; SelectedDates is not tied to the Month calendar's selection.
        ''' </summary>
        Public Property AllowMultipleSelection As Boolean
        Public Property Culture As CultureInfo
        Public Property DaysFont As Font
        Public Property WeekFont As Font
        Public Property HeaderFont As Font
        Public Property HeaderHeight As Integer
        Public Property HeaderStartColor As Color
        Public Property HeaderEndColor As Color
        Public Property HeadForeColor As Color
        Public Property HeadGradient As Boolean
        Public Property GridLines As Syncfusion.Windows.Forms.Grid.GridBorderStyle
        Public Property Office2007Theme As Office2007Theme
        Public Property Style As VisualStyle
        Public Property ScrollButtonSize As Size
        Public Property SelectedDates As Date()
        Public Property SizeToFit As Boolean
        Public Property ThemedEnabledScrollButtons As Boolean
        Public Property WeekInterior As BrushInfo

        Public Sub New()
            m_row.Controls.AddRange(New Control() {TodayButton, NoneButton})
            Controls.Add(Month)
            Controls.Add(m_row)
        End Sub

        Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
            Return New Size(Math.Max(Month.Width, TodayButton.Width + NoneButton.Width), Month.Height + m_row.Height)
        End Function

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Month.Location = New Point((ClientSize.Width - Month.Width) \ 2, 0)
            ' The buttons fill the row's height (Mono's buttons leave out a text that does not fit).
            TodayButton.Height = m_row.Height - 2 : NoneButton.Height = m_row.Height - 2
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DateTimePickerAdv
        Inherits Control
        Implements ISupportInitialize
        Private m_value As Date = Date.Today
        Private m_null As Boolean
        Private m_nullString As String = ""
        Private ReadOnly m_drop As New ToolStripDropDown With {.Padding = Padding.Empty}
        Public ReadOnly Property Calendar As New MonthCalendarAdv
        Public Event OnPopup As EventHandler
        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MaxValue
        Public Property Format As DateTimePickerFormat = DateTimePickerFormat.Long
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture
        Public Property UseCurrentCulture As Boolean
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D
        ''' <summary>
        ''' Border3DStyle, the calendar title colors, Office2007Theme, Style and ShowCheckBox are
        ''' only stored, so no check box is ever drawn, unlike Syncfusion's control, which shows one
        ''' when ShowCheckBox is set.
        ''' </summary>
        Public Property Border3DStyle As Border3DStyle
        Public Property DropDownImage As Image
        Public Property CalendarTitleBackColor As Color
        Public Property CalendarTitleForeColor As Color
        Public Property Office2007Theme As Office2007Theme
        Public Property Style As VisualStyle
        Public Property ShowCheckBox As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = SystemColors.Window
            AddHandler Calendar.Month.DateSelected, Sub(s, e) Pick(e.Start, False)
            AddHandler Calendar.TodayButton.Click, Sub(s, e) Pick(Date.Today, False)
            AddHandler Calendar.NoneButton.Click, Sub(s, e) Pick(m_value, True)
        End Sub

        ' Setting a value clears the null state; the value is kept within MinValue..MaxValue.
        Public Property Value As Date
            Get
                Return m_value
            End Get
            Set(ByVal value As Date)
                m_value = If(value < MinValue, MinValue, If(value > MaxValue, MaxValue, value))
                m_null = False : Invalidate()
            End Set
        End Property

        Public Property IsNullDate As Boolean
            Get
                Return m_null
            End Get
            Set(ByVal value As Boolean)
                m_null = value : Invalidate()
            End Set
        End Property

        Public Property NullString As String
            Get
                Return m_nullString
            End Get
            Set(ByVal value As String)
                m_nullString = value : Invalidate()
            End Set
        End Property

        Private Sub Pick(ByVal d As Date, ByVal isNull As Boolean)
            If isNull Then IsNullDate = True Else Value = d.Date
            m_drop.Close()
        End Sub

        Private Sub DropDown()
            RaiseEvent OnPopup(Me, EventArgs.Empty)
            Dim lo As Date = If(MinValue < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, MinValue)
            Dim hi As Date = If(MaxValue > DateTimePicker.MaximumDateTime, DateTimePicker.MaximumDateTime, MaxValue)
            With Calendar.Month
                .MinDate = DateTimePicker.MinimumDateTime : .MaxDate = hi : .MinDate = lo
                .SetDate(If(m_value < lo, lo, If(m_value > hi, hi, m_value)))
            End With
            Calendar.Dock = DockStyle.None
            Calendar.Size = Calendar.GetPreferredSize(Size.Empty)
            m_drop.Items.Clear()
            m_drop.Items.Add(New ToolStripControlHost(Calendar) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = Calendar.Size})
            m_drop.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim c As CultureInfo = If(UseCurrentCulture, CultureInfo.CurrentCulture, Culture)
            ' Only Short and Time are told apart; Long and Custom both give the long date pattern,
            ' unlike Syncfusion's control, which applies its custom format string for Custom.
            Dim txt As String = If(m_null, m_nullString, m_value.ToString(If(Format = DateTimePickerFormat.Short, "d", If(Format = DateTimePickerFormat.Time, "T", "D")), c))
            Dim btn As New Rectangle(Width - 18, 1, 17, Height - 2)
            TextRenderer.DrawText(e.Graphics, txt, Font, New Rectangle(2, 0, btn.Left - 2, Height), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(2, 2, btn.Left - 3, Height - 4))
            ControlPaint.DrawComboButton(e.Graphics, btn, If(Enabled, ButtonState.Flat, ButtonState.Inactive))
            If DropDownImage IsNot Nothing Then e.Graphics.DrawImage(DropDownImage, btn.Left + (btn.Width - DropDownImage.Width) \ 2, btn.Top + (btn.Height - DropDownImage.Height) \ 2)
            If BorderStyle = BorderStyle.FixedSingle Then
                e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            ElseIf BorderStyle = BorderStyle.Fixed3D Then
                ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Sunken)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button = MouseButtons.Left Then DropDown()
        End Sub

        ' F4, Alt+Down or Space open the calendar; Delete empties the date.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F4 OrElse e.KeyCode = Keys.Space OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then DropDown()
            If e.KeyCode = Keys.Delete Then IsNullDate = True
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e) : Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e) : Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
