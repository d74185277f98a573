' Builds the MACD indicator from a series of closes. Two exponential averages of the closes come
' from one shared clsCalcEMA, and their difference forms the MACD line. A per-bar EMA of that line
' forms the signal, and the gap between line and signal forms the histogram. For each bar it also
' records how many bars in a row the histogram has risen or fallen, and whether it is above or
' below zero. CalcMACD must run before the properties hold results, and only indexes from the
' adjusted start to LastPrice are filled.
Imports LibLorbetoWin.Globals

Public Class clsCalcMACD
    Implements Indicator

    '-------------------------------------------------
    '| Class     :  clsCalcMACD
    '| Purpose   :  Class responsible for calculating
    '|              MACD data
    '-------------------------------------------------
    Private mvarPeriod As Integer
    Private mvarTicker As String

    ''' <summary>
    ''' Each series starts as a one-element array, so the properties return an array even before
    ''' CalcMACD runs; CalcMACD reallocates or replaces all of them.
    ''' </summary>
    Private mvarMACD1() As Double = New Double(0) {}
    Private mvarMACD2() As Double = New Double(0) {}
    Private mvarMACDLine() As Double = New Double(0) {}
    Private mvarMACDSignal() As Double = New Double(0) {}
    Private mvarMACDHist() As Double = New Double(0) {}
    Private mvarMACDHistRiseDays() As Integer = New Integer(0) {}
    Private mvarMACDHistFallDays() As Integer = New Integer(0) {}
    Private mvarMACDHistAboveZero() As Boolean = New Boolean(0) {}
    Private mvarMACDHistBelowZero() As Boolean = New Boolean(0) {}

    ''' <summary>
    ''' One calculator serves both averages and the per-bar signal step, so each CalcEma result is
    ''' taken from its EMA property before the next call.
    ''' </summary>
    Private cEMA As New clsCalcEMA
    '-------------------------------------------------
    Public Function CalcMACD(ByVal Closes As Double(), _
                             ByVal MACD1Period As Integer, _
                             ByVal MACD2Period As Integer, _
                             ByVal MACDSignalPeriod As Integer, _
                             ByVal FirstPrice As Integer, _
                             ByVal LastPrice As Integer) As Boolean

        Dim I As Integer
        ' J counts loop passes from zero, so the rise and fall counts are only updated from the
        ' second bar of the range, when a previous histogram value exists.
        Dim J As Integer

        Try
            ' The start index is replaced by the value returned for all three periods, and that
            ' adjusted start is used for both EMA calls and the loop.
            FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, New Integer() {MACD1Period, MACD2Period, MACDSignalPeriod})

            Dim PriceCount As Integer = Closes.Length

            'redim the arrays if necessary
            ReDim mvarMACDHist(PriceCount - 1)
            ' Reallocating on every call resets each count to zero and each flag to False before
            ' the loop fills the range.
            ReDim mvarMACDLine(PriceCount - 1)
            ReDim mvarMACDSignal(PriceCount - 1)
            ReDim mvarMACDHistBelowZero(PriceCount - 1)
            ReDim mvarMACDHistAboveZero(PriceCount - 1)
            ReDim mvarMACDHistFallDays(PriceCount - 1)
            ReDim mvarMACDHistRiseDays(PriceCount - 1)

            'calc the first ma
            If cEMA.CalcEma(Closes, MACD1Period, FirstPrice, LastPrice) Then
                mvarMACD1 = cEMA.EMA
            Else
                cLog.AddError("Unable to calculate MACD1", System.Reflection.MethodBase.GetCurrentMethod)
                ' Exit Function leaves the return value at its default False, so the caller sees
                ' the failure without an exception.
                Exit Function
            End If
            'calc the second ma
            If cEMA.CalcEma(Closes, MACD2Period, FirstPrice, LastPrice) Then
                mvarMACD2 = cEMA.EMA
            Else
                cLog.AddError("Unable to calculate MACD2", System.Reflection.MethodBase.GetCurrentMethod)
                Exit Function
            End If
            'calc macd line & macd signal
            Dim Smooth As Single = 2 / (MACDSignalPeriod + 1)
            ' Smooth above is the EMA weight 2/(n+1); for a signal period of 9 it is 0.2. The
            ' running signal value starts at zero, which is what the first bar's step receives.
            Dim EMAprev As Double = 0
            Dim EMA As Double = 0
            Dim MacdDiff As Double = 0
            For I = FirstPrice To LastPrice
                'calc macd line
                MacdDiff = mvarMACD1(I) - mvarMACD2(I)
                mvarMACDLine(I) = MacdDiff
                'calc macd signal
                EMA = cEMA.CalcSingleEMA(MACDSignalPeriod, EMAprev, MacdDiff, Smooth)
                ' Each signal value is fed back as the previous value for the next bar, so the
                ' bars must be processed in ascending order.
                mvarMACDSignal(I) = EMA
                EMAprev = EMA
                'calc macd histogram
                mvarMACDHist(I) = MacdDiff - EMA
                'calc macd hist interpreted fields

                If J > 0 Then
                    ' A rise extends the rise count and resets the fall count, and a fall does the
                    ' reverse. For histogram values -0.5, -0.3, -0.1 the rise counts are 0, 1, 2.
                    ' An unchanged value leaves both counts at their reset zero.
                    If mvarMACDHist(I) > mvarMACDHist(I - 1) Then
                        mvarMACDHistRiseDays(I) = mvarMACDHistRiseDays(I - 1) + 1
                        mvarMACDHistFallDays(I) = 0
                    ElseIf mvarMACDHist(I) < mvarMACDHist(I - 1) Then
                        mvarMACDHistFallDays(I) = mvarMACDHistFallDays(I - 1) + 1
                        mvarMACDHistRiseDays(I) = 0
                    End If
                End If

                ' Both flags are cleared first, so a histogram of exactly zero is neither above
                ' nor below zero.
                mvarMACDHistBelowZero(I) = False
                mvarMACDHistAboveZero(I) = False

                If mvarMACDHist(I) > 0 Then
                    mvarMACDHistAboveZero(I) = True
                ElseIf mvarMACDHist(I) < 0 Then
                    mvarMACDHistBelowZero(I) = True
                End If
                J = J + 1
            Next
            CalcMACD = True

        Catch ex As Exception
            ' Any exception is logged and the function returns False.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Function

    Public ReadOnly Property M_MACDHistRiseDays() As Integer()
        Get
            Return mvarMACDHistRiseDays
        End Get
    End Property

    Public ReadOnly Property M_MACDHistFallDays() As Integer()
        Get
            Return mvarMACDHistFallDays
        End Get
    End Property

    Public ReadOnly Property M_MACDHistAboveZero() As Boolean()
        Get
            Return mvarMACDHistAboveZero
        End Get
    End Property

    Public ReadOnly Property M_MACDHistBelowZero() As Boolean()
        Get
            Return mvarMACDHistBelowZero
        End Get
    End Property

    ''' <summary>
    ''' The shared indicator interface exposes the MACD line, not the signal or the histogram.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarMACDLine
        End Get
    End Property

    Public ReadOnly Property MACDLine() As Double()
        Get
            Return mvarMACDLine
        End Get
    End Property

    Public ReadOnly Property MACD1() As Double()
        Get
            Return mvarMACD1
        End Get
    End Property

    Public ReadOnly Property MACD2() As Double()
        Get
            Return mvarMACD2
        End Get
    End Property

    Public ReadOnly Property MACDSignal() As Double()
        Get
            Return mvarMACDSignal
        End Get
    End Property

    Public ReadOnly Property MACDHist() As Double()
        Get
            Return mvarMACDHist
        End Get
    End Property

End Class
