' Stand-in for the wyUpdate updater: no update server can be reached here, so it only checks the
' arguments that the launcher gives (-quickcheck -server="<url>/V<major>/wyserver.wys") and exits.
Module Updater

    Function Main(ByVal args As String()) As Integer
        Dim server As String = args.FirstOrDefault(Function(a) a.StartsWith("-server="))
        If Not args.Contains("-quickcheck") OrElse server Is Nothing OrElse Not server.EndsWith("wyserver.wys") Then
            Console.Error.WriteLine("usage: wyupdate -quickcheck -server=<url>/V<major>/wyserver.wys")
            Return 1
        End If
        Console.WriteLine("No update server can be reached from here: " & server.Substring(8) & " not checked.")
        Return 0
    End Function

End Module
