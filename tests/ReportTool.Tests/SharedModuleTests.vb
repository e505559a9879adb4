Imports a3KReportTool

''' <summary>
''' The start parameters ("key=value" words of the command line) that SharedModule keeps.
''' </summary>
Public Class SharedModuleTests

    Public Sub New()
        TestSupport.ClearParams()
    End Sub

    <Fact>
    Public Sub ParametersGiveTheLicenceDateHoursAndProcessFlag()
        For Each p As String In {"licenceType=2", "evalDate=20240315", "processWorkHours=750", "isProcess=1", "licenceType=1", "noValue"}
            SharedModule.AddParam(p)
        Next
        ' The first value of a repeated key wins.
        Assert.Equal("Evaluation licence", SharedModule.LicenceType)
        Assert.Equal(#3/15/2024#.ToString("d"), SharedModule.EvaluationDate)
        Assert.Equal(7.5, SharedModule.WorkHours)
        Assert.True(SharedModule.IsProcess)
        Assert.Equal("", SharedModule.GetParam("noValue"))
    End Sub

    <Fact>
    Public Sub MissingOrBadParametersGiveTheDefaults()
        Assert.Equal("", SharedModule.LicenceType)
        Assert.Equal("", SharedModule.EvaluationDate)
        Assert.Equal(8.0, SharedModule.WorkHours)
        Assert.False(SharedModule.IsProcess)

        For Each p As String In {"licenceType=9", "evalDate=20241345", "processWorkHours=eight", "isProcess=true"}
            SharedModule.AddParam(p)
        Next
        Assert.Equal("", SharedModule.LicenceType)
        ' A date that cannot exist is shown as it was given.
        Assert.Equal("20241345", SharedModule.EvaluationDate)
        Assert.Equal(8.0, SharedModule.WorkHours)
        Assert.False(SharedModule.IsProcess)
    End Sub

End Class
