' Computes volume, trend, band and weekly/monthly rollup indicators for the loaded price series,
' and looks values up by name. Each Calc method reads its settings through cSettings.sGet with a
' default. It then runs one FCIndicators calculator over the records from FirstRecordInSpan
' onward, and either keeps that calculator in a field or copies its output arrays into mvar
' fields. Any exception is logged through cLog and the method returns False. LoadSecondDB caches
' extra price sets per ticker, SaveIndicators writes rows as CSV, PricesRequired sizes a load, and
' GetValueByName resolves a name by trying lookups in a fixed order.
Option Explicit On
Imports FCDataObjects
Imports FCIndicators
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals.modGlobals
Imports System.Text
Imports FCUtility

Partial Public Class clsPriceData

#Region "Indicator Calculations"


    Private Function CalcATR() As Boolean
        Dim blnRetVal As Boolean = False
        Try

            ' The ATR calculator is created once and kept in cATR, so its results stay inside that
            ' object rather than being copied into mvar arrays; later calls recompute into the
            ' same instance.
            If cATR Is Nothing Then
                cATR = New clsCalcATR
            End If
            ' ATRPeriod is read from a property here rather than from cSettings, so the period is
            ' fixed by whatever set that property before this call.
            If cATR.Calc(cPrices.High, cPrices.Low, cPrices.Close, ATRPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function


    Private Function CalcSAR() As Boolean
        Try
            ' Defaults of 0.02 for the step and 0.2 for the maximum apply when no SarStep or
            ' SarMax setting is stored.
            Dim dblStep As Double = cSettings.sGet("SarStep", 0.02)
            Dim dblMax As Double = cSettings.sGet("SarMax", 0.2)
            If cSar Is Nothing Then
                cSar = New clsCalcSAR
            End If
            ' Uses the class's own High, Low and Close accessors rather than cPrices directly. The
            ' function's return value is the calculator's result, and stays False if an exception
            ' is caught.
            CalcSAR = cSar.Calc(High, Low, Close, dblStep, dblMax, FirstRecordInSpan, LastRecordInSpan)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function


    Private Function CalcCVOL() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            ' A new calculator is built on every call, so only the arrays copied into mvarCVOL and
            ' mvarCVOLMA outlive it.
            Dim Vol As New clsCalcCVol, intCVOLPeriod As Integer
            intCVOLPeriod = cSettings.sGet("CVolPeriod", 4)
            ' The inputs include EMA1, EMA2, MAVol() and Typical, so those series need to be
            ' filled for the span before this runs for the volume result to mean anything.
            If Vol.Calc(EMA1, EMA2, cPrices.Volume, MAVol(), Typical, intCVOLPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                mvarCVOL = Vol.Value1
                mvarCVOLMA = Vol.CVolMA
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcRVOL() As Boolean
        Try
            ' RVOL period defaults to 14 when the RVolPeriod setting is absent.
            Dim Vol As New clsCalcRVol, intRVOLPeriod As Integer
            intRVOLPeriod = cSettings.sGet("RVolPeriod", 14)

            ' This call gets FirstRecordInSpan but no end record, unlike CVOL, and it draws on the
            ' RSIVOL and MARSIVOL series as well as the two EMAs and Typical.
            If Vol.Calc(EMA1, EMA2, RSIVOL, MARSIVOL, Typical, intRVOLPeriod, FirstRecordInSpan) Then
                mvarRVOL = Vol.RVol
                mvarRVOLMA = Vol.RVolMA
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function CalcOBV() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            ' Like ATR, the OBV calculator is cached in cOBV and holds its own output.
            If cOBV Is Nothing Then
                cOBV = New clsCalcOBV
            End If
            ' OBVMAPeriod and OBVTriggerPeriod come from properties, setting the smoothing of OBV
            ' and of its trigger line.
            If cOBV.Calc(cPrices.Close, cPrices.Volume, OBVMAPeriod, OBVTriggerPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function


    Private Function CalcWeekly() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            ' The weekly rollup calculator is kept in cWeekly. It takes all five price columns
            ' plus DateOfTrade so it can group daily bars by calendar week.
            If cWeekly Is Nothing Then
                cWeekly = New clsCalcWeekly
            End If
            If cWeekly.Calc(cPrices.Open, cPrices.High, cPrices.Low, cPrices.Close, cPrices.Volume, cPrices.DateOfTrade, FirstRecordInSpan, LastRecordInSpan) Then
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcMonthly() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            ' Same pattern as CalcWeekly, with bars grouped by month into the cMonthly instance.
            If cMonthly Is Nothing Then
                cMonthly = New clsCalcMonthly
            End If
            If cMonthly.Calc(cPrices.Open, cPrices.High, cPrices.Low, cPrices.Close, cPrices.Volume, cPrices.DateOfTrade, FirstRecordInSpan, LastRecordInSpan) Then
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcLSQR() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            Dim objLSQR As New clsCalcLSQR, intPeriod As Integer
            ' A 15-bar window is used when LSQRPeriod is not set.
            intPeriod = cSettings.sGet("LSQRPeriod", 15)

            If objLSQR.Calc(cPrices.Close, intPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                ' All five least-squares outputs (fitted line, correlation, residual, slope,
                ' standard deviation) are copied together, so they always come from the same run
                ' and period.
                mvarLSQR = objLSQR.LSQR
                mvarLSQR_Correl = objLSQR.LSQR_Correl
                mvarLSQR_Residual = objLSQR.LSQR_Residual
                mvarLSQR_Slope = objLSQR.LSQR_slope
                mvarLSQR_StdDev = objLSQR.LSQR_StdDev
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function


    ''' <summary>
    ''' CBL is a locally high or locally low in the absence of a higher high or lower low. 
    ''' Two important variables: period, and percentage. 
    ''' The number of periods for which we demand the CBL not be exceeded; and the percentage limit of the range we require before confirming. 
    ''' </summary>
    ''' <returns></returns>
    Private Function CalcCBL() As Boolean

        ' Initialising from 0 gives False, so an unregistered copy returns False without computing
        ' any lines.
        Dim blnRetVal As Boolean = 0
        If FCVar.Registered Then
            Try
                If cCBL Is Nothing Then
                    cCBL = New clsCalcCountbackLines()
                End If


                Dim CBLPeriods As Integer
                ' Only the period is passed to the calculator; with no CBLPeriods setting it looks
                ' back 20 bars.
                CBLPeriods = cSettings.sGet("CBLPeriods", 20)
                If cCBL.Calc(cPrices.High, cPrices.Low, CBLPeriods, FirstRecordInSpan, LastRecordInSpan) Then
                    blnRetVal = True
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
        Return blnRetVal
    End Function

    Private Function CalcLO() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            Dim EMA As New clsCalcEMA, intEMA1Period As Integer
            ' The low-price average shares the EMA1Period setting (default 8) with EMA1, so
            ' changing that setting shifts this series too.
            intEMA1Period = cSettings.sGet("EMA1Period", 8)
            ' No end record is passed, so the calculator works from FirstRecordInSpan to wherever
            ' it stops on its own.
            If EMA.CalcEma(cPrices.Low, intEMA1Period, FirstRecordInSpan) Then

                mvarLowMA = EMA.EMA
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcHI() As Boolean
        Dim blnRetVal As Boolean = False
        Try
            Dim EMA As New clsCalcEMA, intEMA1Period As Integer
            ' Mirrors CalcLO on highs with the same EMA1Period, so HighMA and LowMA always use
            ' equal periods and together form an envelope.
            intEMA1Period = cSettings.sGet("EMA1Period", 8)
            If EMA.CalcEma(cPrices.High, intEMA1Period, FirstRecordInSpan) Then
                mvarHighMA = EMA.EMA
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcTradingBand1() As Boolean
        Dim blnRetVal As Boolean = False
        ' The calculator is built before the Try, so only exceptions from reading settings or
        ' calculating are caught and logged.
        Dim TradingBand As New clsCalcTradingBand, TBPeriod As Integer, PBandUp As Integer, PBandDown As Integer
        Try

            ' Band 1 defaults to a 14-bar period with 5 percent above and below.
            TBPeriod = cSettings.sGet("TradingBands1Period", 14)
            PBandUp = cSettings.sGet("PCBand1Up", 5)
            PBandDown = cSettings.sGet("PCBand1Down", 5)
            If TradingBand.Calc(cPrices.Close, TBPeriod, PBandUp, PBandDown, FirstRecordInSpan, LastRecordInSpan) Then
                ' Centre, upper and lower arrays are copied from one run, so the three lines of
                ' band 1 share period and data.
                mvarCBand1 = TradingBand.CenterBand
                mvarPBand1 = TradingBand.UpperBand
                mvarNBand1 = TradingBand.LowerBand
                blnRetVal = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcTradingBand2() As Boolean
        Dim blnRetVal As Boolean = True
        Dim TradingBand As New clsCalcTradingBand, TBPeriod As Integer, PBandUp As Integer, PBandDown As Integer
        Try

            ' Band 2 defaults to 24 bars, wider in time than band 1.
            TBPeriod = cSettings.sGet("TradingBands2Period", 24)
            ' Each band reads its own period and percentage keys, as the indicator settings
            ' screen stores them.
            PBandUp = cSettings.sGet("PCBand2Up", 3)
            PBandDown = cSettings.sGet("PCBand2Down", 3)
            If TradingBand.Calc(cPrices.Close, TBPeriod, PBandUp, PBandDown, FirstRecordInSpan, LastRecordInSpan) Then
                ' Band 2's arrays land in the set 2 fields, separate from bands 1 and 3.
                mvarCBand2 = TradingBand.CenterBand
                mvarPBand2 = TradingBand.UpperBand
                mvarNBand2 = TradingBand.LowerBand
            End If
        Catch ex As Exception
            blnRetVal = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

    Private Function CalcTradingBand3() As Boolean
        Dim blnRetVal As Boolean = True
        Dim TradingBand As New clsCalcTradingBand, TBPeriod As Integer, PBandUp As Integer, PBandDown As Integer
        Try

            ' Band 3 defaults to 34 bars, the longest of the three.
            TBPeriod = cSettings.sGet("TradingBands3Period", 34)
            ' Band 3's own keys, with a fallback of 1 percent.
            PBandUp = cSettings.sGet("PCBand3Up", 1)
            PBandDown = cSettings.sGet("PCBand3Down", 1)
            If TradingBand.Calc(cPrices.Close, TBPeriod, PBandUp, PBandDown, FirstRecordInSpan, LastRecordInSpan) Then
                ' Band 3's arrays land in the set 3 fields.
                mvarCBand3 = TradingBand.CenterBand
                mvarPBand3 = TradingBand.UpperBand
                mvarNBand3 = TradingBand.LowerBand
            End If
        Catch ex As Exception
            blnRetVal = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRetVal
    End Function

#End Region

    Public Function LoadSecondDB(StockCode As String) As Integer
        On Error GoTo L0
        ' colExtraDB caches one clsPriceData per stock code, so a repeat call only returns the
        ' stored record count without reloading.
        If colExtraDB.Contains(StockCode) Then
            LoadSecondDB = colExtraDB.Item(StockCode).reccount
            Exit Function
        Else
            Dim temp As New clsPriceData, ret As Integer

            ' The second ticker is loaded with this instance's Span and Frequency and the same
            ' PricesRequired size, so its records can line up with the main series. For example,
            ' with Span ThreeYears and mvarLongestPeriod 34 it asks for 774 prices.
            ret = temp.LoadNPrices(StockCode, PricesRequired(Span), Frequency, Span)

            ' The loaded set is cached even if ret is 0, so a later call for that code returns the
            ' stored reccount rather than trying again.
            colExtraDB.Add(temp, StockCode)

            LoadSecondDB = ret
        End If
        Exit Function
' Any runtime error ends here with nothing set, so the function returns 0.
L0:

    End Function

    Public Sub SaveIndicators(Filename As String, WipeFileFirst As Boolean)
        Dim lngRow As Integer, TEmp As Integer, avar As Integer
        On Error GoTo L0
        Dim strDataToSave As New StringBuilder
        ' The header is written when the file is replaced or does not yet exist. In the second
        ' case it goes out through the append call below.
        If WipeFileFirst Or Not cFile.FileExists(Filename) Then
            ' The header names 40 columns in the same order as the values appended per row below;
            ' adding an indicator means changing both lists together.
            strDataToSave.AppendLine("Ticker, Date, Open, High, Low, Close, Volume, MAVol, EMA1, EMA2, EMA3, SMA1, SMA2, SMA3, MACD1, MACD2, MACDLine, MACDSignal, MACDHist, RSI1, MARSI, Mom1, Mom2, Mom3, HighMA, LowMA, PercentK, PercentD, PercentKSlow, PercentDSlow, OBV, MAOBV, OBVTrigger, BollUpper, BollMiddle, BollLower, PercentR, +DI, -DI, ADX")
        End If
        avar = FirstRecordInSpan
        ' FirstRecordInSpan of 0 is treated as 1, so rows start at index 1 at the earliest.
        If avar = 0 Then avar = 1
        If Numberloaded > 0 Then
            ' Rows run from the start of the span to Numberloaded, not to LastRecordInSpan, so
            ' every loaded record after the span start is written.
            For lngRow = avar To Numberloaded
                strDataToSave.Append(mvarCurrentTicker & ",")
                strDataToSave.Append(DateOfTrade(lngRow) & ",")
                strDataToSave.Append(Open(lngRow) & ",")
                strDataToSave.Append(High(lngRow) & ",")
                strDataToSave.Append(Low(lngRow) & ",")
                strDataToSave.Append(Close(lngRow) & ",")
                strDataToSave.Append(Volume(lngRow) & ",")
                ' Raw OHLCV values are written as stored, while every derived indicator goes
                ' through MyRound.
                strDataToSave.Append(MyRound(MAVol(lngRow)) & ",")
                strDataToSave.Append(MyRound(EMA1(lngRow)) & ",")
                strDataToSave.Append(MyRound(EMA2(lngRow)) & ",")
                strDataToSave.Append(MyRound(EMA3(lngRow)) & ",")
                strDataToSave.Append(MyRound(SMA1(lngRow)) & ",")
                strDataToSave.Append(MyRound(SMA2(lngRow)) & ",")
                strDataToSave.Append(MyRound(SMA3(lngRow)) & ",")
                strDataToSave.Append(MyRound(MACD1(lngRow)) & ",")
                strDataToSave.Append(MyRound(MACD2(lngRow)) & ",")
                strDataToSave.Append(MyRound(MACDLine(lngRow)) & ",")
                strDataToSave.Append(MyRound(MACDSignal(lngRow)) & ",")
                strDataToSave.Append(MyRound(MACDHist(lngRow)) & ",")
                strDataToSave.Append(MyRound(RSI(lngRow)) & ",")
                strDataToSave.Append(MyRound(MARSI(lngRow)) & ",")
                strDataToSave.Append(MyRound(Mom1(lngRow)) & ",")
                strDataToSave.Append(MyRound(Mom2(lngRow)) & ",")
                strDataToSave.Append(MyRound(Mom3(lngRow)) & ",")
                strDataToSave.Append(MyRound(HighMA(lngRow)) & ",")
                strDataToSave.Append(MyRound(LowMA(lngRow)) & ",")
                strDataToSave.Append(MyRound(PercentK(lngRow)) & ",")
                strDataToSave.Append(MyRound(PercentD(lngRow)) & ",")
                strDataToSave.Append(MyRound(PercentKSlow(lngRow)) & ",")
                strDataToSave.Append(MyRound(PercentDSlow(lngRow)) & ",")
                strDataToSave.Append(MyRound(OBV(lngRow)) & ",")
                strDataToSave.Append(MyRound(MAOBV(lngRow)) & ",")
                strDataToSave.Append(MyRound(OBVTrigger(lngRow)) & ",")
                strDataToSave.Append(MyRound(BollUpper(lngRow)) & ",")
                strDataToSave.Append(MyRound(BollMiddle(lngRow)) & ",")
                strDataToSave.Append(MyRound(BollLower(lngRow)) & ",")
                strDataToSave.Append(MyRound(PercentR(lngRow)) & ",")
                ' The +DI and -DI header columns are filled from pDISum and mDISum.
                strDataToSave.Append(MyRound(pDISum(lngRow)) & ",")
                strDataToSave.Append(MyRound(mDISum(lngRow)) & ",")
                ' AppendLine on the last field ends each row, so one row is written per record.
                strDataToSave.AppendLine(MyRound(ADX(lngRow)))
            Next
        End If
        ' The whole text is built first and written in one call, either replacing the file or
        ' appending to it.
        If WipeFileFirst Then
            cFile.WriteTextFile(Filename, strDataToSave.ToString, False)
        Else
            cFile.AppendToTextFile(Filename, strDataToSave.ToString, False)
        End If

        Exit Sub
L0:
        ' Errors are logged and the sub exits; nothing already built in the StringBuilder is
        ' written.
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Public Function PricesRequired(Span As eSpan) As Integer

        ' Each case returns a base record count plus mvarLongestPeriod, so the longest indicator
        ' period has that many extra records. For example, FiveYears with mvarLongestPeriod 20
        ' returns 1370.
        Select Case Span

            ' Any span whose enum value is 9 or less gets 280 records plus the padding; this case
            ' is tested before the named spans below.
            Case Is <= 9
                PricesRequired = 280 + mvarLongestPeriod


            Case eSpan.EighteenMonths, eSpan.TwoYears
                PricesRequired = 500 + mvarLongestPeriod

            Case eSpan.ThreeYears
                PricesRequired = 740 + mvarLongestPeriod

            Case eSpan.FiveYears
                PricesRequired = 1350 + mvarLongestPeriod

            Case eSpan.SevenYears
                PricesRequired = 1950 + mvarLongestPeriod

            Case eSpan.TenYears
                PricesRequired = 2900 + mvarLongestPeriod

            Case eSpan.AllData
                ' -1 here and for AllIntraday marks a load with no count limit. A span matched by
                ' no case returns 0.
                PricesRequired = -1

            Case eSpan.FiftyPrices, eSpan.HundredPrices, eSpan.TwoFiftyPrices, eSpan.FiveHundredPrices,
                eSpan.SevenFiftyPrices, eSpan.TwelveHundredPrices, eSpan.OneDay
                ' The fixed-count and one-day spans all share a 1500-record base. The two-,
                ' three-day and one-week spans scale up in steps of 1500.
                PricesRequired = 1500 + mvarLongestPeriod
            Case eSpan.TwoDays
                PricesRequired = 3000 + mvarLongestPeriod
            Case eSpan.ThreeDays
                PricesRequired = 4500 + mvarLongestPeriod
            Case eSpan.OneWeek
                PricesRequired = 6000 + mvarLongestPeriod
            Case eSpan.AllIntraday
                PricesRequired = -1
        End Select
    End Function

    Public Function GetValueByName(PriceIndex As Integer, Variable As String) As Object
        On Error GoTo L0
        Dim Value As Double, Matched As Boolean
        ' Value is a Double passed to an Object ByRef parameter, so whatever the OHLC lookup
        ' stores is converted back to Double.
        GetOHLCByName(PriceIndex, Variable, Value, Matched)

        If Matched Then
            GetValueByName = Value
            Exit Function
        End If
        ' Each resolver returns Nothing when it does not know the name, so the first one that
        ' matches wins. A name known to an earlier resolver shadows the same name in any later
        ' one.
        GetValueByName = GetMAByName(PriceIndex, Variable)
        If Not GetValueByName Is Nothing Then
            Exit Function
        End If
        GetValueByName = GetMatchesByName(Variable) 'will be null on error or not matched, object on match
        If Not GetValueByName Is Nothing Then
            Exit Function
        End If
        GetValueByName = GetIndicatorsByName(PriceIndex, Variable)  'will be null on error or not matched, object on match
        If Not GetValueByName Is Nothing Then
            Exit Function
        End If
        GetValueByName = GetDatesByName(PriceIndex, Variable)  'will be null on error or not matched, object on match
        If Not GetValueByName Is Nothing Then
            Exit Function
        End If
        GetValueByName = GetMacrosByName(PriceIndex, Variable)  'will be null on error or not matched, object on match
        If Not GetValueByName Is Nothing Then
            Exit Function
        End If
        ' Candle part names are only resolved in a registered copy; otherwise lookup falls
        ' straight through to GetUDIByName.
        If FCVar.Registered Then
            GetValueByName = GetCandlePartsByName(PriceIndex, Variable)
            If Not GetValueByName Is Nothing Then
                Exit Function
            End If
        End If
        GetValueByName = GetUDIByName(PriceIndex, Variable)
        If Not GetValueByName Is Nothing Then
            Exit Function
        End If
        GetValueByName = GetVByName(PriceIndex, Variable)
        If GetValueByName Is Nothing Then
            Exit Function
        End If
        Exit Function
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        ' After logging, Resume Next carries on at the statement after the failing one, so the
        ' chain of lookups can continue past an error.
        Resume Next
    End Function

    Private Sub GetOHLCByName(PriceIndex As Integer, Variable As String, ByRef Value As Object, ByRef Matched As Boolean)
        ' Matched starts True and only the Case Else clears it, so a name that matched but threw
        ' while reading its array is still reported as matched, with the caught value or 0.
        Value = 0
        Matched = True
        Try
            Select Case Variable
                Case "PRICEINDEX" : Value = PriceIndex
                Case "OPENPRICE" : Value = Open(PriceIndex)
                Case "HIGHPRICE" : Value = High(PriceIndex)
                Case "LOWPRICE" : Value = Low(PriceIndex)
                Case "CLOSEPRICE" : Value = Close(PriceIndex)
                Case "VOLUME" : Value = Volume(PriceIndex)
                Case "OPENINTEREST" : Value = OpenInt(PriceIndex)
                ' Keys are matched as written by Select Case, and this one is mixed case unlike
                ' the others around it.
                Case "Typical" : Value = Typical(PriceIndex)
                Case "MEDIANPRICE" : Value = MedianPrice(PriceIndex)
                ' The weekly and monthly values read arrays filled by the rollup calculators, so
                ' CalcWeekly or CalcMonthly must have run for these to hold data.
                Case "WEEKOPEN" : Value = WeeklyOpen(PriceIndex)
                Case "WEEKHIGH" : Value = WeeklyHigh(PriceIndex)
                Case "WEEKLOW" : Value = WeeklyLow(PriceIndex)
                Case "WEEKCLOSE" : Value = WeeklyClose(PriceIndex)
                Case "WEEKVOLUME" : Value = WeeklyVolume(PriceIndex)
                Case "MONTHOPEN" : Value = MonthlyOpen(PriceIndex)
                Case "MONTHHIGH" : Value = MonthlyHigh(PriceIndex)
                Case "MONTHLOW" : Value = MonthlyLow(PriceIndex)
                Case "MONTHCLOSE" : Value = MonthlyClose(PriceIndex)
                Case "MONTHVOLUME" : Value = MonthlyVolume(PriceIndex)
                Case Else : Matched = False
            End Select
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    Private Function GetDatesByName(PriceIndex As Integer, Variable As String) As Object
        ' Names not listed below leave the result as Nothing, which tells GetValueByName to try
        ' the next resolver.
        GetDatesByName = Nothing
        Try
            Select Case Variable
                Case "DATEOFTRADE", "DATE" : GetDatesByName = cPrices.DateOfTrade(PriceIndex)
                ' Hour and minute are each zero-padded to two digits, so a trade at 9:05 gives the
                ' string 09:05.
                Case "TIME" : GetDatesByName = Format(Hour(cPrices.DateOfTrade(PriceIndex)), "00") _
                        & ":" & Format(Minute(cPrices.DateOfTrade(PriceIndex)), "00")
                ' Gives the upper-cased short weekday name from the current culture, such as MON
                ' in English.
                Case "DAY" : GetDatesByName = Format(cPrices.DateOfTrade(PriceIndex), "ddd").ToUpper
                ' DD, MM and YYYY return zero-padded strings rather than numbers, for example 07,
                ' 03 and 2015 for the seventh of March 2015.
                Case "DD" : GetDatesByName = Format(DateOfTrade(PriceIndex), "dd")
                Case "MM" : GetDatesByName = Format(DateOfTrade(PriceIndex), "MM")
                Case "YYYY" : GetDatesByName = Format(DateOfTrade(PriceIndex), "yyyy")
            End Select
        Catch ex As Exception
            ' A failing index or date format is logged and the function returns Nothing, so the
            ' caller goes on to the next resolver.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

End Class
