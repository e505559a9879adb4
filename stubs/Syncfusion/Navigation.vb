' Stand-in for the Syncfusion navigation bar (Syncfusion.Windows.Forms.Tools.NavigationView and
' Syncfusion.Windows.Forms.Tools.Navigation.Bar): a path of bars from a root bar down to the selected one. The
' user clicks a bar of the path to go back up, or the arrow after it to pick one of its child bars.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports Syncfusion.Windows.Forms.Tools.Navigation

Namespace Syncfusion.Windows.Forms.Tools.Navigation

    Public Class Bar
        Inherits Component
        Public Property Text As String
        Public Property Tag As Object
        Public ReadOnly Property Bars As BarCollection
        Public Property Parent As Bar

        Public Sub New(ByVal text As String)
            Me.Text = text
            Bars = New BarCollection(Me)
        End Sub
    End Class

    ' The child bars of a bar (or the root bars of a view, with no owner bar); adding a bar sets its Parent.
    Public Class BarCollection
        Inherits Collection(Of Bar)
        Private ReadOnly m_owner As Bar

        Public Sub New(ByVal owner As Bar)
            m_owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Bar)
            item.Parent = m_owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class BarSelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Bar As Bar

        Public Sub New(ByVal bar As Bar)
            Me.Bar = bar
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.Tools

    Public Class NavigationView
        Inherits Control
        Implements ISupportInitialize
        Private m_selected As Bar
        Private ReadOnly m_parts As New List(Of Tuple(Of Rectangle, Bar, Boolean))
        Private ReadOnly m_menu As New ContextMenuStrip
        Public ReadOnly Property Bars As New RootBars(Me)
        ''' <summary>
        ''' This stub only keeps the value, and the view never enters an edit mode. In Syncfusion's
        ''' NavigationView, this setting lets the user type a path of bars.
        ''' </summary>
        Public Property AllowEditMode As Boolean
        Public Property BorderColor As Color = Color.Gray
        Public Property ShowRootBarText As Boolean = True
        Public Event BarSelectionChanged(ByVal sender As Object, ByVal e As BarSelectionChangedEventArgs)

        ' Clearing the root bars also clears the selection.
        Public Class RootBars
            Inherits BarCollection
            Private ReadOnly m_view As NavigationView

            Public Sub New(ByVal view As NavigationView)
                MyBase.New(Nothing)
                m_view = view
            End Sub

            Protected Overrides Sub ClearItems()
                MyBase.ClearItems()
                m_view.m_selected = Nothing
                m_view.Invalidate()
            End Sub
        End Class

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Private m_theme As Office2007Theme
        Public Property Office2007ColorTheme As Office2007Theme
            Get
                Return m_theme
            End Get
            Set(ByVal value As Office2007Theme)
                m_theme = value : Invalidate()
            End Set
        End Property

        ' Selecting another bar shows its path and raises BarSelectionChanged.
        Public Property SelectedBar As Bar
            Get
                Return m_selected
            End Get
            Set(ByVal value As Bar)
                If value Is m_selected Then Return
                m_selected = value
                Invalidate()
                RaiseEvent BarSelectionChanged(Me, New BarSelectionChangedEventArgs(value))
            End Set
        End Property

        ' The path from the root bar down to the selected bar.
        Public ReadOnly Property SelectedBars As List(Of Bar)
            Get
                Dim path As New List(Of Bar)
                Dim b As Bar = m_selected
                While b IsNot Nothing
                    path.Insert(0, b) : b = b.Parent
                End While
                Return path
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Using b As New Drawing2D.LinearGradientBrush(ClientRectangle, Color.White, If(Office2007ColorTheme = Office2007Theme.Blue, Color.LightSteelBlue, Color.Gainsboro), 90.0F)
                g.FillRectangle(b, ClientRectangle)
            End Using
            m_parts.Clear()
            Dim x As Integer = 4
            Dim path As List(Of Bar) = SelectedBars
            Using bold As New Font(Font, FontStyle.Bold)
                For i As Integer = 0 To path.Count - 1
                    Dim txt As String = If(i = 0 AndAlso Not ShowRootBarText, "", path(i).Text)
                    Dim f As Font = If(i = path.Count - 1, bold, Font)
                    Dim r As New Rectangle(x, 1, TextRenderer.MeasureText(txt, f).Width, Height - 2)
                    m_parts.Add(Tuple.Create(r, path(i), False))
                    TextRenderer.DrawText(g, txt, f, r, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                    x = r.Right + 2
                    If path(i).Bars.Count > 0 Then
                        Dim a As New Rectangle(x, 1, 14, Height - 2)
                        m_parts.Add(Tuple.Create(a, path(i), True))
                        TextRenderer.DrawText(g, ChrW(&H25B8), Font, a, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
                        x = a.Right + 2
                    End If
                Next
            End Using
            Using p As New Pen(BorderColor)
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

        ' A click on a bar of the path selects it; a click on the arrow after it lists its child bars.
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim part As Tuple(Of Rectangle, Bar, Boolean) = m_parts.FirstOrDefault(Function(p) p.Item1.Contains(e.Location))
            If part Is Nothing Then Return
            If Not part.Item3 Then
                SelectedBar = part.Item2
            Else
                m_menu.Items.Clear()
                For Each child As Bar In part.Item2.Bars
                    Dim c As Bar = child
                    m_menu.Items.Add(c.Text, Nothing, Sub(s, a) SelectedBar = c)
                Next
                m_menu.Show(Me, New Point(part.Item1.Left, Height))
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
