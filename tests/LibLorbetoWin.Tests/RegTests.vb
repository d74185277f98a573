Public Class RegTests

    <Fact>
    Public Sub TheRegistrationStandInRefusesEveryone()
        Assert.False(cReg.PassedReg("FC2", "Some Name", "1234-5678"))
        Assert.False(cReg.IsTrial)
        Assert.Equal("", cReg.TrialExpires)
    End Sub

End Class
