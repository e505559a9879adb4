''' <summary>
''' Shown over a report tab while its report loads: a turning circle of spokes and a text, or the
''' error that ended the load.
''' </summary>
Public Class LoadingCircle
    Inherits Control

    Private WithEvents m_timer As New Timer With {.Interval = 100}
    Private m_step As Integer
    Private m_error As String

    Public Sub New()
        Me.DoubleBuffered = True
        Me.Text = My.Resources.RT_CTAB_TXT0001
    End Sub

    Public Property Active() As Boolean
        Get
            Return m_timer.Enabled
        End Get
        Set(ByVal value As Boolean)
            m_timer.Enabled = value
        End Set
    End Property

    Public Sub ShowError(ByVal message As String)
        Me.Active = False
        m_error = message
        Me.Invalidate()
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        m_step = (m_step + 1) Mod 12
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim c As New Point(Me.Width \ 2, Me.Height \ 2 - 20)
        If m_error Is Nothing Then
            For i As Integer = 0 To 11
                Dim a As Double = (i * 30 - 90) * Math.PI / 180
                Using p As New Pen(Color.FromArgb(255 - ((i - m_step + 12) Mod 12) * 18, Color.SteelBlue), 4)
                    e.Graphics.DrawLine(p, CSng(c.X + 10 * Math.Cos(a)), CSng(c.Y + 10 * Math.Sin(a)), CSng(c.X + 22 * Math.Cos(a)), CSng(c.Y + 22 * Math.Sin(a)))
                End Using
            Next
        End If
        Dim fmt As New StringFormat With {.Alignment = StringAlignment.Center}
        Dim txt As String = If(m_error, Me.Text)
        e.Graphics.DrawString(txt, Me.Font, If(m_error Is Nothing, Brushes.Black, Brushes.DarkRed), New RectangleF(0, c.Y + 35, Me.Width, Me.Height - c.Y - 35), fmt)
    End Sub

End Class
