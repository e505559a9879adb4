Imports System.Reflection

' The tests share SharedModule's state (its connection and parameters), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes each modal window that the code under test opens and keeps its text (a message box's
''' message, else the window's caption); onShown may work the window first.
''' </summary>
Friend Class DialogCloser
    Implements IDisposable

    Private WithEvents m_timer As New Timer With {.Interval = 300, .Enabled = True}
    Private m_onShown As Func(Of Form, Boolean)
    Public ReadOnly Texts As New List(Of String)

    ''' <param name="onShown">Works the window; returns True when it closed the window itself.</param>
    Public Sub New(Optional ByVal onShown As Func(Of Form, Boolean) = Nothing)
        m_onShown = onShown
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(msg IsNot Nothing, CStr(msg.GetValue(f)), f.Text))
            If m_onShown Is Nothing OrElse Not m_onShown(f) Then f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class

Friend Module TestSupport

    ''' <summary>
    ''' Clears the start parameters that SharedModule keeps.
    ''' </summary>
    Public Sub ClearParams()
        Dim moduleType As Type = GetType(a3KReportTool.Report).Assembly.GetType("a3KReportTool.SharedModule")
        CType(moduleType.GetField("InitParams", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Hashtable).Clear()
    End Sub

End Module
