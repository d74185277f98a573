' Turns a text name into the value stored for it at one price position, so callers can read a
' series by name instead of calling it directly. GetMAByName covers the fixed set of average and
' band series, and GetVByName covers the numbered "V" variables. Both return Nothing when the name
' matches nothing or a lookup throws. Exceptions are written to cLog, never passed to the caller.
' Option Strict Off lets the Object results and the Val-to-Integer assignment below compile
' without explicit casts.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin.Globals

Partial Public Class clsPriceData


    ''' <summary>
    ''' Only exact names in the listed spellings match. Any other name falls through both Select
    ''' blocks and leaves ReturnVal as Nothing.
    ''' </summary>
    Private Function GetMAByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        Dim ReturnVal As Object = Nothing
        Try
            Select Case Variable
                Case "EMA1"
                    ReturnVal = EMA1(PriceIndex)
                Case "EMA2"
                    ReturnVal = EMA2(PriceIndex)
                Case "EMA3"
                    ReturnVal = EMA3(PriceIndex)
                Case "SMA1"
                    ReturnVal = SMA1(PriceIndex)
                Case "SMA2"
                    ReturnVal = SMA2(PriceIndex)
                Case "SMA3"
                    ReturnVal = SMA3(PriceIndex)
            End Select

            ' The second group of names is checked only when FCVar.Registered is true and the
            ' first Select left ReturnVal as Nothing. With Registered false, a name such as "DT3"
            ' returns Nothing.
            If FCVar.Registered Then
                If ReturnVal Is Nothing Then
                    Select Case Variable
                        Case "DT3"
                            ReturnVal = DT3(PriceIndex)
                        Case "DT7"
                            ReturnVal = DT7(PriceIndex)
                        Case "HIGHMA"
                            ReturnVal = HighMA(PriceIndex)
                        Case "LOWMA"
                            ReturnVal = LowMA(PriceIndex)
                        Case "PBAND"
                            ReturnVal = pBand(PriceIndex)
                        Case "NBAND"
                            ReturnVal = nBand(PriceIndex)
                        Case "CBAND"
                            ReturnVal = cBand(PriceIndex)
                        Case "PBAND2"
                            ReturnVal = pBand2(PriceIndex)
                        Case "NBAND2"
                            ReturnVal = nBand2(PriceIndex)
                        Case "CBAND2"
                            ReturnVal = cBand2(PriceIndex)
                        Case "PBAND3"
                            ReturnVal = pBand3(PriceIndex)
                        Case "NBAND3"
                            ReturnVal = nBand3(PriceIndex)
                        Case "CBAND3"
                            ReturnVal = cBand3(PriceIndex)
                        ' MMA is indexed twice: first by the number in the name, then by the price
                        ' position. "MMA4" at PriceIndex 10 reads MMA(4)(10).
                        Case "MMA1"
                            ReturnVal = MMA(1)(PriceIndex)
                        Case "MMA2"
                            ReturnVal = MMA(2)(PriceIndex)
                        Case "MMA3"
                            ReturnVal = MMA(3)(PriceIndex)
                        Case "MMA4"
                            ReturnVal = MMA(4)(PriceIndex)
                        Case "MMA5"
                            ReturnVal = MMA(5)(PriceIndex)
                        Case "MMA6"
                            ReturnVal = MMA(6)(PriceIndex)
                        Case "MMA7"
                            ReturnVal = MMA(7)(PriceIndex)
                        Case "MMA8"
                            ReturnVal = MMA(8)(PriceIndex)
                        Case "MMA9"
                            ReturnVal = MMA(9)(PriceIndex)
                        Case "MMA10"
                            ReturnVal = MMA(10)(PriceIndex)
                        Case "MMA11"
                            ReturnVal = MMA(11)(PriceIndex)
                        Case "MMA12"
                            ReturnVal = MMA(12)(PriceIndex)
                    End Select
                End If
            End If
        Catch ex As Exception

            ' An out-of-range PriceIndex or MMA slot lands here and is logged, and the method
            ' still returns normally with ReturnVal.
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
        End Try

        Return ReturnVal

    End Function
    ''' <summary>
    ''' Parses names of the form "V" followed by a number. For example, "V12" returns v(12,
    ''' PriceIndex) when 12 is in range.
    ''' </summary>
    Private Function GetVByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object

        Dim ReturnVal As Object = Nothing
        Try
            ' Requiring at least two characters rejects a bare "V" before Mid is called.
            If Len(Variable) >= 2 Then
                If Left(Variable, 1) = "V" Then
                    Dim VarNumStr As String = Mid(Variable, 2)
                    If IsNumeric(VarNumStr) Then
                        ' Val returns a Double, and the implicit Integer conversion rounds it.
                        ' "V1.5" passes IsNumeric, and 1.5 becomes 2.
                        Dim VarNum As Integer = Val(VarNumStr)
                        ' The range is 1 to MaxVariables - 1, so "V0" and "V" + MaxVariables both
                        ' return Nothing.
                        If VarNum > 0 And VarNum < MaxVariables Then
                            ReturnVal = v(VarNum, PriceIndex)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
        End Try

        Return ReturnVal

    End Function
End Class
