''' <summary>
''' Starts the report executable beside this assembly, first running an optional update check and a
''' version gate. The constructor picks the UI culture and builds both executable paths from the
''' assembly's folder. Callers set DownloadUrl and VersionNeeded before calling Run. Run starts the
''' updater in quick-check mode against a server path built from the URL and the required major
''' version, then waits for it and for any process named wyUpdate. It then compares the report
''' executable's file version with the required one, and any failure is shown in a message box.
''' </summary>
Public Class application

    Private reportAppExe As String
    Private reportAppPath As String
    Private reportUpdateExe As String
    Private pDownloadUrl As String
    Private pNotesVersion As String() = {"0", "0"}
    Private pValidLang As String() = {"en-US", "sl-SI"}
    ''' <summary>
    ''' Keeps the current culture if it is a supported UI language; otherwise falls back to the
    ''' first entry, "en-US".
    ''' </summary>
    Public Sub New()
        'nastavim jezik GUI
        If pValidLang.Contains(My.Application.Culture.Name) Then
            My.Application.ChangeUICulture(My.Application.Culture.Name)
        Else
            My.Application.ChangeUICulture(pValidLang(0))
        End If
        ' Both executables are expected in the directory of the executing assembly's first module.
        reportAppPath = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
        reportAppExe = IO.Path.Combine(reportAppPath, "3KReportTool.exe")
        reportUpdateExe = IO.Path.Combine(reportAppPath, "wyupdate.exe")
    End Sub

    Public Sub Run(ByVal databasePath As String, ByVal optionalParam As String)
        Try
            ' The update check runs only when a URL is set and a required major version other than
            ' "0" was given. With major "3", the server argument becomes the URL followed by
            ' /V3/wyserver.wys.
            If pDownloadUrl <> "" AndAlso pNotesVersion(0) <> "0" Then
                'strt Program
                Dim proc As System.Diagnostics.Process = System.Diagnostics.Process.Start(reportUpdateExe, String.Format("-quickcheck -server=""{0}/V{1}/wyserver.wys""", pDownloadUrl, pNotesVersion(0)))
                proc.WaitForExit()
                Dim listaProcesov() As System.Diagnostics.Process
                listaProcesov = System.Diagnostics.Process.GetProcessesByName("wyUpdate")
                'proces ši ni končal
                For i As Integer = 0 To listaProcesov.Length - 1
                    listaProcesov(i).WaitForExit()
                Next
                ' The process list is read a second time, so wyUpdate instances started while the
                ' first ones were awaited are also waited on.
                listaProcesov = System.Diagnostics.Process.GetProcessesByName("wyUpdate")
                For j As Integer = 0 To listaProcesov.Length - 1
                    listaProcesov(j).WaitForExit()
                Next
            End If
            ' With no URL set, the version gate is skipped; otherwise CheckVersion must return
            ' True.
            If pDownloadUrl = "" OrElse CheckVersion() Then
                If databasePath.Length = 0 Then Throw New ArgumentException(My.Resources.eApplication001)
                If databasePath.Contains("!!") = False Then Throw New ArgumentException(My.Resources.eApplication002)
                'strt Program
                System.Diagnostics.Process.Start(reportAppExe, databasePath + IIf(optionalParam.Length = 0, "", " " & optionalParam))
            Else
                Throw New ApplicationException(My.Resources.eApplication003 & " " & Join(pNotesVersion, "."))
            End If
        Catch exc As Exception
            MsgBox(exc.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End Try
    End Sub
    Public ReadOnly Property Version() As String
        Get
            ' Returns an empty string when the report executable is absent.
            If IO.File.Exists(reportAppExe) Then
                Dim Inforeportapp As FileVersionInfo = FileVersionInfo.GetVersionInfo(reportAppExe)
                Return String.Format("{0}.{1}", Inforeportapp.FileMajorPart, Inforeportapp.FileMinorPart)
            Else
                Return ""
            End If
        End Get
    End Property
    Public Property DownloadUrl() As String
        Get
            Return pDownloadUrl
        End Get
        Set(ByVal value As String)
            pDownloadUrl = value
        End Set
    End Property
    Public Property VersionNeeded() As String
        Get
            Return Join(pNotesVersion, ".")
        End Get
        Set(ByVal value As String)
            ' Values without a dot are ignored and the previous version is kept; "3.2" becomes
            ' {"3","2"}.
            If value.Contains(".") Then
                pNotesVersion = Split(value, ".")
            End If
        End Set
    End Property

    Public WriteOnly Property Language() As String
        Set(ByVal value As String)
            ' Ignores unsupported names and skips the change when that culture is already active.
            If pValidLang.Contains(value) = True AndAlso My.Application.UICulture.Name <> value Then
                My.Application.ChangeUICulture(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns False when no major version is set or the executable is missing. For example, with
    ''' 3.2 required, file version 3.1 fails on the minor part, while 4.0 passes on the major part.
    ''' A non-numeric part makes CInt throw, and Run's handler catches that.
    ''' </summary>
    Private Function CheckVersion() As Boolean
        If pNotesVersion(0) = "0" Then Return False
        If IO.File.Exists(reportAppExe) Then
            Dim Inforeportapp As FileVersionInfo = FileVersionInfo.GetVersionInfo(reportAppExe)
            If Inforeportapp.FileMajorPart > CInt(pNotesVersion(0)) Then
                Return True
            ElseIf Inforeportapp.FileMajorPart = CInt(pNotesVersion(0)) AndAlso Inforeportapp.FileMinorPart >= CInt(pNotesVersion(1)) Then
                Return True
            End If
        End If
        Return False
    End Function

End Class
