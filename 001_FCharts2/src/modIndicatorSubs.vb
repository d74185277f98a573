Option Explicit On

Imports LibLorbetoWin.Globals
Public Module modIndicatorSubs

    ' defines the first price record required for all periods passed.
    ' the first record of price data being used is passed in FirstRecord
    ' otherwise the first price in the almost certainly huge db gets used!

    Public Function FirstPriceRequired(ByVal FirstRecord As Integer, ByVal ParamArray Periods() As Integer) As Integer
        Dim X As Integer
        Dim Longest As Integer = 0

        ' An empty Periods array shows a message and returns FirstRecord unchanged.
        If Periods.Length = 0 Then
            MsgBox("Fatal Error: period() array has no elements in FirstPriceRequired")
            FirstPriceRequired = FirstRecord
            Exit Function
        End If

        Try
            Longest = Periods(0)
            For X = 1 To Periods.Length - 1
                Longest = Math.Max(Longest, Periods(X))
            Next
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

        ' For example, FirstRecord 100 with periods 14 and 50 gives 50. Period 30 with FirstRecord
        ' 20 clamps to 0 instead of going negative.
        If Longest > FirstRecord Then
            FirstPriceRequired = 0
        Else
            FirstPriceRequired = FirstRecord - Longest
        End If

    End Function

    Public Sub SetLongestPeriod(ByVal NewLongest As Integer)

    End Sub

End Module
