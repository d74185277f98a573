' Shows the holdings as of a chosen date in the ListSummary list, plus each held company's parcels
' in ListParcels. Each company gets a row with quantity, average cost, price, profit percentage,
' cost, value and profit, and a totals row follows. ShowBasicHoldings does the work and runs on
' load, on Apply (after CurrentDate is taken from the date picker), from the refresh menu, and on
' timer ticks when FCVar.cCo.LastChange has moved. During each fill it gathers the portfolio codes
' of held companies into colPortfolioNumbers, which FillPortfolioCombo copies into the combo.
' Report and export menu items route their Progress events to the status strip, and column clicks
' drive lvwColumnSorter.
Option Strict On
Option Explicit On

Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours

Public Class frmHoldings
#Region "Variables"

   ''' <summary>
   ''' Keys the totals row so each refresh can find it, remove it and add it again after the company
   ''' rows.
   ''' </summary>
   Const TotalLIKey As String = "@@@Totals@@@"
   ''' <summary>
   ''' Set up for ListParcels on load, then used on each refresh to append every held company's
   ''' parcels.
   ''' </summary>
   Dim cTrans As New clsTransactions
   ''' <summary>
   ''' Date the holdings are valued at: today on load, or the picker's date after Apply.
   ''' </summary>
   Dim CurrentDate As Date
   ''' <summary>
   ''' Each code is stored with itself as key, so Contains can reject duplicates. It is cleared at
   ''' the start of every refresh.
   ''' </summary>
   Dim colPortfolioNumbers As New Collection
#End Region

   ''' <summary>
   ''' One sorter is kept for the form's life so the chosen column and direction survive refreshes.
   ''' </summary>
   Dim lvwColumnSorter As New clsListViewSort

   Private Sub cmdOK_Click()
      Me.Hide()
      cDelay.DoEvents()
   End Sub
   Private Sub cmdRefresh_Click() Handles cmdApply.Click
      ' Only the date part is kept, so the comparisons with Now.Date in ShowBasicHoldings match
      ' when today is picked.
      CurrentDate = CDate(DateTimePicker1.Value).Date
      If FCVar.Registered Then
         ShowBasicHoldings()
      End If
   End Sub

   Private Sub frmHoldings_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      ' Saved under the "Holdings" name, which the Load handler reads back.
      FCVar.cProgramSettingsW.StoreWindowSettings("Holdings", Me)
      cSettingsW.StoreColumnSettings("Holdings", ListSummary)
   End Sub

   Private Sub frmHoldings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      If FCVar.Registered Then

         Try
            DateTimePicker1.Value = Now.Date
            ' Restores the layout saved when the form closed.
            FCVar.cProgramSettingsW.ReadWindowSettings("Holdings", Me, True)
            cSettingsW.ReadColumnSettings("Holdings", ListSummary)
            With cTrans
               .SetupListView(ListParcels)
            End With

         Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
         End Try

         ' Shown before the fill, so the form is visible while rows and progress text appear.
         Me.Show()

         ' Kept in its own Try, so a failure while restoring settings above does not stop the list
         ' from being filled.
         Try
            CurrentDate = Now.Date
            ShowBasicHoldings()
         Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
         End Try
         FillPortfolioCombo()
      End If
   End Sub

   Private Sub TransactionListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransactionListToolStripMenuItem.Click
      ' Every report and export handler follows this pattern: it creates the worker and routes its
      ' Progress event to the status strip before running it.
      Dim cPrint As New clsPrintTrans
      AddHandler cPrint.Progress, AddressOf Me.Progress
      cPrint.PrintTrans()
   End Sub
   Private Sub DividendsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DividendsToolStripMenuItem.Click
      Dim cPrint As New clsPrintDividends
      AddHandler cPrint.Progress, AddressOf Me.Progress
      cPrint.PrintDivs()
   End Sub
   Private Sub HoldingsSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoldingsSummaryToolStripMenuItem.Click
      Dim cPrint As New clsPrintHoldings
      AddHandler cPrint.Progress, AddressOf Me.Progress
      cPrint.PrintHoldings()
   End Sub
   Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListSummary.SelectedIndexChanged
   End Sub

   Private Sub ExportHoldingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportHoldingsToolStripMenuItem.Click
      Dim cExport As New clsExportHoldings
      AddHandler cExport.Progress, AddressOf Me.Progress
      cExport.ExportHoldings()
   End Sub

   Private Sub ProfitAndLossReprtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfitAndLossReprtToolStripMenuItem.Click
      Dim cPrintPL As New clsPrintPL

      AddHandler cPrintPL.Progress, AddressOf Me.Progress
      cPrintPL.PLReport()

   End Sub

   ''' <summary>
   ''' Pumps messages after setting the text, so the label repaints during long reports.
   ''' </summary>
   Private Sub Progress(ProgressString As String)
      tssProgress.Text = ProgressString
      cDelay.DoEvents()
   End Sub
   ''' <summary>
   ''' Returns True after a complete fill and False if an exception is caught. When the program is
   ''' not registered it exits at once and returns the default False.
   ''' </summary>
   Private Function ShowBasicHoldings() As Boolean
      Dim cLI As ListViewItem
      Dim TotalCost As Double
      Dim TotalValue As Double
      Dim sPrice As Double
      Dim cEODDB As clsEODDB
      Dim ProfitPct As Double

      If Not FCVar.Registered Then Exit Function

      ' Stopped so a tick cannot start a nested fill through the DoEvents calls below. It restarts
      ' only after a successful pass.
      TimerRefresh.Stop()

      cSubs.BusyMouse()
      tssProgress.Text = "Filling current holdings"
      cDelay.DoEventsForced()

      cEODDB = New clsEODDB

      colPortfolioNumbers.Clear()

      ' Detached while rows are added and edited, and reattached once the totals row is in place.
      ListSummary.ListViewItemSorter = Nothing

      ' Parcels are rebuilt from scratch each time, but summary rows are updated in place by stock
      ' code.
      ListParcels.Items.Clear()
      Try

         For Each cCo As clsCompany In FCVar.cCo

            ' Quantities and costs are worked out as of CurrentDate, then put back to today
            ' further down.
            cCo.RecalcHoldings(CurrentDate)

            ' A company with no positive quantity loses its existing summary row and adds no
            ' portfolio codes.
            If cCo.AutoQtyHeld > 0 Then

               'Add to list of portfolio Nos
               For Each cTran As clsTran In cCo.colTrans
                  If colPortfolioNumbers.Contains(cTran.PortfolioCode) = False Then
                     colPortfolioNumbers.Add(cTran.PortfolioCode, cTran.PortfolioCode)
                  End If
               Next

               ' For today the cached LastClose is used, and it is loaded first if it is still
               ' zero. For a past date the close comes from the first EOD price on or before that
               ' date.
               If CurrentDate = Now.Date Then
                  If cCo.LastClose = 0.0# Then
                     ReadLastPriceIntoCompany(cCo.Ticker)
                  End If
                  sPrice = cCo.LastClose
               Else
                  sPrice = cEODDB.FirstPriceOnOrBefore(cCo.Ticker, CurrentDate).Close
               End If

               tssProgress.Text = "Filling " & cCo.Ticker

               Dim QuantityHeld As Double = cCo.AutoQtyHeld
               Dim TotalPaid As Double = cCo.TotalPaid

               TotalValue += cCo.AutoQtyHeld * sPrice
               TotalCost += cCo.AutoTotalPaid

               ' A new row gets one blank subitem per column on top of its own text. Indexes 1 to
               ' 8 are written below, so the list needs at least eight columns.
               If ListSummary.Items.ContainsKey(cCo.StockCode) Then
                  cLI = ListSummary.Items(cCo.StockCode)
               Else
                  cLI = ListSummary.Items.Add(cCo.StockCode, cCo.StockCode, "")
                  For Each c As ColumnHeader In ListSummary.Columns
                     cLI.SubItems.Add("")
                  Next
               End If

               cLI.SubItems.Item(1).Text = CStr(cCo.AutoQtyHeld)

               ' Average cost per unit, for example 1500 paid for 300 held gives 5.000. The
               ' quantity is known to be above zero here.
               cLI.SubItems.Item(2).Text = Format(cCo.AutoTotalPaid / cCo.AutoQtyHeld, "0.000")

               cLI.SubItems.Item(3).Text = MyRound(sPrice)

               ' With zero cost the percentage is fixed at 100 rather than passed to
               ' cMath.Percentage.
               If cCo.AutoTotalPaid = 0.0# Then
                  ProfitPct = 100.0#
               Else
                  ProfitPct = cMath.Percentage(CDbl(cCo.AutoQtyHeld * sPrice), cCo.AutoTotalPaid) * 100.0#
               End If
               cLI.SubItems.Item(4).Text = Format(ProfitPct, "0.00") & "%"
               cLI.SubItems.Item(5).Text = Format(cCo.AutoTotalPaid, "0")
               cLI.SubItems.Item(6).Text = Format(cCo.AutoQtyHeld * sPrice, "0")

               ' Green when value is at least cost. For example, cost 1500 and 300 × 5.20 = 1560
               ' gives a green row with a profit of 60 in column 7.
               If cCo.AutoTotalPaid <= cCo.AutoQtyHeld * sPrice Then
                  cLI.ForeColor = DarkGreenInk
               Else
                  cLI.ForeColor = DarkRedInk
               End If
               cLI.SubItems.Item(7).Text = Format(cCo.AutoQtyHeld * sPrice - cCo.AutoTotalPaid, "0")

               cLI.SubItems.Item(8).Text = ""

               With cTrans
                  ' Appends this company's parcels to ListParcels, valued at the same price as its
                  ' summary row.
                  .FillTransactionList(ListParcels, cCo, sPrice, False, True, CStr(-1))
                  cDelay.RegularDoEvents()
               End With
            ElseIf ListSummary.Items.ContainsKey(cCo.StockCode) Then
               ListSummary.Items.RemoveByKey(cCo.StockCode)
            End If

            ' Puts holdings back to today, so code reading the companies after this fill sees
            ' current quantities.
            If CurrentDate <> Now.Date Then
               cCo.RecalcHoldings(Now.Date)
            End If


         Next

         ' The old totals row is dropped and a fresh one is added with subitems in the same column
         ' order as the company rows. Column 8 is left out.
         If ListSummary.Items.ContainsKey(TotalLIKey) Then
            ListSummary.Items.RemoveByKey(TotalLIKey)
         End If
         cLI = ListSummary.Items.Add(TotalLIKey, "Totals", "")
         cLI.SubItems.Add("")
         cLI.SubItems.Add("")
         cLI.SubItems.Add("")
         cLI.SubItems.Add(Format(cMath.Percentage(TotalValue, TotalCost) * 100.0#, "0.00") & "%") '--P/L pct
         cLI.SubItems.Add(Format(TotalCost, "0")) 'Total cost
         cLI.SubItems.Add(Format(TotalValue, "0")) 'Total value
         cLI.SubItems.Add(Format(TotalValue - TotalCost, "0")) 'profit
         If TotalCost <= TotalValue Then
            cLI.ForeColor = DarkGreenInk
         Else
            cLI.ForeColor = DarkRedInk
         End If
         tssProgress.Text = ""
         ShowBasicHoldings = True
         ' Reattaching the sorter applies the user's last chosen order to the refreshed rows.
         ListSummary.ListViewItemSorter = lvwColumnSorter
         FillPortfolioCombo()

         TimerRefresh.Start()

      Catch ex As Exception
         ShowBasicHoldings = False
         cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
         MsgBox(ex.Message)
      End Try

      cSubs.NormalMouse()

   End Function

   Private Sub ExportHoldingsGFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportHoldingsGFormatToolStripMenuItem.Click
      Try
         Dim cExportHoldingsG As New clsExportHoldingsG

         AddHandler cExportHoldingsG.Progress, AddressOf Me.Progress
         cExportHoldingsG.ExportHoldingsG()
      Catch ex As Exception
         cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
      End Try
   End Sub
   Private Sub CapitalGainsReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CapitalGainsReportToolStripMenuItem.Click
      Try
         Dim cPrintCapGains As New clsPrintCapGains

         AddHandler cPrintCapGains.Progress, AddressOf Me.Progress
         cPrintCapGains.CGReport()
      Catch ex As Exception
         cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
      End Try
   End Sub

   Private Sub MonthlySummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlySummaryToolStripMenuItem.Click
      Try
         Dim cPrintMonthly As New clsPrintMonthly

         AddHandler cPrintMonthly.Progress, AddressOf Me.Progress
         cPrintMonthly.MonthlyReport()
      Catch ex As Exception
         cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
      End Try
   End Sub
   
   Private Sub FillPortfolioCombo()
      ' Rebuilt in the collection's insertion order, and the first code is selected when any
      ' exist.
      cmbPortfolio.Items.Clear()
      Try
         For Each str As String In colPortfolioNumbers
            cmbPortfolio.Items.Add(str)
         Next
         If cmbPortfolio.Items.Count > 0 Then
            cmbPortfolio.SelectedIndex = 0
         End If
      Catch ex As Exception
         cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
      End Try
   End Sub
   
   Private Sub RefreshListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshListToolStripMenuItem.Click
      ShowBasicHoldings()
   End Sub
   ''' <summary>
   ''' Last LastChange value seen by the timer. It starts at the Date default, so the first tick
   ''' refreshes unless LastChange still holds that default.
   ''' </summary>
   Private j As Date
   Private Sub TimerRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick
      If FCVar.Registered Then
         ' Refreshes only when the company collection reports a change since the previous tick.
         If FCVar.cCo.LastChange <> j Then
            j = FCVar.cCo.LastChange
            ShowBasicHoldings()
         End If
      End If
   End Sub

   Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

   End Sub

   ''' <summary>
   ''' Clicking the same column again reverses the direction, while a new column always starts
   ''' ascending.
   ''' </summary>
   Private Sub ListSummary_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListSummary.ColumnClick
      ' Determine whether the column is the same as the last column clicked.
      If e.Column = lvwColumnSorter.SortColumn Then
         ' Reverse the current sort direction for this column.
         If lvwColumnSorter.Order = SortOrder.Ascending Then
            lvwColumnSorter.Order = SortOrder.Descending
         Else
            lvwColumnSorter.Order = SortOrder.Ascending
         End If
      Else
         ' Set the column number that is to be sorted; default to ascending.
         lvwColumnSorter.SortColumn = e.Column
         lvwColumnSorter.Order = SortOrder.Ascending
      End If

      ' Perform the sort with these new sort options.
      ListSummary.Sort()
   End Sub
End Class
