Public Class StartTests
    <Fact> Public Sub MainLoadShowsTonightsTargets()
        Dim M = Setup.Main()
        Assert.Equal("Unlicensed * For Evaluation Only *", M.Registration)
        Assert.True(M.Objects.N_Obj > 0)
        Assert.Equal(M.Objects.DSOO(0).Id, M.Label1.Text)
        Assert.Equal(M.Objects.N_Obj & " targets meet your criteria", M.ListStatus.Text)
        Assert.Equal("Page 1 of 1", M.PageStatus.Text)
    End Sub
End Class
