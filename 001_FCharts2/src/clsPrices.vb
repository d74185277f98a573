Imports System.ComponentModel

Public Class clsPrices
    Implements Indicator
    ''' <summary>
    ''' Close starts as a one-element array, not Nothing, so Value1 and Close always return an array
    ''' even before Calc has run. Clear restores this.
    ''' </summary>
    Private mvarClose() As Double = New Double(0) {}
    Private mvarOpen() As Double
    Private mvarHigh() As Double
    Private mvarLow() As Double
    Private mvarVolume() As Double
    Private mvarOpenInterest() As Double
    Private mvarDateOfTrade() As Date
    Private mvarTimeOfTrade() As TimeSpan
    Private mvarCloseUP() As Double
    Private mvarCloseDOWN() As Double
    Private mvarGapUP() As Boolean
    Private mvarGapDOWN() As Boolean
    Private mvarGapAmount() As Double
    Private M_PercentCloseChange() As Double
    Private M_PriceRises() As Integer
    Private M_PriceFalls() As Integer
    Private M_InsideRangeDay() As Boolean
    Private M_OutsideRangeDay() As Boolean
    Private M_OpenCloseReversal() As Boolean
    Private M_RisingBars() As Integer
    Private M_FallingBars() As Integer
    Private mvarLastRecord As Integer = 0

    ''' <summary>
    ''' Set by the public Calc before the private Calc runs, because SummariseIfRequired reads it to
    ''' choose the roll-up.
    ''' </summary>
    Private mvarFrequency As eFrequency 'copy this   locally

    Public Function Calc _
       (cPrices As clsPriceDB, _
       Frequency As eFrequency) As Boolean

        'this updates this class's prices arrays
        'with the prices in the passed price collection

        'local copy of frequency
        'used for changing frequency from daily to intraday
        mvarFrequency = Frequency

        ' Covers the whole collection. On an empty collection s is 0, ReDim (-1) gives zero-length
        ' arrays, and the loop writes nothing.
        Calc = Calc(cPrices, 0, cPrices.Count - 1)

    End Function
    ''' <summary>
    ''' Only Close and LastRecord are reset; the other arrays keep the rows from the last Calc.
    ''' </summary>
    Public Sub Clear()
        mvarClose = New Double(0) {}
        mvarLastRecord = 0
    End Sub
    ''' <summary>
    ''' Returns False if any step throws. Rows already written stay in the arrays. The loop writes
    ''' one row per price in cPrices from index 0, so Last - First + 1 must be at least
    ''' cPrices.Count.
    ''' </summary>
    Private Function Calc _
       (cPrices As clsPriceDB, _
       First As Integer, _
       Last As Integer) As Boolean

        'if frequency requires summarisation (eg weekly)
        'then this is done in SummariseIfRequired

        'this version enables a range of rows from
        'a collection of prices to be calculated

        'set calc to false if you fail

        'Set First to 0 and Last to Records -1
        'to recalc all values

        Dim s As Integer 'used to store number of records
        Dim a As Integer 'used to store record number
        Dim thisPrice As clsPrice
        Dim p As Double 'to store previous close
        Dim vol As Integer 'to store vol
        Dim pc As Double 'to store close
        Dim d As Double 'to store change in close from previous day
        Dim b As Boolean 'used to store beyond limit flag
        Dim O As Double 'used to store open for comparison with processed value
        Dim closepc As Boolean '(processed close) boolean to store calculated true\false
        Dim openpc As Boolean '(processed open) boolean to store calculated true\false
        Dim l As Double 'low
        Dim h As Double 'high
        Dim rise As Integer 'to store number of price rises
        Dim fall As Integer 'to store number of pricefalls
        Dim thisdate As Date

        Try

            'set number of elements to the difference between the
            'Last and First record
            s = Last - First + 1
            ReDim mvarClose(s - 1)
            ReDim mvarCloseUP(s - 1)
            ReDim mvarCloseDOWN(s - 1)
            ReDim mvarOpen(s - 1)
            ReDim mvarHigh(s - 1)
            ReDim mvarLow(s - 1)
            ReDim mvarVolume(s - 1)
            ReDim mvarOpenInterest(s - 1)
            ReDim mvarDateOfTrade(s - 1)
            ReDim mvarTimeOfTrade(s - 1)
            ReDim mvarGapUP(s - 1)
            ReDim mvarGapDOWN(s - 1)
            ReDim mvarGapAmount(s - 1)
            ReDim M_PercentCloseChange(s - 1)
            ReDim M_PriceRises(s - 1)
            ReDim M_PriceFalls(s - 1)
            ReDim M_InsideRangeDay(s - 1)
            ReDim M_OutsideRangeDay(s - 1)
            ReDim M_OpenCloseReversal(s - 1)
            ReDim M_RisingBars(s - 1)
            ReDim M_FallingBars(s - 1)


            ' LastRecord keeps this source index even after summarising shortens the price arrays.
            mvarLastRecord = Last

            rise = 0
            fall = 0

            'run through each price, setting values to array
            'reset record counter
            a = 0


            ' a is the array row and must stay in step with the enumeration order of cPrices.
            For Each thisPrice In cPrices
                pc = thisPrice.Close
                thisdate = thisPrice.DateOfTrade
                h = thisPrice.High
                l = thisPrice.Low

                mvarClose(a) = pc
                mvarOpen(a) = thisPrice.Open
                mvarHigh(a) = h
                mvarLow(a) = l
                mvarVolume(a) = thisPrice.Volume
                mvarOpenInterest(a) = thisPrice.OpenInt
                mvarDateOfTrade(a) = thisdate
                ' TimeOfTrade is only the time-of-day part of the same timestamp.
                mvarTimeOfTrade(a) = thisdate.TimeOfDay

                'set flat close values
                If a > 0 AndAlso p > pc Then
                    mvarCloseDOWN(a) = -1
                ElseIf a > 0 AndAlso p < pc Then
                    mvarCloseUP(a) = -1
                Else
                    mvarCloseUP(a) = 0
                    mvarCloseDOWN(a) = 0
                End If

                'calculate rising & falling prices
                If a > 0 Then
                    If p < pc Then
                        rise += 1
                        fall = 0
                        M_PriceRises(a) = rise
                    ElseIf p > pc Then
                        rise = 0
                        fall += 1
                        M_PriceFalls(a) = fall
                    End If
                End If
                ' p must be updated after both comparisons so the next row compares against this
                ' close.
                p = pc
                a += 1
            Next

            ' Summarising replaces only Open, High, Low, Close, Volume and DateOfTrade. CloseUP,
            ' CloseDOWN, TimeOfTrade, OpenInt and the counters keep one entry per source row, so
            ' their lengths can differ from Close.
            SummariseIfRequired(First, Last)

            Calc = True
        Catch ex As Exception
        End Try
    End Function

    Private Sub SummariseIfRequired _
       (First As Integer, _
       Last As Integer)

        'summarises into relevant freq & replaces price array if necessary

        Dim cW As clsCalcWeekly
        Dim cM As clsCalcMonthly
        Dim cY As clsCalcYearly
        Dim cID As clsCalcIntraday

        With Me
            ' Daily, one-minute and raw data are used exactly as loaded.
            If mvarFrequency <> eFrequency.pDAY And _
            mvarFrequency <> eFrequency.pONEMIN And _
            mvarFrequency <> eFrequency.pRAWDATA Then
                'we need to summarise
                Select Case mvarFrequency
                    Case eFrequency.pWEEK
                        cW = New clsCalcWeekly
                        ' If the roll-up's Calc returns False, the arrays keep the unsummarised
                        ' rows.
                        If cW.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, mvarVolume, mvarDateOfTrade, First, Last) Then
                            mvarOpen = cW.WeeklyOpen
                            mvarHigh = cW.WeeklyHigh
                            mvarLow = cW.WeeklyLow
                            mvarClose = cW.WeeklyClose
                            mvarVolume = cW.WeeklyVolume
                            mvarDateOfTrade = cW.WeeklyDate
                        End If
                        ' Leaves at once so the intraday check below never runs for weekly,
                        ' monthly or yearly data.
                        GoTo Summarise_if_required_end

                    Case eFrequency.pMONTH
                        cM = New clsCalcMonthly
                        If cM.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, mvarVolume, mvarDateOfTrade, First, Last) Then
                            mvarOpen = cM.MonthlyOpen
                            mvarHigh = cM.MonthlyHigh
                            mvarLow = cM.MonthlyLow
                            mvarClose = cM.MonthlyClose
                            mvarVolume = cM.MonthlyVolume
                            mvarDateOfTrade = cM.MonthlyDate
                        End If
                        GoTo Summarise_if_required_end

                    Case eFrequency.pYEAR
                        cY = New clsCalcYearly
                        If cY.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, mvarVolume, mvarDateOfTrade, First, Last) Then
                            mvarOpen = cY.YearlyOpen
                            mvarHigh = cY.YearlyHigh
                            mvarLow = cY.YearlyLow
                            mvarClose = cY.YearlyClose
                            mvarVolume = cY.YearlyVolume
                            mvarDateOfTrade = cY.YearlyDate
                        End If
                        GoTo Summarise_if_required_end

                End Select

                'summarise intraday
                If IntradayFrequency(mvarFrequency) Then
                    cID = New clsCalcIntraday
                    If cID.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, mvarVolume, mvarDateOfTrade, First, Last, mvarFrequency) Then
                        mvarOpen = cID.Open
                        mvarHigh = cID.High
                        mvarLow = cID.Low
                        mvarClose = cID.Close
                        mvarVolume = cID.Volume
                        mvarDateOfTrade = cID.Dates
                    End If
                End If

            End If
        End With

Summarise_if_required_end: 'get out
    End Sub


    ''' <summary>
    ''' Each property returns the array itself, so a caller writing into it changes this object's
    ''' data.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarClose
        End Get

    End Property

    Public ReadOnly Property Open() As Double()
        Get
            Open = mvarOpen
        End Get

    End Property

    Public ReadOnly Property High() As Double()
        Get
            High = mvarHigh
        End Get

    End Property

    Public ReadOnly Property Low() As Double()
        Get
            Low = mvarLow
        End Get

    End Property

    Public ReadOnly Property Close() As Double()
        Get
            Close = mvarClose
        End Get

    End Property

    Public ReadOnly Property CloseDOWN() As Double()
        Get
            CloseDOWN = mvarCloseDOWN
        End Get

    End Property

    Public ReadOnly Property CloseUP() As Double()
        Get
            CloseUP = mvarCloseUP
        End Get

    End Property

    Public ReadOnly Property Volume() As Double()
        Get
            Volume = mvarVolume
        End Get

    End Property

    Public ReadOnly Property DateOfTrade() As Date()
        Get
            DateOfTrade = mvarDateOfTrade
        End Get

    End Property

    Public ReadOnly Property TimeOfTrade() As TimeSpan()
        Get
            TimeOfTrade = mvarTimeOfTrade
        End Get

    End Property

    Public ReadOnly Property OpenInt() As Double()
        Get
            OpenInt = mvarOpenInterest
        End Get

    End Property

    Public ReadOnly Property LastRecord() As Integer
        Get
            LastRecord = mvarLastRecord
        End Get

    End Property
End Class
