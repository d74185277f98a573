''' <summary>
''' Percentage gives the change on a base (125 on 100 is 0.25) and 0 on a zero base;
''' SetToMinExclZero ignores zeros, giving 0 when all are zero; fCur trims text and reads bad text
''' as 0.
''' </summary>
Public Class MathTests
    <Fact>
    Public Sub PercentageMinMaxAndMoneyText()
        Dim m As New clsMath
        Assert.Equal(0.25, m.Percentage(125, 100))
        Assert.Equal(0.0, m.Percentage(125, 0))
        Assert.Equal(3.0, m.SetToMax(1, 3, 2))
        Assert.Equal(2.0, m.SetToMinExclZero(0, 5, 2))
        Assert.Equal(0.0, m.SetToMinExclZero(0, 0))
        Assert.Equal(0D, m.fCur("abc"))
        Assert.Equal(12.5D, m.fCur(" 12.5 "))
    End Sub
End Class
