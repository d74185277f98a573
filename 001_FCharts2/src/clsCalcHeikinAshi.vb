' Computes Heikin-Ashi candles from raw open, high, low and close arrays. Calc fills four arrays
' over FirstPrice to LastPrice, seeding the first bar with the raw prices and deriving each later
' bar from the current raw bar and the previous Heikin-Ashi bar. The properties return these
' arrays after Calc has run, and Value1 and Closes return the same close array. On any exception
' Calc logs it and returns False.
Imports LibLorbetoWin.Globals
Public Class clsCalcHeikinAshi
  Implements Indicator

  Private mvarHA_Open() As Double = {0}
  Private mvarHA_High() As Double = {0}
  Private mvarHA_Low() As Double = {0}
  Private mvarHA_Close() As Double = {0}

  Public Function Calc(Opens() As Double,
                       Highs() As Double,
                       Lows() As Double,
                       Closes() As Double,
                       FirstPrice As Integer, LastPrice As Integer) As Boolean


    Dim i As Integer

    Try
      ' UB is the input length, so each result array gets one more slot than the inputs. ReDim
      ' also discards the results of any earlier Calc.
      Dim UB As Integer = Opens.Length

      ReDim mvarHA_Open(UB)
      ReDim mvarHA_High(UB)
      ReDim mvarHA_Low(UB)
      ReDim mvarHA_Close(UB)

      mvarHA_Open(FirstPrice) = Opens(FirstPrice)
      mvarHA_High(FirstPrice) = Highs(FirstPrice)
      mvarHA_Low(FirstPrice) = Lows(FirstPrice)
      mvarHA_Close(FirstPrice) = Closes(FirstPrice)

      For i = FirstPrice + 1 To LastPrice
        ' The close is the mean of the four raw prices. For example, open 10, high 14, low 8 and
        ' close 12 give 44 / 4 = 11.
        mvarHA_Close(i) = (Opens(i) + Highs(i) + Lows(i) + Closes(i)) / 4
        ' The open is the midpoint of the previous bar's Heikin-Ashi open and close, so the loop
        ' has to run upward from FirstPrice.
        mvarHA_Open(i) = (mvarHA_Open(i - 1) + mvarHA_Close(i - 1)) / 2

        ' The high is the largest of the raw high, the new open and the new close, and the low
        ' below is built the same way from the smallest.
        mvarHA_High(i) = cMath.SetToMax(Highs(i), mvarHA_Open(i), mvarHA_Close(i))
        mvarHA_Low(i) = cMath.SetToMin(mvarHA_Open(i), Lows(i), mvarHA_Close(i))
      Next i

      Calc = True

    Catch ex As Exception
      Calc = False
      cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)

    End Try
  End Function

  Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
    Get
      Return mvarHA_Close
    End Get
  End Property

  Public ReadOnly Property Opens() As Double()
    Get
      Return mvarHA_Open
    End Get
  End Property

  Public ReadOnly Property Highs() As Double()
    Get
      Return mvarHA_High
    End Get
  End Property

  Public ReadOnly Property Lows() As Double()
    Get
      Return mvarHA_Low
    End Get
  End Property

  Public ReadOnly Property Closes() As Double()
    Get
      Return mvarHA_Close
    End Get
  End Property
End Class
