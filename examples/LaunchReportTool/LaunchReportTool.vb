' Usage: LaunchReportTool.exe "server!!database" ["key=value key=value ..."] [-lang=en-US] [-url=<download url>] [-version=<major.minor>]
Module LaunchReportTool

    Sub Main(ByVal args As String())
        Dim plain As String() = args.Where(Function(a) Not a.StartsWith("-")).ToArray()
        Dim launcher As Object = CreateObject("c3KReportTool.application")
        For Each a As String In args.Where(Function(x) x.StartsWith("-") AndAlso x.Contains("="))
            Dim value As String = a.Substring(a.IndexOf("="c) + 1)
            Select Case a.Substring(0, a.IndexOf("="c))
                Case "-lang" : launcher.Language = value
                Case "-url" : launcher.DownloadUrl = value
                Case "-version" : launcher.VersionNeeded = value
            End Select
        Next
        Console.WriteLine("Version: " & launcher.Version)
        launcher.Run(If(plain.Length > 0, plain(0), ""), If(plain.Length > 1, plain(1), ""))
    End Sub

End Module
