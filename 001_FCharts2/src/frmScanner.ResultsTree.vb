' Runs a formula scan over the company list and sorts each company into a results tree by match
' type and turnover size, while building a CSV log of signal dates and prices. SetupTree must
' build the keyed heading nodes first, because AddCompany and Summarise look nodes up by keys such
' as "0_HEADING_B" and "0_HEADING_BC". For each ticker, SortIntoWatchLists loads prices, asks the
' price object for a rating, sets the company's CapSize and Rating, and hands the result to
' AddCompany, which bumps a counter kept in the parent node's Tag. Summarise turns those Tag
' counters into heading captions, every 25 companies and again at the end. The watchlists to scan
' come from colScanWatch, which ReadWatchIDToScan fills from settings.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Imports System.Collections.Generic
Imports LibLorbeto.SJFile
Imports LibLorbeto.cColours.modColours
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals
Imports FlatDB
Partial Public Class frmScanner
	Inherits System.Windows.Forms.Form
	'UPGRADE_NOTE: DefInt A-Z statement was removed. Variables were explicitly declared as type Integer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD8E2-1A26-403F-9D84-04E4C6B89664"'

	Private Sub SortIntoWatchLists(ByVal Intraday As Boolean, ByVal Freq As eFrequency, ByVal DateCutoff As Date, ByVal SaveIndicators As Boolean, ByVal LastDayOnly As Boolean, ByVal bShowGainUsingTypical As Boolean)

		'this sub is quite confusing at the moment because the rating system applied in
		'frmAppDesc is different to the one used here (well, it's complimentary, but I forgot
		'to take that into account at the start). It's a bit irrelevant as long as it works now

		On Error GoTo L0

		Dim i As Integer
		Dim sTicker As String

		Dim bDoStock As Boolean
		Dim cCompany As clsCompany
		Dim Included As Boolean
		Dim IncludedTextA As String
		Dim IncludedTextC As String
		Dim IncludedTextD As String
		Dim IncludedTextE As String
		Dim thisRating As Integer

		Dim sScanFileName As String

		Dim sMessage As String
		Dim fTurnover As Double
		Dim bIncluded As Boolean
		Dim bWroteSignal As Boolean
		Dim bInWatch As Boolean
		Dim iWatchID As Integer
		Dim wlItem As clsWatchListItem
		Dim SB As New System.Text.StringBuilder

		Dim BIGCAPLIMIT As Long
		Dim SmlCapLimit As Long
		Dim MidCapLimit As Long
		Dim ShortestScan As Integer
		Dim LongestScan As Integer

		Dim cCollWatch As clsCompanies
		Dim lTotalCo As Integer
		Dim idx As Integer

		Dim sIndexScanMessage As String

		Dim iRMatchCount As Integer
		Dim iBMatchCount As Integer
		Dim iCMatchCount As Integer
		Dim iXMatchCount As Integer
		Dim iZMatchCount As Integer


		' The size limits and ticker length bounds are read from settings before the scan, with
		' the shown numbers passed as the second argument; turnover is later compared against
		' these three limits in descending order.
		BIGCAPLIMIT = cSettings.sGet("BIGCAPLIMIT", 1500000)
		MidCapLimit = cSettings.sGet("MidCapLimit", 800000)
		SmlCapLimit = cSettings.sGet("SmlCapLimit", 500000)
		ShortestScan = cSettings.sGet("SHORTESTSCANCODE", 1)
		LongestScan = cSettings.sGet("LONGESTSCANCODE", 40)




		' Leaves before any UI change, file erase or rating reset when there are no companies to
		' scan.
		If cCo.Count = 0 Then Exit Sub

		Dim cPriceData As New clsPriceData
		Dim cDB As clsPriceDB
		' The database object is used only for the recent-data check on intraday prices;
		' cPriceData does the actual loading.
		If Intraday Then
			cDB = New clsIntradayDB
		Else
			cDB = New clsEODDB
		End If


		SimplifiedRatings = SimplifiedRatings

		sIndexScanMessage = ""

		Me.Text = "Scanning"


		' SCAN_IND.CSV receives indicator data per company when SaveIndicators is set, so it is
		' erased before the loop rather than per ticker.
		sScanFileName = Path.Combine(DATAPATH, "SCAN_IND.CSV")


		cLog.AddAction("Resetting existing ratings")
		cCo.ResetAllRatings()

		cLog.AddAction("Setting up formulae")

		' Registered scans use the user's entry and exit formulas, except that "Last day only"
		' forces an exit formula of "1 = 1"; otherwise the fixed SEFormula is used with the same
		' always-true exit.
		If Registered Then
			cPriceData.SetLongEntryFormula(txtFormula0.Text)
			If chkLastDayOnly.Checked Then
				cPriceData.SetLongExitFormula("1 = 1")
			Else
				cPriceData.SetLongExitFormula(txtFormula1.Text)
			End If
		Else
			cPriceData.SetLongEntryFormula(SEFormula)
			cPriceData.SetLongExitFormula("1 = 1")


		End If

		cLog.AddAction("Clearing previous logs")

		cFile.EraseFile(sScanFileName)


		cLog.AddAction("Adding stock codes")

		ProgressBar1.Value = 0
		lblProgress.Text = "Scanning"

		Included = False


		' An entry of "0" in colScanWatch means every company is scanned rather than only members
		' of the ticked watchlists.
		If colScanWatch.Contains("0") Then
			bDoStock = True
		Else
			bDoStock = False
		End If

		If Not bDoStock Then
			lblNotify.Text = "Only scanning watchlist(s) "
			For Each wlItem In cWLs
				If colScanWatch.Contains(wlItem.ID) Then
					lblNotify.Text = lblNotify.Text & wlItem.ID & ","
				End If
			Next
			' Drops the trailing comma left by the loop; if no list was added, it removes the
			' trailing space instead.
			If Len(lblNotify.Text) > 2 Then
				lblNotify.Text = lblNotify.Text.Substring(0, Len(lblNotify.Text) - 1)
			End If

		Else
			If Registered Then
				lblNotify.Text = "Scanning contents of all watchlists"
			End If
		End If

		cLog.AddAction(lblNotify.Text)


		If SaveIndicators Then cLog.AddAction("Also saving all indicator data")

		Included = True

		' The header's fourth column matches SignalPrice below, which picks the typical or the
		' close series from the same flag.
		If Registered Then
			If bShowGainUsingTypical Then
				SB.AppendLine("Match, Ticker, Date, Typical")
			Else
				SB.AppendLine("Match, Ticker, Date, Close")
			End If
		End If


		' The loop runs over cCollWatch, built from cCo, while the database written after the loop
		' is cCo itself.
		cCollWatch = New clsCompanies
		cCollWatch.CopyFrom(cCo, True)

		lTotalCo = cCollWatch.Count

		cLog.AddAction("Starting scan - " & lTotalCo & " tickers")

		ProgressBar1.Minimum = 0
		ProgressBar1.Maximum = lTotalCo

		For Each cCompany In cCollWatch

			i = i + 1

			bIncluded = False
			bWroteSignal = False
			thisRating = 0

			' After a cancel, the check at the bottom of the loop leaves the sub, so the database,
			' the results file and FinishedScan are all skipped.
			If CancelScan Then
				cLog.AddAction("Scan cancelled.")
			Else

				sTicker = Trim(cCompany.Ticker)

				' Deleted companies and tickers whose trimmed length falls outside
				' ShortestScan..LongestScan are skipped entirely and never reach the tree.
				If Not cCompany.Deleted And sTicker.Length >= ShortestScan And sTicker.Length <= LongestScan Then

					If bDoStock Then
						Included = True
					Else
						Included = False
						bInWatch = False
						' A company is included when it belongs to at least one ticked watchlist;
						' the first match ends the search.
						For Each iWatchID In colScanWatch
							If cCompany.InWatchByID(iWatchID) Then
								bInWatch = True
								Included = True
								Exit For
							End If
						Next

						If Not Included Then
							If Not bInWatch Then sIndexScanMessage = "Not in any of the ticked watchlists"
						End If

						If Included Then
							' A cutoff equal to FromOADate(-1) means no cutoff; the date check
							' only runs in the watchlist-only branch, never when every company is
							' scanned.
							If DateCutoff <> DateTime.FromOADate(-1) Then 'work this out
								If cPriceData.Intraday Then
									If cDB.LatestPrice(sTicker).DateOfTrade < DateCutoff Then
										Included = False
										sIndexScanMessage = "Price data not recent enough"
									End If
								Else
									' When no close is stored yet, the last price is read into the
									' company so LastDate is filled before it is compared.
									If cCompany.LastClose = 0 Then ReadLastPriceIntoCompany(cCompany.Ticker)
									If cCompany.LastDate < DateCutoff Then
										Included = False
										sIndexScanMessage = "Price data not recent enough"
									End If
								End If
							End If
						End If
					End If


					If Not Included Then
						cLog.AddAction("Not scanning " & sTicker & ": " & sIndexScanMessage)
					Else

						' One cPriceData object is reused for every ticker, so it is refreshed
						' before each load.
						cPriceData.ForceRefresh()

						' Weekly and monthly scans always load all data; daily and intraday scans
						' load everything only when LoadAllPrices is set, otherwise the current
						' Span.
						If Freq = eFrequency.pWEEK Or Freq = eFrequency.pMONTH Then
							cPriceData.LoadPrices(sTicker, Freq, eSpan.AllData)
						Else
							If LoadAllPrices Then
								If Intraday Then
									cPriceData.LoadPrices(sTicker, Freq, eSpan.AllIntraday)
								Else
									cPriceData.LoadPrices(sTicker, Freq, eSpan.AllData)
								End If
							Else
								cPriceData.LoadPrices(sTicker, Freq, Span)
							End If
						End If



						' With all prices requested and at most one daily or one-minute record,
						' the company gets Rating 1 and an "(NT)" row, and none of the rating
						' logic below runs for it.
						If (cPriceData.Frequency = eFrequency.pDAY Or cPriceData.Frequency = eFrequency.pONEMIN) And LoadAllPrices And cPriceData.Numberloaded <= 1 Then
							cCompany.Rating = 1
							bIncluded = True
							If Registered Then
								SB.AppendLine("(NT)," & cCompany.Ticker & " (Records Avail/Rqd)," & cPriceData.Numberloaded & ",X")
							End If
						Else

							' AbsoluteLastRecord is -1 when nothing loaded; a zero close or open
							' on the last record also skips rating, leaving thisRating at 0 so the
							' company lands under "Didn't match anything".
							If cPriceData.AbsoluteLastRecord > -1 Then

								If cPriceData.Close(cPriceData.AbsoluteLastRecord) <> 0 And cPriceData.Open(cPriceData.AbsoluteLastRecord) <> 0 Then

									'UPGRADE_WARNING: Couldn't resolve default property of object thisRating. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
									thisRating = cPriceData.DetermineRating(LastDayOnly)

									If Registered Then
										' The rows give the price the header names: typical or close.
										Dim SignalPrice() As Double = If(bShowGainUsingTypical, cPriceData.Typical, cPriceData.Close)
										' In last-day mode only an entry on the final record is
										' logged; otherwise every entry "(1)" and exit "(2)" from
										' record 2 onward is logged, followed by one "(LC)" row at
										' the last price when any signal was written.
										If LastDayOnly Then
											If cPriceData.LongEntry(cPriceData.AbsoluteLastRecord) Then
												SB.AppendLine("(1)," & cCompany.Ticker & "," & cDateSubs.ShortFormatDate(cPriceData.DateOfTrade(cPriceData.AbsoluteLastRecord)) & "," & SignalPrice(cPriceData.AbsoluteLastRecord))
											End If
										Else
											For idx = 2 To cPriceData.AbsoluteLastRecord
												If cPriceData.LongEntry(idx) Then
													SB.AppendLine("(1)," & cCompany.Ticker & "," & cDateSubs.ShortFormatDate(cPriceData.DateOfTrade(idx)) & "," & SignalPrice(idx))
													bWroteSignal = True
												End If
												If cPriceData.LongExit(idx) Then
													SB.AppendLine("(2)," & cCompany.Ticker & "," & cDateSubs.ShortFormatDate(cPriceData.DateOfTrade(idx)) & "," & SignalPrice(idx))
													bWroteSignal = True
												End If
											Next
											If bWroteSignal Then
												'buy and hold
												SB.AppendLine("(LC)," & cCompany.Ticker & "," & cDateSubs.ShortFormatDate(cPriceData.DateOfTrade(cPriceData.AbsoluteLastRecord)) & "," & SignalPrice(cPriceData.AbsoluteLastRecord))
											End If
										End If
									End If

									If Registered Then
										If SaveIndicators Then cPriceData.SaveIndicators(sScanFileName, False)
									End If

									' Turnover is MAVol times EMA3 on the last record; for example
									' 20000 × 60 = 1,200,000 falls between 800000 and 1500000 with
									' the shown limits, giving CapSize 5.
									If thisRating <> 0 Then

										'UPGRADE_WARNING: Couldn't resolve default property of object cPriceData.MAVol. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										fTurnover = cPriceData.MAVol()(cPriceData.AbsoluteLastRecord) * cPriceData.EMA3(cPriceData.AbsoluteLastRecord)

										If fTurnover >= BIGCAPLIMIT Then
											cCompany.CapSize = 1
										ElseIf fTurnover >= MidCapLimit Then
											cCompany.CapSize = 5
										ElseIf fTurnover >= SmlCapLimit Then
											cCompany.CapSize = 9
										Else
											cCompany.CapSize = 13
										End If

										' The stored Rating is CapSize plus the match rating, so a
										' mid-size company with thisRating 2 gets 5 + 2 = 7; with
										' simplified ratings it gets 1 + 2 = 3.
										If SimplifiedRatings = False Then
											cCompany.Rating = cCompany.CapSize
										Else
											cCompany.Rating = 1
										End If
										cCompany.Rating = cCompany.Rating + thisRating



									End If


								End If
							End If

							' Each label shows the latest company that matched that rating, and
							' the counters feed the progress text: rating 1 counts R, 2 counts B,
							' 3 counts C, 4 counts X, and anything else counts Z.
							If thisRating = 1 Then
								IncludedTextA = "[" & sTicker & "] " & Trim(cCompany.Title)
								If LoadAllPrices Then IncludedTextA = IncludedTextA & " (" & cPriceData.Numberloaded & " prices)"
								lblBuyTitle.Text = IncludedTextA
								iRMatchCount += 1
								cDelay.DoEvents()
							ElseIf thisRating = 2 Then
								IncludedTextC = "[" & sTicker & "] " & Trim(cCompany.Title)
								If LoadAllPrices Then IncludedTextC = IncludedTextC & " (" & cPriceData.Numberloaded & " prices)"
								lblSellTitle.Text = IncludedTextC
								iBMatchCount += 1
								cDelay.DoEvents()
							ElseIf thisRating = 3 Then
								IncludedTextD = "[" & sTicker & "] " & Trim(cCompany.Title)
								If LoadAllPrices Then IncludedTextD = IncludedTextD & " (" & cPriceData.Numberloaded & " prices)"
								lblHoldTitle.Text = IncludedTextD
								iCMatchCount += 1
								cDelay.DoEvents()
							ElseIf thisRating = 4 Then
								IncludedTextE = "[" & sTicker & "] " & Trim(cCompany.Title)
								If LoadAllPrices Then IncludedTextE = IncludedTextE & " (" & cPriceData.Numberloaded & " prices)"
								lblWaitTitle.Text = IncludedTextE
								iXMatchCount += 1
								cDelay.DoEvents()
							Else
								iZMatchCount += 1
							End If

							' The tree placement uses thisRating and CapSize, not cCompany.Rating;
							' CapSize is only updated for companies with a non-zero rating.
							AddCompany(thisRating, cCompany.CapSize, bIncluded, Trim(cCompany.Title), sTicker) 'Add to treeview of results

						End If

					End If

				End If

			End If

			' UI refresh is throttled to every 25 companies; for example, the 50th of 1200 sets
			' the title to "50/1200" and recounts the tree headings.
			If i Mod 25 = 0 Then
				Me.Text = i & "/" & lTotalCo
				sMessage = "(1): " & iRMatchCount & "  ex-(1): " & iCMatchCount & "  (2): " & iBMatchCount & "  ex-(2): " & iXMatchCount
				lblProgress.Text = sMessage
				ProgressBar1.Value = i
				Summarise()
				cDelay.DoEvents()
			End If

			If CancelScan Then Exit Sub

		Next

		' Ratings and cap sizes set during the scan are saved only after the loop completes.
		CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)


		sMessage = "Click stocks in the results window to show charts"
		lblStatus.Text = sMessage

		If Registered Then
			Dim sTargetFile As String = SCAN_RESULT_FILE
			' A failed write leaves the scan results intact but only reports the problem; the log
			' text in SB is then lost.
			If Not cFile.WriteTextFile(sTargetFile, SB.ToString(), False) Then
				MsgBox("Unable to write scan log file (" & sTargetFile & "). It's possible it's already open in another program.")
			End If
		End If


		cLog.AddAction("Scan complete. Summarising data in results list.")
		' The loop refreshes only every 25 companies, so the bar and the heading counts are
		' brought up to date here.
		ProgressBar1.Value = lTotalCo
		Summarise()


		cLog.AddAction("Finished")


		RaiseEvent FinishedScan()

		Exit Sub

L0:
		cLog.AddAction(Err.Number & " (" & Err.Description & ") in SortIntoWatchLists.")
		If sTicker <> "" Then cLog.AddAction("Current Ticker: " & sTicker)
		' Error 3260 waits one second and retries the same statement, and does so for as long as
		' the error repeats.
		If Err.Number = 438 Then
			cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
		ElseIf Err.Number = 3260 Then
			cDelay.Delay(1)
			Resume
		ElseIf Err.Number = 75 Or Err.Number = 76 Then 'a corrupt spreadsheet perhaps
			cLog.AddAction("Error " & Err.Number & " scanning " & sTicker)
			Resume Next
		ElseIf Err.Number = 23000 Then
			'duplicate records in the db. ignore
			cLog.AddAction("DB Error scanning " & sTicker)
			Resume Next
		ElseIf Err.Number = 9 Then
			cLog.AddAction("Error 9 scanning " & sTicker)
			Resume Next
		ElseIf Err.Number = 23500 Then
			'thrown by db class
			cLog.AddAction(Err.Description & " scanning " & sTicker)
			MsgBox(Err.Description & " in " & Err.Source)
		ElseIf Err.Number = 6 Then
			cLog.AddAction("Error 6 scanning " & sTicker & " (Usually means an overly large value)")
			fTurnover = cPriceData.Volume(cPriceData.AbsoluteLastRecord)
			Resume Next
		ElseIf Err.Number = 70 Then
			'permission denied probably
			cSubs.NormalMouse()
			' FileClose with no arguments closes every file opened with the VB file functions.
			FileClose()
			MsgBox("Unable to write to results file. If you are viewing the file in another application, please close it before scanning again.")
		Else
			' Unhandled errors still raise FinishedScan before passing the error on to the caller,
			' so listeners are not left waiting.
			Me.Text = "Error"
			cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
			RaiseEvent FinishedScan()

			Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod().Name, Err.Description & " in " & System.Reflection.MethodBase.GetCurrentMethod().Name)

		End If
	End Sub

	Private Sub SetupScan2Display()
		' "Last day only" disables the second panel, matching the always-true exit formula the
		' scan uses in that mode.
		If chkLastDayOnly.Checked Then
			SplitContainer1.Panel2.Enabled = False
		Else

			SplitContainer1.Panel2.Enabled = True


		End If
	End Sub

	''' <summary>
	''' Removes the settings, watchlist and filter tabs, hides the formula pickers, and forces
	''' last-day mode with SEFormula so this screen shows the same formula the unregistered scan
	''' uses.
	''' </summary>
	Private Sub SetupScreenForSE()
		TabControl1.TabPages.Remove(TabPageScanSettings)
		TabControl1.TabPages.Remove(TabPageWL)
		TabControl1.TabPages.Remove(TabPageFilter)

		cmdListView.Visible = False
		chkLastDayOnly.Visible = False
		cmdSelectPreset.Visible = False
		cmdUse1.Visible = False
		cmdUse3.Visible = False
		cmdPicker1.Visible = False
		cmdUseSaved1.Visible = False

		frameSE.Visible = True
		frameSE.Top = VB6.TwipsToPixelsY(100)
		chkLastDayOnly.Checked = True
		txtFormula0.Text = SEFormula
	End Sub

	''' <summary>
	''' Rebuilds the tree from scratch, so node counters in Tag restart at zero; it must run before
	''' a scan, since AddCompany and Summarise find nodes only by these keys.
	''' </summary>
	Public Sub SetupTree() 'Should be in clsFomulaeConditions or a descendant class thereof

		On Error GoTo L0
		Dim oHeadingNode As TreeNode

		'sets up a 3 level structure with the top level containing the condition grouping, the second lavel containing the branches in each condition grouping.
		'The third level is set to zero and will end up containing the Company names returned by the scan
		'Each branch will also act as a heading for how the companies are ordered by capital size

		'add a heading, to be used by subs in building new conditions.

		TreeView1.Nodes.Clear()

		TreeView1.Nodes.Add("HEADING_main", "Scan Results")

		' Nodes.Find with searchAllChildren True returns every match, and the first one is taken
		' as the root.
		oHeadingNode = TreeView1.Nodes.Find("HEADING_main", True)(0)
		oHeadingNode.ExpandAll()

		'add the main categories
		AddCondNodes(0, oHeadingNode)

		Exit Sub

L0:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub


	''' <summary>
	''' Parent index 0 yields keys "0_HEADING_A" to "0_HEADING_F"; A to D match ratings 1 to 4 by
	''' letter, E holds non-matches and F holds the not-enough-data group.
	''' </summary>
	Private Sub AddCondNodes(ByVal ParentIndex As Integer, ByVal ParentNode As TreeNode)

		'this is for the top level nodes, those with index style xx
		'This projects adds two more levels to the treeview based on the
		'value of the 2nd level of nodes. Each level 2 node will have
		'5 children of the same text, set in preferences or as defaults
		'The index of child nodes must be xxC###, to distinguish from top level nodes
		'Level 3 (text) nodes are added elsewhere

		AddNewNode(TreeHeadC1, ParentIndex & "_HEADING_A", ParentNode, False, DarkGreenInk)
		AddNewNode(TreeHeadC2, ParentIndex & "_HEADING_B", ParentNode, False, DarkRedInk)

		AddNewNode(TreeHeadEx1, ParentIndex & "_HEADING_C", ParentNode, False, SystemColors.WindowText)
		AddNewNode(TreeHeadEx2, ParentIndex & "_HEADING_D", ParentNode, False, SystemColors.WindowText)

		AddNewNode(TreeHeadNoMatch, ParentIndex & "_HEADING_E", ParentNode, False, SystemColors.WindowText)
		AddNewNode(TreeHeadNoData, ParentIndex & "_HEADING_F", ParentNode, False, SystemColors.WindowText)

		'level 2 nodes and their children
		If Not SimplifiedRatings Then
			' The size sub-nodes are built only for full ratings, so in simplified mode companies
			' attach directly to the lettered heading.
			AddSubRatings(ParentIndex & "_HEADING_A", DarkGreenInk)
			AddSubRatings(ParentIndex & "_HEADING_B", DarkRedInk)

			'these next four aren't used for real any more, should get rid of them
			AddSubRatings(ParentIndex & "_HEADING_C", SystemColors.WindowText)
			AddSubRatings(ParentIndex & "_HEADING_D", SystemColors.WindowText)

		End If

	End Sub

	''' <summary>
	''' Increment is True only for company nodes, so a heading's Tag counts the companies under it
	''' and Summarise reads that count back.
	''' </summary>
	Private Sub AddNewNode(ByVal NodeText As String, ByVal NodeKey As String, ByVal ParentNode As TreeNode, ByVal Increment As Boolean, ByVal NodeColour As System.Drawing.Color)

		On Error GoTo L0

		Dim oHeadingNode As TreeNode

		oHeadingNode = ParentNode.Nodes.Add(NodeKey, NodeText)
		oHeadingNode.ForeColor = NodeColour

		If Increment Then
			ParentNode.Tag = Val(ParentNode.Tag) + 1
		End If

		Exit Sub

L0:
		' On error 35603 the key gets an "IDX_" prefix and Resume retries the same Add, adding one
		' more prefix on each retry.
		If Err.Number = 35603 Then 'there is already a heading with this index.
			NodeKey = "IDX_" & NodeKey
			Resume
		End If
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next


	End Sub


	''' <summary>
	''' The node key is the ticker and the caption becomes "Title (TICKER)".
	''' </summary>
	Private Sub AddCompany(ByVal Rating As Integer, ByVal CapSize As Integer, ByVal NotEnoughData As Boolean, ByVal Title As String, ByVal Ticker As String)

		'adds a new index level 3 node, with given title, to the appropriate place on the treeview

		On Error GoTo L0

		Dim SearchIndex As String
		Dim SCapSub As String
		Dim RatLetter As String

		Dim ParentNode As TreeNode

		SCapSub = ""


		Title = Title & " (" & Ticker & ")"

		If NotEnoughData Then
			ParentNode = TreeView1.Nodes.Find("0_HEADING_F", True)(0)
			AddNewNode(Title, Ticker, ParentNode, True, SystemColors.WindowText)
			Exit Sub
		End If

		If Rating = 0 Then
			ParentNode = TreeView1.Nodes.Find("0_HEADING_E", True)(0)
			AddNewNode(Title, Ticker, ParentNode, True, SystemColors.WindowText)
			Exit Sub
		End If


		' Rating 1 to 4 maps to letters A to D; for example rating 2 with CapSize 9 under full
		' ratings gives "0_HEADING_BC", the "Small" node under heading B, while simplified ratings
		' give "0_HEADING_B".
		RatLetter = Chr(65 + Rating - 1)

		If SimplifiedRatings = False Then
			' These four values are exactly the CapSize values set in the scan, mapped to the
			' "Big", "Mid", "Small" and "Tiny" sub-nodes.
			If CapSize = 1 Then
				SCapSub = "A"
			ElseIf CapSize = 5 Then
				SCapSub = "B"
			ElseIf CapSize = 9 Then
				SCapSub = "C"
			ElseIf CapSize = 13 Then
				SCapSub = "D"
			End If
		End If


		SearchIndex = "0_HEADING_" & RatLetter & SCapSub


		ParentNode = TreeView1.Nodes.Find(SearchIndex, True)(0)
		AddNewNode(Title, Ticker, ParentNode, True, SystemColors.WindowText)

		Exit Sub

L0:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub


	''' <summary>
	''' Only captions change here; the counts come from each node's Tag, so calling it repeatedly
	''' during a scan is harmless.
	''' </summary>
	Public Sub Summarise()
		'adds how many were in each rating sub-category to the heading
		'so "Hold" will be changed to "Hold (5)" e.g.

		On Error GoTo L0

		Dim oHeadingNode As TreeNode
		Dim CapLetter As String
		Dim capidx As Integer
		Dim SearchText As String
		Dim RatLetter As String
		Dim RatIdx As Integer
		Dim SCapSub As String
		Dim CapsTotal As Integer

		oHeadingNode = TreeView1.Nodes.Find("HEADING_main", True)(0)
		oHeadingNode.Text = "Scan Results"

		SearchText = ""
		SCapSub = ""

		' Under full ratings a heading shows the sum of its four size nodes, for example Big 3,
		' Mid 0, Small 2 and Tiny 1 make "(6)"; under simplified ratings it shows its own Tag.
		For RatIdx = 1 To 4

			CapsTotal = 0
			RatLetter = Chr(65 + RatIdx - 1)

			If RatIdx = 1 Then
				SearchText = TreeHeadC1
			ElseIf RatIdx = 2 Then
				SearchText = TreeHeadC2
			ElseIf RatIdx = 3 Then
				SearchText = TreeHeadEx1
			ElseIf RatIdx = 4 Then
				SearchText = TreeHeadEx2
			End If

			If Not SimplifiedRatings Then

				For capidx = 1 To 4
					CapLetter = Chr(65 + capidx - 1)

					If capidx = 1 Then
						SCapSub = "Big"
					ElseIf capidx = 2 Then
						SCapSub = "Mid"
					ElseIf capidx = 3 Then
						SCapSub = "Small"
					ElseIf capidx = 4 Then
						SCapSub = "Tiny"
					End If


					oHeadingNode = TreeView1.Nodes.Find("0_HEADING_" & RatLetter & CapLetter, True)(0)
					oHeadingNode.Text = SCapSub & " (" & Val(oHeadingNode.Tag) & ")"
					CapsTotal = CapsTotal + Val(oHeadingNode.Tag)
				Next

				oHeadingNode = TreeView1.Nodes.Find("0_HEADING_" & RatLetter, True)(0)
				oHeadingNode.Text = SearchText & " (" & CapsTotal & ")"
			Else
				RatLetter = Chr(65 + RatIdx - 1)
				oHeadingNode = TreeView1.Nodes.Find("0_HEADING_" & RatLetter, True)(0)
				oHeadingNode.Text = SearchText & " (" & Val(oHeadingNode.Tag) & ")"

			End If

		Next


		' The E and F groups are recaptioned in both modes because neither has size sub-nodes.
		oHeadingNode = TreeView1.Nodes.Find("0_HEADING_E", True)(0)
		oHeadingNode.Text = "Didn't match anything" & " (" & Val(oHeadingNode.Tag) & ")"

		oHeadingNode = TreeView1.Nodes.Find("0_HEADING_F", True)(0)
		oHeadingNode.Text = "Not enough data for scan" & " (" & Val(oHeadingNode.Tag) & ")"

		Exit Sub

L0:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	''' <summary>
	''' IndexLetter is a whole heading key such as "0_HEADING_A", so the children get keys
	''' "0_HEADING_AA" to "0_HEADING_AD".
	''' </summary>
	Private Sub AddSubRatings(ByVal IndexLetter As String, ByVal NodeColour As System.Drawing.Color)

		'adds a new node for each sub heading (eg big cap etc)
		'Used for all of the top level nodes with the exception of "Didn't match anything"
		'"Didn't match anything" may have sub branches in the future to distinguish
		'why some stocks didn't match anything

		Dim oHeadingNode As TreeNode

		Try

			oHeadingNode = TreeView1.Nodes.Find(IndexLetter, True)(0)

			AddNewNode("Big", IndexLetter & "A", oHeadingNode, False, NodeColour)
			AddNewNode("Mid", IndexLetter & "B", oHeadingNode, False, NodeColour)
			AddNewNode("Small", IndexLetter & "C", oHeadingNode, False, NodeColour)
			AddNewNode("Tiny", IndexLetter & "D", oHeadingNode, False, NodeColour)

		Catch ex As Exception
			cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub


	Public Sub FillWithPrevious()
	End Sub

	Private Sub txtFormula_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub

	''' <summary>
	''' IDs are read from "ScanWatchID_1" up to the stored count; repeats are skipped, and each ID
	''' is added with itself as the collection key, which is how the scan can test for "0".
	''' </summary>
	Private Sub ReadWatchIDToScan()

		'reads up the last three watchlists scanned. We might expand this in the future
		'so it preserves selections from previous sessions.

		Dim i As Integer
		Dim j As Integer
		Dim idx As Integer

		colScanWatch.Clear()

		idx = cSettings.SetCount("ScanWatchID")

		For i = 1 To idx
			j = cSettings.sGet("ScanWatchID_" & i, 0)
			If Not colScanWatch.Contains(j) Then
				colScanWatch.Add(j, j)
			End If
		Next

	End Sub

	Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
	End Sub

	Private Sub cmdPicker1_Click(sender As Object, e As EventArgs) Handles cmdPicker1.Click
		PickFormulae(1)
	End Sub

	Private Sub cmdPicker2_Click(sender As Object, e As EventArgs) Handles cmdPicker2.Click
		PickFormulae(2)
	End Sub
End Class
