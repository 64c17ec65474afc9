Imports GlucoGuardian.Business.Logic.Objects
Imports Xunit

''' <summary>What the Results page derives from a row (D9: the errors chart counts them).</summary>
Public Class ResultRulesTests

    <Fact>
    Public Sub AnErrorIsAMissingResultWithAnIncidence()
        Assert.True(New GG_results With {.RES_result = 0, .RES_incidence = "Hi-Lo"}.RES_error)
        Assert.False(New GG_results With {.RES_result = 0, .RES_incidence = ""}.RES_error)
        Assert.False(New GG_results With {.RES_result = 0}.RES_error)
        Assert.False(New GG_results With {.RES_result = 95, .RES_incidence = "Hi-Lo"}.RES_error)
    End Sub

End Class
