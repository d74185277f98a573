' Computes a running Accumulation/Distribution line from high, low, close and volume arrays. Calc
' must run first. Afterwards Value1, for the Indicator interface, and AD both return the same
' array it filled.
Imports LibLorbetoWin.Globals

Public Class clsCalcAD
    Implements Indicator
    ''' <summary>
    ''' Holds the cumulative A/D for each bar and is sized to Closes. Entries outside
    ''' FirstPrice..LastPrice are never written, so they stay zero after the ReDim.
    ''' </summary>
    Private mvarAD() As Double
    Public Function Calc(ByRef Highs() As Double, ByRef Lows() As Double, ByRef Closes() As Double,
                         ByRef Volumes() As Double, FirstPrice As Integer, LastPrice As Integer) As Boolean
        Calc = False
        Try


            FirstPrice = FirstPriceRequired(FirstPrice, {120})

            ReDim mvarAD(Closes.Length - 1)
            Dim lngLastPrice As Integer = Closes.Length

            Dim dblHigh As Double
            Dim dblLow As Double
            Dim dblClose As Double
            Dim i As Integer
            Dim dblVolume As Double
            Dim dblAD As Double
            Dim dblAccumAD As Double = 0
            For i = FirstPrice To LastPrice
                dblHigh = Highs(i)
                dblLow = Lows(i)
                dblClose = Closes(i)
                ' A bar whose high equals its low adds nothing, which also keeps the division
                ' below from dividing by zero.
                If dblHigh = dblLow Then
                    dblAD = 0
                Else
                    ' Example: high 12, low 10 and close 11.5 give (1.5 - 0.5) / 2 = 0.5. A volume
                    ' of 2,000,000, scaled to 2, makes the bar add 1.0 to the running total.
                    dblAD = dblClose - dblLow - (dblHigh - dblClose)
                    dblAD = dblAD / (dblHigh - dblLow)
                    dblVolume = Volumes(i) / 1000000
                    dblAD = dblAD * dblVolume
                End If
                mvarAD(i) = dblAccumAD + dblAD
                dblAccumAD = dblAccumAD + dblAD
            Next i

            Calc = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Public ReadOnly Property Value1 As Double() Implements Indicator.Value1
        Get
            Value1 = mvarAD
        End Get
    End Property
    Public ReadOnly Property AD() As Double()
        Get
            'Return the Accumulation/Distribution
            AD = mvarAD
        End Get
    End Property

End Class
