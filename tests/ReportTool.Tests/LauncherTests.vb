''' <summary>
''' Drives the launcher late-bound through CreateObject on its ProgID, with a fresh instance for
''' each use. Version must equal the report tool executable's file major.minor. VersionNeeded starts
''' at "0.0" and keeps only dotted values, so "3" is ignored and "2.5" stays. Run is called three
''' times, with an empty path, a path without "!!" and a needed version above the tool's, and each
''' call's message box text is collected by DialogCloser.
''' </summary>
Public Class LauncherTests

    Private Function NewLauncher() As Object
        Return CreateObject("c3KReportTool.application")
    End Function

    <Fact>
    Public Sub VersionIsTheReportToolsMajorMinor()
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "3KReportTool.exe"))
        Assert.Equal(info.FileMajorPart & "." & info.FileMinorPart, NewLauncher().Version)
    End Sub

    <Fact>
    Public Sub VersionNeededTakesOnlyDottedValues()
        Dim launcher As Object = NewLauncher()
        Assert.Equal("0.0", launcher.VersionNeeded)
        launcher.VersionNeeded = "2.5"
        launcher.VersionNeeded = "3"
        Assert.Equal("2.5", launcher.VersionNeeded)
    End Sub

    <Fact>
    Public Sub RunChecksThePathAndTheVersion()
        Using closer As New DialogCloser
            NewLauncher().Run("", "")
            NewLauncher().Run("reports.nsf", "")
            Dim launcher As Object = NewLauncher()
            launcher.DownloadUrl = "http://localhost/updates"
            launcher.VersionNeeded = "99.1"
            launcher.Run("local!!reports.nsf", "")
            Assert.Equal(3, closer.Texts.Count)
            Assert.Contains("empty", closer.Texts(0))
            Assert.Contains("!!", closer.Texts(1))
            Assert.EndsWith(" 99.1", closer.Texts(2))
        End Using
    End Sub

End Class
