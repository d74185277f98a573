' Turns a price series into point-and-figure columns. Calc finds the range's high and low and
' takes a box size from the highest value unless one is given. It aligns the chart limits to boxes
' with BoxPrice, then walks the prices while keeping the current up-column top and down-column
' bottom. Each move either extends the current column or, on a move back of ReversalBoxes or more,
' starts a new one. Finished columns land in order in the PointAndFigure array. Columns, Rows and
' the limit properties read what the last Calc left, so they mean something only after it has run.
Imports LibLorbetoWin.Globals

Public Class clsCalcPointAndFigure
    Implements Indicator
    Public ReadOnly Property BoxSize() As Double
        Get
            BoxSize = mvarBoxSize
        End Get
    End Property
    Private mvarBoxSize As Double
    Public ReadOnly Property ReversalBoxes() As Integer
        Get
            ReversalBoxes = mvarReversalBoxes
        End Get
    End Property
    ''' <summary>
    ''' Calc overwrites this on every call, falling back to 2 when it is given zero or a negative
    ''' count.
    ''' </summary>
    Private mvarReversalBoxes As Integer = 2
    Public ReadOnly Property HighestHigh() As Double
        Get
            HighestHigh = mvarHighestHigh
        End Get
    End Property
    Private mvarHighestHigh As Double

    Public ReadOnly Property LowestLow() As Double
        Get
            LowestLow = mvarLowestLow
        End Get
    End Property
    Private mvarLowestLow As Double
    Public ReadOnly Property ChartRange() As Double
        Get
            ChartRange = mvarChartRange
        End Get
    End Property
    Private mvarChartRange As Double
    Private cHighLow As New clsFindHighLow

    Public ReadOnly Property Columns() As Integer
        Get
            ' Reads the array built by Calc, so a completed Calc must come first.
            Columns = mvarPF.Length
        End Get
    End Property
    Public ReadOnly Property Rows() As Integer
        Get
            ' Counts boxes across the aligned range plus one for the bottom row: a range of 10
            ' with a 0.5 box gives 20 + 1 = 21.
            Rows = PriceToBoxes(mvarChartRange) + 1
        End Get
    End Property
    Public Function Calc(ByRef Values() As Double, ByRef Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        ' Both short overloads pass a box size of 0, which makes the full overload pick one from
        ' the highest high.
        Return Calc(Values, Dates, 2, 0, FirstPrice, LastPrice)
    End Function

    Public Function Calc(ByRef Values() As Double, ByRef Dates() As Date, ByVal ReversalBoxes As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Return Calc(Values, Dates, ReversalBoxes, 0, FirstPrice, LastPrice)
    End Function
    Public Function Calc(ByRef Values() As Double, ByRef Dates() As Date, ByVal ReversalBoxes As Integer, ByVal NewBoxSize As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim lRecord As Integer
        Dim colPointAndFigure As New Collection
        mvarReversalBoxes = ReversalBoxes
        If mvarReversalBoxes <= 0 Then mvarReversalBoxes = 2
        ' On failure the previous columns stay untouched, and Calc logs the problem and returns
        ' False.
        If cHighLow.FindHighLowBetween(Values, FirstPrice, LastPrice) = False Then
            Calc = False
            cLog.AddAction("Unable to determine high & low", System.Reflection.MethodBase.GetCurrentMethod())
            Exit Function
        End If
        ' For example, a highest high of 75 gives a 0.5 box. BoxPrice below needs the size.
        If NewBoxSize <> 0 Then mvarBoxSize = NewBoxSize Else mvarBoxSize = DetermineBoxSize(cHighLow.HighestHigh)
        ' LowestLow goes through the branch that rounds to the nearest box, while HighestHigh
        ' takes the branch that rounds up, so the top limit is never below the highest value.
        mvarLowestLow = BoxPrice(cHighLow.LowestLow, True)
        mvarHighestHigh = BoxPrice(cHighLow.HighestHigh, False)
        mvarChartRange = HighestHigh - LowestLow
        With Me
            Dim bNewTrend As Boolean

            Dim dNewPrice As Double
            Dim dNewPriceBoxes As Double

            Dim dPrevPrice As Double
            Dim lBoxesMovedUp As Integer
            Dim lBoxesMovedDn As Integer
            Dim dUpBoxPriceTop As Double
            Dim dDownBoxPriceBottom As Double
            Dim dPrice As Double
            Dim dBoxSize As Double

            Dim objPFCol As clsPFCol
            Dim objTempPFCol As clsPFCol

            Dim bColChanged As Boolean

            ' First holds the highest high. From the first record on, it
            ' tracks the highest up-column top.
            dBoxSize = mvarHighestHigh

            objPFCol = New clsPFCol
            dNewPrice = 0
            dNewPriceBoxes = 0
            dPrevPrice = 0
            ' With no earlier value the first price is its own reference, and its rounded-up box
            ' price is not below it, so the first column starts upward.
            If FirstPrice > 0 Then
                dPrevPrice = Values(FirstPrice - 1)
            Else
                dPrevPrice = Values(FirstPrice)
            End If
            objPFCol = New clsPFCol
            'First we must look to see if we need to draw the first point
            For lRecord = FirstPrice To LastPrice
                bColChanged = False
                dNewPrice = Values(lRecord)
                ' Rounding follows the current trend: to the nearest box while rising, up to the
                ' next box while falling. On the first record bNewTrend is still False, so the
                ' first price is rounded up.
                dNewPriceBoxes = BoxPrice(dNewPrice, bNewTrend)
                If lRecord = FirstPrice Then
                    bColChanged = True
                    ' Example, price 10.3 with a 0.5 box: the up top becomes 10.5 and the down
                    ' bottom 10.5 - 0.5 = 10.0.
                    dUpBoxPriceTop = BoxPrice(dNewPrice, True)
                    dDownBoxPriceBottom = BoxPrice(dNewPrice, False) - BoxSize
                    dBoxSize = dUpBoxPriceTop
                    dPrice = dDownBoxPriceBottom
                    If dNewPriceBoxes >= dPrevPrice Then
                        bNewTrend = True
                    Else
                        bNewTrend = False
                    End If
                End If
                lBoxesMovedUp = 0
                lBoxesMovedDn = 0

                'Check to see if new price means we are moving up or down
                If bNewTrend Then
                    If dNewPriceBoxes > dUpBoxPriceTop Then
                        ' CInt rounds to the nearest integer, so a quotient just under a whole
                        ' number through floating-point error still counts the full box.
                        lBoxesMovedUp = CInt((dNewPriceBoxes - dUpBoxPriceTop) / BoxSize)
                        dUpBoxPriceTop = dNewPriceBoxes
                        If dUpBoxPriceTop > dBoxSize Then dBoxSize = dUpBoxPriceTop
                    ElseIf dNewPriceBoxes < dUpBoxPriceTop Then
                        lBoxesMovedDn = CInt((dUpBoxPriceTop - dNewPriceBoxes) / BoxSize)
                    End If
                Else
                    If dNewPriceBoxes < dDownBoxPriceBottom Then
                        lBoxesMovedDn = CInt((dDownBoxPriceBottom - dNewPriceBoxes) / BoxSize)
                        dDownBoxPriceBottom = dNewPriceBoxes
                        If dDownBoxPriceBottom < dPrice Then dPrice = dDownBoxPriceBottom
                    ElseIf dNewPriceBoxes > dDownBoxPriceBottom Then
                        lBoxesMovedUp = CInt((dNewPriceBoxes - dDownBoxPriceBottom) / BoxSize)
                    End If
                End If
                If lBoxesMovedUp < 0 Then lBoxesMovedUp = 0
                If lBoxesMovedDn < 0 Then lBoxesMovedDn = 0
                ' A column flips only once the move against the trend reaches mvarReversalBoxes,
                ' which Calc keeps at 1 or more, so a reversal column always starts with at least
                ' one box.
                If bNewTrend And lBoxesMovedDn >= mvarReversalBoxes Then
                    'We have a reversal!
                    bColChanged = True
                    bNewTrend = False
                ElseIf bNewTrend = False And lBoxesMovedUp >= mvarReversalBoxes Then
                    'We have a reversal!
                    bColChanged = True
                    bNewTrend = True
                End If
                If bColChanged Then
                    objPFCol = New clsPFCol
                    objPFCol.DateOfTrade = Dates(lRecord)
                    If bNewTrend Then
                        'First point
                        objPFCol.DrawFrom = MyRound(dDownBoxPriceBottom + mvarBoxSize)
                        objPFCol.BoxCount = lBoxesMovedUp
                        objPFCol.GoingUp = True
                        dUpBoxPriceTop = dNewPriceBoxes
                    Else
                        'First point
                        objPFCol.DrawFrom = MyRound(dUpBoxPriceTop - mvarBoxSize)
                        objPFCol.BoxCount = lBoxesMovedDn
                        objPFCol.GoingUp = False
                        dDownBoxPriceBottom = dNewPriceBoxes
                    End If
                    ' Only the first column can reach here with zero boxes. It is held back until
                    ' the branch below sees its first box.
                    If objPFCol.BoxCount > 0 Then colPointAndFigure.Add(objPFCol)
                Else
                    ' This adds the held-back first column once it gains a box in its trend
                    ' direction. The collection keeps a reference, so the BoxCount increments
                    ' below still reach the stored entry.
                    If objPFCol.BoxCount = 0 AndAlso ((bNewTrend AndAlso lBoxesMovedUp > 0) OrElse (Not bNewTrend AndAlso lBoxesMovedDn > 0)) Then colPointAndFigure.Add(objPFCol)
                    If bNewTrend Then
                        objPFCol.BoxCount += lBoxesMovedUp
                    End If
                    If Not bNewTrend Then
                        objPFCol.BoxCount += lBoxesMovedDn
                    End If
                End If
                dPrevPrice = dNewPriceBoxes
            Next lRecord
            ' With no columns this makes an empty array, so Columns returns 0.
            ReDim mvarPF(colPointAndFigure.Count - 1)
            lRecord = 0
            For Each objTempPFCol In colPointAndFigure
                mvarPF(lRecord) = objTempPFCol
                lRecord += 1
            Next
            colPointAndFigure.Clear()
        End With
        Calc = True
    End Function
    Private Function BoxPrice(ByVal Price As Double, ByVal GoingUp As Boolean) As Double
        If GoingUp Then
            ' Math.IEEERemainder subtracts the nearest multiple, with ties going to the even one,
            ' so this rounds to the nearest box: 10.3 with a 0.5 box is 20.6 boxes, rounded to 21,
            ' giving 10.5. Scaling by 100000 turns prices with up to five decimals into near-whole
            ' numbers before the remainder is taken.
            BoxPrice = ((Price * 100000) - Math.IEEERemainder(Price * 100000, mvarBoxSize * 100000)) / 100000
        Else
            BoxPrice = (Price * 100000) - Math.IEEERemainder(Price * 100000, mvarBoxSize * 100000)
            BoxPrice = BoxPrice / 100000
            ' A nearest multiple below the price is raised one box, so this branch rounds up: 10.2
            ' goes to 10.0 and then to 10.5, while 10.5 stays 10.5.
            If BoxPrice < Price Then BoxPrice = BoxPrice + mvarBoxSize
        End If

    End Function
    Public Function PriceToBoxes(ByVal Price As Double) As Integer
        If mvarBoxSize = 0 Then
            PriceToBoxes = 0
        Else
            ' Fix truncates toward zero, so 10.4 with a 0.5 box gives 20 boxes. A zero box size
            ' returns 0 instead of converting an infinite quotient.
            PriceToBoxes = CInt(Fix(Price / mvarBoxSize))
        End If
    End Function
    Public Function DetermineBoxSize(ByVal Price As Double) As Double
        ' A price exactly on a limit falls into the next tier: 100 gives a box of 1, while 99.9
        ' gives 0.5.
        Select Case Price
            Case Is < 0.5
                DetermineBoxSize = 0.002
            Case Is < 1
                DetermineBoxSize = 0.005
            Case Is < 2
                DetermineBoxSize = 0.01
            Case Is < 5
                DetermineBoxSize = 0.02
            Case Is < 10
                DetermineBoxSize = 0.05
            Case Is < 20
                DetermineBoxSize = 0.1
            Case Is < 50
                DetermineBoxSize = 0.2
            Case Is < 100
                DetermineBoxSize = 0.5
            Case Is < 200
                DetermineBoxSize = 1
            Case Is < 500
                DetermineBoxSize = 2
            Case Is < 1000
                DetermineBoxSize = 5
            Case Else
                DetermineBoxSize = 10
        End Select
    End Function
#Region "properties"
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarDummy
        End Get
    End Property
    Private mvarDummy() As Double
    Public ReadOnly Property PointAndFigure() As clsPFCol()
        Get
            PointAndFigure = mvarPF
        End Get
    End Property
    Private mvarPF() As clsPFCol
#End Region
End Class
