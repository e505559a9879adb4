''' <summary>
''' The start of the report tool. The launcher's command line is the database path
''' "server!!file", then key=value parameters (licenceType, isProcess, customerId, evalDate,
''' processWorkHours).
''' </summary>
Module StartModule

    Public Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.RT_LANG_ID)
        Try
            ReadCommandLine(args)
            SharedModule.DominoConnect = New DominoConnect(DominoDatabasePath)
        Catch ex As Exception
            ShowErrorMessage(ex)
            Exit Sub
        End Try
        Application.Run(New frmMain)
    End Sub

    Friend Sub ReadCommandLine(ByVal args As String())
        DominoDatabasePath = If(args.Length > 0, args(0), "")
        For i As Integer = 1 To args.Length - 1
            AddParam(args(i))
        Next
    End Sub

End Module
