''' <summary>
''' On construction, loads each entry of the Domino view "reportExec" into this hashtable, keyed by
''' column value 1, with column value 2 prefixed by "0" when value 3 is "1", else by "1".
''' </summary>
Public Class SavedReports
    Inherits Hashtable
    Public Const DocType As Integer = 1

    Public Sub New()
        GetReports()
    End Sub

    Private Sub GetReports()
        Dim view, entries, entry, cValues
        Dim i As Int16


        view = SharedModule.DominoConnect.db.getView("reportExec")
        view.refresh()
        entries = view.AllEntries


        If entries.count > 0 Then
            For i = 1 To entries.count
                entry = entries.GetNthentry(i)
                cValues = entry.ColumnValues
                If cValues.Item(3) = "1" Then
                    ' Hashtable.Add throws on a duplicate key, so two entries with the same key
                    ' abort loading.
                    Me.Add(cValues.Item(1), "0" & cValues.Item(2))
                Else
                    Me.Add(cValues.Item(1), "1" & cValues.Item(2))
                End If


            Next
        End If

    End Sub

End Class
