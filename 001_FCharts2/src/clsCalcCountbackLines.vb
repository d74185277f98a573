' Computes countback lines from highs and lows. CBLRes and CBLSup each fill a working array over
' the range, and Calc keeps for each bar whichever of the two is larger, or 0 when they are equal.
' Both helpers use the same sliding window and two-step backward search and differ only in which
' series they compare. A failure in either helper is raised as an exception, so Calc logs it and
' returns False. Each method does nothing unless FCVar.Registered is set.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCalcCountbackLines
   Implements Indicator
    ''' <summary>
    ''' This field holds two elements only until Calc replaces it with an array one longer than the
    ''' input.
    ''' </summary>
    Private mvarCBL(1) As Double


    Public Function Calc(Highs() As Double, _
                            Lows() As Double, _
                            Period As Integer, _
                            FirstPrice As Integer, _
                            LastPrice As Integer) As Boolean

        Dim ArraySize As Integer
        Dim I As Integer
        Dim ArrayCBLRes(), ArrayCBLSup() As Double

        Calc = False
        If Not FCVar.Registered Then Exit Function

        Try
            ArraySize = Highs.Length
            ReDim mvarCBL(ArraySize)

            ReDim ArrayCBLRes(ArraySize)
            ReDim ArrayCBLSup(ArraySize)

            FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, {Period})

            If Not CBLRes(ArrayCBLRes, Highs, Lows, Period, FirstPrice, LastPrice) Then
                Throw New Exception("Error calculating CBLRes")
            End If

            If Not CBLSup(ArrayCBLSup, Highs, Lows, Period, FirstPrice, LastPrice) Then
                Throw New Exception("Error calculating CBLSup")
            End If

            ' Resistance 12 with support 10 stores 12, while equal values, including both zero,
            ' store 0.
            For I = FirstPrice To LastPrice
                If ArrayCBLRes(I) > ArrayCBLSup(I) Then
                    mvarCBL(I) = ArrayCBLRes(I)
                ElseIf ArrayCBLRes(I) < ArrayCBLSup(I) Then
                    mvarCBL(I) = ArrayCBLSup(I)
                Else
                    mvarCBL(I) = 0
                End If
            Next
            Calc = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    Private Function CBLRes(ByRef CBLArray As Double(), _
                            Highs() As Double, _
                            Lows() As Double, _
                            Period As Integer, _
                            FirstPrice As Integer, _
                            LastPrice As Integer) As Boolean

        Dim I, ArraySize As Integer
        Dim CurrentHigh As Double
        Dim UseWindow As Integer
        Dim X, Y As Integer
        Dim ExitL As Integer
        Dim CountPeak As Integer

        CBLRes = False
        If Not FCVar.Registered Then Exit Function

        Try

            ArraySize = Highs.Length
            For X = FirstPrice To LastPrice
                CurrentHigh = Highs(X)
                ' ExitL counts the bars already processed. While fewer than Period bars are done,
                ' the window starts at FirstPrice; after that it slides to the Period bars before
                ' X. For example, with FirstPrice 20 and Period 5, bar 25 looks back to bar 20.
                If ExitL >= Period Then
                    UseWindow = X - Period
                Else
                    UseWindow = FirstPrice
                End If
                I = X
                For Y = X - 1 To UseWindow Step -1
                    If Lows(Y) < Lows(I) Then I = Y
                Next Y
                ' Only a bar that holds the window's lowest low gets a new value. Walking back, it
                ' counts highs that exceed the highest seen so far, and the second such high
                ' becomes the line; finding fewer than two gives 0.
                If X = I Then
                    CountPeak = 0
                    For Y = X - 1 To UseWindow Step -1
                        If Highs(Y) > CurrentHigh Then
                            CountPeak = CountPeak + 1
                            CurrentHigh = Highs(Y)
                        End If
                        If CountPeak = 2 Then Exit For
                    Next Y
                    If CountPeak <> 2 Then
                        CBLArray(X) = 0
                    Else
                        CBLArray(X) = CurrentHigh
                    End If
                Else
                    ' Other bars carry the previous value forward. The first bar has an empty
                    ' window and so always takes the branch above, which means X - 1 is never read
                    ' below FirstPrice.
                    CBLArray(X) = CBLArray(X - 1)
                End If
                ExitL = ExitL + 1
            Next X

            CBLRes = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ''' <summary>
    ''' Mirrors CBLRes with the roles of the series swapped. The bar must hold the window's lowest
    ''' high, and the value is the second low found walking back that exceeds the highest low seen
    ''' so far.
    ''' </summary>
    Private Function CBLSup(ByRef CBLArray As Double(), _
                            Highs() As Double, _
                            Lows() As Double, _
                            Period As Integer, _
                            FirstPrice As Integer, _
                            LastPrice As Integer) As Boolean

        Dim I, ArraySize As Integer
        Dim CurrentLow As Double
        Dim UseWindow As Integer
        Dim X, Y As Integer
        Dim ExitL As Integer
        Dim CountPeak As Integer

        CBLSup = False
        If Not FCVar.Registered Then Exit Function
        Try
            ArraySize = Highs.Length
            For X = FirstPrice To LastPrice
                CurrentLow = Lows(X)
                If ExitL >= Period Then
                    UseWindow = X - Period
                Else
                    UseWindow = FirstPrice
                End If
                I = X
                For Y = X - 1 To UseWindow Step -1
                    If Highs(Y) < Highs(I) Then I = Y
                Next Y
                If X = I Then
                    CountPeak = 0
                    For Y = X - 1 To UseWindow Step -1
                        If Lows(Y) > CurrentLow Then
                            CountPeak = CountPeak + 1
                            CurrentLow = Lows(Y)
                        End If
                        If CountPeak = 2 Then Exit For
                    Next Y
                    If CountPeak <> 2 Then
                        CBLArray(X) = 0
                    Else
                        CBLArray(X) = CurrentLow
                    End If
                Else
                    CBLArray(X) = CBLArray(X - 1)
                End If
                ExitL = ExitL + 1
            Next X

            CBLSup = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarCBL
        End Get
    End Property

    Public ReadOnly Property CBL() As Double()
        Get
            CBL = mvarCBL
        End Get
    End Property
End Class
