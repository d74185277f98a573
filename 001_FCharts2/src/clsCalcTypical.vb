' Computes the typical price, (high + low + close) / 3, for each bar from FirstPrice to LastPrice.
' The result is exposed both through the Indicator interface and through the Typical property.
' CalcTypical logs any exception and returns False.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCalcTypical
    Implements Indicator
    Private mvarTypical() As Double
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarTypical
        End Get
    End Property
    Public ReadOnly Property Typical() As Double()
        Get
            Return mvarTypical
        End Get
    End Property
    Public Function CalcTypical(ByVal Lows() As Double, ByVal Highs() As Double, ByVal Closes() As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim OK As Boolean = False
        Try
            Dim n As Integer = Closes.Length
            ' The array is sized from Closes, so entries outside FirstPrice..LastPrice stay zero.
            ' A range that runs past the end of any input array throws, and the function returns
            ' False.
            ReDim mvarTypical(n - 1)
            For i As Integer = FirstPrice To LastPrice
                mvarTypical(i) = (Highs(i) + Lows(i) + Closes(i)) / 3
            Next
            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Return OK
    End Function
End Class
