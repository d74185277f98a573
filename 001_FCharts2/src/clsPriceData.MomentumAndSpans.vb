' Calculates indicator series over a span of loaded price records, chooses that span and evaluates
' user V() formulas into the mvarV table. RestrictToCurrentSpan and RestrictToFixedSpan turn a
' span choice or a date range into mvarFirstRecordInSpan and mvarLastRecordInSpan, using
' FirstDateOfSpan and the binary date seeks. Each Calc routine passes price arrays and those span
' bounds to a calculator object, keeps the results in fields or in that object, returns True on
' success, and logs exceptions rather than raising them. The cReady flags make RSI and volume
' averages compute once before the routines that depend on them, and FCVar.Registered gates the
' extra indicators. Span changes and ClearAll call MakeIndicatorsNotReady so cached results are
' recalculated.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports LibLorbetoControls.Charting
Imports LibLorbetoWin.Core
Imports LibLorbeto.Core
Imports LibLorbetoWin.Charting
Imports LibLorbeto.Utilities
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbeto.Charting

Partial Public Class clsPriceData

    ''' <summary>
    ''' RecalcV uses this after evaluating to set the current record to mvarPriceCount.
    ''' </summary>
    Public Sub SetCurrentPrice(ByVal PriceIndex As Integer)
        mvarCurrentRecord = PriceIndex
    End Sub

    ''' <summary>
    ''' Finds the formula for V(K) from the long entry/exit interpreter, then from the short one
    ''' (registered only), then from each UDI in colUDI order; the first non-empty text wins. It
    ''' evaluates that formula for every record from 0 to mvarLastRec into row K of mvarV and stores
    ''' the parser in VParser under "V" &amp; K, replacing any earlier one. Error 23500 stops the
    ''' loop, shows a message naming the V variable and returns False. Any other error is logged and
    ''' execution resumes at the next statement.
    ''' </summary>
    Private Function RecalcV(ByVal K As Integer) As Boolean

        Dim UDI As clsParser, ofe As clsParser
        Dim Key As String, TmpStr2 As String
        Dim x As Integer, i As Integer
        Dim ErrCode As Integer, ErrMsg As String
        Dim TmpStr As String

        On Error GoTo PROC_ERR

        ErrMsg = ""
        ofe = New clsParser("V" & K)
        Key = "V" & K

        TmpStr = cLongEntryExit.Interpreter.ExtractVFormula(K)

        If FCVar.Registered Then
            If TmpStr = "" Then
                TmpStr = cShortEntryExit.Interpreter.ExtractVFormula(K)
            End If
        End If

        ' get V() formula from UDI
        If TmpStr = "" Then

            ' Later UDIs are not asked once one returns a formula, so duplicate definitions
            ' resolve to the first UDI in the collection.
            For Each UDI In colUDI
                TmpStr = UDI.ExtractVFormula(K)
                If TmpStr <> "" Then Exit For
            Next UDI
        End If

        ' With no formula anywhere this counts as success, and neither row K of mvarV nor VParser
        ' is touched.
        If TmpStr = "" Then
            RecalcV = True
            Exit Function
        End If

        ofe.SetFormula(TmpStr)
        ' Saved here and applied at PROC_EXIT, which runs on both the normal path and the 23500
        ' path.
        x = mvarPriceCount
        TmpStr2 = " in V" & K

        ' Called once before the loop, not once per record.
        ofe.ResetVariables()
        For i = 0 To mvarLastRec
            ' Each cell is zeroed first so that, when Evaluate raises a logged error and Resume
            ' Next skips the assignment, that record keeps 0 rather than a stale value.
            mvarV(K, i) = 0
            If ErrCode = 0 And TmpStr <> "" Then
                mvarV(K, i) = ofe.Evaluate(Me, i)
            End If
        Next i

        ' set formula
        If VParser.Contains(Key) Then VParser.Remove(Key)
        ' Collection.Add raises on a duplicate key, which is why any existing entry is removed
        ' first.
        VParser.Add(ofe, Key)

PROC_EXIT:
        SetCurrentPrice(x)
        If ErrCode <> 0 Then
            MsgBox(ErrMsg)
            RecalcV = False
            Exit Function
        End If

        RecalcV = True
        Exit Function

PROC_ERR:
        If Err.Number <> 0 Then
            ' Only this code is shown to the user, with " in VK" appended, e.g. " in V3" for K =
            ' 3.
            If Err.Number = 23500 Then
                ErrCode = 23500
                ErrMsg = Err.Description & TmpStr2
                Resume PROC_EXIT
            End If
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
            Resume Next
        End If

    End Function

    ''' <summary>
    ''' Returns the object to an empty state: extra data, UDIs, V parsers, price store, counts, span
    ''' bounds and high/low values. The handler logs and resumes, so one failing reset does not
    ''' prevent the later ones.
    ''' </summary>
    Public Sub ClearAll()

        On Error GoTo PROC_ERR

        ResetExtraDB()

        ' VARIABLES
        colUDI.Clear()
        VParser.Clear()

        ' Set default vars
        mvarPriceCount = 0 ' number of prices with actual data in
        ' RestrictToCurrentSpan leaves early when the new start equals this value, so resetting it
        ' means the next span restriction for a real trade date recalculates the bounds.
        mvarStartOfSpan = DateTime.FromOADate(0)
        mvarFirstRecordInSpan = 0
        cPrices.Clear()
        mvarLastRecordInSpan = 0
        mvarNumRecordsInSpan = 0
        mvarLastRec = 0  ' last element number, less one (due to zero
        mvarRecCount = 0 ' number of prices with data + future draw area
        ClearHILO()

        ' Clears readiness so the next request for an indicator recalculates it against the
        ' emptied data.
        MakeIndicatorsNotReady()

        Exit Sub

PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Momentum of Close over the span for up to three periods, reusing one clsCalcMom. Each call
    ''' has its own Try, so one failure does not stop the others, but any failure makes the result
    ''' False. When not registered, MOM2 and MOM3 are set to Nothing so earlier results are not
    ''' kept.
    ''' </summary>
    Private Function CalcMOM() As Boolean
        Dim mom As clsCalcMom
        Dim ok As Boolean

        ok = True
        mom = New clsCalcMom


        Try
            mvarMOM1 = mom.CalcMom(Close, modPeriods.MOM1Period, FirstRecordInSpan, LastRecordInSpan)
        Catch ex As Exception
            ok = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        If FCVar.Registered Then

            Try
                mvarMOM2 = mom.CalcMom(Close, modPeriodsPro.MOM2Period, FirstRecordInSpan, LastRecordInSpan)
            Catch ex As Exception
                ok = False
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

            Try
                mvarMOM3 = mom.CalcMom(Close, modPeriodsPro.MOM3Period, FirstRecordInSpan, LastRecordInSpan)
            Catch ex As Exception
                ok = False
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

        Else
            mvarMOM2 = Nothing
            mvarMOM3 = Nothing
        End If

PROC_EXIT:
        CalcMOM = ok

    End Function


    ''' <summary>
    ''' Reads twelve EMA periods from settings MMAPeriod1 to MMAPeriod12, falling back to
    ''' FCVar.DefaultMMAPeriods, then rebuilds mvarMMA with one EMA of Close per period. A period
    ''' whose CalcEma fails is skipped and the result becomes False. In that case mvarMMA holds
    ''' fewer than twelve series and its positions no longer match the period numbers. When not
    ''' registered, mvarMMA is left as it was.
    ''' </summary>
    Private Function CalcMMA() As Boolean
        Dim ok As Boolean
        Dim empty() As Object
        Dim ema As clsCalcEMA
        Dim temp As Double()

        ok = False

        If FCVar.Registered Then

            Try
                ReDim empty(12)
                Dim i As Integer
                For i = 1 To 12
                    ' Setting MMAPeriod i goes into index i - 1, so indexes 0 to 11 carry the
                    ' twelve periods.
                    empty(i - 1) = cSettings.sGet("MMAPeriod" & i, FCVar.DefaultMMAPeriods(i - 1))
                Next i
                mvarMMA.Clear()
                ema = New clsCalcEMA
                ok = True

                For i = 1 To 12
                    ' Only the start of the span is passed, with no end record.
                    If ema.CalcEma(Close, empty(i - 1), FirstRecordInSpan) Then
                        temp = ema.EMA
                        mvarMMA.Add(temp)
                    Else
                        ok = False
                    End If
                Next i

            Catch ex As Exception
                ok = False
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

        Else
            ok = False
        End If

        CalcMMA = ok

    End Function

    ''' <summary>
    ''' Bollinger bands of Close over the span, with the period and number of standard deviations
    ''' from settings (defaults 20 and 2). Results stay inside cBoll, which is created once and
    ''' reused. An unregistered user, or a False from CalcBoll, gives False.
    ''' </summary>
    Private Function CalcBol() As Boolean
        Dim n As Integer, nSD As Integer
        Dim ok As Boolean

        ok = False

        If FCVar.Registered Then

            Try
                If cBoll Is Nothing Then cBoll = New clsCalcBoll
                n = cSettings.sGet("BollPeriod", 20)
                nSD = cSettings.sGet("BollStdDev", 2)

                If cBoll.CalcBoll(Close, n, nSD, FirstRecordInSpan, LastRecordInSpan) Then
                    ok = True
                End If

            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

        Else
            ok = False
        End If

        CalcBol = ok

    End Function

    ''' <summary>
    ''' Elder ray bull/bear power from Low, High and Close using ElderRayPeriod, registered users
    ''' only. The results stay in cElder, which is created on first use.
    ''' </summary>
    Private Function CalcBullBear() As Boolean
        Dim ok As Boolean

        ok = False

        If FCVar.Registered Then

            Try
                If cElder Is Nothing Then cElder = New clsCalcElderPower

                If cElder.CalcElder(Low, High, Close, modPeriodsPro.ElderRayPeriod, FirstRecordInSpan, LastRecordInSpan) Then ok = True

            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

        End If

        CalcBullBear = ok

    End Function

    ''' <summary>
    ''' A new clsCalcCandleParts replaces the previous one on every call, so earlier candle results
    ''' are dropped even when this calculation fails. Both a False from Calc and an exception give
    ''' False.
    ''' </summary>
    Private Function CalcCandles() As Boolean
        Dim ok As Boolean

        ok = False

        Try
            cCandles = New clsCalcCandleParts

            ' get high candle patterns
            If Not (cCandles.Calc(Open, High, Low, Close, FirstRecordInSpan, LastRecordInSpan)) Then
                ok = False
                CalcCandles = ok
                Exit Function
            End If

            ok = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


        CalcCandles = ok

    End Function

    ''' <summary>
    ''' MACD of Close with fast, slow and signal periods from modPeriods; cMACD is created once and
    ''' holds the results.
    ''' </summary>
    Private Function CalcMACD() As Boolean
        Dim ok As Boolean

        ok = False

        Try
            If cMACD Is Nothing Then cMACD = New clsCalcMACD

            Dim MACD1Period As Integer
            Dim MACD2Period As Integer
            Dim MACDSignalPeriod As Integer

            MACD1Period = modPeriods.MACD1Period
            MACD2Period = modPeriods.MACD2Period
            MACDSignalPeriod = modPeriods.MACDSignalPeriod

            If cMACD.CalcMACD(Close, MACD1Period, MACD2Period, MACDSignalPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcMACD = ok

    End Function

    ''' <summary>
    ''' Aroon from High and Low with the period from setting "AroonPERIOD" (default 25); cAroon is
    ''' created on first use.
    ''' </summary>
    Private Function CalcAroon() As Boolean
        Dim n As Integer
        Dim ok As Boolean

        Try

            If cAroon Is Nothing Then cAroon = New clsCalcAroon

            ok = False

            n = cSettings.sGet("AroonPERIOD", 25)

            If cAroon.Calc(High, Low, n, FirstRecordInSpan, LastRecordInSpan) Then ok = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcAroon = ok

    End Function

    ''' <summary>
    ''' Builds four per-record volume arrays for the span: percentage change from the previous
    ''' record, a spike flag, and counts of consecutive rises and falls. MAVol is calculated once,
    ''' guarded by cReady.MAVolReady, which is set before the calculation, so a failed attempt is
    ''' not retried. Example volumes 100, 120, 150, 140 from index 0 give rises 1, 2, 0 and falls 0,
    ''' 0, 1 at indexes 1 to 3.
    ''' </summary>
    Private Sub CalcMAVolMacros()
        Dim temp As Double
        Dim i As Integer
        Dim mvarVolume() As Double = Volume

        On Error GoTo PROC_ERR

        If Not cReady.MAVolReady Then
            cReady.MAVolReady = True
            CalcMAVol()
        End If

        ' ReDim without Preserve zeroes every element, so records outside the span stay 0 and a
        ' run count at the first span record builds on 0.
        ReDim mvarM_VolumeSpike(RecCount - 1)
        ReDim mvarM_VolumeFalls(RecCount - 1)
        ReDim mvarM_VolumeRises(RecCount - 1)
        ReDim mvarM_PercentVolChange(RecCount - 1)

        ' A zero volume on the current or previous record sets all four values to 0, so rise and
        ' fall runs start again after it. The first record has no previous one.
        For i = Math.Max(mvarFirstRecordInSpan, 1) To mvarLastRecordInSpan

            If mvarVolume(i) = 0 Or mvarVolume(i - 1) = 0 Then
                mvarM_VolumeSpike(i) = 0
                mvarM_VolumeFalls(i) = 0
                mvarM_VolumeRises(i) = 0
                mvarM_PercentVolChange(i) = 0
            Else

                mvarM_PercentVolChange(i) = cMath.Percentage(mvarVolume(i), mvarVolume(i - 1))

                ' Volume spikes / MAVol
                temp = mvarMAVol(i)
                ' A spike needs at least twice the moving average: with MAVol 500, volume 1000
                ' sets -1, the Boolean True value, while 999 gives 0.
                If mvarVolume(i) >= (temp * 2) Then
                    mvarM_VolumeSpike(i) = -1
                Else
                    mvarM_VolumeSpike(i) = 0
                End If

                ' volume rises and falls
                If mvarVolume(i - 1) < mvarVolume(i) Then
                    ' volume goes up
                    mvarM_VolumeRises(i) = mvarM_VolumeRises(i - 1) + 1
                    mvarM_VolumeFalls(i) = 0

                ElseIf mvarVolume(i - 1) > mvarVolume(i) Then
                    ' volume falls
                    mvarM_VolumeFalls(i) = mvarM_VolumeFalls(i - 1) + 1
                    mvarM_VolumeRises(i) = 0

                Else
                    ' volume unchanged
                    mvarM_VolumeFalls(i) = 0
                    mvarM_VolumeRises(i) = 0
                End If

            End If
        Next i

PROC_EXIT:
        Exit Sub

' After an error is logged the routine leaves, and records after the failing one keep 0.
PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

    End Sub

    ''' <summary>
    ''' EMA of Volume with the period from setting "MAVolPeriod" (default 21). mvarMAVol is cleared
    ''' first, so after a failure it is Nothing rather than the previous series.
    ''' </summary>
    Private Function CalcMAVol() As Boolean
        Dim mavo As clsCalcEMA, e As Integer, ok As Boolean

        ok = False

        Try

            mvarMAVol = Nothing
            e = cSettings.sGet("MAVolPeriod", 21)
            mavo = New clsCalcEMA
            If mavo.CalcEma(Volume, e, FirstRecordInSpan) Then
                mvarMAVol = mavo.EMA
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


        CalcMAVol = ok

    End Function

    ''' <summary>
    ''' Money flow index from Typical and Volume using MFIPeriod. mvarMFI is replaced only on
    ''' success, so a failure leaves the previous values.
    ''' </summary>
    Private Function CalcMoneyFlowIndex() As Boolean
        Dim mfi As clsCalcMFI, ok As Boolean

        ok = False

        Try
            mfi = New clsCalcMFI
            If mfi.CalcMFI(Typical, Volume, modPeriodsPro.MFIPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                mvarMFI = mfi.Value1
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcMoneyFlowIndex = ok
    End Function

    ''' <summary>
    ''' Pivot support and resistance levels from Typical, Low and High. All six fields are copied
    ''' only when Calc succeeds.
    ''' </summary>
    Private Function CalcPivot() As Boolean
        Dim pivot As clsCalcPivotPoints
        Dim ok As Boolean

        ok = False

        Try
            pivot = New clsCalcPivotPoints
            If pivot.Calc(Typical, Low, High, FirstRecordInSpan, LastRecordInSpan) Then

                mvarSupp1 = pivot.Supp1
                mvarSupp2 = pivot.Supp2
                mvarSupp3 = pivot.Supp3
                mvarRes1 = pivot.Res1
                mvarRes2 = pivot.Res2
                mvarRes3 = pivot.Res3
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcPivot = ok
    End Function

    ''' <summary>
    ''' Chooses the RSI calculator type from UseCalculatedRSI on each call, creating a new instance.
    ''' It passes the RSI period and MARSIPeriod, the second period, together with Close and the
    ''' span.
    ''' </summary>
    Private Function CalcRSI() As Boolean

        Dim ok As Boolean

        ok = False

        Try
            If modPeriods.UseCalculatedRSI Then
                cRSI = New clsCalcRSICalc
            Else
                cRSI = New clsCalcRSIAvg
            End If

            If cRSI.CalcRSI(Close, modPeriods.RSIPeriod, modPeriods.MARSIPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcRSI = ok

    End Function

    ''' <summary>
    ''' Overbought/oversold flags from the RSI series, with thresholds from settings RSIHigh and
    ''' RSIlow (defaults 70 and 30), passed high first. RSI is calculated first if cReady says it is
    ''' not ready. The flag is set after CalcRSI whatever that returns.
    ''' </summary>
    Private Function CalcRSIOversold() As Boolean
        Dim nLow As Integer, nHigh As Integer, ok As Boolean

        ok = False

        Try

            nLow = cSettings.sGet("RSIlow", 30)
            nHigh = cSettings.sGet("RSIHigh", 70)
            If cRSIOversold Is Nothing Then cRSIOversold = New clsCalcRSIOverSold

            If Not cReady.RSIReady Then
                CalcRSI()
                cReady.RSIReady = True
            End If

            If cRSIOversold.Calc(cRSI.RSI, nHigh, nLow, FirstRecordInSpan, LastRecordInSpan) Then
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcRSIOversold = ok

    End Function

    ''' <summary>
    ''' Inclusive count of records in the span. A last record of 0 is taken as unset and mvarLastRec
    ''' is used instead. Example: first 10, last 0, mvarLastRec 99 gives 90; first 10, last 20 gives
    ''' 11.
    ''' </summary>
    Private Function RecordsInSpan() As Integer

        On Error GoTo PROC_ERR

        If mvarLastRecordInSpan = 0 Then
            If mvarFirstRecordInSpan = mvarLastRec Then
                RecordsInSpan = 1
                Exit Function
            End If
            RecordsInSpan = mvarLastRec - mvarFirstRecordInSpan + 1
            Exit Function
        End If
        If mvarFirstRecordInSpan = mvarLastRecordInSpan Then
            RecordsInSpan = 1
            Exit Function
        End If
        RecordsInSpan = mvarLastRecordInSpan - mvarFirstRecordInSpan + 1

PROC_EXIT:
        Exit Function

PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

    End Function

    ''' <summary>
    ''' Returns the index of vDate, or else of the latest earlier date, assuming DateOfTrade rises
    ''' over 0 to mvarLastRec. An exact match is found first by a linear FindIndex, which returns
    ''' the first occurrence. Example dates Jan 1, 2, 5, 6, 7 and vDate Jan 3: the search narrows to
    ''' mid = 1 (Jan 2) and returns 1. A date before all records returns 0. An exception is logged
    ''' and the default 0 is returned.
    ''' </summary>
    Public Function SeekDateOrFirstLower(ByVal vDate As DateTime) As Integer

        Dim mid As Integer, top As Integer
		Dim bottom As Integer
        Dim found As Boolean

        Try

            ' MatchDate reads this shared field, so it must be set before FindIndex runs.
            DateToMatch = vDate
            Dim i As Integer = Array.FindIndex(DateOfTrade, AddressOf MatchDate)
            If i >= 0 Then
                Return i
            End If

            found = False

            ' incase we have 0 size array
            top = mvarLastRec
            If top = 0 Then
                Return 0
            End If

            bottom = 0
            If vDate = DateOfTrade(bottom) Then
                Return (bottom)
            End If
            If vDate = DateOfTrade(top) Then
                Return (top)
            End If
            While (bottom <= top) And Not found
                mid = (bottom + top) \ 2
                If vDate = DateOfTrade(mid) Then
                    found = True
                ElseIf vDate = DateOfTrade(bottom) Then
                    mid = bottom
                    found = True
                ElseIf vDate = DateOfTrade(top) Then
                    mid = top
                    found = True
                ElseIf DateOfTrade(mid) > vDate Then
                    top = mid - 1
                ElseIf DateOfTrade(mid) < vDate Then
                    bottom = mid + 1
                End If
            End While

            If found Then
                Return (mid)
            ElseIf DateOfTrade(mid) > vDate Then
                ' The loop can end with mid on the first date above vDate, so this steps back one
                ' index, clamped to 0.
                Return (Math.Max(mid - 1, 0))
            Else
                Return (mid)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Returns the index of vDate, or else of the first later date, clamped to mvarLastRec. It
    ''' returns -1 for an empty DateOfTrade. With dates Jan 1, 2, 5, 6, 7, vDate Jan 3 ends with mid
    ''' = 1 (Jan 2), which is earlier, so 2 (Jan 5) is returned. Jan 9 returns 4, the last record.
    ''' Emptiness is judged by the array length, while the search range comes from mvarLastRec.
    ''' </summary>
    Public Function SeekDateOrFirstHigher(ByVal vDate As DateTime) As Integer

        Dim mid As Integer, top As Integer
		Dim bottom As Integer
        Dim found As Boolean
        Dim size As Integer

        Try
            size = DateOfTrade.Length
            If size = 0 Then
                Return -1
            End If


            DateToMatch = vDate
            Dim i As Integer = Array.FindIndex(DateOfTrade, AddressOf MatchDate)
            If i >= 0 Then
                Return i
            End If

            found = False

            ' incase we have 0 size array
            top = mvarLastRec
            If top = 0 Then
                Return 0
            End If

            bottom = 0
            If vDate = DateOfTrade(bottom) Then
                Return (bottom)
            End If
            If vDate = DateOfTrade(top) Then
                Return (top)
            End If
            While (bottom <= top) And Not found
                mid = (bottom + top) \ 2
                If vDate = DateOfTrade(mid) Then
                    found = True
                ElseIf vDate = DateOfTrade(bottom) Then
                    mid = bottom
                    found = True
                ElseIf vDate = DateOfTrade(top) Then
                    mid = top
                    found = True
                ElseIf DateOfTrade(mid) > vDate Then
                    top = mid - 1
                ElseIf DateOfTrade(mid) < vDate Then
                    bottom = mid + 1
                End If
            End While

            If found Then
                SeekDateOrFirstHigher = (mid)
            ElseIf vDate > DateOfTrade(mid) Then
                If mid < mvarLastRec Then
                    ' The loop can end with mid on the last date below vDate, so this moves one
                    ' forward.
                    SeekDateOrFirstHigher = Math.Min((mid + 1), mvarLastRec)
                Else
                    SeekDateOrFirstHigher = mid
                End If
            Else
                SeekDateOrFirstHigher = (mid)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

	''' <summary>
	''' Predicate for Array.FindIndex; the comparison value comes from DateToMatch because the
	''' delegate takes only the element.
	''' </summary>
	Private Function MatchDate(ByVal S As DateTime) As Boolean
		If S = DateToMatch Then
			Return (True)
		Else
			Return (False)
		End If
	End Function

    ''' <summary>
    ''' Start date for a span, measured back from the date at AbsoluteLastRecord. Calendar spans use
    ''' AddMonths/AddYears, which clamp the day, so 31 March minus one month gives the end of
    ''' February. Price-count spans return the date Numberloaded - N records in, e.g. 300 loaded and
    ''' 250 prices gives DateOfTrade(50), or the first date when too few are loaded. Day spans step
    ''' back over weekends. Spans not listed return the default DateTime.
    ''' </summary>
    Private Function FirstDateOfSpan(ByVal Span As eSpan) As DateTime

        Dim dayofmonth As Integer
        Dim year As Integer
        Dim month As Integer
        Dim tempCDate As DateTime

        On Error GoTo PROC_ERR

        tempCDate = (DateOfTrade(AbsoluteLastRecord))
        year = tempCDate.Year
        month = tempCDate.Month
        dayofmonth = tempCDate.Day

        Select Case Span
            Case eSpan.OneMonth
                Return tempCDate.AddMonths(-1)
            Case eSpan.TwoMonths
                Return tempCDate.AddMonths(-2)
            Case eSpan.ThreeMonths
                Return tempCDate.AddMonths(-3)
            Case eSpan.FourMonths
                Return tempCDate.AddMonths(-4)
            Case eSpan.FiveMonths
                Return tempCDate.AddMonths(-5)
            Case eSpan.SixMonths
                Return tempCDate.AddMonths(-6)
            Case eSpan.NineMonths
                Return tempCDate.AddMonths(-9)
            Case eSpan.TenMonths
                Return tempCDate.AddMonths(-10)
            Case eSpan.OneYear
                Return tempCDate.AddYears(-1)
            Case eSpan.EighteenMonths
                Return tempCDate.AddMonths(-18)
            Case eSpan.TwoYears
                Return tempCDate.AddYears(-2)
            Case eSpan.ThreeYears
                Return tempCDate.AddYears(-3)
            Case eSpan.FiveYears
                Return tempCDate.AddYears(-5)
            Case eSpan.SevenYears
                Return tempCDate.AddYears(-7)
            Case eSpan.TenYears
                Return tempCDate.AddYears(-10)
            Case eSpan.AllData
                Return (DateOfTrade(0))
            Case eSpan.FiftyPrices
                If Numberloaded <= 50 Then
                    Return (DateOfTrade(0))
                Else
                    Return (DateOfTrade(Numberloaded - 50))
                End If
            Case eSpan.HundredPrices
                If Numberloaded <= MaxVariables Then
                    Return (DateOfTrade(0))
                Else
                    Return (DateOfTrade(Numberloaded - MaxVariables))
                End If
            Case eSpan.TwoFiftyPrices
                If Numberloaded <= 250 Then
                    Return (DateOfTrade(0))
                Else
                    Return (DateOfTrade(Numberloaded - 250))
                End If
            Case eSpan.FiveHundredPrices
                If Numberloaded <= 500 Then
                    Return (DateOfTrade(0))
                Else
                    Return (DateOfTrade(Numberloaded - 500))
                End If
            Case eSpan.SevenFiftyPrices
                If Numberloaded <= 750 Then
                    Return (DateOfTrade(0))
                Else
                    Return (DateOfTrade(Numberloaded - 750))
                End If
            Case eSpan.TwelveHundredPrices
                If Numberloaded <= 1200 Then
                    Return (DateOfTrade(0))
                Else
                    Return (DateOfTrade(Numberloaded - 1200))
                End If
            Case eSpan.OneDay
                ' DateSerial drops the time of day, while the AddDays branches keep it. A Sunday
                ' steps back two days and a Saturday one day, both landing on Friday.
                FirstDateOfSpan = DateSerial(year, month, dayofmonth)
                If Weekday(FirstDateOfSpan, vbSunday) = vbSunday Then FirstDateOfSpan = tempCDate.AddDays(-2)
                If Weekday(FirstDateOfSpan, vbSunday) <> vbSaturday Then
                    Return FirstDateOfSpan
                Else
                    Return tempCDate.AddDays(-1)
                End If
            Case eSpan.TwoDays
                ' Last date Monday gives Sunday, replaced by Friday three days back; last date
                ' Sunday gives Saturday, replaced by Friday two days back.
                FirstDateOfSpan = tempCDate.AddDays(-1)
                'Step back to previous day
                If Weekday(FirstDateOfSpan, vbSunday) = vbSunday Then FirstDateOfSpan = tempCDate.AddDays(-3)
                If Weekday(FirstDateOfSpan, vbSunday) <> vbSaturday Then
                    Return FirstDateOfSpan
                Else
                    Return tempCDate.AddDays(-2)
                End If
            Case eSpan.ThreeDays
                ' DateSerial accepts days below 1 and rolls into the previous month, e.g. day 1
                ' minus 2 gives the second-to-last day of that month. A Sunday result moves to
                ' four days back and a Saturday result to three.
                tempCDate = DateSerial(year, month, dayofmonth - 2)
                If Weekday(tempCDate, vbSunday) = vbSunday Then tempCDate = DateSerial(year, month, dayofmonth - 4)
                If Weekday(tempCDate, vbSunday) <> vbSaturday Then
                    Return (tempCDate)
                Else
                    Return (DateSerial(year, month, dayofmonth - 3))
                End If
            Case eSpan.OneWeek
                Return (DateSerial(year, month, (dayofmonth - 7)))
            Case eSpan.AllIntraday
                Return DateOfTrade(0)
        End Select

        Exit Function

PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Exit Function

    End Function

    Public Sub RestrictToCurrentSpan(ByVal Span As eSpan)

        On Error GoTo PROC_ERR

        ' Runs before any early exit, so indicators are invalidated even when the bounds do not
        ' change.
        MakeIndicatorsNotReady()

        If mvarPriceCount = 0 Then
            mvarStartOfSpan = DateTime.FromOADate(0)
            mvarFirstRecordInSpan = 0
            mvarLastRecordInSpan = 0
            mvarNumRecordsInSpan = 0
            Exit Sub
        End If

        ' Recomputed before the early exit below, so the span end follows newly loaded records
        ' even when the start is unchanged.
        LastRecordInSpan = mvarLastRec

        Dim tempStartOfSpan As DateTime = FirstDateOfSpan(Span)
        ' An unchanged start leaves mvarFirstRecordInSpan and mvarNumRecordsInSpan as previously
        ' computed.
        If tempStartOfSpan = mvarStartOfSpan Then Exit Sub

        mvarStartOfSpan = tempStartOfSpan

        ' Thirty-minute data always starts the span at record 0, whatever span was asked for.
        If mvarFrequency = eFrequency.pTHIRTYMIN Then
            mvarFirstRecordInSpan = 0
        Else
            ' Uses the record on or before the start date, so a start falling on a non-trading day
            ' opens on the previous trading record.
            mvarFirstRecordInSpan = SeekDateOrFirstLower(mvarStartOfSpan)
        End If

        mvarNumRecordsInSpan = RecordsInSpan()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Error 23500 is raised again, with this method as the source and the original source
        ' added to the text; other errors are only logged.
        If Err.Number = 23500 Then
            'Raise Is based on err
            Err.Raise(Err.Number, (System.Reflection.MethodBase.GetCurrentMethod()).Name, Err.Description & " in " & Err.Source)
        Else
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        End If

    End Sub

    ''' <summary>
    ''' Sets the span to the records on or before StartDate and EndDate. The record count is last
    ''' minus first, e.g. 10 for records 10 to 20. Indicators are invalidated only when prices
    ''' exist.
    ''' </summary>
    Public Sub RestrictToFixedSpan(ByVal StartDate As DateTime, ByVal EndDate As DateTime)

        Dim t As DateTime

        On Error GoTo PROC_ERR

        If mvarPriceCount = 0 Then
            mvarStartOfSpan = DateTime.FromOADate(0)
            mvarFirstRecordInSpan = 0
            mvarLastRecordInSpan = 0
            mvarNumRecordsInSpan = 0
            Exit Sub
        End If

        MakeIndicatorsNotReady()

        t = StartDate
        mvarLastRecordInSpan = SeekDateOrFirstLower(EndDate)
        mvarStartOfSpan = t
        mvarFirstRecordInSpan = SeekDateOrFirstLower(mvarStartOfSpan)
        mvarNumRecordsInSpan = mvarLastRecordInSpan - mvarFirstRecordInSpan

        ' set indicator span to maximum
        mvarPriceCount = mvarRecCount

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If Err.Number = 23500 Then
            'Raise Is based on err
            Err.Raise(Err.Number, (System.Reflection.MethodBase.GetCurrentMethod()).Name, Err.Description & " in " & Err.Source)

        Else
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        End If

    End Sub

    ''' <summary>
    ''' Simple moving average of cPrices.Close, read directly from the price store, with the period
    ''' from setting "SMA1Period" (default 9) and only the span start passed. cSma1 is created once
    ''' and keeps the result.
    ''' </summary>
    Private Function CalcSMA1() As Boolean
        Dim n As Integer
        Dim ok As Boolean

        ok = False

        Try
            If cSma1 Is Nothing Then cSma1 = New clsCalcSMA

            n = cSettings.sGet("SMA1Period", 9)
            If cSma1.Calc(cPrices.Close, n, FirstRecordInSpan) Then
                ok = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        CalcSMA1 = ok

    End Function

End Class
