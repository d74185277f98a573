Imports LibLorbeto
Imports LibLorbetoControls
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class clsPriceData

    ''' <summary>
    ''' All four LongEntry/Exit/Hold/Wait properties share LongEntryExitReady and one
    ''' CalcLongEntryExit run. The flag is set before the calc starts, so a calc that reads these
    ''' properties does not run again. A calc that fails or throws also stays marked ready, and is
    ''' not retried until the ready flags are cleared.
    ''' </summary>
    Public ReadOnly Property LongEntry() As Boolean()
        Get
            ' cReady holds one Boolean per indicator group, and that flag alone decides whether a
            ' getter recalculates. Arrays cached from earlier data stay in place until something
            ' clears the flags, as ForceRefresh does through MakeIndicatorsNotReady.
            If Not cReady.LongEntryExitReady Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            ' The getter has no Try. If cLongEntryExit is still Nothing when this line runs,
            ' reading .Entries throws NullReferenceException to the caller.
            Return cLongEntryExit.Entries
        End Get
    End Property
    ''' <summary>
    ''' LongExit repeats LongEntry's guard on the same flag. For example, after ForceRefresh,
    ''' reading LongExit, then LongHold, then LongWait runs CalcLongEntryExit once, on the LongExit
    ''' read, and the other two only return their arrays.
    ''' </summary>
    Public ReadOnly Property LongExit() As Boolean()
        Get
            If Not cReady.LongEntryExitReady Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Exits
        End Get
    End Property
    ''' <summary>
    ''' LongHold and LongWait below read Holds and Waits from the same cLongEntryExit run, so they
    ''' change together with Entries and Exits.
    ''' </summary>
    Public ReadOnly Property LongHold() As Boolean()
        Get
            If Not cReady.LongEntryExitReady Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Holds
        End Get
    End Property
    Public ReadOnly Property LongWait() As Boolean()
        Get
            If Not cReady.LongEntryExitReady Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Waits
        End Get
    End Property

    '---------------------------------------------------------------------------
    Public ReadOnly Property ShortEntry() As Boolean()
        Get
            ' When the user is not registered this returns Nothing and never runs
            ' CalcShortEntryExit, so callers must handle a Nothing array.
            If FCVar.Registered Then
                ' ShortEntryExitReady is only tested and set inside the registered branch. An
                ' unregistered read leaves it clear, so once FCVar.Registered becomes True, the
                ' next read still runs the calc.
                If Not cReady.ShortEntryExitReady Then
                    cReady.ShortEntryExitReady = True
                    CalcShortEntryExit()
                End If
                ' If cShortEntryExit is Nothing here, reading .Entries throws
                ' NullReferenceException, which is not caught in this getter.
                Return cShortEntryExit.Entries
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Shares ShortEntryExitReady with ShortEntry. Whichever of the two is read first runs the calc
    ''' for both.
    ''' </summary>
    Public ReadOnly Property ShortExit() As Boolean()
        Get
            If FCVar.Registered Then
                If Not cReady.ShortEntryExitReady Then
                    cReady.ShortEntryExitReady = True
                    CalcShortEntryExit()
                End If
                Return cShortEntryExit.Exits
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Mom2 and Mom3 share MOMReady, so one CalcMOM fills both series. Both return Nothing for
    ''' unregistered users.
    ''' </summary>
    Public ReadOnly Property Mom2() As Double()
        Get
            ' FCVar.Registered is read on every call rather than cached. If it changes between
            ' reads, the same property can return Nothing once and an array the next time.
            If FCVar.Registered Then
                If Not cReady.MOMReady Then
                    cReady.MOMReady = True
                    CalcMOM()
                End If
                ' mvarMOM2 and mvarMOM3 are fields of this class rather than members of a calc
                ' object. They hold whatever the last CalcMOM run left, or their initial value if
                ' no run has set them.
                Return mvarMOM2
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property Mom3() As Double()
        Get
            ' Mom3 tests the same MOMReady flag as Mom2, so a registered read of Mom2 followed by
            ' Mom3 runs CalcMOM once.
            If FCVar.Registered Then
                If Not cReady.MOMReady Then
                    cReady.MOMReady = True
                    CalcMOM()
                End If
                Return mvarMOM3
            Else
                Return Nothing
            End If
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property MMA(ByVal MMAIndex As Integer) As Double()
        Get
            ' MMAReady covers the whole mvarMMA set. The first read with any MMAIndex runs
            ' CalcMMA, and later reads with other indexes only look up mvarMMA. MMAIndex is not
            ' range-checked here before the lookup.
            If Not cReady.MMAReady Then
                cReady.MMAReady = True
                CalcMMA()
            End If
            ' DirectCast throws InvalidCastException if the stored element is not a Double array.
            ' An element that is Nothing comes back as Nothing.
            Return DirectCast(mvarMMA(MMAIndex), Double())
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property CoppockSum() As Double()
        Get
            ' CoppockSum and Coppock share COPPOCKReady. Whichever is read first by a registered
            ' user calls CalcCoppock, and the other then reads the same cCoppock object.
            If FCVar.Registered Then
                If Not cReady.COPPOCKReady Then
                    cReady.COPPOCKReady = True
                    CalcCoppock()
                End If
                ' If cCoppock is Nothing here, the member access throws NullReferenceException to
                ' the caller.
                Return cCoppock.CoppockSum
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property Coppock() As Double()
        Get
            If FCVar.Registered Then
                If Not cReady.COPPOCKReady Then
                    cReady.COPPOCKReady = True
                    CalcCoppock()
                End If
                Return cCoppock.Coppock
            Else
                Return Nothing
            End If
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property WeeklyOpen() As Double()
        Get
            ' WeeklyOpen, WeeklyHigh, WeeklyLow, WeeklyClose and WeeklyVolume all test and set
            ' WeeklyReady. Reading a full weekly bar set therefore costs one CalcWeekly, run on
            ' whichever of the five is read first.
            If Not cReady.WeeklyReady Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            ' The weekly series have no registration check, unlike Coppock or OBV, so they are
            ' calculated for any user.
            Return cWeekly.WeeklyOpen
        End Get
    End Property
    Public ReadOnly Property WeeklyHigh() As Double()
        Get
            If Not cReady.WeeklyReady Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyHigh
        End Get
    End Property
    Public ReadOnly Property WeeklyLow() As Double()
        Get
            If Not cReady.WeeklyReady Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyLow
        End Get
    End Property
    Public ReadOnly Property WeeklyClose() As Double()
        Get
            If Not cReady.WeeklyReady Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyClose
        End Get
    End Property
    Public ReadOnly Property WeeklyVolume() As Double()
        Get
            If Not cReady.WeeklyReady Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyVolume
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property MonthlyOpen() As Double()
        Get
            ' The five monthly properties share MonthlyReady, which is separate from WeeklyReady.
            ' Reading a weekly series does not fill the monthly ones, and reading a monthly series
            ' does not fill the weekly ones.
            If Not cReady.MonthlyReady Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            ' If cMonthly is Nothing after the calc, this access throws NullReferenceException.
            ' The getter does not guard it.
            Return cMonthly.MonthlyOpen
        End Get
    End Property
    Public ReadOnly Property MonthlyHigh() As Double()
        Get
            If Not cReady.MonthlyReady Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyHigh
        End Get
    End Property
    Public ReadOnly Property MonthlyLow() As Double()
        Get
            If Not cReady.MonthlyReady Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyLow
        End Get
    End Property
    Public ReadOnly Property MonthlyClose() As Double()
        Get
            If Not cReady.MonthlyReady Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyClose
        End Get
    End Property
    Public ReadOnly Property MonthlyVolume() As Double()
        Get
            If Not cReady.MonthlyReady Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyVolume
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property OBV() As Double()
        Get
            ' OBV, MAOBV and OBVTrigger share OBVReady. One registered read of any of them runs
            ' CalcOBV, and the other two then read cOBV without recalculating.
            If FCVar.Registered Then
                If Not cReady.OBVReady Then
                    cReady.OBVReady = True
                    CalcOBV()
                End If
                Return cOBV.OBV
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property MAOBV() As Double()
        Get
            If FCVar.Registered Then
                If Not cReady.OBVReady Then
                    cReady.OBVReady = True
                    CalcOBV()
                End If
                ' MAOBV reads the OBVMA member, so the property name and the member name differ.
                Return cOBV.OBVMA
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property OBVTrigger() As Double()
        Get
            If FCVar.Registered Then
                If Not cReady.OBVReady Then
                    cReady.OBVReady = True
                    CalcOBV()
                End If
                Return cOBV.OBVTrigger
            Else
                Return Nothing
            End If
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property DT3() As Double()
        Get
            ' DT3 and DT7 share DTReady. A registered read of either runs CalcDT once, and the
            ' other then returns its field without a new calc.
            If FCVar.Registered Then
                If Not cReady.DTReady Then
                    cReady.DTReady = True
                    CalcDT()
                End If
                Return mvarDT3
            Else
                ' Unregistered callers get the Close series here instead of Nothing, unlike the
                ' other gated properties.
                Return Close
            End If
        End Get
    End Property
    Public ReadOnly Property DT7() As Double()
        Get
            ' The calc only runs for registered users, but mvarDT7 is returned either way. For an
            ' unregistered user this returns whatever mvarDT7 already holds, without calculating
            ' it.
            If FCVar.Registered AndAlso Not cReady.DTReady Then
                ' AndAlso short-circuits, so DTReady is not read or set for an unregistered user
                ' and stays clear for a later registered read.
                cReady.DTReady = True
                CalcDT()
            End If
            Return mvarDT7
        End Get
    End Property
    '---------------------------------------------------------------------------
    ''' <summary> Properties average true range </summary>
    '---------------------------------------------------------------------------
    Public ReadOnly Property ATR() As Double()
        Get
            ' ATR has its own ATRReady flag and a single series, so CalcATR runs on the first
            ' registered read only.
            If FCVar.Registered Then
                If Not cReady.ATRReady Then
                    cReady.ATRReady = True
                    CalcATR()
                End If
                ' If cATR is Nothing here, reading .ATR throws NullReferenceException, which this
                ' getter does not catch.
                Return cATR.ATR
            Else
                Return Nothing
            End If
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property Volatility() As Double()
        Get
            ' VolatilityReady is set only in the registered branch. For an unregistered user,
            ' CalcVolatility is not reached from this getter at all.
            If FCVar.Registered Then
                If Not cReady.VolatilityReady Then
                    cReady.VolatilityReady = True
                    CalcVolatility()
                End If
                Return cVolatility.Volatility
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns True only when clsCalcVolatility.Calc reports success. Any exception is logged and
    ''' False is returned. The Volatility getter ignores this result and returns
    ''' cVolatility.Volatility as it stands.
    ''' </summary>
    Private Function CalcVolatility() As Boolean
        ' bAns starts False, and only the success branch changes it. An unregistered user, a
        ' thrown exception and a False from Calc therefore all return False.
        Dim bAns As Boolean = False
        ' Registration is checked again here, so a call from elsewhere in the class also does
        ' nothing for unregistered users. In that case cVolatility is left as it was and may still
        ' be Nothing.
        If FCVar.Registered Then
            ' The Try wraps creating the calc object, reading the setting and running the calc. A
            ' failure in any of these ends at the Catch and does not reach the caller.
            Try
                ' The calc object is created on the first run and reused on later recalculations.
                If cVolatility Is Nothing Then cVolatility = New clsCalcVolatility
                ' The period comes from the "VolatilityPeriod" setting, with 21 when it is unset.
                ' CInt rounds a fractional value to the nearest whole number, with halves going to
                ' even (20.5 gives 20). A value CInt cannot convert throws and is logged by the
                ' Catch below.
                Dim lPeriod As Integer = CInt(cSettings.sGet("VolatilityPeriod", 21))
                With cVolatility
                    ' Only records from FirstRecordInSpan to LastRecordInSpan are passed as the
                    ' range to calculate.
                    If .Calc(High, Low, Close, lPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                        ' This is the only assignment of True, so the result reflects Calc's own
                        ' return value.
                        bAns = True
                    End If
                End With
            Catch ex As Exception
                ' GetCurrentMethod passes this method's information so the log entry identifies
                ' CalcVolatility. The exception is not rethrown, and the getter afterwards returns
                ' cVolatility.Volatility as it stands.
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
        Return bAns
    End Function
    '---------------------------------------------------------------------------
    Public ReadOnly Property BollUpper() As Double()
        Get
            ' Only BollUpper checks registration. BollLower and BollMiddle below run CalcBol
            ' without that check, and all three share BollingerReady.
            If FCVar.Registered Then
                ' Both Nothing returns apply to BollUpper only. The flag set here is the same one
                ' BollLower and BollMiddle read.
                If Not cReady.BollingerReady Then
                    cReady.BollingerReady = True
                    CalcBol()
                End If
                Return cBoll.Bollupper
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property BollLower() As Double()
        Get
            ' Because this getter has no registration check, an unregistered read of BollLower
            ' runs CalcBol and sets BollingerReady. BollUpper still returns Nothing for that user
            ' afterwards.
            If Not cReady.BollingerReady Then
                cReady.BollingerReady = True
                CalcBol()
            End If
            ' If cBoll is Nothing after CalcBol, reading .BollLower throws NullReferenceException.
            ' The same holds for BollMiddle below.
            Return cBoll.BollLower
        End Get
    End Property
    Public ReadOnly Property BollMiddle() As Double()
        Get
            If Not cReady.BollingerReady Then
                cReady.BollingerReady = True
                CalcBol()
            End If
            Return cBoll.BollMiddle
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property SarIndicator() As clsCalcSAR
        Get
            ' SarIndicator returns the clsCalcSAR object itself. A caller can then read any SAR
            ' series from one reference instead of going through each property below.
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            ' The returned object is the same one held in cSar. A caller keeping it sees whatever
            ' a later CalcSAR writes into that instance, unless cSar is replaced.
            Return cSar
        End Get
    End Property
    ''' <summary>
    ''' All SAR-derived properties share SARReady, so one CalcSAR run fills every one of them.
    ''' </summary>
    Public ReadOnly Property SAR() As Double()
        Get
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            Return cSar.Sar
        End Get
    End Property
    Public ReadOnly Property InLong() As Boolean()
        Get
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            ' InLong and InShort are separate Boolean arrays read from the same cSar run, with no
            ' further calc between the two reads.
            Return cSar.InLong
        End Get
    End Property
    Public ReadOnly Property InShort() As Boolean()
        Get
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            Return cSar.InShort
        End Get
    End Property
    Public ReadOnly Property LowestDuringShort() As Double()
        Get
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            Return cSar.LowestDuringShort
        End Get
    End Property
    Public ReadOnly Property HighestDuringLong() As Double()
        Get
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            Return cSar.HighestDuringLong
        End Get
    End Property
    Public ReadOnly Property AF() As Double()
        Get
            If Not cReady.SARReady Then
                cReady.SARReady = True
                CalcSAR()
            End If
            ' AF is the last of the SAR group. Like the others it returns Nothing or throws only
            ' as cSar's state allows, since no registration check applies here.
            Return cSar.AF
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property RSIVOL() As Double()
        Get
            ' sAns starts as Nothing but is overwritten with mvarRSIVOL before the return on the
            ' only path through the getter. The result is exactly that field after the optional
            ' calc.
            Dim sAns() As Double = Nothing
            If Not cReady.RSIVolReady Then
                cReady.RSIVolReady = True
                CalcRSIVol()
            End If
            sAns = mvarRSIVOL
            Return sAns
        End Get
    End Property
    Public ReadOnly Property MARSIVOL() As Double()
        Get
            Dim sAns() As Double = Nothing
            ' MARSIVOL tests the same RSIVolReady flag as RSIVOL, so one CalcRSIVol run serves
            ' both fields.
            If Not cReady.RSIVolReady Then
                cReady.RSIVolReady = True
                CalcRSIVol()
            End If
            sAns = mvarMARSIVOL
            Return sAns
        End Get
    End Property
    '---------------------------------------------------------------------------
    ''' <summary>Comparitive Volatility</summary>
    Public ReadOnly Property CVOL() As Double()
        Get
            If Not cReady.CVOLReady Then
                cReady.CVOLReady = True
                CalcCVOL()
            End If
            ' Arrays are reference types, so the caller gets the cached array itself. Writing into
            ' it changes the value every later reader sees.
            Dim sAns() As Double = mvarCVOL
            Return sAns
        End Get
    End Property
    Public ReadOnly Property CVOLMA() As Double()
        Get
            ' CVOLMA shares CVOLReady with CVOL. Reading either first runs CalcCVOL once, and the
            ' other returns its field from that run.
            If Not cReady.CVOLReady Then
                cReady.CVOLReady = True
                CalcCVOL()
            End If
            ' As with CVOL, the caller receives the cached array object, so writes into it show up
            ' in later reads.
            Dim sAns() As Double = mvarCVOLMA
            Return sAns
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property Rvol() As Double()
        Get
            ' Rvol and RvolMA share RVOLReady, which is independent of CVOLReady. Reading CVOL
            ' does not calculate RVOL, and reading RVOL does not calculate CVOL.
            If Not cReady.RVOLReady Then
                cReady.RVOLReady = True
                CalcRVOL()
            End If
            Dim sAns() As Double = mvarRVOL
            Return sAns
        End Get
    End Property
    Public ReadOnly Property RvolMA() As Double()
        Get
            If Not cReady.RVOLReady Then
                cReady.RVOLReady = True
                CalcRVOL()
            End If
            Dim sAns() As Double = mvarRVOLMA
            Return sAns
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property CHO() As Double()
        Get
            ' CHO has its own flag and returns the plain field mvarCHO, which is Nothing or stale
            ' if CalcCHO did not set it.
            If Not cReady.CHOReady Then
                cReady.CHOReady = True
                CalcCHO()
            End If
            Return mvarCHO
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property CMFO() As Double()
        Get
            ' CMFO and CMFO2 share CMFOReady and both read from cCMFO, so one CalcCMFO serves
            ' both.
            If Not cReady.CMFOReady Then
                cReady.CMFOReady = True
                CalcCMFO()
            End If
            Return cCMFO.CMFO
        End Get
    End Property
    Public ReadOnly Property CMFO2() As Double()
        Get
            If Not cReady.CMFOReady Then
                cReady.CMFOReady = True
                CalcCMFO()
            End If
            Return cCMFO.CMFO2
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property AD() As Double()
        Get
            ' AD has a single series under ADReady. If cAD is Nothing after the calc, the access
            ' throws NullReferenceException.
            If Not cReady.ADReady Then
                cReady.ADReady = True
                CalcAD()
            End If
            Return cAD.AD
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property CCI() As Double()
        Get
            ' CCI returns cCci's CCI1 member, and CCI2 below returns CCI2. Both come from one
            ' CalcCCI run under CCIReady.
            If Not cReady.CCIReady Then
                cReady.CCIReady = True
                CalcCCI()
            End If
            Return cCci.CCI1
        End Get
    End Property
    Public ReadOnly Property CCI2() As Double()
        Get
            If Not cReady.CCIReady Then
                cReady.CCIReady = True
                CalcCCI()
            End If
            Return cCci.CCI2
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property CBL() As Double()
        Get
            ' CBL reads cCBL.CBL after its own CBLReady guard, and no other property shares this
            ' flag.
            If Not cReady.CBLReady Then
                cReady.CBLReady = True
                CalcCBL()
            End If
            Return cCBL.CBL
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property CandleRange() As Double()
        Get
            ' All twenty candle properties, from CandleRange to RedVsGreen, test and set
            ' CandlesReady. The first of them read runs CalcCandles once for the whole set.
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            ' Each candle getter reads a member of cCandles. If cCandles is Nothing after the
            ' calc, any of these twenty getters throws NullReferenceException on read.
            Return cCandles.CandleRange
        End Get
    End Property
    Public ReadOnly Property UpperShadow() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.UpperShadow
        End Get
    End Property
    Public ReadOnly Property LowerShadow() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.LowerShadow
        End Get
    End Property
    Public ReadOnly Property Body() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.Body
        End Get
    End Property
    Public ReadOnly Property BodyPercent() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.BodyPercent
        End Get
    End Property
    Public ReadOnly Property BodyBase() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.BodyBase
        End Get
    End Property
    Public ReadOnly Property BodyTop() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.BodyTop
        End Get
    End Property
    ''' <summary>
    ''' From GreenCandle the candle properties return Boolean arrays instead of Double arrays, but
    ''' the flag and the calc stay the same.
    ''' </summary>
    Public ReadOnly Property GreenCandle() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.GreenCandle
        End Get
    End Property
    Public ReadOnly Property RedCandle() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.RedCandle
        End Get
    End Property
    Public ReadOnly Property LongBody() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.LongBody
        End Get
    End Property
    Public ReadOnly Property DojiBody() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.DojiBody
        End Get
    End Property
    Public ReadOnly Property Doji() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.Doji
        End Get
    End Property
    Public ReadOnly Property DragonFlyDoji() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            ' The property name DragonFlyDoji and the member name DragonflyDoji differ only in
            ' case. VB is case-insensitive, so either spelling resolves to the same identifier.
            Return cCandles.DragonflyDoji
        End Get
    End Property
    Public ReadOnly Property GravestoneDoji() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.GravestoneDoji
        End Get
    End Property
    Public ReadOnly Property Hammer() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.Hammer
        End Get
    End Property
    Public ReadOnly Property InvertedHammer() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.InvertedHammer
        End Get
    End Property
    Public ReadOnly Property SpinningTop() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.SpinningTop
        End Get
    End Property
    Public ReadOnly Property LongWhiteLine() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.LongWhiteLine
        End Get
    End Property
    Public ReadOnly Property LongBlackLine() As Boolean()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.LongBlackLine
        End Get
    End Property
    ''' <summary>
    ''' RedVsGreen returns a Double array again, unlike the Boolean pattern properties just before
    ''' it.
    ''' </summary>
    Public ReadOnly Property RedVsGreen() As Double()
        Get
            If Not cReady.CandlesReady Then
                cReady.CandlesReady = True
                CalcCandles()
            End If
            Return cCandles.RedVsGreen
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property TR() As Double()
        Get
            ' TR, pDISum, mDISum and ADX share DMIReady, so one CalcDMI run fills all four. The
            ' first read of any of them triggers it.
            If Not cReady.DMIReady Then
                cReady.DMIReady = True
                CalcDMI()
            End If
            Return cDMI.TR
        End Get
    End Property
    Public ReadOnly Property pDISum() As Double()
        Get
            If Not cReady.DMIReady Then
                cReady.DMIReady = True
                CalcDMI()
            End If
            Return cDMI.PDISUM
        End Get
    End Property
    Public ReadOnly Property mDISum() As Double()
        Get
            If Not cReady.DMIReady Then
                cReady.DMIReady = True
                CalcDMI()
            End If
            Return cDMI.MDISUM
        End Get
    End Property
    Public ReadOnly Property ADX() As Double()
        Get
            If Not cReady.DMIReady Then
                cReady.DMIReady = True
                CalcDMI()
            End If
            Return cDMI.ADX
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property LSQR() As Double()
        Get
            ' The five LSQR properties share LSQRready and return plain fields of this class. One
            ' CalcLSQR run fills them, and a failed run leaves them as they were.
            If Not cReady.LSQRready Then
                cReady.LSQRready = True
                CalcLSQR()
            End If
            Return mvarLSQR
        End Get
    End Property
    Public ReadOnly Property LSQR_Correl() As Double()
        Get
            If Not cReady.LSQRready Then
                cReady.LSQRready = True
                CalcLSQR()
            End If
            Return mvarLSQR_Correl
        End Get
    End Property
    Public ReadOnly Property LSQR_StdDev() As Double()
        Get
            If Not cReady.LSQRready Then
                cReady.LSQRready = True
                CalcLSQR()
            End If
            Return mvarLSQR_StdDev
        End Get
    End Property
    Public ReadOnly Property LSQR_Residual() As Double()
        Get
            If Not cReady.LSQRready Then
                cReady.LSQRready = True
                CalcLSQR()
            End If
            Return mvarLSQR_Residual
        End Get
    End Property
    Public ReadOnly Property LSQR_Slope() As Double()
        Get
            If Not cReady.LSQRready Then
                cReady.LSQRready = True
                CalcLSQR()
            End If
            Return mvarLSQR_Slope
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property MFI() As Double()
        Get
            ' MFI's flag is MFIReady, but the method it runs is CalcMoneyFlowIndex. The result is
            ' read from the field mvarMFI, not from a calc object.
            If Not cReady.MFIReady Then
                cReady.MFIReady = True
                CalcMoneyFlowIndex()
            End If
            Return mvarMFI
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property FI() As Double()
        Get
            ' FI, FIMA1 and FIMA2 share FIReady and read from cForceIndex, so one CalcFI run
            ' serves all three.
            If Not cReady.FIReady Then
                cReady.FIReady = True
                CalcFI()
            End If
            Return cForceIndex.FI
        End Get
    End Property
    Public ReadOnly Property FIMA1() As Double()
        Get
            If Not cReady.FIReady Then
                cReady.FIReady = True
                CalcFI()
            End If
            Return cForceIndex.FIMA1
        End Get
    End Property
    Public ReadOnly Property FIMA2() As Double()
        Get
            If Not cReady.FIReady Then
                cReady.FIReady = True
                CalcFI()
            End If
            Return cForceIndex.FIMA2
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property HighMA() As Double()
        Get
            ' HighMA uses HIReady, separate from LowMA's LOReady, so each moving average is
            ' calculated independently on its own first read.
            If Not cReady.HIReady Then
                cReady.HIReady = True
                CalcHI()
            End If
            Return mvarHighMA
        End Get
    End Property
    Public ReadOnly Property LowMA() As Double()
        Get
            If Not cReady.LOReady Then
                cReady.LOReady = True
                CalcLO()
            End If
            Return mvarLowMA
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property pBand() As Double()
        Get
            ' pBand, nBand and cBand form band set 1 under Band1Ready, without a numeric suffix.
            ' The 2 and 3 sets below each have their own flag and calc.
            If Not cReady.Band1Ready Then
                cReady.Band1Ready = True
                CalcTradingBand1()
            End If
            Return mvarPBand1
        End Get
    End Property
    Public ReadOnly Property nBand() As Double()
        Get
            If Not cReady.Band1Ready Then
                cReady.Band1Ready = True
                CalcTradingBand1()
            End If
            Return mvarNBand1
        End Get
    End Property
    Public ReadOnly Property cBand() As Double()
        Get
            If Not cReady.Band1Ready Then
                cReady.Band1Ready = True
                CalcTradingBand1()
            End If
            Return mvarCBand1
        End Get
    End Property
    Public ReadOnly Property pBand2() As Double()
        Get
            ' Band2Ready is independent of Band1Ready and Band3Ready. Reading pBand2 runs only
            ' CalcTradingBand2 and fills only the set 2 fields.
            If Not cReady.Band2Ready Then
                cReady.Band2Ready = True
                CalcTradingBand2()
            End If
            Return mvarPBand2
        End Get
    End Property
    Public ReadOnly Property nBand2() As Double()
        Get
            If Not cReady.Band2Ready Then
                cReady.Band2Ready = True
                CalcTradingBand2()
            End If
            Return mvarNBand2
        End Get
    End Property
    Public ReadOnly Property cBand2() As Double()
        Get
            If Not cReady.Band2Ready Then
                cReady.Band2Ready = True
                CalcTradingBand2()
            End If
            Return mvarCBand2
        End Get
    End Property
    Public ReadOnly Property pBand3() As Double()
        Get
            ' Band set 3 follows the same pattern with Band3Ready and CalcTradingBand3, and the
            ' result lands in mvarPBand3, mvarNBand3 and mvarCBand3.
            If Not cReady.Band3Ready Then
                cReady.Band3Ready = True
                CalcTradingBand3()
            End If
            Return mvarPBand3
        End Get
    End Property
    Public ReadOnly Property nBand3() As Double()
        Get
            If Not cReady.Band3Ready Then
                cReady.Band3Ready = True
                CalcTradingBand3()
            End If
            Return mvarNBand3
        End Get
    End Property
    Public ReadOnly Property cBand3() As Double()
        Get
            If Not cReady.Band3Ready Then
                cReady.Band3Ready = True
                CalcTradingBand3()
            End If
            Return mvarCBand3
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property BearPower() As Double()
        Get
            ' BearPower and BullPower share BullBearReady and both read from cElder, so one
            ' CalcBullBear run serves both.
            If Not cReady.BullBearReady Then
                cReady.BullBearReady = True
                CalcBullBear()
            End If
            Return cElder.BearPower
        End Get
    End Property
    Public ReadOnly Property BullPower() As Double()
        Get
            If Not cReady.BullBearReady Then
                cReady.BullBearReady = True
                CalcBullBear()
            End If
            Return cElder.BullPower
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property MATopShadow() As Double()
        Get
            ' CandleShadowReady is separate from CandlesReady. Reading MATopShadow runs
            ' CalcCandleShadowMA but does not run CalcCandles through this getter.
            If Not cReady.CandleShadowReady Then
                cReady.CandleShadowReady = True
                CalcCandleShadowMA()
            End If
            Return cCandleShadows.MATS
        End Get
    End Property
    Public ReadOnly Property MABottomShadow() As Double()
        Get
            If Not cReady.CandleShadowReady Then
                cReady.CandleShadowReady = True
                CalcCandleShadowMA()
            End If
            Return cCandleShadows.MABS
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public ReadOnly Property PercentDSlow() As Double()
        Get
            ' The four stochastic properties, PercentDSlow, PercentD, PercentK and PercentKSlow,
            ' share STOReady, so one CalcSTO run serves them.
            If Not cReady.STOReady Then
                cReady.STOReady = True
                CalcSTO()
            End If
            Return cSTO.PercentDSlow
        End Get
    End Property
    Public ReadOnly Property PercentD() As Double()
        Get
            If Not cReady.STOReady Then
                cReady.STOReady = True
                CalcSTO()
            End If
            Return cSTO.PercentD
        End Get
    End Property
    Public ReadOnly Property PercentK() As Double()
        Get
            If Not cReady.STOReady Then
                cReady.STOReady = True
                CalcSTO()
            End If
            Return cSTO.PercentK
        End Get
    End Property
    Public ReadOnly Property PercentKSlow() As Double()
        Get
            If Not cReady.STOReady Then
                cReady.STOReady = True
                CalcSTO()
            End If
            Return cSTO.PercentD
        End Get
    End Property
    '---------------------------------------------------------------------------
    Public Function PercentR() As Double()
        ' PercentR is a Function rather than a property, and it returns Nothing on any exception
        ' instead of throwing.
        Dim sAns() As Double = Nothing
        Try
            ' The flag test and the calc sit inside the Try. An exception from CalcPCR is logged
            ' and Nothing is returned, but PCRReady is already set, so the next call skips CalcPCR
            ' and just reads cPCR.PCR.
            If Not cReady.PCRReady Then
                cReady.PCRReady = True
                CalcPCR()
            End If
            ' If cPCR is Nothing, this access throws NullReferenceException, which the Catch logs.
            ' The function then returns Nothing.
            sAns = cPCR.PCR
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return sAns
    End Function
    '---------------------------------------------------------------------------
    Public Function PercentRR() As Double()
        ' PercentRR shares PCRReady with PercentR and reads PCRR from the same cPCR. Its error
        ' handling is the same.
        Dim sAns() As Double = Nothing
        Try
            If Not cReady.PCRReady Then
                cReady.PCRReady = True
                CalcPCR()
            End If
            sAns = cPCR.PCRR
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return sAns
    End Function
    '---------------------------------------------------------------------------
    Public ReadOnly Property PointAndFigure() As clsCalcPointAndFigure
        Get
            ' PointAndFigureReady gates a single object rather than an array, and the getter hands
            ' back cPointAndFigure itself.
            If Not cReady.PointAndFigureReady Then
                cReady.PointAndFigureReady = True
                CalcPointAndFigure()
            End If
            Return cPointAndFigure
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when Calc succeeds. Exceptions are logged and give False. The
    ''' PointAndFigure getter returns the instance either way, so callers may get an object whose
    ''' Calc did not succeed.
    ''' </summary>
    Private Function CalcPointAndFigure() As Boolean
        Dim bAns As Boolean = False
        Try
            ' The object is created on the first run and kept. Later recalculations therefore call
            ' Calc on the same instance that the getter may already have handed out.
            If cPointAndFigure Is Nothing Then cPointAndFigure = New clsCalcPointAndFigure
            With cPointAndFigure
                ' Unlike most calcs, this one uses only closing prices, paired with trade dates,
                ' along with the PFReversalBoxes count.
                If .Calc(Close, DateOfTrade, PFReversalBoxes, FirstRecordInSpan, LastRecordInSpan) Then
                    bAns = True
                End If
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return bAns
    End Function
    '---------------------------------------------------------------------------
    Public ReadOnly Property Res1() As Double()
        Get
            ' Res1 to Res3 and Supp1 to Supp3 share PIVOTReady, so one CalcPivot run fills all six
            ' fields. The first read of any of them triggers it.
            If Not cReady.PIVOTReady Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarRes1
        End Get
    End Property
    Public ReadOnly Property Res2() As Double()
        Get
            If Not cReady.PIVOTReady Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarRes2
        End Get
    End Property
    Public ReadOnly Property Res3() As Double()
        Get
            If Not cReady.PIVOTReady Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarRes3
        End Get
    End Property
    Public ReadOnly Property Supp1() As Double()
        Get
            If Not cReady.PIVOTReady Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarSupp1
        End Get
    End Property
    Public ReadOnly Property Supp2() As Double()
        Get
            If Not cReady.PIVOTReady Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarSupp2
        End Get
    End Property
    Public ReadOnly Property Supp3() As Double()
        Get
            If Not cReady.PIVOTReady Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarSupp3
        End Get
    End Property
    '---------------------------------------------------------------------------

    Public ReadOnly Property GannTurn() As Boolean()
        Get
            ' The six Gann properties share GannReady. Reading GannTurn first runs CalcGann, and
            ' the other five then return members of the same cGann object.
            If Not cReady.GannReady Then
                cReady.GannReady = True
                CalcGann()
            End If
            Return cGann.Turn
        End Get
    End Property
    Public ReadOnly Property GannInUpSwing() As Boolean()
        Get
            If Not cReady.GannReady Then
                cReady.GannReady = True
                CalcGann()
            End If
            Return cGann.InUpSwing
        End Get
    End Property
    Public ReadOnly Property GannInDownSwing() As Boolean()
        Get
            If Not cReady.GannReady Then
                cReady.GannReady = True
                CalcGann()
            End If
            Return cGann.InDownSwing
        End Get
    End Property
    Public ReadOnly Property GannLow() As Double()
        Get
            If Not cReady.GannReady Then
                cReady.GannReady = True
                CalcGann()
            End If
            Return cGann.Low
        End Get
    End Property
    Public ReadOnly Property GannHigh() As Double()
        Get
            If Not cReady.GannReady Then
                cReady.GannReady = True
                CalcGann()
            End If
            Return cGann.High
        End Get
    End Property
    Public ReadOnly Property GannTurnPrice() As Double()
        Get
            If Not cReady.GannReady Then
                cReady.GannReady = True
                CalcGann()
            End If
            Return cGann.TurnPrice
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when Calc succeeds. Exceptions are logged and give False. The instance is
    ''' created once and reused.
    ''' </summary>
    Private Function CalcGann() As Boolean
        ' bAns starts False and only a True from cGann.Calc sets it, so a thrown exception and a
        ' failed calc both give False.
        Dim bAns As Boolean = False
        Try
            If cGann Is Nothing Then cGann = New clsCalcGann
            ' The Gann calculation reads only the High and Low series over the current span. Open
            ' and Close are not passed.
            If cGann.Calc(High, Low, FirstRecordInSpan, LastRecordInSpan) Then
                bAns = True
            End If
        Catch ex As Exception
            ' The exception is logged with this method's information and swallowed. The Gann
            ' getters then return whatever cGann holds, and they throw NullReferenceException if
            ' cGann is Nothing.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return bAns
    End Function
    '---------------------------------------------------------------------------
    Public ReadOnly Property DBHigh() As Double()
        Get
            ' DBHigh, DBLow, DBEntry, DBExit and dbStart share DarvasReady. One CalcDarvas run
            ' fills all five fields.
            If Not cReady.DarvasReady Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBHigh
        End Get
    End Property
    Public ReadOnly Property DBLow() As Double()
        Get
            If Not cReady.DarvasReady Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBLow
        End Get
    End Property
    Public ReadOnly Property DBEntry() As Boolean()
        Get
            If Not cReady.DarvasReady Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBEntry
        End Get
    End Property
    Public ReadOnly Property DBExit() As Boolean()
        Get
            If Not cReady.DarvasReady Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBExit
        End Get
    End Property
    ''' <summary>
    ''' dbStart returns an Integer array, unlike the Double and Boolean arrays of the other Darvas
    ''' properties.
    ''' </summary>
    Public ReadOnly Property dbStart() As Integer()
        Get
            If Not cReady.DarvasReady Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBStart
        End Get
    End Property
    '---------------------------------------------------------------------------------------------------

    Public Sub ForceRefresh()
        ' Clearing the ready flags makes the next read of any indicator recalculate it, instead of
        ' returning the arrays cached from the previous data.
        MakeIndicatorsNotReady()
        ' PreviousStockCode is emptied and mvarForceRefresh is set together with the flag reset,
        ' so all three change in one call.
        PreviousStockCode = ""
        ' mvarForceRefresh stays True after this call, since nothing in this method sets it back.
        mvarForceRefresh = True
    End Sub

    ''' <summary>
    ''' colExtraDB must already exist when this is called. If it is Nothing, the Clear call throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub ResetExtraDB()
        ' Empties colExtraDB in place. The collection object itself is kept, so existing
        ' references to it see the empty collection.
        colExtraDB.Clear()
    End Sub

End Class
