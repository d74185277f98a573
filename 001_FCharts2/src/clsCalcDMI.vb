Imports LibLorbetoWin.Globals

Public Class clsCalcDMI
    Implements Indicator

    Public Function Calc(ByRef Highs() As Double, ByRef Lows() As Double, ByRef Closes() As Double, ByVal DIPeriod As Integer, ByVal ADXPeriod As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Calc = False

        Try
            Dim calcEMA As New clsCalcEMA
            Dim i As Integer

            Dim TotalRecords As Integer = Closes.Length
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {DIPeriod + ADXPeriod})

            ReDim mvarADX(TotalRecords)
            ReDim mvarMDISUM(TotalRecords)
            ReDim mvarPDISUM(TotalRecords)
            ReDim mvarTR(TotalRecords)

            Dim PPRM(TotalRecords) As Double
            Dim NPRM(TotalRecords) As Double
            Dim DmiP(TotalRecords) As Double
            Dim DmiN(TotalRecords) As Double
            Dim Val(TotalRecords) As Double
            Dim SmoothTR(TotalRecords) As Double
            Dim SmoothP(TotalRecords) As Double
            Dim SmoothN(TotalRecords) As Double
            Dim trWin(DIPeriod) As Double
            Dim pRMWin(DIPeriod) As Double
            Dim nRMWin(DIPeriod) As Double

            Dim dmiPnt As Integer = 0

            Dim mult As Double = 2 / (ADXPeriod + 1)

            Dim curHi, curLo, curCl, prevCl, prevHi, prevLo As Double  '/// Store Previous Day High & Low Prices
            Dim r As Integer = 0

            For i = FirstPrice To LastPrice
                curLo = Lows(i)
                curHi = Highs(i)
                curCl = Closes(i)
                If r >= 1 Then
                    NPRM(i) = prevLo - curLo '/// Draw Negative Directional Movement
                    PPRM(i) = curHi - prevHi '/// Draw Positive Directional Movement
                    If PPRM(i) < 0 Then PPRM(i) = 0
                    If NPRM(i) < 0 Then NPRM(i) = 0
                    '///Wilder's TR: (MathAbs((DayiHi - DayiLo)) + MathAbs((DayiHi - DayiPrevCl)) + MathAbs((DayiLo - DayiPrevCl))) / 3
                    '/// FC's TR - matches TS
                    TR(i) = Math.Abs(curHi - curLo)
                    If Math.Abs(curHi - prevCl) > TR(i) Then TR(i) = Math.Abs(curHi - prevCl)
                    If Math.Abs(curLo - prevCl) > TR(i) Then TR(i) = Math.Abs(curLo - prevCl)
                Else
                    '///Set the first pass variables
                    NPRM(i) = 0
                    PPRM(i) = 0
                    TR(i) = 0
                End If
                prevLo = curLo '/// Record Previous Day Low for Next Loop/Day
                prevHi = curHi '/// Record Previous Day High for Next Loop/Day
                prevCl = curCl '/// Record Previous Day Close for Next Loop/Day
                r = r + 1
            Next

            r = 0
            For i = FirstPrice To LastPrice
                curLo = Lows(i)
                curHi = Highs(i)
                curCl = Closes(i)
                If r >= 1 Then
                    '///Setup the loop
                    SmoothTR(i) = 0
                    SmoothP(i) = 0
                    SmoothN(i) = 0
                    PDISUM(i) = 0
                    MDISUM(i) = 0
                    mvarADX(i) = 0
                    Val(i) = 0

                    If r >= DIPeriod Then
                        '///----------------Step One---------------
                        If SmoothTR(i - 1) = 0 Then
                            Dim ii As Integer
                            For ii = 0 To DIPeriod - 1
                                SmoothTR(i) = SmoothTR(i) + trWin(ii)
                                SmoothP(i) = SmoothP(i) + pRMWin(ii)
                                SmoothN(i) = SmoothN(i) + nRMWin(ii)
                            Next ii
                        Else
                            SmoothTR(i) = SmoothTR(i - 1) '///Wilder's smoothing method
                            SmoothTR(i) = SmoothTR(i) - (SmoothTR(i) / DIPeriod) + TR(i)
                            SmoothN(i) = SmoothN(i - 1) '///Wilder's smoothing method
                            SmoothN(i) = SmoothN(i) - (SmoothN(i) / DIPeriod) + NPRM(i) '/// Smooth NPRM moving average
                            SmoothP(i) = SmoothP(i - 1) '///Wilder's smoothing method
                            SmoothP(i) = SmoothP(i) - (SmoothP(i) / DIPeriod) + PPRM(i) '/// Smooth PPRM moving average
                        End If

                        '///-------------Step Two------------------
                        If SmoothTR(i) <> 0 And (SmoothP(i) + SmoothN(i)) <> 0 Then
                            PDISUM(i) = SmoothP(i) * 100 / SmoothTR(i)  '/// Positive directional index = PPRMsm/TRsm * 100
                            MDISUM(i) = SmoothN(i) * 100 / SmoothTR(i)     '/// Negative directional index = NPRMsm/TRsm * 100
                            Val(i) = (Math.Abs(PDISUM(i) - MDISUM(i)) / (Math.Abs((PDISUM(i) + MDISUM(i))))) + 0.00001 '/// Convert DIs to %
                            Val(i) = Val(i) * 100
                            If TotalRecords >= ADXPeriod Then
                                mvarADX(i) = calcEMA.CalcSingleEMA(ADXPeriod, mvarADX(i - 1), Val(i), mult) '///Do Average
                            Else
                                mvarADX(i) = Val(i)
                            End If
                        End If

                    End If
                    '/// Add to total & remove last bar
                    '///---------------------------------------------------------------------
                    trWin(dmiPnt) = TR(i)          '///Save this days TR in array
                    pRMWin(dmiPnt) = PPRM(i)       '///Save this days +DM in array
                    nRMWin(dmiPnt) = NPRM(i)       '///Save this days -DM in array
                    dmiPnt = dmiPnt + 1          '///Prepare to Save next TR and DM
                    If dmiPnt >= DIPeriod Then dmiPnt = 0
                End If
                prevLo = curLo    '/// Record Previous Day Low for Next Loop/Day
                prevHi = curHi    '/// Record Previous Day High for Next Loop/Day
                prevCl = curCl    '/// Record Previous Day Close for Next Loop/Day
                r = r + 1
            Next
            PPRM = Nothing
            NPRM = Nothing
            Val = Nothing
            SmoothTR = Nothing
            SmoothP = Nothing
            SmoothN = Nothing
            trWin = Nothing
            pRMWin = Nothing
            nRMWin = Nothing
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarADX
        End Get
    End Property

    Public ReadOnly Property ADX() As Double()
        Get
            ADX = mvarADX
        End Get
    End Property

    Public ReadOnly Property TR() As Double()
        Get
            TR = mvarTR
        End Get
    End Property

    Public ReadOnly Property MDISUM() As Double()
        Get
            MDISUM = mvarMDISUM
        End Get
    End Property

    Public ReadOnly Property PDISUM() As Double()
        Get
            PDISUM = mvarPDISUM
        End Get
    End Property

    Private mvarADX() As Double = New Double(0) {}
    Private mvarTR() As Double = New Double(0) {}
    Private mvarPDISUM() As Double = New Double(0) {}
    Private mvarMDISUM() As Double = New Double(0) {}
End Class
