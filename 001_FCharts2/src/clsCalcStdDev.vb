' Computes the population standard deviation of a slice of an array, dividing by the count rather
' than count minus one. It keeps the slice mean for the Average property.
Imports LibLorbeto
Imports LibLorbeto.Globals


Public Class clsCalcStdDev
    Private mvarAverage As Double
    'Calculates the standard deviation of an array of numbers

    Function CalcStdDev(ByRef DataArray() As Double, ByVal StartFrom As Integer, ByVal EndAt As Integer) As Double

        Dim i As Integer, Sum As Double = 0, DevSum As Double = 0, Records As Integer

        If FCVar.Registered = True Then
            mvarAverage = 0
            Records = EndAt - StartFrom + 1
            ' An empty or reversed range returns 0 with Average reset to 0, while an unregistered
            ' call returns 0 and leaves Average unchanged. For example, 2, 4, 4, 4, 5, 5, 7, 9
            ' gives a mean of 5 and a deviation of 2.
            If Records <= 0 Then
                Return 0
            Else
                For i = StartFrom To EndAt
                    Sum = Sum + DataArray(i)
                Next i

                mvarAverage = Sum / Records

                For i = StartFrom To EndAt
                    DevSum = DevSum + (mvarAverage - DataArray(i)) ^ 2
                Next i

                CalcStdDev = System.Math.Sqrt(DevSum / Records)
            End If
        Else
            Return 0
        End If
    End Function

    Public ReadOnly Property Average() As Double
        Get
            Return mvarAverage
        End Get
    End Property
End Class
