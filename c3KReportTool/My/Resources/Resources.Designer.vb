Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The launcher's messages.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("c3KReportTool.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property eApplication001() As String
            Get
                Return ResourceManager.GetString("eApplication001")
            End Get
        End Property

        Friend ReadOnly Property eApplication002() As String
            Get
                Return ResourceManager.GetString("eApplication002")
            End Get
        End Property

        Friend ReadOnly Property eApplication003() As String
            Get
                Return ResourceManager.GetString("eApplication003")
            End Get
        End Property
    End Module
End Namespace
