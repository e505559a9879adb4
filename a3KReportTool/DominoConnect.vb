''' <summary>
''' Opens a Notes database through a late-bound Notes.NotesSession COM object and exposes it, along
''' with the session's user names and a per-user profile document that is loaded on first use. Every
''' property reads the session or database that Init sets, so the constructor must succeed before
''' any of them is used. Any failure while opening, including an unopened database, is rethrown as
''' an ApplicationException that carries the original as its inner exception.
''' </summary>
Public Class DominoConnect
    Private m_s As Object
    Private m_reportDatabasePath As String
    Private m_init As Boolean

    Public Sub New(ByVal reportDatabasePath As String)
        ' In VB a Nothing string also compares equal to "", so a missing path is rejected here as
        ' well.
        If reportDatabasePath = "" Then
            Throw New ApplicationException(My.Resources.RT_DCON_ERR0001)
        End If
        m_reportDatabasePath = reportDatabasePath
        Try
            Init()
        Catch ex As Exception
            Throw New ApplicationException(My.Resources.RT_DCON_ERR0002, ex)
        End Try
    End Sub

    Private Sub Init()
        m_s = CreateObject("Notes.NotesSession")
        m_init = True
        ' The text before the first "!" is the server and the text after the last "!" is the file.
        ' Without "!", the whole path is a local file and the server is "" (this computer).
        Dim dbp As String() = m_reportDatabasePath.Split("!"c)
        m_db = m_s.GetDatabase(IIf(dbp.Length > 1, dbp(0), ""), dbp(dbp.Length - 1))
        ' GetDatabase can return an object even when the file could not be opened, so isopen is
        ' checked as well as Nothing.
        If m_db Is Nothing OrElse Not m_db.isopen Then
            Throw New ApplicationException(My.Resources.RT_DCON_ERR0003 + " <" + m_reportDatabasePath + ">")
        End If
    End Sub

    Private m_db As Object

    Public ReadOnly Property db() As Object
        Get
            Return m_db
        End Get
    End Property

    Private m_userProfile As Object

    Public ReadOnly Property UserProfile() As Object
        Get
            ' At access level 2 or below no profile is fetched, and the property returns Nothing.
            If m_db.CurrentAccessLevel > 2 Then
                ' The profile is cached after the first read, so the item check below runs once
                ' per instance.
                If m_userProfile Is Nothing Then
                    m_userProfile = m_db.getProfileDocument("UserProfile", m_s.Effectiveusername)
                    ' If the profile has no "avtor" item, one is added with the value "*" and
                    ' flagged as an Authors item.
                    If Not m_userProfile.HasItem("avtor") Then
                        Dim v As Object = m_userProfile.Replaceitemvalue("avtor", "*")
                        v.IsAuthors = True
                    End If
                End If
            End If
            Return m_userProfile
        End Get
    End Property

    Public ReadOnly Property CommonUserName() As String
        Get
            Return CStr(m_s.CommonUserName)
        End Get
    End Property

    Public ReadOnly Property UserName() As String
        Get
            Return CStr(m_s.UserName)
        End Get
    End Property

End Class
