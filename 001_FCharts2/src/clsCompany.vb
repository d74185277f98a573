' Holds one stock's record: its buy, sell and dividend transactions, chart lines, watchlist and
' index memberships, and a set of fundamental, target and chart-scale figures, and writes and
' reads the whole record as a COMPANY XML fragment. Transactions are kept in date order in a keyed
' Collection. Most changes to them end in RecalcHoldings, which allocates each sell to buys
' first-in-first-out and rewrites the derived holding, cost, profit and dividend totals. Callers
' adding many transactions pass SuppressRecalc True and recalculate once afterwards, as
' CreateFromXML does. Lines in peak or trough mode also set PeakPrice and TroughPrice as they are
' added.
Imports System.Text
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCompany
    Public colTrans As New Collection '( id , Transaction)
    Public colLines As New Collection 'Line
    Public colEOD As New clsPriceCache(False)
    Public colIntraday As New clsPriceCache(True)

    ''' <summary>
    ''' Shared backing field of StockCode and Ticker. Both setters trim and upper-case it, but
    ''' CreateFromXML assigns it exactly as read.
    ''' </summary>
    Private mvarStockCode As String = ""
    Private mvarTitle As String = ""
    Private mvarComments As String = ""
    Private mvarSector As String = ""
    Private mvarImportFile As String = ""
    ''' <summary>
    ''' The Auto fields are derived by RecalcHoldings from the transactions up to its cutoff, and
    ''' outside the class they are read-only.
    ''' </summary>
    Private mvarAutoQtyHeld As Integer = 0
    Private mvarAutoTotalPaid As Double = 0
    Private mvarActualCostOfSold As Double = 0
    Private mvarAutoPaidEach As Double = 0
    Private mvarAutoNetProfit As Double = 0
    Private mvarAutoTotalDivs As Double = 0 '.56.Net total dividends
    ''' <summary>
    ''' RecalcHoldings sets it from whether any unsold buy lots remain, and DataAsXML forces it True
    ''' whenever QtyHeld is nonzero.
    ''' </summary>
    Private mvarHeld As Boolean '..Avenue stock is currently held (.held)
    ''' <summary>
    ''' This and mvarTotalPaid can be set or loaded from XML, but each RecalcHoldings call
    ''' overwrites both with the Auto values. A manual value therefore lasts only until the next
    ''' recalculating transaction change.
    ''' </summary>
    Private mvarQtyHeld As Integer = 0
    Private mvarTotalPaid As Double = 0
    ''' <summary>
    ''' Keys are the watchlist ID in string form, so each ID is held at most once.
    ''' </summary>
    Private colInWatch As New Collection ' Integer Avenue ID of watchlist that contains this stock (.held)
    ''' <summary>
    ''' Keyed like colInWatch, by the index ID as a string with the Integer ID as the item.
    ''' </summary>
    Private mvarInIndex As New Collection '..Avenue ID of index
    Private mvarCapSize As Integer = 0 '..Market cap
    Private mvarRating As Integer = 0
    Private mvarPE As Double '.2.ASX P/E
    Private mvarYield As Double '.7.Dividend yield% (based on last dividend)
    Private mvarEarnings As Double '.8.Last reported EPS {Should be summed}
    Private mvarDividend As Double '.10.Last dividend {Should be summed}
    Private mvarDividend2 As Double '.20.Last dividend
    Private mvarNTA As Double '.9.Last reported NTA
    Private mvarExDivDate As Date '.6.Last exdiv date retrieved from Avenue. If older than current date, reset to blank when reloading from Avenue
    Private mvarExDivDate2 As Date '.16.Next exdiv date, not yet produced
    Private mvarROE As Double '.13.ROE measured with Avenue method (Last yr EPS/NTA).
    Private mvarEPSGrowth As Double '.14.Est EPS growth next yr
    Private mvarCGVI As Double
    Private mvarDebtEquity As Double
    Private mvarLastNTA As Double '.19.When it was read from Avenue
    Private mvarOptionsIssued As Double
    Private mvarOptionsExpiry As Date
    Private mvarOptionsExercise As Double
    Private mvarStopLoss As Double
    Private mvarTargetSell As Double
    Private mvarTargetBuy As Double
    Private mvarBreakEven As Double
    Private mvarLastImported As Date
    Private mvarSizerStopLoss As Double
    Private mvarSizerTargetBuy As Double
    Private mvarSizerPositionSize As Double
    Private mvarSizerPositionValue As Double
    Private mvarIssuedShares As Double '..As quoted on Avenue, so market cap=.7. Unit FP
    Private mvarAnyNews As Boolean
    Public mvarOptionsType As String = ""
    Private mvarBreakevenMultiplier As Double
    Private mvarDeleted As Boolean
    Private mvarStopLossFormula As String = ""
    ''' <summary>
    ''' AddLine sets this from the first Y value of each peak-mode line, so the most recently added
    ''' peak line wins. It stays 0 when there are none, and clearing the lines does not reset it.
    ''' </summary>
    Private mvarPeakPrice As Double = 0
    ''' <summary>
    ''' Set the same way as mvarPeakPrice, from trough-mode lines.
    ''' </summary>
    Private mvarTroughPrice As Double = 0
    Private mvarFixedScale As Boolean
    Private mvarFixedLowerScale As Double = 0
    Private mvarFixedUpperScale As Double = 0
    Public isSector As Boolean ' Prevents changes to Stopmod.PeakPrice
    ''' <summary>
    ''' Inserts a transaction in date order under its ID as key and, unless SuppressRecalc is True,
    ''' recalculates holdings to today.
    ''' </summary>
    Public Sub AddTrans(ByVal cTran As clsTran, ByVal SuppressRecalc As Boolean)
        Dim Key As String = ""
        Try
            ' An ID of zero or below is replaced by a random one that is not already a key.
            If cTran.ID <= 0 Then cTran.ID = RandomID()

            'This routine ensures the trans are always stored in date order 
            '(well, except not really because you can have the same date but trans are 
            '(given a date number to achieve this


            Key = cTran.ID
            ' Scans backward from the newest entry for the last transaction dated on or before the
            ' new one, then inserts right after it, so entries with the same date keep the order
            ' they were added. Example: with stored dates of the 1st, 5th and 9th and a new 5th,
            ' the 9th is passed over, the existing 5th stops the scan, and the new entry lands
            ' between the two 5th-to-9th neighbours.
            If colTrans.Count = 0 Then
                colTrans.Add(cTran, Key)
            Else
                Dim cLast As clsTran = Nothing
                For i As Integer = colTrans.Count To 1 Step -1
                    cLast = colTrans.Item(i)

                    If Date.Compare(cLast.TranDate, cTran.TranDate) <= 0 Then
                        Exit For
                    End If
                Next
                ' True only when the scan reached the first item without stopping, so cLast is the
                ' oldest entry and is still later than the new date. For example, a date earlier
                ' than every stored one goes to position 1.
                If Date.Compare(cLast.TranDate, cTran.TranDate) > 0 Then
                    ' Add this on the start of the collection
                    colTrans.Add(cTran, Key, 1)
                Else
                    ' The After argument uses cLast's key, which is its ID converted to a string,
                    ' the same way keys are built above.
                    colTrans.Add(cTran, Key, , CStr(cLast.ID))
                End If
            End If
            If SuppressRecalc = False Then
                RecalcHoldings()
            End If
        Catch ex As Exception
            ' If the key is already in the collection, Add throws. The error is logged, and the
            ' transaction is neither added nor recalculated.
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Identical to DeleteAllTran: empties the transactions and recalculates, which leaves every
    ''' Auto total at 0, Held False, and QtyHeld and TotalPaid at 0.
    ''' </summary>
    Public Sub ClearTransactions()
        colTrans.Clear()
        RecalcHoldings()
    End Sub
    Public Sub DeleteAllTran()
        colTrans.Clear()
        RecalcHoldings()
    End Sub
    ''' <summary>
    ''' Removes every transaction whose date-time is on or after TranDate, then recalculates with
    ''' today as the cutoff.
    ''' </summary>
    Public Sub RemoveTranOnOrAfter(ByVal TranDate As Date)
        ' Walks from the end so that removing an item does not shift the positions still to be
        ' visited.
        For i As Integer = colTrans.Count To 1 Step -1
            If Date.Compare(CType(colTrans.Item(i), clsTran).TranDate, TranDate) >= 0 Then
                colTrans.Remove(i)
            End If
        Next
        RecalcHoldings(Now.Date)
    End Sub
    ''' <summary>
    ''' Date.Compare tests exact equality, so a stored time of day that differs from TranDate's time
    ''' is not a match.
    ''' </summary>
    Public Function TransactionOnDate(ByVal TranDate As Date) As Boolean
        'Purpose: Check if there are any transactions on the date indicated
        Dim bRet As Boolean = False
        For Each ctmp As clsTran In colTrans
            If Date.Compare(ctmp.TranDate, TranDate) = 0 Then
                bRet = True
                Exit For
            End If
        Next
        Return bRet
    End Function
    ''' <summary>
    ''' Builds one text line per buy, sell or dividend on the date and skips other types. No match
    ''' gives an empty string. A dividend shows Qty times DividendPerShare; for example, 500 shares
    ''' at 0.12 gives "Div 60".
    ''' </summary>
    Public Function TransactionsOnDate(ByVal TranDate As Date) As String
        'Purpose: List the transactions on the date indicated
        Dim sb As New StringBuilder
        For Each ctmp As clsTran In colTrans
            If Date.Compare(ctmp.TranDate, TranDate) = 0 Then
                If ctmp.TranType = eTranTypes.eBuy Then
                    sb.AppendLine("Bought " & ctmp.Qty & " @ " & ctmp.Ea)
                ElseIf ctmp.TranType = eTranTypes.eSell Then
                    sb.AppendLine("Sold " & ctmp.Qty & " @ " & ctmp.Ea)
                ElseIf ctmp.TranType = eTranTypes.eDividend Then
                    sb.AppendLine("Div " & ctmp.Qty * ctmp.DividendPerShare)
                End If
            End If
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Index is 1-based, as in Collection. Values outside 1 to TranCount are ignored, with no error
    ''' and no recalculation.
    ''' </summary>
    Public Sub DeleteTranByIndex(ByVal Index As Integer, ByVal SuppressRecalc As Boolean)
        If (Index <= colTrans.Count) And Index > 0 Then
            colTrans.Remove(Index)
            If SuppressRecalc = False Then
                RecalcHoldings()
            End If
        End If
    End Sub
    ''' <summary>
    ''' ID is the string key. An unknown ID does nothing and skips the recalculation.
    ''' </summary>
    Public Sub DeleteTranByID(ByVal ID As String, ByVal SuppressRecalc As Boolean)
        If colTrans.Contains(ID) Then
            colTrans.Remove(ID)
            If SuppressRecalc = False Then
                RecalcHoldings()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches newest first and removes only the first transaction whose date, quantity and type
    ''' all match exactly. It returns whether one was removed.
    ''' </summary>
    Public Function DeleteTranByDateQty(ByVal TranDate As Date, ByVal Qty As Integer, ByVal TranType As eTranTypes, ByVal SuppressRecalc As Boolean) As Boolean
        Dim DeletedItem As Boolean = False
        ' This one is to delete the bogus first tran added when reinvestment stock is sold 
        'then copied

        For i As Integer = colTrans.Count To 1 Step -1
            With CType(colTrans.Item(i), clsTran)
                If Date.Compare(.TranDate, TranDate) = 0 And .Qty = Qty And .TranType = TranType Then
                    colTrans.Remove(i)
                    DeletedItem = True
                    If SuppressRecalc = False Then
                        RecalcHoldings()
                    End If
                    Exit For
                End If
            End With
        Next
        Return DeletedItem
    End Function
    ''' <summary>
    ''' Default property. It takes a 1-based position in stored date order, and Collection.Item
    ''' throws for a position outside 1 to TranCount.
    ''' </summary>
    Default Public ReadOnly Property TranByIndex(ByVal Index As Integer) As clsTran
        Get
            Dim rettran As clsTran
            rettran = colTrans.Item(Index)
            TranByIndex = rettran
        End Get
    End Property
    ''' <summary>
    ''' Looks up by string key. An unknown ID makes Collection.Item throw rather than return
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property TranByID(ByVal ID As String) As clsTran
        Get
            Dim rettran As clsTran
            rettran = colTrans.Item(ID)
            TranByID = rettran
        End Get
    End Property
    Public ReadOnly Property TranCount() As Integer
        Get
            TranCount = colTrans.Count
        End Get
    End Property

    ''' <summary>
    ''' Uses today's date as the cutoff, so transactions dated in the future are left out of every
    ''' total.
    ''' </summary>
    Public Sub RecalcHoldings()
        RecalcHoldings(Now.Date)
    End Sub
    ''' <summary>
    ''' Derives holdings first-in-first-out from the transactions dated on or before Cutoff, in two
    ''' passes. The first pass walks them in stored order, re-seeding each buy's unsold quantity and
    ''' drawing each sell down against buys that still have shares. The second pass sums what
    ''' remains of the buys to give the quantity held and its cost.
    ''' </summary>
    Public Sub RecalcHoldings(ByVal Cutoff As Date)
        Dim QtyHeld As Integer = 0
        Dim QtySold As Integer = 0
        Dim ProfitSold As Double = 0
        Dim TotalDividends As Double = 0
        Dim TotalPurchased As Double = 0
        Dim AvgCostProf As Double = 0
        For Each ctmp As clsTran In colTrans
            If Date.Compare(ctmp.TranDate, Cutoff) <= 0 Then
                If ctmp.TranType = eTranTypes.eBuy Then
                    ' Re-seeds the buy's unsold quantity from its full Qty, so repeated
                    ' recalculations start again from the buys' original sizes.
                    ctmp.QtyStillHeld = ctmp.Qty
                    QtyHeld += ctmp.Qty
                    TotalPurchased += ctmp.Ea * ctmp.Qty + ctmp.Costs
                    ' A buy's AvgPaid is the running average over every buy so far, not net of
                    ' sells. Example: 100 at 2.00 with 20 costs gives 220/100 = 2.2; a further 50
                    ' at 3.00 with 10 costs gives 380/150 = 2.533.
                    If QtyHeld > 0 Then
                        AvgCostProf = TotalPurchased / QtyHeld
                    End If
                    ctmp.AvgPaid = AvgCostProf
                ElseIf ctmp.TranType = eTranTypes.eSell Then
                    ' AmountToSell counts down as lots are consumed. Bought collects the cost
                    ' basis of the consumed shares, including their share of each lot's costs.
                    Dim AmountToSell As Integer = ctmp.Qty
                    Dim Bought = 0.0
                    'Allocate sale to  unsold  purcases
                    For Each cTmp2 As clsTran In colTrans
                        If Date.Compare(cTmp2.TranDate, Cutoff) <= 0 Then
                            If (cTmp2.TranType = eTranTypes.eBuy) _
                                        AndAlso (cTmp2.QtyStillHeld > 0) Then
                                Dim QtySoldFromThisPurch As Integer
                                If cTmp2.QtyStillHeld >= AmountToSell Then
                                    cTmp2.QtyStillHeld = cTmp2.QtyStillHeld - AmountToSell
                                    QtySoldFromThisPurch = AmountToSell
                                    AmountToSell = 0
                                Else
                                    QtySoldFromThisPurch = cTmp2.QtyStillHeld
                                    AmountToSell -= cTmp2.QtyStillHeld
                                    cTmp2.QtyStillHeld = 0
                                End If
                                'Check if tran is over 12 months

                                Dim d As Date = ctmp.TranDate
                                ' A sale is flagged Over12Months if any lot it draws on is at
                                ' least 365 days older. This code only ever sets the flag to True
                                ' and never clears it.
                                Dim ts As TimeSpan = d.Subtract(cTmp2.TranDate)
                                If ts.TotalDays >= 365 Then ctmp.Over12Months = True
                                ' Cost of the consumed shares is price times quantity plus the
                                ' lot's costs pro rata. Example: 60 taken from a lot of 100 at
                                ' 2.00 with 20 costs gives 120 + 20/100*60 = 132.
                                Bought += cTmp2.Ea * QtySoldFromThisPurch
                                Bought += cTmp2.Costs / cTmp2.Qty * QtySoldFromThisPurch
                            End If
                            ' Stops once the sale is fully allocated, leaving later lots
                            ' untouched.
                            If AmountToSell = 0 Then
                                Exit For
                            End If
                        End If
                    Next
                    ' Shares still unallocated mean the sell was larger than the open buys could
                    ' cover. This is logged, and profit is still worked out on the matched part
                    ' only.
                    If AmountToSell > 0 Then
                        cLog.AddAction("Couldn't allocate sale to anything in " & Ticker & " (Tran date " & ctmp.TranDate & ")")
                    End If
                    QtySold += ctmp.Qty
                    ' Proceeds are net of the sale's own costs. Continuing the example, 60 sold at
                    ' 2.50 with 15 costs gives Sold 135, NetProfit 135 - 132 = 3, and AvgPaid
                    ' 132/60 = 2.2.
                    Dim Sold = ctmp.Ea * ctmp.Qty - ctmp.Costs
                    ctmp.NetProfit = Sold - Bought
                    ProfitSold += ctmp.NetProfit
                    ctmp.AvgPaid = Bought / ctmp.Qty
                ElseIf ctmp.TranType = eTranTypes.eDividend Then
                    TotalDividends += ctmp.TotalDividendAmount
                End If

                ' Records the shares on hand after this transaction, as cumulative bought minus
                ' cumulative sold. A dividend carries the current count unchanged.
                ctmp.ProgressiveCount = QtyHeld - QtySold
            End If
        Next
        ' Second pass: buys within the cutoff that still have unsold shares are the open lots.
        Dim ptoInvest As New Collection
        For Each cTmp As clsTran In colTrans
            If Date.Compare(cTmp.TranDate, Cutoff) <= 0 Then
                If cTmp.TranType = eTranTypes.eBuy Then
                    If cTmp.QtyStillHeld > 0 Then
                        ptoInvest.Add(cTmp)
                    End If
                End If
            End If
        Next
        Dim QtyOfptoinvest As Integer = 0
        Dim TotCostOfptoinvest As Double = 0
        QtyHeld = 0
        ' QtyHeld is zeroed and rebuilt from the open lots. Each lot costs its remaining shares at
        ' its price plus the same fraction of its costs. Continuing the example, the 40 left of
        ' the 2.00 lot cost 80 + 8 = 88, and all 50 of the 3.00 lot cost 160, giving 90 shares
        ' costing 248.
        For Each cTmp As clsTran In ptoInvest
            QtyHeld += cTmp.QtyStillHeld
            QtyOfptoinvest += cTmp.QtyStillHeld
            TotCostOfptoinvest += cTmp.QtyStillHeld * cTmp.Ea + cTmp.Costs * cTmp.QtyStillHeld / cTmp.Qty
        Next
        Dim AvgCost As Double
        ' With no open lots the average is 0 instead of a division by zero. Otherwise, in the
        ' example, 248/90 = 2.7556, which is stored rounded to 2.756 below.
        If QtyOfptoinvest = 0 Then
            AvgCost = 0
        Else
            AvgCost = TotCostOfptoinvest / QtyOfptoinvest
        End If
        ' Realised profit is rounded to two places, while the dividend total and the total paid
        ' are stored unrounded.
        mvarAutoNetProfit = Math.Round(ProfitSold, 2)
        mvarAutoTotalDivs = TotalDividends
        mvarAutoQtyHeld = QtyOfptoinvest

        If QtyOfptoinvest > 0 Then
            mvarAutoTotalPaid = TotCostOfptoinvest
            mvarAutoPaidEach = Math.Round(AvgCost, 3)
            mvarHeld = True
        Else
            mvarHeld = False
            mvarAutoTotalPaid = 0
            mvarAutoPaidEach = 0
        End If
        ' Copies the derived values into the settable QtyHeld and TotalPaid, replacing any manual
        ' or loaded values.
        mvarQtyHeld = mvarAutoQtyHeld
        mvarTotalPaid = mvarAutoTotalPaid
    End Sub
    Private Sub OldRecalcHoldings(ByVal Cutoff As Date)
        Dim QtyHeld As Integer = 0
        Dim QtySold As Integer = 0
        Dim TotalReceived As Double = 0
        Dim TotalDividends As Double = 0
        Dim TotalPaid As Double = 0
        Dim AvgCostProf As Double = 0
        Dim TotalProfit As Double = 0
        For Each ctmp As clsTran In colTrans
            If Date.Compare(ctmp.TranDate, Cutoff) <= 0 Then
                If ctmp.TranType = eTranTypes.eBuy Then
                    ctmp.QtyStillHeld = ctmp.Qty
                    QtyHeld += ctmp.Qty
                    TotalPaid += ctmp.Ea * ctmp.Qty + ctmp.Costs
                    If QtyHeld > 0 Then
                        AvgCostProf = TotalPaid / QtyHeld
                    End If
                    ctmp.AvgPaid = AvgCostProf
                ElseIf ctmp.TranType = eTranTypes.eSell Then
                    Dim MoreToAllocateSale As Integer = ctmp.Qty
                    For Each cTmp2 As clsTran In colTrans
                        If Date.Compare(cTmp2.TranDate, Cutoff) <= 0 Then
                            If (cTmp2.TranType = eTranTypes.eBuy) _
                                        AndAlso (cTmp2.QtyStillHeld > 0) Then
                                If cTmp2.QtyStillHeld >= MoreToAllocateSale Then
                                    cTmp2.QtyStillHeld = cTmp2.QtyStillHeld - MoreToAllocateSale
                                    MoreToAllocateSale = 0
                                Else
                                    MoreToAllocateSale -= cTmp2.QtyStillHeld
                                    cTmp2.QtyStillHeld = 0
                                End If
                            End If
                            If MoreToAllocateSale = 0 Then
                                Exit For
                            End If
                        End If
                    Next
                    If MoreToAllocateSale > 0 Then
                        cLog.AddAction("Couldn't allocate sale to anything in " & Ticker & " (Tran date " & ctmp.TranDate & ")")
                    End If
                    QtySold += ctmp.Qty
                    TotalReceived += ctmp.Ea * ctmp.Qty - ctmp.Costs
                    ctmp.NetProfit = TotalReceived - AvgCostProf * ctmp.Qty
                    ctmp.AvgPaid = AvgCostProf
                ElseIf ctmp.TranType = eTranTypes.eDividend Then
                    TotalDividends += ctmp.TotalDividendAmount
                End If

                ctmp.ProgressiveCount = QtyHeld - QtySold
                If QtyHeld - QtySold = 0 Then
                    'We can reset and calculate total profit
                    TotalProfit += TotalReceived - TotalPaid
                    QtyHeld = 0
                    QtySold = 0
                    TotalPaid = 0
                    TotalReceived = 0
                    AvgCostProf = 0
                ElseIf QtySold > 0 Then
                    'Not our first sale
                    Dim CostEach As Double
                    If QtyHeld > 0 Then
                        CostEach = System.Math.Round(TotalPaid / QtyHeld, 3)
                    Else
                        CostEach = 0
                    End If
                    TotalProfit += Math.Round((TotalReceived - QtySold * CostEach), 3)
                    TotalPaid -= System.Math.Round(QtySold * CostEach, 3)
                    TotalReceived = 0
                    QtyHeld -= QtySold
                    If QtyHeld > 0 Then
                        AvgCostProf = TotalPaid / QtyHeld
                    Else
                        AvgCostProf = 0
                    End If
                    QtySold = 0
                End If
            End If
        Next
        mvarAutoNetProfit = System.Math.Round(TotalProfit, 2)
        mvarAutoTotalDivs = TotalDividends
        Dim QtyOfptoinvest = QtyHeld - QtySold
        mvarAutoQtyHeld = QtyOfptoinvest
        If QtyHeld > 0 And QtyOfptoinvest > 0 Then
            mvarAutoTotalPaid = (TotalPaid / QtyHeld) * QtyOfptoinvest
            mvarAutoPaidEach = Math.Round(mvarAutoTotalPaid / QtyOfptoinvest, 3)
            mvarHeld = True
            mvarQtyHeld = mvarAutoQtyHeld
            mvarTotalPaid = mvarAutoTotalPaid
        Else
            mvarAutoTotalPaid = 0
            mvarAutoPaidEach = 0
        End If
    End Sub
    ''' <summary>
    ''' Clears the lines only; PeakPrice and TroughPrice keep their last values, as they do with
    ''' DeleteAllLines.
    ''' </summary>
    Public Sub ClearLines()
        colLines.Clear()
    End Sub
    ''' <summary>
    ''' Before storing a peak or trough line, records its first Y value as PeakPrice or TroughPrice.
    ''' Any exception is logged, and the line is then not added.
    ''' </summary>
    Public Sub AddLine(ByVal cLine As clsLine)
        Try
            If cLine.Mode = eLineModes.ePeak Then
                mvarPeakPrice = cLine.cY(0)
            ElseIf cLine.Mode = eLineModes.eTrough Then
                mvarTroughPrice = cLine.cY(0)
            End If
            colLines.Add(cLine)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Index is the 1-based position in the order the lines were added.
    ''' </summary>
    Public ReadOnly Property Line(ByVal Index As Integer) As clsLine
        Get
            Line = colLines.Item(Index)
        End Get
    End Property
    Public ReadOnly Property LineCount() As Integer
        Get
            LineCount = colLines.Count
        End Get
    End Property
    Public Property AnyNews() As Boolean
        'Used to determine the stock line colour when playing pricefly
        'but no need to persist this between sessions
        Get
            AnyNews = mvarAnyNews
        End Get
        Set(ByVal value As Boolean)
            mvarAnyNews = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live collection, so changes made through it affect this company directly.
    ''' </summary>
    Public ReadOnly Property Lines() As Collection
        Get
            Lines = colLines
        End Get
    End Property
    Public Sub DeleteAllLines()
        colLines.Clear()
    End Sub
    ''' <summary>
    ''' Removes the most recently added line, whatever its kind, and does nothing when there are no
    ''' lines.
    ''' </summary>
    Public Sub DeleteLastLine()
        'Implemented so can use undo when adding lines
        '(Yes, I know, it will also try to delete other last lines when you don't want)
        If colLines.Count > 0 Then colLines.Remove(colLines.Count)
    End Sub
    Public ReadOnly Property PeakPrice() As Double
        Get
            PeakPrice = mvarPeakPrice
        End Get
    End Property
    Public ReadOnly Property TroughPrice() As Double
        Get
            TroughPrice = mvarTroughPrice
        End Get
    End Property
    ''' <summary>
    ''' WatchCount and WatchID go by 1-based position. WatchID returns the Integer ID stored at that
    ''' position; it is not a lookup by ID.
    ''' </summary>
    Public Function WatchCount() As Integer
        WatchCount = colInWatch.Count
    End Function
    Public Function WatchID(ByVal Index As Integer) As Integer
        WatchID = colInWatch.Item(Index)
    End Function
    Public Sub ClearWatchLists()
        colInWatch.Clear()
    End Sub
    Public ReadOnly Property colWatchListIDS() As Collection
        Get
            colWatchListIDS = colInWatch
        End Get
    End Property
    Public Sub RemoveFromAllWatchlists()
        colInWatch.Clear()
    End Sub
    ''' <summary>
    ''' The ID's string form is the key, so removing an ID that is not present does nothing.
    ''' </summary>
    Public Sub RemoveFromWatchByID(ByVal ID As Integer)

        Dim Key As String
        Key = ID
        If colInWatch.Contains(Key) Then
            colInWatch.Remove(Key)
        End If
    End Sub
    ''' <summary>
    ''' Adding an ID that is already present is ignored, so each ID is kept once.
    ''' </summary>
    Public Sub AddToWatchByID(ByVal ID As Integer)

        Dim Key As String
        Key = ID
        If Not colInWatch.Contains(Key) Then
            colInWatch.Add(ID, Key)
        End If
    End Sub
    ''' <summary>
    ''' The Integer is converted to its string form for Contains, which matches the keys that
    ''' AddToWatchByID uses.
    ''' </summary>
    Public ReadOnly Property InWatchByID(ByVal ID As Integer) As Boolean
        Get
            InWatchByID = colInWatch.Contains(ID)
        End Get
    End Property
    Public Function IndexCount() As Integer
        IndexCount = mvarInIndex.Count
    End Function
    ''' <summary>
    ''' The argument is an index ID, not a position. Reading tests membership; setting True adds the
    ''' ID and setting False removes it, and either is ignored when nothing would change.
    ''' </summary>
    Public Property InIndex(ByVal Index As Integer) As Boolean
        Get
            If mvarInIndex.Contains(Index) Then
                InIndex = True
            Else
                InIndex = False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim Key As String
            If Not value Then
                Key = Index
                If mvarInIndex.Contains(Key) Then
                    mvarInIndex.Remove(Key)
                End If
            Else
                Key = Index
                If Not mvarInIndex.Contains(Key) Then
                    mvarInIndex.Add(Index, Key)
                End If
            End If
        End Set
    End Property
    Public Property IssuedShares() As Double
        Get
            IssuedShares = mvarIssuedShares
        End Get
        Set(ByVal value As Double)
            mvarIssuedShares = value
        End Set
    End Property
    Public Property LastNTA() As Double
        Get
            LastNTA = mvarLastNTA
        End Get
        Set(ByVal value As Double)
            mvarLastNTA = value
        End Set
    End Property
    Public Property DebtEquity() As Double
        Get
            DebtEquity = mvarDebtEquity
        End Get
        Set(ByVal value As Double)
            mvarDebtEquity = value
        End Set
    End Property
    Public Property EPSGrowth() As Double
        Get
            EPSGrowth = mvarEPSGrowth
        End Get
        Set(ByVal value As Double)
            mvarEPSGrowth = value
        End Set
    End Property
    Public Property CGVI() As Double
        Get
            CGVI = mvarCGVI
        End Get
        Set(ByVal value As Double)
            mvarCGVI = value
        End Set
    End Property
    Public Property ROE() As Double
        Get
            ROE = mvarROE
        End Get
        Set(ByVal value As Double)
            mvarROE = value
        End Set
    End Property
    Public Property NTA() As Double
        Get
            NTA = mvarNTA
        End Get
        Set(ByVal value As Double)
            mvarNTA = value
        End Set
    End Property
    Public Property ExDivDate() As Date
        Get
            ExDivDate = mvarExDivDate
        End Get
        Set(ByVal value As Date)
            mvarExDivDate = value
        End Set
    End Property
    Public Property ExDivDate2() As Date
        Get
            ExDivDate2 = mvarExDivDate2
        End Get
        Set(ByVal value As Date)
            mvarExDivDate2 = value
        End Set
    End Property
    Public Property Dividend() As Double
        Get
            Dividend = mvarDividend
        End Get
        Set(ByVal value As Double)
            mvarDividend = value
        End Set
    End Property
    Public Property Dividend2() As Double
        Get
            Dividend2 = mvarDividend2
        End Get
        Set(ByVal value As Double)
            mvarDividend2 = value
        End Set
    End Property
    Public Property BreakEvenMultiplier() As Double
        ' It's this many times what you paid to get to BE
        'eg $10 x 3 divided by $2 =15
        Get
            BreakEvenMultiplier = mvarBreakevenMultiplier
        End Get
        Set(ByVal value As Double)
            mvarBreakevenMultiplier = value
        End Set
    End Property
    Public Property Earnings() As Double
        Get
            Earnings = mvarEarnings
        End Get
        Set(ByVal value As Double)
            mvarEarnings = value
        End Set
    End Property
    Public Property Yield() As Double
        Get
            Yield = mvarYield
        End Get
        Set(ByVal value As Double)
            mvarYield = value
        End Set
    End Property
    Public Property PE() As Double
        Get
            PE = mvarPE
        End Get
        Set(ByVal value As Double)
            mvarPE = value
        End Set
    End Property
    Public Property OptionsExercise() As Double
        Get
            OptionsExercise = mvarOptionsExercise
        End Get
        Set(ByVal value As Double)
            mvarOptionsExercise = value
        End Set
    End Property
    Public Property OptionsExpiry() As Date
        Get
            OptionsExpiry = mvarOptionsExpiry
        End Get
        Set(ByVal value As Date)
            mvarOptionsExpiry = value
        End Set
    End Property
    Public Property OptionsIssued() As Double
        Get
            OptionsIssued = mvarOptionsIssued
        End Get
        Set(ByVal value As Double)
            mvarOptionsIssued = value
        End Set
    End Property
    Public Property SizerPositionValue() As Double
        Get
            SizerPositionValue = mvarSizerPositionValue
        End Get
        Set(ByVal value As Double)
            mvarSizerPositionValue = value
        End Set
    End Property
    Public Property SizerPositionSize() As Double
        Get
            SizerPositionSize = mvarSizerPositionSize
        End Get
        Set(ByVal value As Double)
            mvarSizerPositionSize = value
        End Set
    End Property
    Public Property SizerTargetBuy() As Double
        Get
            SizerTargetBuy = mvarSizerTargetBuy
        End Get
        Set(ByVal value As Double)
            mvarSizerTargetBuy = value
        End Set
    End Property
    Public Property SizerStopLoss() As Double
        Get
            SizerStopLoss = mvarSizerStopLoss
        End Get
        Set(ByVal value As Double)
            mvarSizerStopLoss = value
        End Set
    End Property
    Public Property TargetBuy() As Double
        Get
            TargetBuy = mvarTargetBuy
        End Get
        Set(ByVal value As Double)
            mvarTargetBuy = value
        End Set
    End Property
    ''' <summary>
    ''' Percentage by which TargetSell exceeds TargetBuy, rounded to 2 places, or 0 if either is 0.
    ''' Example: a sell of 2.40 and a buy of 2.00 give (1.2 - 1) * 100 = 20.
    ''' </summary>
    Public ReadOnly Property TargetSellGapPercent() As Double
        Get
            If (mvarTargetSell <> 0) And (mvarTargetBuy <> 0) Then
                TargetSellGapPercent = System.Math.Round(((mvarTargetSell / mvarTargetBuy) - 1) * 100, 2)
            Else
                TargetSellGapPercent = 0
            End If
        End Get
    End Property
    Public Property BreakEven() As Double
        Get
            BreakEven = mvarBreakEven
        End Get
        Set(ByVal value As Double)
            mvarBreakEven = value
        End Set
    End Property
    Public Property StopLoss() As Double
        Get
            StopLoss = mvarStopLoss
        End Get
        Set(ByVal value As Double)
            mvarStopLoss = value
        End Set
    End Property
    Public Property QtyHeld() As Integer
        Get
            QtyHeld = mvarQtyHeld
        End Get
        Set(ByVal value As Integer)
            mvarQtyHeld = value
        End Set
    End Property
    Public Property Held() As Boolean
        Get
            Held = mvarHeld
        End Get
        Set(ByVal value As Boolean)
            mvarHeld = value
        End Set
    End Property
    Public Property TotalPaid() As Double
        Get
            TotalPaid = mvarTotalPaid
        End Get
        Set(ByVal value As Double)
            mvarTotalPaid = value
        End Set
    End Property
    Public ReadOnly Property AutoQtyHeld() As Integer
        Get
            AutoQtyHeld = mvarAutoQtyHeld
        End Get
    End Property
    Public ReadOnly Property AutoTotalPaid() As Double
        Get
            AutoTotalPaid = mvarAutoTotalPaid
        End Get
    End Property
    Public ReadOnly Property AutoTotalDivs() As Double
        Get
            AutoTotalDivs = mvarAutoTotalDivs
        End Get
    End Property
    Public ReadOnly Property AutoPaidEach() As Double
        Get
            AutoPaidEach = mvarAutoPaidEach
        End Get
    End Property
    Public ReadOnly Property ActualCostOfSold() As Double
        Get
            ActualCostOfSold = mvarActualCostOfSold
        End Get
    End Property
    Public ReadOnly Property AutoNetProfit() As Double
        Get
            AutoNetProfit = mvarAutoNetProfit
        End Get
    End Property
    ''' <summary>
    ''' Average price per share from the settable TotalPaid and QtyHeld, or 0 when nothing is held.
    ''' Right after a recalculation it equals AutoPaidEach before that value's rounding.
    ''' </summary>
    Public ReadOnly Property Paid() As Double
        Get
            If QtyHeld = 0 Then
                Paid = 0
            Else
                Paid = TotalPaid / QtyHeld
            End If
        End Get
    End Property
    Public Property TargetSell() As Double
        Get
            TargetSell = mvarTargetSell
        End Get
        Set(ByVal value As Double)
            mvarTargetSell = value
        End Set
    End Property
    Public Property Rating() As Integer
        Get
            Rating = mvarRating
        End Get
        Set(ByVal value As Integer)
            mvarRating = value
        End Set
    End Property
    Public Property CapSize() As Integer
        Get
            CapSize = mvarCapSize
        End Get
        Set(ByVal value As Integer)
            mvarCapSize = value
        End Set
    End Property
    ''' <summary>
    ''' An empty value falls back to the stock code held at that moment, so StockCode must be set
    ''' first for the fallback to carry a code.
    ''' </summary>
    Public Property Title() As String
        Get
            Title = mvarTitle
        End Get
        Set(ByVal value As String)
            If value = "" Then
                mvarTitle = mvarStockCode
            Else
                mvarTitle = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Trims and upper-cases, so " abc " is stored as "ABC". Ticker writes the same field the same
    ''' way, and a Nothing value throws at Trim.
    ''' </summary>
    Public Property StockCode() As String
        Get
            StockCode = mvarStockCode
        End Get
        Set(ByVal value As String)
            value = UCase(value.Trim)
            mvarStockCode = value
        End Set
    End Property
    Public Property Deleted() As Boolean

        Set(ByVal value As Boolean)
            mvarDeleted = value
        End Set
        Get
            Return mvarDeleted
        End Get
    End Property
    Public Property Ticker() As String
        Get
            Ticker = mvarStockCode
        End Get
        Set(ByVal value As String)
            value = UCase(value.Trim)
            mvarStockCode = value
        End Set
    End Property
    Public Property Comments() As String
        Get
            Comments = mvarComments
        End Get
        Set(ByVal value As String)
            mvarComments = value
        End Set
    End Property
    ''' <summary>
    ''' Upper-cases and then trims. DataAsXML leaves out an empty sector or one of "-".
    ''' </summary>
    Public Property Sector() As String
        Get
            Sector = mvarSector
        End Get
        Set(ByVal value As String)
            value = Trim(UCase(value))
            mvarSector = value
        End Set
    End Property
    Public Property StopLossFormula() As String
        Get
            StopLossFormula = mvarStopLossFormula
        End Get
        Set(ByVal value As String)
            mvarStopLossFormula = value
        End Set
    End Property
    Public Property OptionsType() As String
        Get
            OptionsType = mvarOptionsType
        End Get
        Set(ByVal value As String)
            mvarOptionsType = value
        End Set
    End Property
    ''' <summary>
    ''' Random.Next(1, 100000) yields 1 to 99999, and it draws again until the value is not already
    ''' a transaction key.
    ''' </summary>
    Private Function RandomID() As Integer
        Dim ida As Integer
        Do
            ida = New Random().Next(1, 100000)
        Loop While colTrans.Contains(CStr(ida))
        Return ida
    End Function
    ''' <summary>
    ''' Last closing price and its date. Each is written to XML only when it holds a value.
    ''' </summary>
    Private mvarLastClose As Double
    Private mvarLastDate As Date
    Public Property LastClose() As Double
        Get
            LastClose = mvarLastClose
        End Get
        Set(value As Double)
            mvarLastClose = value
        End Set
    End Property
    Public Property LastDate() As Date
        Get
            LastDate = mvarLastDate
        End Get
        Set(value As Date)
            mvarLastDate = value
        End Set
    End Property
    Public Property FixedScale() As Boolean
        Get
            FixedScale = mvarFixedScale
        End Get
        Set(value As Boolean)
            mvarFixedScale = value
        End Set
    End Property
    Public Property FixedLowerScale() As Double
        Get
            FixedLowerScale = mvarFixedLowerScale
        End Get
        Set(value As Double)
            mvarFixedLowerScale = value
        End Set
    End Property
    Public Property FixedUpperScale() As Double
        Get
            FixedUpperScale = mvarFixedUpperScale
        End Get
        Set(value As Double)
            mvarFixedUpperScale = value
        End Set
    End Property

    ''' <summary>
    ''' Serialises the company as a tab-indented COMPANY element. Most scalar fields are written
    ''' only when they are nonzero or non-empty, so a reader must treat a missing tag as zero or
    ''' empty. Any exception is logged, and an empty string is returned.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim xmlstr As New StringBuilder
        Dim i As Integer

        Try
            xmlstr.AppendLine(vbTab & "<COMPANY>")
            xmlstr.AppendLine(vbTab & vbTab & cXML.Enclose(mvarStockCode, "<Ticker>", "</Ticker>"))
            ' A sector of "-" is treated like no sector and left out.
            If mvarSector <> "" And mvarSector <> "-" Then xmlstr.AppendLine(vbTab & vbTab & cXML.Enclose(mvarSector, "<Sector>", "</Sector>"))
            If mvarStopLossFormula <> "" Then xmlstr.AppendLine(vbTab & vbTab & cXML.Enclose(mvarStopLossFormula, "<StopLossFormula>", "</StopLossFormula>"))
            xmlstr.AppendLine(vbTab & vbTab & cXML.Enclose(mvarTitle, "<Title>", "</Title>"))
            ' Both "0" and "" leave OptionsType out.
            If mvarOptionsType <> "0" And mvarOptionsType <> "" Then xmlstr.AppendLine(vbTab & vbTab & cXML.Enclose(mvarOptionsType, "<OptionsType>", "</OptionsType>"))
            If mvarComments <> "" Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseCData(mvarComments, "<Comments>", "</Comments>"))
            ' Whenever QtyHeld is nonzero, writing the Held tag also sets mvarHeld True as a side
            ' effect.
            If mvarQtyHeld <> 0 Then
                mvarHeld = True
                xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseBool(mvarHeld, "<Held>", "</Held>"))
            End If
            If WatchCount() > 0 Then
                xmlstr.AppendLine(vbTab & vbTab & "<WATCHLISTS>")
                ' Memberships are written by 1-based position, each as its Integer ID.
                For i = 1 To WatchCount()
                    xmlstr.AppendLine(vbTab & vbTab & vbTab & cXML.EncloseInt(WatchID(i), "<WATCHID>", "</WATCHID>"))
                Next
                xmlstr.AppendLine(vbTab & vbTab & "</WATCHLISTS>")
            End If
            If IndexCount() > 0 Then
                xmlstr.AppendLine(vbTab & vbTab & "<INDEXES>")
                For i = 1 To IndexCount()
                    xmlstr.AppendLine(vbTab & vbTab & vbTab & cXML.EncloseInt(mvarInIndex(i), "<ININDEX>", "</ININDEX>"))
                Next
                xmlstr.AppendLine(vbTab & vbTab & "</INDEXES>")
            End If
            If TranCount > 0 Then
                xmlstr.AppendLine(vbTab & vbTab & "<TRANS>")
                ' Transactions are written in stored date order, each through its own DataAsXML.
                For i = 1 To TranCount
                    xmlstr.AppendLine(TranByIndex(i).DataAsXML)
                Next
                xmlstr.AppendLine(vbTab & vbTab & "</TRANS>")
            End If
            If LineCount > 0 Then
                xmlstr.AppendLine(vbTab & vbTab & "<LINES>")
                For i = 1 To LineCount
                    ' Lines flagged Deleted are dropped here, so they are gone after the next
                    ' load.
                    If Line(i).Deleted = False Then
                        xmlstr.AppendLine(Line(i).DataAsXML)
                    End If
                Next
                xmlstr.AppendLine(vbTab & vbTab & "</LINES>")
            End If
            ' A date is written only when it is later than the OLE Automation zero date. An unset
            ' Date is earlier than that and is skipped.
            If mvarExDivDate > Date.FromOADate(0) Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseDate(mvarExDivDate, "<ExDivDate>", "</ExDivDate>"))
            If mvarExDivDate2 > Date.FromOADate(0) Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseDate(mvarExDivDate2, "<ExDivDate2>", "</ExDivDate2>"))
            If mvarOptionsExpiry > Date.FromOADate(0) Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseDate(mvarOptionsExpiry, "<OptionsExpiry>", "</OptionsExpiry>"))
            If mvarLastDate.ToOADate <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseDate(mvarLastDate, "<LastDate>", "</LastDate>"))

            If mvarRating <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseInt(mvarRating, "<Rating>", "</Rating>"))
            If mvarQtyHeld <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseInt(mvarQtyHeld, "<QtyHeld>", "</QtyHeld>"))
            If mvarCapSize <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseInt(mvarCapSize, "<CapSize>", "</CapSize>"))

            If mvarTargetSell <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarTargetSell, "<SellAt>", "</SellAt>"))
            If mvarStopLoss <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarStopLoss, "<StopLoss>", "</StopLoss>"))
            If mvarTargetBuy <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarTargetBuy, "<TargetBuy>", "</TargetBuy>"))
            If mvarBreakEven <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarBreakEven, "<BreakEven>", "</BreakEven>"))
            If mvarTotalPaid <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarTotalPaid, "<TotalPaid>", "</TotalPaid>"))
            If mvarYield <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarYield, "<Yield>", "</Yield>"))
            If mvarNTA <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarNTA, "<NTA>", "</NTA>"))
            If mvarDividend <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarDividend, "<Dividend>", "</Dividend>"))
            If mvarDividend2 <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarDividend2, "<Dividend2>", "</Dividend2>"))
            If mvarEarnings <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarEarnings, "<Earnings>", "</Earnings>"))
            If mvarPE <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarPE, "<PE>", "</PE>"))
            If mvarCGVI <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarCGVI, "<CGVI>", "</CGVI>"))

            If mvarOptionsExercise <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarOptionsExercise, "<OptionsExercise>", "</OptionsExercise>"))
            If mvarOptionsIssued <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarOptionsIssued, "<OptionsIssued>", "</OptionsIssued>"))
            If mvarROE <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarROE, "<ROE>", "</ROE>"))
            If mvarEPSGrowth <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarEPSGrowth, "<EPSGrowth>", "</EPSGrowth>"))
            If mvarDebtEquity <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarDebtEquity, "<DebtEquity>", "</DebtEquity>"))

            If mvarLastNTA <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarLastNTA, "<LastNTA>", "</LastNTA>"))

            If mvarIssuedShares <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarIssuedShares, "<IssuedShares>", "</IssuedShares>"))
            If mvarLastClose <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarLastClose, "<LastClose>", "</LastClose>"))
            If mvarBreakevenMultiplier <> 0 Then xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarBreakevenMultiplier, "<BreakevenMultiplier>", "</BreakevenMultiplier>"))
            ' The three fixed-scale fields are always written, even when the flag is off or the
            ' values are zero.
            xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseBool(mvarFixedScale, "<FixedScale>", "</FixedScale>"))
            xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarFixedLowerScale, "<FixedLowerScale>", "</FixedLowerScale>"))
            xmlstr.AppendLine(vbTab & vbTab & cXML.EncloseFloat(mvarFixedUpperScale, "<FixedUpperScale>", "</FixedUpperScale>"))
            xmlstr.Append(vbTab & "</COMPANY>")
            DataAsXML = xmlstr.ToString
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            DataAsXML = ""
        End Try

    End Function

    ''' <summary>
    ''' Fills the company from one COMPANY fragment. Scalars go straight into the backing fields,
    ''' which bypasses setter trimming and the Title fallback. Watchlists, indexes, transactions and
    ''' lines are then added, and holdings are recalculated to today. It returns True only if no
    ''' exception occurred; on an exception the fields already read stay set.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim RetVal As Boolean = False
        Dim cTran As clsTran
        Dim cLine As clsLine
        ' Existing transactions, lines and memberships are not cleared first, so loading into a
        ' populated object adds to what is already there.
        Try
            Dim i As Integer
            mvarStockCode = cXML.ExtractBetweenTags(XMLData, "<Ticker>", "</Ticker>")
            mvarSector = cXML.ExtractBetweenTags(XMLData, "<Sector>", "</Sector>")
            mvarStopLossFormula = cXML.ExtractBetweenTags(XMLData, "<StopLossFormula>", "</StopLossFormula>")
            mvarTitle = cXML.ExtractBetweenTags(XMLData, "<Title>", "</Title>")
            mvarOptionsType = cXML.ExtractBetweenTags(XMLData, "<OptionsType>", "</OptionsType>")
            mvarComments = cXML.ExtractCData(XMLData, "<Comments>", "</Comments>")


            mvarDividend = cXML.ExtractFloat(XMLData, "<Dividend>", "</Dividend>")
            mvarDividend2 = cXML.ExtractFloat(XMLData, "<Dividend2>", "</Dividend2>")
            mvarEarnings = cXML.ExtractFloat(XMLData, "<Earnings>", "</Earnings>")
            mvarPE = cXML.ExtractFloat(XMLData, "<PE>", "</PE>")
            mvarCGVI = cXML.ExtractFloat(XMLData, "<CGVI>", "</CGVI>")
            mvarTargetSell = cXML.ExtractFloat(XMLData, "<SellAt>", "</SellAt>")
            mvarStopLoss = cXML.ExtractFloat(XMLData, "<StopLoss>", "</StopLoss>")
            mvarTargetBuy = cXML.ExtractFloat(XMLData, "<TargetBuy>", "</TargetBuy>")
            mvarBreakEven = cXML.ExtractFloat(XMLData, "<BreakEven>", "</BreakEven>")
            ' TotalPaid, QtyHeld and Held read here are replaced by the RecalcHoldings call at the
            ' end of a successful load.
            mvarTotalPaid = cXML.ExtractFloat(XMLData, "<TotalPaid>", "</TotalPaid>")
            mvarYield = cXML.ExtractFloat(XMLData, "<Yield>", "</Yield>")
            mvarNTA = cXML.ExtractFloat(XMLData, "<NTA>", "</NTA>")
            mvarOptionsExercise = cXML.ExtractFloat(XMLData, "<OptionsExercise>", "</OptionsExercise>")
            mvarOptionsIssued = cXML.ExtractFloat(XMLData, "<OptionsIssued>", "</OptionsIssued>")
            mvarROE = cXML.ExtractFloat(XMLData, "<ROE>", "</ROE>")
            mvarEPSGrowth = cXML.ExtractFloat(XMLData, "<EPSGrowth>", "</EPSGrowth>")
            mvarDebtEquity = cXML.ExtractFloat(XMLData, "<DebtEquity>", "</DebtEquity>")

            mvarLastNTA = cXML.ExtractFloat(XMLData, "<LastNTA>", "</LastNTA>")
            mvarIssuedShares = cXML.ExtractFloat(XMLData, "<IssuedShares>", "</IssuedShares>")
            mvarLastClose = cXML.ExtractFloat(XMLData, "<LastClose>", "</LastClose>")
            mvarLastDate = cXML.ExtractDate(XMLData, "<LastDate>", "</LastDate>")

            mvarBreakevenMultiplier = cXML.ExtractFloat(XMLData, "<BreakevenMultiplier>", "</BreakevenMultiplier>")
            mvarRating = cXML.ExtractInt(XMLData, "<Rating>", "</Rating>")
            mvarQtyHeld = cXML.ExtractInt(XMLData, "<QtyHeld>", "</QtyHeld>")
            mvarCapSize = cXML.ExtractInt(XMLData, "<CapSize>", "</CapSize>")
            mvarExDivDate = cXML.ExtractDate(XMLData, "<ExDivDate>", "</ExDivDate>")
            mvarExDivDate2 = cXML.ExtractDate(XMLData, "<ExDivDate2>", "</ExDivDate2>")
            mvarOptionsExpiry = cXML.ExtractDate(XMLData, "<OptionsExpiry>", "</OptionsExpiry>")
            mvarHeld = cXML.ExtractBool(XMLData, "<Held>", "</Held>")
            mvarFixedScale = cXML.ExtractBool(XMLData, "<FixedScale>", "</FixedScale>")
            mvarFixedLowerScale = cXML.ExtractFloat(XMLData, "<FixedLowerScale>", "</FixedLowerScale>")
            mvarFixedUpperScale = cXML.ExtractFloat(XMLData, "<FixedUpperScale>", "</FixedUpperScale>")

            ' One array is reused for all four lists. An entry without the opening tag, checked
            ' case-insensitively, is skipped.
            Dim cary(0) As String
            cXML.ExtractXMLArray(XMLData, "<WATCHLISTS>", "</WATCHLISTS>", "</WATCHID>", cary)
            For i = 0 To cary.Length - 1
                If InStr(1, cary(i), "<WATCHID>", CompareMethod.Text) > 0 Then
                    ' AddToWatchByID ignores repeats, so a duplicate ID in the XML collapses to
                    ' one membership.
                    AddToWatchByID(cXML.ExtractInt(cary(i), "<WATCHID>", "</WATCHID>"))
                End If
            Next
            cXML.ExtractXMLArray(XMLData, "<INDEXES>", "</INDEXES>", "</ININDEX>", cary)
            For i = 0 To cary.Length - 1
                If InStr(1, cary(i), "<ININDEX>", CompareMethod.Text) > 0 Then
                    InIndex(cXML.ExtractInt(cary(i), "<ININDEX>", "</ININDEX>")) = True
                End If
            Next
            cXML.ExtractXMLArray(XMLData, "<TRANS>", "</TRANS>", "</TRAN>", cary)

            ' Transactions are added without recalculation and placed in date order by AddTrans. A
            ' transaction whose ID is already a key is logged inside AddTrans and dropped, and the
            ' load carries on.
            For i = 0 To cary.Length - 1
                If InStr(1, cary(i), "<TRAN>", CompareMethod.Text) > 0 Then
                    cTran = New clsTran
                    cTran.CreateFromXML(cary(i))
                    AddTrans(cTran, True)
                End If
            Next

            ' Lines go through AddLine, so PeakPrice and TroughPrice are restored from the peak
            ' and trough lines.
            cXML.ExtractXMLArray(XMLData, "<LINES>", "</LINES>", "</LINE>", cary)
            For i = 0 To cary.Length - 1
                If InStr(1, cary(i), "<LINE>", CompareMethod.Text) > 0 Then
                    cLine = New clsLine
                    cLine.CreateFromXML(cary(i))
                    AddLine(cLine)
                End If
            Next
            ' This single recalculation sets the Auto totals, QtyHeld, TotalPaid and Held from the
            ' loaded transactions dated up to today.
            RecalcHoldings(Now.Date)
            RetVal = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return RetVal
    End Function

End Class
