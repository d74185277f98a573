' Classifies each bar of an RSI series against high and low thresholds. It fills four flag arrays:
' above the high, below the low, and the bars where the value crosses back inside from either
' side. The properties return the arrays Calc builds, so they are Nothing until Calc has run.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Public Class clsCalcRSIOverSold
    Private mvarOverBought() As Boolean
    Private mvarOverSold() As Boolean
    Private mvarOutOfOverSold() As Boolean
    Private mvarOutOfOverBought() As Boolean

    ''' <summary>
    ''' The arrays are sized to the input, and bars outside FirstPrice to LastPrice stay False.
    ''' Returns True on success and False if an exception is logged.
    ''' </summary>
    Public Function Calc(ByRef DataArray() As Double, ByVal RSIHigh As Double, ByVal RSILow As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim pc As Integer, PCount As Integer

        Try
            Calc = False

            PCount = DataArray.Length
            ReDim mvarOutOfOverBought(PCount - 1)
            ReDim mvarOutOfOverSold(PCount - 1)
            ReDim mvarOverBought(PCount - 1)
            ReDim mvarOverSold(PCount - 1)

            For pc = FirstPrice To LastPrice
                mvarOverSold(pc) = False
                mvarOverBought(pc) = False
                mvarOutOfOverSold(pc) = False
                mvarOutOfOverBought(pc) = False
                ' A value exactly at a threshold counts as neither overbought nor oversold.
                If DataArray(pc) > RSIHigh Then
                    mvarOverBought(pc) = True
                ElseIf DataArray(pc) < RSILow Then
                    mvarOverSold(pc) = True
                End If
                ' Bar 0 has no previous bar to cross from.
                If pc > 0 Then
                    ' A crossing needs the previous bar strictly outside and this bar at or inside
                    ' the threshold. For example, with a low of 30, 28 followed by 31 flags
                    ' OutOfOverSold. At most one crossing is flagged per bar, and the oversold
                    ' test comes first.
                    If DataArray(pc) >= RSILow And DataArray(pc - 1) < RSILow Then
                        mvarOutOfOverSold(pc) = True
                    ElseIf DataArray(pc) <= RSIHigh And DataArray(pc - 1) > RSIHigh Then
                        mvarOutOfOverBought(pc) = True
                    End If
                End If
            Next

            Calc = True
        Catch ex As Exception
            Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    Public ReadOnly Property OverBought() As Boolean()
        Get
            Return mvarOverBought
        End Get
    End Property

    Public ReadOnly Property OverSold() As Boolean()
        Get
            Return mvarOverSold
        End Get
    End Property

    Public ReadOnly Property OutOfOverBought() As Boolean()
        Get
            Return mvarOutOfOverBought
        End Get
    End Property
    Public ReadOnly Property OutOfOverSold() As Boolean()
        Get
            Return mvarOutOfOverSold
        End Get
    End Property


End Class
