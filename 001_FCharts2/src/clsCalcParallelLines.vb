Option Strict Off
Option Explicit On

''' <summary>
''' Fibonacci levels between two Y values.
''' </summary>
Public Class clsCalcParallelLines


#Region "Implementing base class"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Private functions"
    ''' <summary>
    ''' ((Y2 + Y1) - |Y2 - Y1|) / 2 is the lower of the two values, so argument order does not
    ''' matter. Example: 10, 20 and 38.2 give 13.82, measured up from the lower value.
    ''' </summary>
    Private Function CalcDownFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single
        'Y2 Must be > Y1 due to FLIPPING
        'This function is called by the Parallel lines indicator
        Return Math.Abs(Y2 - Y1) * (FibValue / 100) + ((((Y2 + Y1) - Math.Abs(Y2 - Y1)) / 2))
    End Function
    ''' <summary>
    ''' Measured down from the higher value: 10, 20 and 38.2 give 16.18.
    ''' </summary>
    Private Function CalcUpFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single
        'Y2 Must be > Y1 due to FLIPPING
        'This function is called by the Parallel lines indicator
        Return Math.Abs(Y2 - Y1) * (1 - FibValue / 100) + ((((Y2 + Y1) - Math.Abs(Y2 - Y1)) / 2))
    End Function
#End Region


End Class
