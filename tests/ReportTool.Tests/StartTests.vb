Imports a3KReportTool

''' <summary>
''' The report tool's start: the launcher's command line, then the connection it makes.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub CommandLineGivesThePathAndTheParameters()
        ' Parameters are shared and a repeated key keeps its first value, so leftovers from
        ' another test would win over these.
        ClearParams()
        Dim db As String = "local!!" & SampleDatabase()
        ' The first word becomes the database path and the rest are stored as key=value
        ' parameters.
        StartModule.ReadCommandLine({db, "licenceType=2", "isProcess=1", "customerId=ACME", "evalDate=20271231", "processWorkHours=750"})
        Assert.Equal(db, SharedModule.DominoDatabasePath)
        Assert.True(SharedModule.IsProcess)
        Assert.Equal("ACME", SharedModule.CustomerId)
        ' The 750 given is read as 7.5 hours.
        Assert.Equal(7.5, SharedModule.WorkHours)
        Assert.Equal(a3KReportTool.My.Resources.RT_SMDO_TXT0003, SharedModule.LicenceType)
        Assert.True(New DominoConnect(SharedModule.DominoDatabasePath).db.IsOpen)
        ' Cleared again so later tests see the defaults.
        ClearParams()
    End Sub

End Class
