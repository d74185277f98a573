' Computes the chart's indicator series for the records from FirstRecordInSpan to
' LastRecordInSpan, and answers highest/lowest-in-period queries. Most Calc routines create a
' calculator object once, keep it in a class field, and pass it price arrays from cPrices with
' periods read from cSettings or class properties. They return True only when that calculator
' reports success, and exceptions are logged through cLog. The crossover routines read the
' finished average series and write per-record codes into the mvarM_ arrays. Highest/lowest
' lookups build a list of date and value pairs for each field and look-back, cache it in colHILO
' until ClearHILO runs, and binary-search it by trade date.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Partial Public Class clsPriceData

    ''' <summary>
    ''' Builds the second simple average of closes. The clsCalcSMA instance is created on first use
    ''' and kept in cSma2, so later calls reuse it. The period is read from settings on every call,
    ''' with 14 passed as the fallback, so a changed setting applies at the next recalculation.
    ''' </summary>
    Private Function CalcSMA2() As Boolean

        Dim lngPeriod As Integer

        ' Starting False means a failed Calc or a caught exception reports failure to the caller.
        CalcSMA2 = False
        Try

            If cSma2 Is Nothing Then
                cSma2 = New clsCalcSMA
            End If

            lngPeriod = cSettings.sGet("SMA2Period", 14)

            If cSma2.Calc(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcSMA2 = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Same steps as CalcSMA2 for the third simple average, kept in cSma3, with 26 as the fallback
    ''' period.
    ''' </summary>
    Private Function CalcSMA3() As Boolean

        Dim lngPeriod As Integer

        CalcSMA3 = False
        Try

            If cSma3 Is Nothing Then
                cSma3 = New clsCalcSMA
            End If

            lngPeriod = cSettings.sGet("SMA3Period", 26)

            If cSma3.Calc(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcSMA3 = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Same pattern for the first weighted average of closes, kept in cWma1, with 7 as the fallback
    ''' period.
    ''' </summary>
    Private Function CalcWMA1() As Boolean

        Dim lngPeriod As Integer

        CalcWMA1 = False
        Try

            If cWma1 Is Nothing Then
                cWma1 = New clsCalcWMA
            End If

            lngPeriod = cSettings.sGet("WMA1Period", 7)

            If cWma1.Calc(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcWMA1 = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Second weighted average, kept in cWma2, with 16 as the fallback period.
    ''' </summary>
    Private Function CalcWMA2() As Boolean

        Dim lngPeriod As Integer

        CalcWMA2 = False
        Try

            If cWma2 Is Nothing Then
                cWma2 = New clsCalcWMA
            End If

            lngPeriod = cSettings.sGet("WMA2Period", 16)

            If cWma2.Calc(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcWMA2 = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Third weighted average, kept in cWma3, with 29 as the fallback period.
    ''' </summary>
    Private Function CalcWMA3() As Boolean

        Dim lngPeriod As Integer
        CalcWMA3 = False
        Try
            If cWma3 Is Nothing Then
                cWma3 = New clsCalcWMA
            End If
            lngPeriod = cSettings.sGet("WMA3Period", 29)

            If cWma3.Calc(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcWMA3 = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' For each record in the span, marks whether the close crossed each of the three simple
    ''' averages and whether the averages crossed one another. A code of 1 means an upward cross, 2
    ''' a downward cross and 0 neither. Any average whose ready flag is clear is computed first, so
    ''' the SMA arrays hold values for the span.
    ''' </summary>
    Private Function CalcSMACrossovers() As Boolean

        Dim lng As Integer
        Dim lngLoop As Integer
        Dim dblOld1 As Double
        Dim dblSMA1 As Double
        Dim dblSMA2 As Double
        Dim dblSMA3 As Double
        Dim dblClose As Double

        If Not cReady.SMA1Ready Then
            CalcSMA1()
        End If
        If Not cReady.SMA2Ready Then
            CalcSMA2()
        End If
        If Not cReady.SMA3Ready Then
            CalcSMA3()
        End If
        Try

            ' The first record in the span has no predecessor inside the span, so lngLoop keeps it
            ' out of the tests and its codes are not written.
            For lng = FirstRecordInSpan To LastRecordInSpan

                ' dblOld1 carries the previous record's close forward, so the close at lng - 1 is
                ' compared with the average at lng - 1.
                dblOld1 = dblClose
                dblClose = Close(lng)

                If lngLoop > 0 Then
                    dblSMA3 = SMA3(lng)
                    ' An upward cross needs the close at or above the average now and strictly
                    ' below it one record earlier. For example, a close of 9.5 under an average of
                    ' 10.0, followed by a close of 10.2 over an average of 10.1, gives 1. A
                    ' previous close exactly equal to the previous average gives 0.
                    If dblClose >= dblSMA3 And dblOld1 < SMA3(lng - 1) Then
                        mvarM_CloseCrossSMA3(lng) = 1
                    ElseIf dblClose < dblSMA3 And dblOld1 > SMA3(lng - 1) Then
                        mvarM_CloseCrossSMA3(lng) = 2
                    Else
                        mvarM_CloseCrossSMA3(lng) = 0
                    End If

                    dblSMA2 = SMA2(lng)
                    If dblClose >= dblSMA2 And dblOld1 < SMA2(lng - 1) Then
                        mvarM_CloseCrossSMA2(lng) = 1
                    ElseIf dblClose < dblSMA2 And dblOld1 > SMA2(lng - 1) Then
                        mvarM_CloseCrossSMA2(lng) = 2
                    Else
                        mvarM_CloseCrossSMA2(lng) = 0
                    End If

                    dblSMA1 = SMA1(lng)
                    If dblClose >= dblSMA1 And dblOld1 < SMA1(lng - 1) Then
                        mvarM_CloseCrossSMA1(lng) = 1
                    ElseIf dblClose < dblSMA1 And dblOld1 > SMA1(lng - 1) Then
                        mvarM_CloseCrossSMA1(lng) = 2
                    Else
                        mvarM_CloseCrossSMA1(lng) = 0
                    End If

                    ' Average-to-average crosses use strict comparisons on both records, so if
                    ' SMA1 equals SMA2 on either record the result is 0.
                    If SMA1(lng - 1) < SMA2(lng - 1) And SMA1(lng) > SMA2(lng) Then
                        mvarM_SMA1crossSMA2(lng) = 1
                    ElseIf SMA1(lng - 1) > SMA2(lng - 1) And SMA1(lng) < SMA2(lng) Then
                        mvarM_SMA1crossSMA2(lng) = 2
                    Else
                        mvarM_SMA1crossSMA2(lng) = 0
                    End If

                    If SMA1(lng - 1) < SMA3(lng - 1) And SMA1(lng) > SMA3(lng) Then
                        mvarM_SMA1crossSMA3(lng) = 1
                    ElseIf SMA1(lng - 1) > SMA3(lng - 1) And SMA1(lng) < SMA3(lng) Then
                        mvarM_SMA1crossSMA3(lng) = 2
                    Else
                        mvarM_SMA1crossSMA3(lng) = 0
                    End If

                    If SMA2(lng - 1) < SMA3(lng - 1) And SMA2(lng) > SMA3(lng) Then
                        mvarM_SMA2crossSMA3(lng) = 1
                    ElseIf SMA2(lng - 1) > SMA3(lng - 1) And SMA2(lng) < SMA3(lng) Then
                        mvarM_SMA2crossSMA3(lng) = 2
                    Else
                        mvarM_SMA2crossSMA3(lng) = 0
                    End If

                End If

                lngLoop = lngLoop + 1

            Next lng

            ' Set only after the whole span is marked; an exception part-way leaves the earlier
            ' codes written and returns False.
            CalcSMACrossovers = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            CalcSMACrossovers = False
        End Try


    End Function


    ''' <summary>
    ''' Builds the first exponential average of closes through a clsCalcEMA kept in cEma1, with 8 as
    ''' the fallback for "EMA1Period". The class's own EMA1 reader is what CalcEMACrossovers uses
    ''' afterwards.
    ''' </summary>
    Private Function CalcEMA1() As Boolean

        Dim lngPeriod As Integer

        CalcEMA1 = False
        Try

            If cEma1 Is Nothing Then
                cEma1 = New clsCalcEMA
            End If
            lngPeriod = cSettings.sGet("EMA1Period", 8)

            If cEma1.CalcEma(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcEMA1 = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function


    ''' <summary>
    ''' Second exponential average, kept in cEma2, with 13 as the fallback period.
    ''' </summary>
    Private Function CalcEMA2() As Boolean

        Dim lngPeriod As Integer

        CalcEMA2 = False
        Try

            If cEma2 Is Nothing Then
                cEma2 = New clsCalcEMA
            End If
            lngPeriod = cSettings.sGet("EMA2Period", 13)

            If cEma2.CalcEma(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcEMA2 = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Third exponential average, kept in cEma3, with 21 as the fallback period.
    ''' </summary>
    Private Function CalcEMA3() As Boolean
        Dim lngPeriod As Integer
        CalcEMA3 = False
        Try
            If cEma3 Is Nothing Then
                cEma3 = New clsCalcEMA
            End If
            lngPeriod = cSettings.sGet("EMA3Period", 21)
            If cEma3.CalcEma(cPrices.Close, lngPeriod, FirstRecordInSpan) Then
                CalcEMA3 = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    ''' <summary>
    ''' Writes the same 1/2/0 crossover codes as CalcSMACrossovers, but for the three exponential
    ''' averages. It reads EMA1, EMA2 and EMA3 as they stand without computing them, so those series
    ''' must already be built for the span. Previous average values are carried in the Prev
    ''' variables, while the previous close is read straight from cPrices.
    ''' </summary>
    Private Function CalcEMACrossovers() As Boolean
        Dim lng As Integer
        Dim dblEMA1Prev As Double
        Dim dblEMA2Prev As Double
        Dim dblEMA3Prev As Double
        Dim dblEMA1 As Double
        Dim dblEMA2 As Double
        Dim dblEMA3 As Double
        Dim lngLoop As Integer
        Try
            For lng = FirstRecordInSpan To LastRecordInSpan
                dblEMA1 = EMA1(lng)
                dblEMA2 = EMA2(lng)
                dblEMA3 = EMA3(lng)
                ' On the first pass the Prev variables still hold 0, so the tests are skipped and
                ' only the current values are carried forward.
                If lngLoop > 0 Then
                    Dim dblClose As Double = cPrices.Close(lng)
                    Dim dblPrevClose As Double = cPrices.Close(lng - 1)
                    ' Example: a previous close of 20.0 under a previous EMA3 of 20.5, then a
                    ' close of 21.0 over an EMA3 of 20.8, gives 1. Equal values on the earlier
                    ' record give 0, as in the simple-average version.
                    If dblClose >= dblEMA3 And dblPrevClose < dblEMA3Prev Then
                        mvarM_CloseCrossEMA3(lng) = 1
                    ElseIf dblClose < dblEMA3 And dblPrevClose > dblEMA3Prev Then
                        mvarM_CloseCrossEMA3(lng) = 2
                    Else
                        mvarM_CloseCrossEMA3(lng) = 0
                    End If

                    If dblClose >= dblEMA2 And dblPrevClose < dblEMA2Prev Then
                        mvarM_CloseCrossEMA2(lng) = 1
                    ElseIf dblClose < dblEMA2 And dblPrevClose > dblEMA2Prev Then
                        mvarM_CloseCrossEMA2(lng) = 2
                    Else
                        mvarM_CloseCrossEMA2(lng) = 0
                    End If
                    If dblClose >= dblEMA1 And dblPrevClose < dblEMA1Prev Then
                        mvarM_CloseCrossEMA1(lng) = 1
                    ElseIf dblClose < dblEMA1 And dblPrevClose > dblEMA1Prev Then
                        mvarM_CloseCrossEMA1(lng) = 2
                    Else
                        mvarM_CloseCrossEMA1(lng) = 0
                    End If


                    If dblEMA1Prev < dblEMA2Prev And dblEMA1 > dblEMA2 Then
                        mvarM_EMA1crossEMA2(lng) = 1
                    ElseIf dblEMA1Prev > dblEMA2Prev And dblEMA1 < dblEMA2 Then
                        mvarM_EMA1crossEMA2(lng) = 2
                    Else
                        mvarM_EMA1crossEMA2(lng) = 0
                    End If
                    If dblEMA1Prev < dblEMA3Prev And dblEMA1 > dblEMA3 Then
                        mvarM_EMA1crossEMA3(lng) = 1
                    ElseIf dblEMA1Prev > dblEMA3Prev And dblEMA1 < dblEMA3 Then
                        mvarM_EMA1crossEMA3(lng) = 2
                    Else
                        mvarM_EMA1crossEMA3(lng) = 0
                    End If
                    If dblEMA2Prev < dblEMA3Prev And dblEMA2 > dblEMA3 Then
                        mvarM_EMA2crossEMA3(lng) = 1
                    ElseIf dblEMA2Prev > dblEMA3Prev And dblEMA2 < dblEMA3 Then
                        mvarM_EMA2crossEMA3(lng) = 2
                    Else
                        mvarM_EMA2crossEMA3(lng) = 0
                    End If
                End If
                ' Moving the current values into the Prev variables after the tests is what lets
                ' the next record compare against this one.
                dblEMA1Prev = dblEMA1
                dblEMA2Prev = dblEMA2
                dblEMA3Prev = dblEMA3
                lngLoop = lngLoop + 1
            Next lng
            CalcEMACrossovers = True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    ''' <summary>
    ''' Runs clsCalcRSICalc on volume rather than on a price, using RSIVolPeriod and MARSIVolPeriod.
    ''' On success it copies the RSI and MARSI results into mvarRSIVOL and mvarMARSIVOL. A new
    ''' calculator is made on every call, so nothing is kept in a field. On failure the stored
    ''' arrays are left as they were and False is returned.
    ''' </summary>
    Private Function CalcRSIVol() As Boolean

        Dim objCalcRSI As clsCalcRSICalc
        Try

            objCalcRSI = New clsCalcRSICalc
            If objCalcRSI.CalcRSI(cPrices.Volume, RSIVolPeriod, MARSIVolPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                mvarRSIVOL = objCalcRSI.RSI
                mvarMARSIVOL = objCalcRSI.MARSI
                CalcRSIVol = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Returns False at once when FCVar.Registered is False, before any object is created.
    ''' Otherwise it passes the Typical series and four periods from settings (fallbacks 14, 20, 9
    ''' and 9) to the kept cCci instance.
    ''' </summary>
    Private Function CalcCCI() As Boolean

        Dim lngPeriod As Integer, lngCCIMAPeriod As Integer
        Dim lngFirstCCIMAPeriod As Integer, lngSecondCCIMAPeriod As Integer

        CalcCCI = False

        If FCVar.Registered = False Then
            Exit Function
        End If

        Try

            If cCci Is Nothing Then
                cCci = New clsCalcCCI
            End If

            lngPeriod = cSettings.sGet("CCIPeriod", 14)
            lngCCIMAPeriod = cSettings.sGet("CCI2Period", 20)
            lngFirstCCIMAPeriod = cSettings.sGet("CCISMA1Period", 9)
            lngSecondCCIMAPeriod = cSettings.sGet("CCISMA2Period", 9)

            If cCci.CalcCCI(Typical, lngPeriod, _
                lngCCIMAPeriod, _
                lngFirstCCIMAPeriod, _
                lngSecondCCIMAPeriod, _
                FirstRecordInSpan, LastRecordInSpan) Then
                CalcCCI = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
    ''' <summary>
    ''' Passes open, high, low and close with CandleShadowMAPeriod to the kept cCandleShadows
    ''' instance. The result stays at the Boolean default of False unless Calc succeeds.
    ''' </summary>
    Private Function CalcCandleShadowMA() As Boolean
        Try

            If cCandleShadows Is Nothing Then
                cCandleShadows = New clsCalcCandleShadow
            End If


            If cCandleShadows.Calc(cPrices.Open, cPrices.High, cPrices.Low, cPrices.Close, CandleShadowMAPeriod, _
                            FirstRecordInSpan, LastRecordInSpan) Then
                CalcCandleShadowMA = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)

        End Try

    End Function


    ''' <summary>
    ''' Runs CalcDT3 and then CalcDT7 on one clsCalcDT, and copies Value1 straight after each call
    ''' because both results are read from that same property. The result starts True and either
    ''' failure clears it. The second calculation still runs when the first fails, and whichever one
    ''' succeeds updates its own array.
    ''' </summary>
    Private Function CalcDT() As Boolean

        Dim objCalcDT As clsCalcDT

        CalcDT = True
        Try

            objCalcDT = New clsCalcDT
            If objCalcDT.CalcDT3(cPrices.Close, FirstRecordInSpan, LastRecordInSpan) Then
                mvarDT3 = objCalcDT.Value1
            Else
                CalcDT = False
            End If
            If objCalcDT.CalcDT7(cPrices.Close, FirstRecordInSpan, LastRecordInSpan) Then
                mvarDT7 = objCalcDT.Value1
            Else
                CalcDT = False
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            CalcDT = False
        End Try
    End Function

    ''' <summary>
    ''' Passes high, low, close and volume for the span to the kept cAD instance. CalcCHO later
    ''' reads cAD.AD, so it relies on this object staying in its field after the call.
    ''' </summary>
    Private Function CalcAD() As Boolean

        ' Calculates the value of AD for current selection
        CalcAD = False
        Try

            If cAD Is Nothing Then
                cAD = New clsCalcAD
            End If

            If cAD.Calc(cPrices.High, cPrices.Low, cPrices.Close, cPrices.Volume, _
                        FirstRecordInSpan, LastRecordInSpan) Then
                CalcAD = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    ''' <summary>
    ''' Builds mvarCHO as the difference between two exponential averages of cAD.AD, taken with
    ''' CHOAD1Period and CHOAD2Period. The first result is taken from objEMA.EMA before the same
    ''' object is run again with the second period. The first record of the span is set to 0.
    ''' </summary>
    Private Function CalcCHO() As Boolean
        Dim dblEMAF() As Double
        Dim dblEMAS() As Double
        Dim lngIdx As Integer
        Dim objEMA As clsCalcEMA
        Dim lngLoop As Integer

        CalcCHO = False
        Try

            ' This function is dependent upon the AD function being called first.
            ' Check AD array first.
            If Not cReady.ADReady Then
                ' The flag follows what CalcAD returns, so a failed AD is run again on the next
                ' call and CHO is not built from it.
                cReady.ADReady = CalcAD()
                If Not cReady.ADReady Then
                    Exit Function
                End If
            End If

            objEMA = New clsCalcEMA

            ' Both averages start at FirstRecordInSpan and run over the whole cAD.AD array.
            If objEMA.CalcEma(cAD.AD, CHOAD1Period, FirstRecordInSpan) Then
                dblEMAF = objEMA.EMA
                If objEMA.CalcEma(cAD.AD, CHOAD2Period, FirstRecordInSpan) Then
                    dblEMAS = objEMA.EMA

                    ' The ReDim runs without Preserve, so values from any earlier run are cleared
                    ' before the span is filled.
                    ReDim mvarCHO(cAD.AD.Length)
                    For lngIdx = FirstRecordInSpan To LastRecordInSpan
                        If lngLoop > 0 Then
                            ' Example: a first average of 5.2 and a second of 4.7 at the same
                            ' record give 0.5.
                            mvarCHO(lngIdx) = dblEMAF(lngIdx) - dblEMAS(lngIdx)
                        Else
                            mvarCHO(lngIdx) = 0
                        End If
                        lngLoop = lngLoop + 1
                    Next lngIdx

                    CalcCHO = True
                End If

                dblEMAF = Nothing
                dblEMAS = Nothing
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
    ''' <summary>
    ''' Passes volume, high, low and close with CMFOPeriod and CMFO2Period to the kept cCMFO
    ''' instance. Only the start of the span is passed, not LastRecordInSpan.
    ''' </summary>
    Private Function CalcCMFO() As Boolean

        Try

            If cCMFO Is Nothing Then
                cCMFO = New clsCalcCMFO
            End If

            If cCMFO.Calc(cPrices.Volume, cPrices.High, cPrices.Low, cPrices.Close, CMFOPeriod, CMFO2Period, FirstRecordInSpan) Then
                CalcCMFO = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
    ''' <summary>
    ''' Passes closes, volume, the two FIMA periods and the span bounds to the kept cForceIndex
    ''' instance, and returns True only when it succeeds.
    ''' </summary>
    Private Function CalcFI() As Boolean

        CalcFI = False
        Try
            If cForceIndex Is Nothing Then
                cForceIndex = New clsForceIndex
            End If
            If cForceIndex.Calc(cPrices.Close, cPrices.Volume, FIMA1Period, FIMA2Period, FirstRecordInSpan, LastRecordInSpan) Then
                CalcFI = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Passes closes, a fixed argument of 10 and the span bounds to the kept cCoppock instance.
    ''' That argument is not read from settings.
    ''' </summary>
    Private Function CalcCoppock() As Boolean
        CalcCoppock = False
        Try
            If cCoppock Is Nothing Then
                cCoppock = New clsCalcCoppock
            End If
            If cCoppock.Calc(cPrices.Close, 10, FirstRecordInSpan, LastRecordInSpan) Then
                CalcCoppock = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    ' Code to handle Highest/Lowest in period data collection
    Private Sub ClearHILO()
        ' Cached lists hold values copied out of the price arrays when they were built. This has
        ' to run whenever those arrays change, or later lookups will return figures from the old
        ' data.
        colHILO.Clear()
    End Sub
    ''' <summary>
    ''' HighestInPeriod, LowestInPeriod and LowestWithZero all route to HighestOrLowestInPeriod and
    ''' differ only in the Highest and WithZero flags. Field must be one of the names CreateHL maps,
    ''' or a name its fallback lookup can resolve.
    ''' </summary>
    Public Function HighestInPeriod(Field As String, CurrentRecord As Integer, DaysToGoBack As Integer) As Double
        Dim dbl As Double
        dbl = HighestOrLowestInPeriod(Field, CurrentRecord, DaysToGoBack, True, False)
        HighestInPeriod = dbl
    End Function
    Public Function LowestInPeriod(Field As String, CurrentRecord As Integer, DaysToGoBack As Integer) As Double
        Dim dbl As Double
        dbl = HighestOrLowestInPeriod(Field, CurrentRecord, DaysToGoBack, False, False)
        LowestInPeriod = dbl
    End Function
    ''' <summary>
    ''' Passing WithZero as True makes the minimum use a plain less-than test instead of
    ''' cMath.SetToMinExclZero.
    ''' </summary>
    Public Function LowestWithZero(Field As String, CurrentRecord As Integer, DaysToGoBack As Integer) As Double
        Dim dbl As Double
        dbl = HighestOrLowestInPeriod(Field, CurrentRecord, DaysToGoBack, False, True)
        LowestWithZero = dbl
    End Function
    ''' <summary>
    ''' Returns the highest or lowest value of Field from record CurrentRecord - DaysToGoBack
    ''' through CurrentRecord, located by trade date in a cached list. Any early exit or handled
    ''' error returns 0, the Double default.
    ''' </summary>
    Private Function HighestOrLowestInPeriod(Field As String, CurrentRecord As Integer, DaysToGoBack As Integer, Highest As Boolean, WithZero As Boolean) As Double
        Dim dblMax As Double, dblMin As Double
        Dim lng As Integer
        Dim lngDay1 As Integer, lngDay2 As Integer
        Dim dataitems As clsDataItems
        Dim strKey As String

        On Error GoTo HighestOrLowestInPeriod_Error

        ' First have we created the array of data items that we need to search
        strKey = Field & CStr(DaysToGoBack)
        ' The key joins the field name and the look-back, so "HIGHPRICE" with 14 is stored as
        ' "HIGHPRICE14", and a different look-back builds and caches its own list.
        If colHILO.Contains(strKey) Then
            dataitems = colHILO.Item(strKey)
        Else
            ' Need to create it then.
            dataitems = CreateHL(Field, True)
            colHILO.Add(dataitems, strKey)
        End If

        ' Record 0 or 1 has no earlier records to search, so 0 is returned.
        If CurrentRecord <= 1 Then
            Exit Function
        End If

        ' The clamp keeps the start record at 1 or above. For example, CurrentRecord 5 with
        ' DaysToGoBack 10 becomes 4, which starts at record 1.
        If DaysToGoBack >= CurrentRecord Then
            DaysToGoBack = CurrentRecord - 1
        End If

        ' When the start record is at or past AbsoluteLastRecord, that value is used directly as
        ' the start index instead of a date lookup.
        If CurrentRecord - DaysToGoBack >= AbsoluteLastRecord Then
            lngDay1 = AbsoluteLastRecord
        Else
            lngDay1 = SeekDateInHL(dataitems, cPrices.DateOfTrade(CurrentRecord - DaysToGoBack))
        End If
        lngDay2 = SeekDateInHL(dataitems, cPrices.DateOfTrade(CurrentRecord))

        ' If either date is missing from the list, SeekDateInHL returns -1 and the function
        ' returns 0.
        If lngDay1 = -1 Or lngDay2 = -1 Then
            Exit Function
        End If

        ' The swap keeps the loop ascending, whatever order the two indexes came back in.
        If lngDay1 > lngDay2 Then
            lng = lngDay1
            lngDay1 = lngDay2
            lngDay2 = lng
        End If

        ' Both ends are included; the loop tracks the maximum and minimum together, and the
        ' Highest flag only picks which one is returned.
        For lng = lngDay1 To lngDay2
            If WithZero Then
                If dataitems(lng).dValue < dblMin Then
                    dblMin = dataitems(lng).dValue
                End If
            Else
                dblMin = cMath.SetToMinExclZero(dblMin, dataitems(lng).dValue)
            End If
            dblMax = cMath.SetToMax(dblMax, dataitems(lng).dValue)
        Next lng

        If Highest Then
            HighestOrLowestInPeriod = dblMax
        Else
            HighestOrLowestInPeriod = dblMin
        End If
        Exit Function

' Errors are logged here, including those re-raised by CreateHL. Because colHILO.Add comes after
' CreateHL, a failed build is not cached and is tried again on the next call.
HighestOrLowestInPeriod_Error:

        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Exit Function

    End Function
    ''' <summary>
    ''' Binary search for vDate in Dataitems, whose dates must be in ascending order. Here intTop is
    ''' the low index and intBottom the high one. Each pass also tests both ends, so an exact match
    ''' at either edge ends the search early. It returns the matching index, or -1 when the range
    ''' empties. Example with 8 items: indexes 0 and 7 give mid 3; a later date moves the low index
    ''' to 4, and the next mid is 5.
    ''' </summary>
    Private Function SeekDateInHL(ByRef Dataitems As clsDataItems, ByVal vDate As Date) As Integer

        Dim intBottom As Integer
        Dim intTop As Integer
        Dim Found As Boolean
        Dim intMid As Integer

        On Error GoTo SeekDateInHL_Error

        intTop = 0
        intBottom = Dataitems.ArrayElements - 1
        If intBottom = 0 Then
            SeekDateInHL = 1
            Exit Function
        End If
        Do While intTop <= intBottom And Not Found
            intMid = (intTop + intBottom) \ 2
            If Dataitems(intMid).dDate = vDate Then
                Found = True
            ElseIf Dataitems(intBottom).dDate = vDate Then
                intMid = intBottom
                Found = True
            ElseIf Dataitems(intTop).dDate = vDate Then
                intMid = intTop
                Found = True
            ElseIf Dataitems(intMid).dDate > vDate Then
                intBottom = intMid - 1
            ElseIf Dataitems(intMid).dDate < vDate Then
                intTop = intMid + 1
            End If
        Loop
        If Found Then
            SeekDateInHL = intMid
        Else
            SeekDateInHL = -1
        End If

        Exit Function

' Resume Next logs the error and carries on at the statement after the one that failed.
SeekDateInHL_Error:

        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function
    ''' <summary>
    ''' Builds a clsDataItems holding one date and value pair per record, from 0 to mvarLastRec - 1,
    ''' then passes SortOnDate to SortArray before returning it. Seven field names map straight to
    ''' price arrays or Typical. Any other name is looked up per record through GetValueByName, and
    ''' if that yields Nothing, through a late-bound property read on this class with the record
    ''' index.
    ''' </summary>
    Private Function CreateHL(Field As String, SortOnDate As Boolean) As clsDataItems

        Dim dataitems As clsDataItems
        Dim lng As Integer
        Dim varValue As Object
        Dim dblValues() As Double
        Dim blnExplicit As Boolean = True

        On Error GoTo CreateHL_Error

        dataitems = New clsDataItems

        If Field = "HIGHPRICE" Then
            dblValues = cPrices.High
        ElseIf Field = "LOWPRICE" Then
            dblValues = cPrices.Low
        ElseIf Field = "CLOSEPRICE" Then
            dblValues = cPrices.Close
        ElseIf Field = "OPENPRICE" Then
            dblValues = cPrices.Open
        ElseIf Field = "VOLUME" Then
            dblValues = cPrices.Volume
        ElseIf Field = "OPENINT" Then
            dblValues = cPrices.OpenInt
        ElseIf Field = "TYPICAL" Then
            dblValues = Typical
        Else
            ' For an unmapped field, dblValues is only a one-element placeholder; per-record
            ' values come from the lookups in the loop.
            blnExplicit = False
            ReDim dblValues(0)
        End If

        dataitems = New clsDataItems
        dataitems.FieldName = Field
        dataitems.CreateArray(cPrices.Close.Length - 1)

        For lng = 0 To mvarLastRec - 1

            dataitems(lng).dDate = cPrices.DateOfTrade(lng)

            If blnExplicit Then
                varValue = dblValues(lng)
            Else
                varValue = GetValueByName(lng, Field)
                If varValue Is Nothing Then
                    ' CallByName compiles here because Option Strict is Off. Field must name a
                    ' readable property of this class that takes the record index.
                    varValue = CallByName(Me, Field, CallType.Get, lng)
                End If
            End If

            dataitems(lng).dValue = varValue
            varValue = CDbl(varValue)

        Next lng

        dataitems.SortArray(SortOnDate)

        CreateHL = dataitems

        Exit Function

CreateHL_Error:

        ' The error is re-raised with the field name and AbsoluteLastRecord added to the message,
        ' so the caller's handler logs the details.
        Err.Raise(Err.Number, Reflection.MethodBase.GetCurrentMethod.Name, Err.Description & " in " & Reflection.MethodBase.GetCurrentMethod.Name & " (Field$ = " & Field & ", Absolutelastrecord = " & AbsoluteLastRecord & ")")

    End Function


    ''' <summary>
    ''' Rates the last record: 1 for LongEntry, 2 for LongExit, 3 for LongHold, 4 for LongWait,
    ''' otherwise 0. The tests run in that order, so the first true one wins. Nothing is tested
    ''' unless mvarPriceCount is above 1. Because the result is set only after a test returns, an
    ''' error is logged and 0 is returned.
    ''' </summary>
    Public Function DetermineRating(LastBarOnly As Boolean) As Integer
        Dim objSettings As clsEntryExitSettings
        DetermineRating = 0
        objSettings = New clsEntryExitSettings
        objSettings.MarketScan = True
        objSettings.LastBarOnly = LastBarOnly
        Try
            If mvarPriceCount > 1 Then
                If LongEntry(AbsoluteLastRecord) Then
                    DetermineRating = 1
                ElseIf LongExit(AbsoluteLastRecord) Then
                    DetermineRating = 2
                ElseIf LongHold(AbsoluteLastRecord) Then
                    DetermineRating = 3
                ElseIf LongWait(AbsoluteLastRecord) Then
                    DetermineRating = 4
                Else
                    DetermineRating = 0
                End If
            End If
        Catch
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Like CalcCCI, returns False without calculating when FCVar.Registered is False. Otherwise it
    ''' passes high, low and close with STOPeriod and the two smoothing values to the kept cSTO
    ''' instance.
    ''' </summary>
    Private Function CalcSTO() As Boolean
        ' Stochastic
        CalcSTO = False
        If FCVar.Registered = False Then
            Exit Function
        End If
        Try
            If cSTO Is Nothing Then
                cSTO = New clsCalcStoch
            End If
            If cSTO.Calc(cPrices.High, cPrices.Low, cPrices.Close, STOPeriod, PercentDSmoothing, PercentDSlowSmoothing, FirstRecordInSpan, LastRecordInSpan) Then
                CalcSTO = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)

        End Try

    End Function

    ''' <summary>
    ''' Also gated on FCVar.Registered. The calculator's result is returned directly, and its price
    ''' arguments are passed in close, low, high order.
    ''' </summary>
    Private Function CalcPCR() As Boolean

        CalcPCR = False
        If FCVar.Registered = False Then
            Exit Function
        End If
        Try

            If cPCR Is Nothing Then
                cPCR = New clsCalcPercentR
            End If
            CalcPCR = cPCR.Calc(cPrices.Close, cPrices.Low, cPrices.High, PCRPeriod, FirstRecordInSpan, LastRecordInSpan)

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Passes high, low and close with DIPeriod, ADXPeriod and the span bounds to the kept cDMI
    ''' instance, and returns True only on success.
    ''' </summary>
    Private Function CalcDMI() As Boolean

        CalcDMI = False
        Try

            If cDMI Is Nothing Then
                cDMI = New clsCalcDMI
            End If
            If cDMI.Calc(cPrices.High, cPrices.Low, cPrices.Close, DIPeriod _
                , ADXPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                CalcDMI = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

End Class
