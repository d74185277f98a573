' Computes a Parabolic SAR over a bar range in one pass. It carries trend state from bar to bar:
' long or short, the acceleration factor, and the extreme high or low of the current trend.
' Per-bar results go into parallel arrays exposed by the read-only properties. After the last bar,
' a projected next SAR is kept. Calc only runs when registration is set, and the properties
' reflect its last run.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Public Class clsCalcSAR
    Implements Indicator

    ''' <summary>
    ''' The array starts with two elements so Value1 and Sar are not Nothing before Calc.
    ''' </summary>
    Private mvarSAR() As Double = New Double(1) {}
    Private mvarInLong() As Boolean
    Private mvarInShort() As Boolean
    Private mvarAF() As Double
    Private mvarHighestDuringLong() As Double
    Private mvarLowestDuringShort() As Double

    ''' <summary>
    ''' Projection one bar past LastPrice; it stays 0 if the run ended in neither trend.
    ''' </summary>
    Private mvarNextSar As Double

    ''' <summary>
    ''' Highs, Lows and Closes must cover FirstPrice to LastPrice, and the result arrays are sized
    ''' one past Closes.Length. Returns True on success, and False when unregistered or when an
    ''' exception is logged.
    ''' </summary>
    Public Function Calc(ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal SARStep As Double, ByVal SARMax As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim i As Integer, PCount As Integer, InLong As Boolean, InShort As Boolean
        Dim LastInLong As Boolean, LastInShort As Boolean
        Dim Close As Double, High As Double, Low As Double, CurrentSAR As Double, LastSAR As Double
        Dim AF As Double, LastAF As Double, CurrentHighestDuringLong As Double, CurrentLowestDuringShort As Double
        Dim LastHighestDuringLong As Double, LastLowestDuringShort As Double, NewSAR As Double
        Dim CurrentHighestOfLastTwoCandles As Double, CurrentLowestOfLastTwoCandles As Double
        Dim CandleCount As Integer

        If FCVar.Registered = True Then

            Try
                CurrentSAR = 0
                LastSAR = 0

                PCount = Closes.Length
                mvarNextSar = 0
                ReDim mvarSAR(PCount)
                ReDim mvarInLong(PCount)
                ReDim mvarInShort(PCount)
                ReDim mvarAF(PCount)
                ReDim mvarHighestDuringLong(PCount)
                ReDim mvarLowestDuringShort(PCount)

                ' This running low and high start at the first bar and supply the SAR when a trend
                ' opens with no opposite extreme to reverse from.
                CurrentLowestOfLastTwoCandles = Lows(FirstPrice)
                CurrentHighestOfLastTwoCandles = Highs(FirstPrice)
                CandleCount = 0
                NewSAR = 0

                For i = FirstPrice To LastPrice
                    CurrentLowestOfLastTwoCandles = cMath.SetToMin(CurrentLowestOfLastTwoCandles, Lows(i))
                    CurrentHighestOfLastTwoCandles = cMath.SetToMax(CurrentHighestOfLastTwoCandles, Highs(i))

                    ' The first two bars of the range only feed the running extremes and get a SAR
                    ' of 0. On the third bar LastSAR is 0 and neither trend is set, so any
                    ' positive close opens a long trend.
                    If CandleCount > 1 Then
                        Close = Closes(i)
                        High = Highs(i)
                        Low = Lows(i)

                        'Store the current conditions as the last conditions
                        LastInLong = InLong
                        LastInShort = InShort
                        LastSAR = CurrentSAR
                        LastAF = AF
                        LastLowestDuringShort = CurrentLowestDuringShort
                        LastHighestDuringLong = CurrentHighestDuringLong

                        ' Reversal to long: the SAR jumps to the lowest low of the previous short
                        ' trend, or to the running low when none was recorded, and AF restarts at
                        ' SARStep.
                        If LastInLong = False And Close > LastSAR Then
                            InLong = True
                            InShort = False
                            NewSAR = LastLowestDuringShort
                            CurrentHighestDuringLong = High
                            If NewSAR = 0 Then NewSAR = CurrentLowestOfLastTwoCandles
                            AF = SARStep
                        ElseIf LastInShort = False And Close < LastSAR Then
                            InLong = False
                            InShort = True
                            NewSAR = LastHighestDuringLong
                            CurrentLowestDuringShort = Low
                            If NewSAR = 0 Then
                                NewSAR = CurrentHighestOfLastTwoCandles
                            End If
                            AF = SARStep
                        Else
                            ' No stop reached
                            InLong = LastInLong
                            InShort = LastInShort
                            If InLong = True Then
                                ' SAR(i)= SAR(i-1) +AF(i-1) * (Prior EP(extreme point) - SAR(i-1))
                                CurrentLowestDuringShort = LastLowestDuringShort
                                ' A new high, or no recorded high yet, moves the extreme and
                                ' raises AF by SARStep, capped at SARMax. For example, LastSAR 10
                                ' with a new high of 13 and AF rising from 0.02 to 0.04 gives 10 +
                                ' 3 × 0.04 = 10.12.
                                If (LastHighestDuringLong = 0) Or (High > LastHighestDuringLong) Then
                                    CurrentHighestDuringLong = High
                                    AF = LastAF + SARStep
                                    If AF > SARMax Then AF = SARMax
                                Else
                                    CurrentHighestDuringLong = LastHighestDuringLong
                                    AF = LastAF
                                End If
                                ' The new SAR uses the AF and extreme just updated on this bar, so
                                ' it always moves toward the extreme.
                                NewSAR = LastSAR + (Math.Abs(CurrentHighestDuringLong - LastSAR)) * AF
                            ElseIf InShort = True Then
                                CurrentHighestDuringLong = LastHighestDuringLong
                                ' The short case mirrors the long one: a new low lowers the
                                ' extreme and raises AF, and the SAR steps down toward that
                                ' extreme.
                                If (LastLowestDuringShort = 0) Or (Low < LastLowestDuringShort) Then
                                    CurrentLowestDuringShort = Low
                                    AF = LastAF + SARStep
                                    If AF > SARMax Then AF = SARMax
                                Else
                                    CurrentLowestDuringShort = LastLowestDuringShort
                                    AF = LastAF
                                End If
                                NewSAR = LastSAR - (Math.Abs(CurrentLowestDuringShort - LastSAR)) * AF
                            End If
                        End If
                        CurrentSAR = NewSAR
                        'Set the back to the storage arrays
                        mvarSAR(i) = CurrentSAR
                        mvarInLong(i) = InLong
                        mvarInShort(i) = InShort
                        mvarAF(i) = AF
                        mvarLowestDuringShort(i) = CurrentLowestDuringShort
                        mvarHighestDuringLong(i) = CurrentHighestDuringLong
                    Else
                        mvarSAR(i) = 0
                    End If
                    CandleCount = CandleCount + 1
                Next
                ' Projects one more step from the last bar's SAR, AF and extreme, using the same
                ' formula as the loop.
                If InLong = True Then
                    mvarNextSar = CurrentSAR + (Math.Abs(AF * (CurrentHighestDuringLong - CurrentSAR)))
                ElseIf InShort = True Then
                    mvarNextSar = CurrentSAR - (Math.Abs(AF * (CurrentLowestDuringShort - CurrentSAR)))
                End If
                Calc = True
            Catch ex As Exception
                Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If

    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarSAR
        End Get
    End Property
    Public ReadOnly Property Sar() As Double()
        Get
            Return mvarSAR
        End Get
    End Property

    Public ReadOnly Property InLong() As Boolean()
        Get
            Return mvarInLong
        End Get
    End Property
    Public ReadOnly Property InShort() As Boolean()
        Get
            Return mvarInShort
        End Get
    End Property
    Public ReadOnly Property HighestDuringLong() As Double()
        Get
            Return mvarHighestDuringLong
        End Get
    End Property
    Public ReadOnly Property LowestDuringShort() As Double()
        Get
            Return mvarLowestDuringShort
        End Get
    End Property
    Public ReadOnly Property AF() As Double()
        Get
            Return mvarAF
        End Get
    End Property

    Public ReadOnly Property NextSAR() As Double
        Get
            Return mvarNextSar
        End Get
    End Property
End Class
