' Holds one ticker's price series and the indicator results derived from it, loading on demand and
' computing each indicator lazily. LoadPrices turns a span into a bar count and calls LoadNPrices,
' which decides whether a reload is needed, picks an intraday or end-of-day store, fills it and
' hands it to PopulateFromdb. PopulateFromdb may drop intraday bars outside the configured daily
' windows, builds the price arrays in cPrices, and records the counts and span window. Each
' indicator property checks its flag on cReady, sets the flag, runs the matching Calc routine and
' returns the resulting array. Some properties return Nothing unless Registered is true.
Imports LibLorbetoWin.Globals

Partial Public Class clsPriceData
    ''' <summary>
    ''' Holds the per-indicator ready flags that every lazy property checks and sets. PopulateFromdb
    ''' sets PricesReady from the result of cPrices.Calc.
    ''' </summary>
    Private cReady As New clsPriceData.clsReady
    ''' <summary>
    ''' Set equal to mvarRecCount by PopulateFromdb and exposed as Numberloaded.
    ''' </summary>
    Private mvarPriceCount As Integer = 0
    Private mvarCurrentRecord As Integer = 0
    Public SecondCode As String = ""
    Private CurrentArraySize As Integer
    ''' <summary>
    ''' Index of the last bar in the built arrays (Close.Length - 1), whatever the span. It is
    ''' exposed as AbsoluteLastRecord.
    ''' </summary>
    Private mvarLastRec As Integer
    Private mvarRecCount As Integer
    Private colHILO As New Collection
    Private colUDI As New Collection
    Private VParser As New Collection
    Private cPrices As New clsPrices
    ''' <summary>
    ''' The long and short entry/exit calculators differ only in the direction string passed to
    ''' their constructors.
    ''' </summary>
    Private cLongEntryExit As New clsCalcEntryExit("Long")
    Private mvarAlternatingLong As Boolean = True
    Private cShortEntryExit As New clsCalcEntryExit("Short")
    Private mvarAlternatingShort As Boolean = True
    Private cTyp As clsCalcTypical                       'Typical = (Close + High + Low) / 3
    Private cHAshi As clsCalcHeikinAshi
    Public MostRecentPrice As Double
    Public MostRecentVolume As Double
    Public MostRecentDate As Date
    Private cRSI As clsCalcRSICommon
    Private cRSIOversold As clsCalcRSIOverSold
    Private cGann As clsCalcGann
    Private cPointAndFigure As clsCalcPointAndFigure
    ''' <summary>
    ''' Defaults to 2, and SetReversalBoxes also falls back to 2 for zero or negative input.
    ''' </summary>
    Private PFReversalBoxes As Integer = 2
    Private cWeekly As clsCalcWeekly
    Private cMonthly As clsCalcMonthly
    Private cCBL As clsCalcCountbackLines
    Private cSma1 As clsCalcSMA
    Private cSma2 As clsCalcSMA
    Private cSma3 As clsCalcSMA
    Private mvarM_CloseCrossSMA1() As Integer
    Private mvarM_CloseCrossSMA2() As Integer
    Private mvarM_CloseCrossSMA3() As Integer
    Private mvarM_SMA2crossSMA3() As Integer     '1=yes 0=no
    Private mvarM_SMA1crossSMA2() As Integer     '1=yes 0=no
    Private mvarM_SMA1crossSMA3() As Integer     '1=yes 0=no
    Private cWma1 As clsCalcWMA
    Private cWma2 As clsCalcWMA
    Private cWma3 As clsCalcWMA
    Private cMACD As clsCalcMACD
    Private cAroon As clsCalcAroon
    Private mvarDBHigh() As Double
    Private mvarDBLow() As Double
    Private mvarDBEntry() As Boolean
    Private mvarDBExit() As Boolean
    Private mvarDBStart() As Integer
    Private cEma1 As clsCalcEMA
    Private cEma2 As clsCalcEMA
    Private cEma3 As clsCalcEMA
    Private mvarM_CloseCrossEMA1() As Integer
    Private mvarM_CloseCrossEMA2() As Integer
    Private mvarM_CloseCrossEMA3() As Integer
    Private mvarM_EMA2crossEMA3() As Integer     '1=yes 0=no
    Private mvarM_EMA1crossEMA2() As Integer     '1=yes 0=no
    Private mvarM_EMA1crossEMA3() As Integer     '1=yes 0=no
    Private mvarMAVol() As Double                    'Moving Average of volume
    Private mvarM_PercentVolChange() As Double
    Private mvarM_VolumeSpike() As Integer
    Private mvarM_VolumeRises() As Integer
    Private mvarM_VolumeFalls() As Integer
    Private mvarMOM1() As Double
    Private mvarMOM2() As Double
    Private mvarMOM3() As Double
    Private mvarCHO() As Double
    Private cCMFO As clsCalcCMFO
    Private cCoppock As clsCalcCoppock
    Private cOBV As clsCalcOBV
    Private mvarDT3() As Double
    Private mvarDT7() As Double
    Private cATR As clsCalcATR
    Private cCandleShadows As clsCalcCandleShadow
    Private cVolatility As clsCalcVolatility
    Private cDMI As clsCalcDMI
    Private mvarMMA As New Collection          'Moving Min and Max of price
    Private cBoll As clsCalcBoll
    Private cSar As clsCalcSAR
    Private mvarRSIVOL() As Double
    Private mvarMARSIVOL() As Double
    Private mvarCVOL() As Double
    Private mvarCVOLMA() As Double
    Private mvarRVOL() As Double
    Private mvarRVOLMA() As Double
    Private cAD As clsCalcAD
    Private cCci As clsCalcCCI
    Private mvarHighMA() As Double
    Private mvarLowMA() As Double
    Private mvarCBand1() As Double
    Private mvarPBand1() As Double
    Private mvarNBand1() As Double
    Private mvarCBand2() As Double
    Private mvarPBand2() As Double
    Private mvarNBand2() As Double
    Private mvarCBand3() As Double
    Private mvarPBand3() As Double
    Private mvarNBand3() As Double
    Private cCandles As clsCalcCandleParts
    Private mvarLSQR_Correl() As Double
    Private mvarLSQR_StdDev() As Double
    Private mvarLSQR_Residual() As Double
    Private mvarLSQR() As Double
    Private mvarLSQR_Slope() As Double
    Private mvarMFI() As Double
    Private cForceIndex As clsForceIndex
    Private cElder As clsCalcElderPower
    Private cPCR As clsCalcPercentR
    Private cSTO As New clsCalcStoch
    Private mvarRes1() As Double
    Private mvarRes2() As Double
    Private mvarRes3() As Double
    Private mvarSupp1() As Double
    Private mvarSupp2() As Double
    Private mvarSupp3() As Double
    Private mvarPivot() As Double
    Private mvarKagiTurn() As Integer
    Private mvarKagiInLow() As Integer
    Private mvarKagiPrice() As Double
    ''' <summary>
    ''' Assigned at the very start of LoadNPrices, before any check, so Ticker and StockCode report
    ''' the requested code even when loading stops early.
    ''' </summary>
    Private mvarCurrentTicker As String = ""
    Private mvarStartOfSpan As Date
    Private mvarFirstRecordInSpan As Integer
    Private mvarLastRecordInSpan As Integer
    Private mvarNumRecordsInSpan As Integer
    Private mvarForceRefresh As Boolean
    ''' <summary>
    ''' Compared with the requested code to choose between a full reload and only re-applying the
    ''' span window. It is set after ClearAll, so an empty code is remembered too.
    ''' </summary>
    Private PreviousStockCode As String = ""
    ''' <summary>
    ''' A change of frequency or span passed to LoadNPrices resets its remembered bar count and
    ''' calls ForceRefresh.
    ''' </summary>
    Private mvarFrequency As eFrequency = eFrequency.pDAY
    Private mvarSpan As eSpan = eSpan.OneYear
    ''' <summary>
    ''' Keyed by ticker, and read through the default property SecondDB.
    ''' </summary>
    Private colExtraDB As New Collection
    Public NextSar As Decimal
    Private mvarLongestPeriod As Integer
    Private Const MaxVariables As Integer = 100
    ''' <summary>
    ''' Declared with bounds 1,1, so it starts as a 2 by 2 array. The v property reads it at
    ''' (vIndex, Index) after RecalcV has run for that vIndex.
    ''' </summary>
    Private mvarV(,) As Double = New Double(1, 1) {}
    Private DateToMatch As Date
    ''' <summary>
    ''' The return value is whatever LoadNPrices returns. That is 0 on its early-exit paths, not the
    ''' bar count.
    ''' </summary>
    Public Function LoadPrices(StockCode As String, vFrequency As eFrequency, vSpan As eSpan) As Integer
        Dim i1 As Integer
        i1 = PricesRequired(vSpan)
        LoadPrices = LoadNPrices(StockCode, i1, vFrequency, vSpan)
    End Function

    ''' <summary>
    ''' Any value of zero or below becomes the default of 2 reversal boxes. Positive values are kept
    ''' as given.
    ''' </summary>
    Public Sub SetReversalBoxes(NewValue As Integer)
        PFReversalBoxes = NewValue
        If PFReversalBoxes <= 0 Then
            PFReversalBoxes = 2
        End If
    End Sub

    ''' <summary>
    ''' Reloads only when the ticker, span, frequency or requested count has changed, or a refresh
    ''' is pending. Otherwise it re-applies the span window and returns 0. A TotalToLoad of -1 loads
    ''' the whole price file. The first Try block handles only the decision. If it throws, the error
    ''' is logged and execution still falls through to the loading block.
    ''' </summary>
    Public Function LoadNPrices(StockCode As String, TotalToLoad As Integer, NewFrequency As eFrequency, NewSpan As eSpan) As Integer
        ' A Static local in an instance method keeps its value per instance between calls. It
        ' remembers the bar count used for the last full load.
        Static LastTotalToLoad As Integer
        Dim LoadAll As Boolean
        Try
            mvarCurrentTicker = StockCode
            ' Zeroing LastTotalToLoad here also makes the count test below call ForceRefresh for
            ' any nonzero TotalToLoad. That includes -1.
            If Not (mvarSpan = NewSpan) Or Not (mvarFrequency = NewFrequency) Then
                LastTotalToLoad = 0
                ForceRefresh()
            End If
            mvarFrequency = NewFrequency
            mvarSpan = NewSpan
            If TotalToLoad = -1 Then
                LoadAll = True
            End If
            ' A new count forces a reload. For example, after loading 250 bars, a request for 500
            ' for the same ticker triggers a refresh.
            If TotalToLoad <> LastTotalToLoad Then
                ForceRefresh()
            End If
            ' This is the cheap path for a repeat request. Only the span window is recomputed, and
            ' the function returns 0 because its return value is never assigned here.
            If StockCode = PreviousStockCode And Not mvarForceRefresh Then
                RestrictToCurrentSpan(mvarSpan)
                Exit Function
            End If
            ' Recorded before ClearAll so that the next call can tell whether the requested count
            ' changed.
            LastTotalToLoad = TotalToLoad
            ClearAll()
            PreviousStockCode = StockCode
            ' An empty code leaves the data cleared and returns 0. PreviousStockCode is then "",
            ' so a second empty request takes the shortcut path.
            If StockCode = "" Then
                Exit Function
            End If
            ' A code with no matching company stops here after clearing, and nothing is loaded.
            If cCo.CompanyOrNothing(StockCode) Is Nothing Then
                Exit Function
            End If
            mvarCurrentTicker = StockCode
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            Dim MyDB As clsPriceDB
            ' Intraday is derived from mvarFrequency, which was just updated from NewFrequency, so
            ' the store type matches the requested frequency.
            If Intraday Then
                MyDB = New clsIntradayDB
            Else
                MyDB = New clsEODDB
            End If
            If LoadAll Then
                MyDB.LoadPriceFile(mvarCurrentTicker)
            Else
                MyDB.LoadNPrices(mvarCurrentTicker, TotalToLoad)
            End If
            ' The result is the bar count produced by PopulateFromdb. If loading or populating
            ' throws, the error is logged and 0 is returned.
            LoadNPrices = PopulateFromdb(MyDB)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Builds the in-memory price arrays from a filled store and returns the number of bars
    ''' actually built. That count can differ from MyDB.Count after intraday filtering or frequency
    ''' conversion by cPrices.Calc.
    ''' </summary>
    Public Function PopulateFromdb(ByRef MyDB As clsPriceDB) As Integer
        Dim FirstRec, LastRec As Integer
        LastRec = MyDB.Count - 1
        ' LastRec is at most 0 when the store has zero or one bar. For example, Count = 1 gives
        ' LastRec = 0, so even a single-bar store reports zero price, volume and the OLE
        ' Automation zero date.
        If LastRec <= 0 Then
            MostRecentPrice = 0
            MostRecentDate = Date.FromOADate(0)
            MostRecentVolume = 0
        Else
            MostRecentPrice = MyDB.LatestPrice.Close
            MostRecentDate = MyDB.LatestPrice.DateOfTrade
            MostRecentVolume = MyDB.LatestPrice.Volume
        End If
        FirstRec = 0
        ' Recomputed from the store, ready for the intraday filter.
        LastRec = MyDB.Count - 1
        Dim FilterActive As Boolean
        ' Bounds of 7 give indexes 0 to 7. Only 1 to 7 are used, one per weekday as numbered by
        ' RemoveFilteredIntraday. Columns 1 to 6 of ActiveTimes hold start/end pairs for the three
        ' ranges.
        Dim Active1(7) As Boolean
        Dim Active2(7) As Boolean
        Dim Active3(7) As Boolean
        Dim ActiveTimes(7, 6) As Date
        If Intraday Then
            ' Filtering is off unless the setting says otherwise, because the default passed is
            ' False.
            FilterActive = cSettings.sGet("IntradayCutoffActive", False)
            If FilterActive Then
                ReadFilters(Active1, Active2, Active3, ActiveTimes)
                ' The filtered-out bars leave the store before the prices are calculated from it.
                RemoveFilteredIntraday(MyDB, FirstRec, LastRec, Active1, Active2, Active3, ActiveTimes)
            End If
        End If
        ' Builds the Close, Open, High and other arrays from the store at the current frequency.
        ' The success flag becomes PricesReady.
        If cPrices.Calc(MyDB, mvarFrequency) Then
            cReady.PricesReady = True
        Else
            cReady.PricesReady = False
        End If
        ' The counts come from the built Close array rather than from MyDB, so they reflect what
        ' the indicators will actually see.
        mvarLastRec = cPrices.Close.Length - 1
        mvarRecCount = cPrices.Close.Length
        mvarPriceCount = mvarRecCount
        ' Clearing mvarForceRefresh after the span window is set lets the next call for the same
        ' ticker take the shortcut path in LoadNPrices.
        RestrictToCurrentSpan(mvarSpan)
        mvarForceRefresh = False
        PopulateFromdb = mvarRecCount
    End Function

    ''' <summary>
    ''' Fills, for each day 1 to 7, three range flags and six cutoff times. Times are read from
    ''' settings numbered consecutively, six per day. Day 1 uses IDYCutoff1 to 6, day 2 uses 7 to
    ''' 12, and day 7 uses 37 to 42. Start times default to 00:01 and end times to 23:59.
    ''' </summary>
    Private Sub ReadFilters(ByRef Active1() As Boolean, ByRef Active2() As Boolean, ByRef Active3() As Boolean, ByRef ActiveTimes(,) As Date)
        For i As Integer = 1 To 7
            ' The Try wraps one whole day. A bad value is logged, the values after it for that day
            ' keep their array defaults, and the other days are still read.
            Try
                Active1(i) = cSettings.sGet("IDYActive" & i, False)
                Active2(i) = cSettings.sGet("IDYActive" & i & "Range2", False)
                Active3(i) = cSettings.sGet("IDYActive" & i & "Range3", False)
                ActiveTimes(i, 1) = TimeValue(cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 1), "00:01"))
                ActiveTimes(i, 2) = TimeValue(cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 2), "23:59"))
                ActiveTimes(i, 3) = TimeValue(cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 3), "00:01"))
                ActiveTimes(i, 4) = TimeValue(cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 4), "23:59"))
                ActiveTimes(i, 5) = TimeValue(cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 5), "00:01"))
                ActiveTimes(i, 6) = TimeValue(cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 6), "23:59"))
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes every bar whose time lies in none of its weekday's enabled ranges. Bars are walked
    ''' from LastRec down to FirstRec. If deleting a bar shifts later entries, the indexes still to
    ''' be read stay valid.
    ''' </summary>
    Private Sub RemoveFilteredIntraday(ByRef MyDB As clsPriceDB, FirstRec As Integer, LastRec As Integer, ByRef Active1() As Boolean, ByRef Active2() As Boolean, ByRef Active3() As Boolean, ByRef ActiveTimes(,) As Date)
        Dim RemovePrice As Boolean
        Dim DayNum As Integer
        Dim ThisPrice As clsPrice
        For i As Integer = LastRec To FirstRec Step -1
            RemovePrice = False
            ThisPrice = MyDB.PriceByIndex(i)
            ' DayOfWeek gives 0 for Sunday through 6 for Saturday; the days' settings run 1 (Sunday)
            ' to 7.
            DayNum = ThisPrice.DateOfTrade.DayOfWeek + 1
            ' A bar is dropped if it falls inside none of its day's active ranges; ranges 1, 2 and
            ' 3 use ActiveTimes columns 1-2, 3-4 and 5-6 as start and end.
            If Not PassesIntradayFilters(ActiveTimes, Active1, DayNum, 1, 2, ThisPrice.DateOfTrade) Then
                RemovePrice = True
            End If
            ' AndAlso skips the later range checks once a bar is inside a range.
            If RemovePrice AndAlso PassesIntradayFilters(ActiveTimes, Active2, DayNum, 3, 4, ThisPrice.DateOfTrade) Then
                RemovePrice = False
            End If
            If RemovePrice AndAlso PassesIntradayFilters(ActiveTimes, Active3, DayNum, 5, 6, ThisPrice.DateOfTrade) Then
                RemovePrice = False
            End If
            If RemovePrice Then
                ' Bars are removed by their trade date and time, not by index.
                MyDB.DeletePriceFromRam(ThisPrice.DateOfTrade)
            End If
        Next
    End Sub

    Public Property LongestPeriod As Integer
        Get
            LongestPeriod = mvarLongestPeriod
        End Get
        Set(value As Integer)
            mvarLongestPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Covers the whole loaded series and ignores the span window, unlike LastRecordInSpan.
    ''' </summary>
    Public ReadOnly Property AbsoluteLastRecord As Integer
        Get
            AbsoluteLastRecord = mvarLastRec
        End Get
    End Property

    Public ReadOnly Property RecCount As Integer
        Get
            RecCount = mvarRecCount
        End Get
    End Property
    Public ReadOnly Property FirstRecordInSpan As Integer
        Get
            FirstRecordInSpan = mvarFirstRecordInSpan
        End Get
    End Property
    Public ReadOnly Property NumRecordsInSpan As Integer
        Get
            NumRecordsInSpan = mvarNumRecordsInSpan
        End Get
    End Property
    Public Property Span As eSpan
        Get
            Span = mvarSpan
        End Get
        Set(value As eSpan)
            ' Only a real change of span calls ForceRefresh. Setting the same value again leaves
            ' the loaded data marked current.
            If value <> mvarSpan Then
                mvarSpan = value
                ForceRefresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Default property, so instance(ticker) looks up a secondary data set. Unknown tickers give
    ''' Nothing rather than an error.
    ''' </summary>
    Default Public ReadOnly Property SecondDB(Ticker As String) As clsPriceData
        Get
            If colExtraDB.Contains(Ticker) Then
                SecondDB = CType(colExtraDB.Item(Ticker), clsPriceData)
            Else
                SecondDB = Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Writable from outside, so callers can move the end of the span window after
    ''' RestrictToCurrentSpan has set it.
    ''' </summary>
    Public Property LastRecordInSpan As Integer
        Get
            LastRecordInSpan = mvarLastRecordInSpan
        End Get
        Set(value As Integer)
            mvarLastRecordInSpan = value
        End Set
    End Property
    Public Property Frequency As eFrequency
        Get
            Frequency = mvarFrequency
        End Get
        Set(value As eFrequency)
            ' Unlike Span, this calls ForceRefresh even when the new frequency equals the current
            ' one.
            ForceRefresh()         'changing frequency will always require recalc
            mvarFrequency = value
        End Set
    End Property
    Public ReadOnly Property Intraday As Boolean
        Get
            Intraday = IntradayFrequency(mvarFrequency)
        End Get
    End Property
    Public ReadOnly Property Ticker As String
        Get
            Ticker = mvarCurrentTicker
        End Get
    End Property
    ''' <summary>
    ''' Returns the same field as Ticker.
    ''' </summary>
    Public ReadOnly Property StockCode As String
        Get
            StockCode = mvarCurrentTicker
        End Get
    End Property
    Public ReadOnly Property Numberloaded As Integer
        Get
            Numberloaded = mvarPriceCount
        End Get
    End Property
    Public ReadOnly Property CurrentRecord As Integer
        Get
            CurrentRecord = mvarCurrentRecord
        End Get
    End Property
    ''' <summary>
    ''' Each price property returns the array held by cPrices. Its length is RecCount after a load.
    ''' </summary>
    Public ReadOnly Property Close As Double()
        Get
            Close = cPrices.Close
        End Get
    End Property
    Public ReadOnly Property Open As Double()
        Get
            Open = cPrices.Open
        End Get
    End Property
    Public ReadOnly Property High As Double()
        Get
            High = cPrices.High
        End Get
    End Property

    Public ReadOnly Property Low As Double()
        Get
            Low = cPrices.Low
        End Get
    End Property
    Public ReadOnly Property Volume As Double()
        Get
            Volume = cPrices.Volume
        End Get
    End Property
    Public ReadOnly Property OpenInt As Double()
        Get
            OpenInt = cPrices.OpenInt
        End Get
    End Property
    Public ReadOnly Property DateOfTrade As Date()
        Get
            DateOfTrade = cPrices.DateOfTrade
        End Get
    End Property
    Public ReadOnly Property TimeOfTrade As TimeSpan()
        Get
            TimeOfTrade = cPrices.TimeOfTrade
        End Get
    End Property
    ''' <summary>
    ''' Returns the same array as OpenInt.
    ''' </summary>
    Public ReadOnly Property OpenInterest As Double()
        Get
            OpenInterest = cPrices.OpenInt
        End Get
    End Property
    ''' <summary>
    ''' In every lazy property the flag is set before the calculation runs. A calculation that
    ''' throws is therefore not retried on the next read, and a re-entrant read during the
    ''' calculation does not start it again.
    ''' </summary>
    Public ReadOnly Property Typical As Double()
        Get
            If cReady.TypicalReady = False Then
                cReady.TypicalReady = True
                CalcTypical()
            End If
            Typical = cTyp.Typical
        End Get
    End Property
    ''' <summary>
    ''' Computed on each read from the High and Low arrays. For example, High 12 and Low 8 give 10.
    ''' Index must be a valid bar index.
    ''' </summary>
    Public ReadOnly Property MedianPrice(Index As Integer) As Double
        Get
            MedianPrice = (High(Index) + Low(Index)) / 2
        End Get
    End Property
    Public ReadOnly Property WMA1 As Double()
        Get
            If cReady.WMA1Ready = False Then
                cReady.WMA1Ready = True
                CalcWMA1()
            End If
            WMA1 = cWma1.WMA
        End Get
    End Property
    ''' <summary>
    ''' Each variable index has its own ready flag, so RecalcV runs once per vIndex, not once for
    ''' all variables.
    ''' </summary>
    Public ReadOnly Property v(vIndex As Integer, Index As Integer) As Double
        Get
            If cReady.VReady(vIndex) = False Then
                cReady.VReady(vIndex) = True
                RecalcV(vIndex)
            End If
            v = mvarV(vIndex, Index)
        End Get
    End Property
    Public ReadOnly Property RSI As Double()
        Get
            If cReady.RSIReady = False Then
                cReady.RSIReady = True
                CalcRSI()
            End If
            RSI = cRSI.RSI
        End Get
    End Property
    ''' <summary>
    ''' Shares RSIReady with RSI, so one CalcRSI run fills both RSI and MARSI.
    ''' </summary>
    Public ReadOnly Property MARSI As Double()
        Get
            If cReady.RSIReady = False Then
                cReady.RSIReady = True
                CalcRSI()
            End If
            MARSI = cRSI.MARSI
        End Get
    End Property
    Public ReadOnly Property WMA2 As Double()
        Get
            If cReady.WMA2Ready = False Then
                cReady.WMA2Ready = True
                CalcWMA2()
            End If
            WMA2 = cWma2.WMA
        End Get
    End Property
    Public ReadOnly Property WMA3 As Double()
        Get
            If cReady.WMA3Ready = False Then
                cReady.WMA3Ready = True
                CalcWMA3()
            End If
            WMA3 = cWma3.WMA
        End Get
    End Property
    Public ReadOnly Property SMA1 As Double()
        Get
            If cReady.SMA1Ready = False Then
                cReady.SMA1Ready = True
                CalcSMA1()
            End If
            SMA1 = cSma1.SMA
        End Get
    End Property
    Public ReadOnly Property SMA2 As Double()
        Get
            If cReady.SMA2Ready = False Then
                cReady.SMA2Ready = True
                CalcSMA2()
            End If
            SMA2 = cSma2.SMA
        End Get
    End Property
    Public ReadOnly Property SMA3 As Double()
        Get
            If cReady.SMA3Ready = False Then
                cReady.SMA3Ready = True
                CalcSMA3()
            End If
            SMA3 = cSma3.SMA
        End Get
    End Property

    ''' <summary>
    ''' All six SMA crossover properties share SMACrossoversReady. The first read of any of them
    ''' runs CalcSMACrossovers once for all six arrays.
    ''' </summary>
    Public ReadOnly Property M_CloseCrossSMA1 As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            M_CloseCrossSMA1 = mvarM_CloseCrossSMA1
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossSMA2 As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            M_CloseCrossSMA2 = mvarM_CloseCrossSMA2
        End Get
    End Property

    Public ReadOnly Property M_CloseCrossSMA3 As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            M_CloseCrossSMA3 = mvarM_CloseCrossSMA3
        End Get
    End Property

    Public ReadOnly Property M_SMA1CrossSMA3 As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            M_SMA1CrossSMA3 = mvarM_SMA1crossSMA3
        End Get
    End Property
    Public ReadOnly Property M_SMA1CrossSMA2 As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            M_SMA1CrossSMA2 = mvarM_SMA1crossSMA2
        End Get
    End Property
    Public ReadOnly Property M_SMA2CrossSMA3 As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            M_SMA2CrossSMA3 = mvarM_SMA2crossSMA3
        End Get
    End Property
    Public ReadOnly Property EMA1 As Double()
        Get
            If cReady.EMA1Ready = False Then
                cReady.EMA1Ready = True
                CalcEMA1()
            End If
            EMA1 = cEma1.EMA
        End Get
    End Property
    Public ReadOnly Property EMA2 As Double()
        Get
            If cReady.EMA2Ready = False Then
                cReady.EMA2Ready = True
                CalcEMA2()
            End If
            EMA2 = cEma2.EMA
        End Get
    End Property
    Public ReadOnly Property EMA3 As Double()
        Get
            If cReady.EMA3Ready = False Then
                cReady.EMA3Ready = True
                CalcEMA3()
            End If
            EMA3 = cEma3.EMA
        End Get
    End Property
    ''' <summary>
    ''' The six EMA crossover properties likewise share EMACrossoversReady and a single
    ''' CalcEMACrossovers run.
    ''' </summary>
    Public ReadOnly Property M_CloseCrossEMA1 As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            M_CloseCrossEMA1 = mvarM_CloseCrossEMA1
        End Get
    End Property

    Public ReadOnly Property M_CloseCrossEMA2 As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            M_CloseCrossEMA2 = mvarM_CloseCrossEMA2
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossEMA3 As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            M_CloseCrossEMA3 = mvarM_CloseCrossEMA3
        End Get
    End Property
    Public ReadOnly Property M_EMA1CrossEMA3 As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            M_EMA1CrossEMA3 = mvarM_EMA1crossEMA3
        End Get
    End Property
    Public ReadOnly Property M_EMA1CrossEMA2 As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            M_EMA1CrossEMA2 = mvarM_EMA1crossEMA2
        End Get
    End Property
    Public ReadOnly Property M_EMA2CrossEMA3 As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            M_EMA2CrossEMA3 = mvarM_EMA2crossEMA3
        End Get
    End Property
    ''' <summary>
    ''' The four overbought/oversold arrays share RSIOversoldReady and come from one CalcRSIOversold
    ''' run.
    ''' </summary>
    Public ReadOnly Property M_Overbought As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            M_Overbought = cRSIOversold.OverBought
        End Get
    End Property
    Public ReadOnly Property M_OverSold As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            M_OverSold = cRSIOversold.OverSold
        End Get
    End Property
    Public ReadOnly Property M_OutOfOversold As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            M_OutOfOversold = cRSIOversold.OutOfOverSold
        End Get
    End Property
    Public ReadOnly Property M_OutOfOverbought As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            M_OutOfOverbought = cRSIOversold.OutOfOverBought
        End Get
    End Property
    ''' <summary>
    ''' All MACD outputs, including the histogram rise/fall counts and above/below-zero flags, share
    ''' MACDReady. They are filled by a single CalcMACD run.
    ''' </summary>
    Public ReadOnly Property MACD1 As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            MACD1 = cMACD.MACD1
        End Get
    End Property
    Public ReadOnly Property MACD2 As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            MACD2 = cMACD.MACD2
        End Get
    End Property
    Public ReadOnly Property MACDHist As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            MACDHist = cMACD.MACDHist
        End Get
    End Property
    Public ReadOnly Property MACDSignal As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            MACDSignal = cMACD.MACDSignal
        End Get
    End Property
    Public ReadOnly Property MACDLine As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            MACDLine = cMACD.MACDLine
        End Get
    End Property
    Public ReadOnly Property M_MACDHistRiseDays() As Integer()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            M_MACDHistRiseDays = cMACD.M_MACDHistRiseDays
        End Get
    End Property
    Public ReadOnly Property M_MACDHistFallDays As Integer()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            M_MACDHistFallDays = cMACD.M_MACDHistFallDays
        End Get
    End Property
    Public ReadOnly Property M_MACDHistBelowZero() As Boolean()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            M_MACDHistBelowZero = cMACD.M_MACDHistBelowZero
        End Get
    End Property
    Public ReadOnly Property M_MACDHistAboveZero() As Boolean()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            M_MACDHistAboveZero = cMACD.M_MACDHistAboveZero
        End Get
    End Property
    ''' <summary>
    ''' A function rather than a property, and it starts from Nothing. The result is Nothing only if
    ''' reading mvarMAVol throws, and that error is logged.
    ''' </summary>
    Public Function MAVol() As Double()
        MAVol = Nothing
        If cReady.MAVolReady = False Then
            cReady.MAVolReady = True
            CalcMAVol()
        End If
        Try
            MAVol = mvarMAVol
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Public ReadOnly Property M_PercentVolChange() As Double()
        Get
            ' When not registered, the result is Nothing and the ready flag is left untouched. The
            ' calculation therefore still runs on the first read after Registered becomes true.
            If Registered Then
                If cReady.MAVolMacrosReady = False Then
                    cReady.MAVolMacrosReady = True
                    CalcMAVolMacros()
                End If
                M_PercentVolChange = mvarM_PercentVolChange
            Else
                M_PercentVolChange = Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Shares MAVolMacrosReady with the other volume macro arrays, so one CalcMAVolMacros run
    ''' serves all four.
    ''' </summary>
    Public ReadOnly Property M_VolumeSpike As Integer()
        Get
            If Registered Then
                If cReady.MAVolMacrosReady = False Then
                    cReady.MAVolMacrosReady = True
                    CalcMAVolMacros()
                End If
                M_VolumeSpike = mvarM_VolumeSpike
            Else
                M_VolumeSpike = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property M_VolumeRises As Integer()
        Get
            If Registered Then
                If cReady.MAVolMacrosReady = False Then
                    cReady.MAVolMacrosReady = True
                    CalcMAVolMacros()
                End If
                M_VolumeRises = mvarM_VolumeRises
            Else
                M_VolumeRises = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property M_VolumeFalls As Integer()
        Get
            If Registered Then
                If cReady.MAVolMacrosReady = False Then
                    cReady.MAVolMacrosReady = True
                    CalcMAVolMacros()
                End If
                M_VolumeFalls = mvarM_VolumeFalls
            Else
                M_VolumeFalls = Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' The four Heikin-Ashi arrays share HeikinReady and one CalcHeikinAshi run. They are gated on
    ''' Registered in the same way as the volume macros.
    ''' </summary>
    Public ReadOnly Property HA_Open As Double()
        Get
            If Registered Then
                If cReady.HeikinReady = False Then
                    cReady.HeikinReady = True
                    CalcHeikinAshi()
                End If
                HA_Open = cHAshi.Opens
            Else
                HA_Open = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property HA_High As Double()
        Get
            If Registered Then
                If cReady.HeikinReady = False Then
                    cReady.HeikinReady = True
                    CalcHeikinAshi()
                End If
                HA_High = cHAshi.Highs
            Else
                HA_High = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property HA_Low As Double()
        Get
            If Registered Then
                If cReady.HeikinReady = False Then
                    cReady.HeikinReady = True
                    CalcHeikinAshi()
                End If
                HA_Low = cHAshi.Lows
            Else
                HA_Low = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property HA_Close As Double()
        Get
            If Registered Then
                If cReady.HeikinReady = False Then
                    cReady.HeikinReady = True
                    CalcHeikinAshi()
                End If
                HA_Close = cHAshi.Closes
            Else
                HA_Close = Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' The up, down and oscillator Aroon arrays share AroonReady and come from one CalcAroon run,
    ''' when Registered.
    ''' </summary>
    Public ReadOnly Property AroonU As Double()
        Get
            If Registered Then
                If cReady.AroonReady = False Then
                    cReady.AroonReady = True
                    CalcAroon()
                End If
                AroonU = cAroon.AroonU
            Else
                AroonU = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property AroonD As Double()
        Get
            If Registered Then
                If cReady.AroonReady = False Then
                    cReady.AroonReady = True
                    CalcAroon()
                End If
                AroonD = cAroon.AroonD
            Else
                AroonD = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property AroonO As Double()
        Get
            If Registered Then
                If cReady.AroonReady = False Then
                    cReady.AroonReady = True
                    CalcAroon()
                End If
                AroonO = cAroon.AroonO
            Else
                AroonO = Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Not gated on Registered. CalcMOM runs on the first read after MOMReady is cleared.
    ''' </summary>
    Public ReadOnly Property Mom1 As Double()
        Get
            If cReady.MOMReady = False Then
                cReady.MOMReady = True
                CalcMOM()
            End If
            Mom1 = mvarMOM1
        End Get
    End Property

End Class
