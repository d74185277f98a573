''' <summary>
''' Computes rate of change as the percent move from SecondPrice to FirstPrice; for example 110
''' against 100 gives 10, and a zero SecondPrice gives -100.
''' </summary>
Public Class clsCalcROC


    Public Function Calc(ByVal FirstPrice As Double, ByVal SecondPrice As Double) As Double

        Try
            If SecondPrice = 0 Then
                Return -100
            Else
                Return ((FirstPrice - SecondPrice) / SecondPrice) * 100
            End If
        Catch ex As Exception
        End Try

    End Function
End Class
