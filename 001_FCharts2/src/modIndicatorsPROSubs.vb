' LogOrNot passes a value through a shared clsLogScale instance, with a fixed second argument of
' 1. If that throws, the error is logged and the function returns 0.
Option Explicit On

Imports LibLorbetoWin.Globals

Public Module modIndicatorsProSubs
    Private cLogScale As New clsLogScale

    Public Function LogOrNot(ByVal ValueToConvert As Double, ByVal Logscale As Boolean) As Double

        Try
            LogOrNot = cLogScale.CalcLog(ValueToConvert, 1, Logscale)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Function
End Module
