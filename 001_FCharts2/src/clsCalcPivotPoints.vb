' Computes pivot, resistance and support levels for each record from the previous record's typical
' price, high and low. Calc fills seven parallel arrays sized to Lows. Value1 gives Indicator
' consumers the first support series, and the resistance and remaining support series have their
' own properties.
Imports LibLorbetoWin.Globals

Public Class clsCalcPivotPoints
    Implements Indicator
    Public Function Calc(ByVal Typicals() As Double, ByVal Lows() As Double,
            ByVal Highs() As Double, ByVal FirstPrice As Integer,
            ByVal LastPrice As Integer) As Boolean
        Dim lNumRecords As Integer
        Dim dTmp As Double
        Dim lRecord As Integer
        Dim dPrevTypical As Double
        Dim dPrevHigh As Double
        Dim dPrevLow As Double
        Dim dHigh As Double
        Dim dLow As Double
        ' Here the function returns False at once and leaves the arrays from any earlier call
        ' unchanged.
        If FCVar.Registered = False Then Exit Function
        Try
            lNumRecords = Lows.Length
            ReDim mvarPivot(lNumRecords - 1)
            ReDim mvarRes1(lNumRecords - 1)
            ReDim mvarRes2(lNumRecords - 1)
            ReDim mvarRes3(lNumRecords - 1)
            ReDim mvarSupp1(lNumRecords - 1)
            ReDim mvarSupp2(lNumRecords - 1)
            ReDim mvarSupp3(lNumRecords - 1)
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {1})
            For lRecord = FirstPrice To LastPrice
                dTmp = Typicals(lRecord)
                dHigh = Highs(lRecord)
                dLow = Lows(lRecord)
                ' The first record in range has no previous bar, so all its levels keep the
                ' default 0.
                If lRecord > FirstPrice Then
                    mvarPivot(lRecord) = dPrevTypical
                    ' Example with previous typical 10, high 12 and low 8: R1 = 12, S1 = 8, R2 =
                    ' 10 - 8 + 12 = 14, S2 = 10 - (14 - 8) = 4, R3 = 12 + 4 = 16 and S3 = 8 - 4 =
                    ' 4.
                    mvarRes1(lRecord) = (dPrevTypical * 2) - dPrevLow
                    mvarSupp1(lRecord) = (dPrevTypical * 2) - dPrevHigh
                    ' R2 and S2 build on R1 and S1 of the same record, so these lines must follow
                    ' them.
                    mvarRes2(lRecord) = dPrevTypical - mvarSupp1(lRecord) + mvarRes1(lRecord)
                    mvarSupp2(lRecord) = dPrevTypical - (mvarRes2(lRecord) - mvarSupp1(lRecord))
                    mvarRes3(lRecord) = mvarRes1(lRecord) + dPrevHigh - dPrevLow
                    mvarSupp3(lRecord) = mvarSupp1(lRecord) - (dPrevHigh - dPrevLow)
                End If
                ' The current bar is saved only after its own levels are written, so each record
                ' uses the bar before it.
                dPrevTypical = dTmp
                dPrevLow = dLow
                dPrevHigh = dHigh
            Next
            Calc = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function
#Region "properties"
    Private mvarPivot() As Double
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarSupp1
        End Get
    End Property
    Private mvarSupp1() As Double
    Public ReadOnly Property Supp1() As Double()
        Get
            Supp1 = mvarSupp1
        End Get
    End Property
    Private mvarSupp2() As Double
    Public ReadOnly Property Supp2() As Double()
        Get
            Supp2 = mvarSupp2
        End Get
    End Property
    Private mvarSupp3() As Double
    Public ReadOnly Property Supp3() As Double()
        Get
            Supp3 = mvarSupp3
        End Get
    End Property
    Private mvarRes1() As Double
    Public ReadOnly Property Res1() As Double()
        Get
            Res1 = mvarRes1
        End Get
    End Property
    Private mvarRes2() As Double
    Public ReadOnly Property Res2() As Double()
        Get
            Res2 = mvarRes2
        End Get
    End Property
    Private mvarRes3() As Double
    Public ReadOnly Property Res3() As Double()
        Get
            Res3 = mvarRes3
        End Get
    End Property
#End Region
End Class
