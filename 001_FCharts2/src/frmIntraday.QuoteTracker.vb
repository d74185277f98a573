' Collects live prices for the form. It starts, pauses and stops the polling timers for the
' selected feed, reads quotes from a local HTTP quote server, and merges queued trades into stored
' price bars for each ticker. Trades waiting in MKTColl are drained in chunks by
' ImportStoredTrades. It first registers tickers not yet known, then hands each trade to
' UpdatePriceRecord, which either updates the bar already stored for that time or writes a new
' one. CurrentFeed is shared state that picks the branch each control method takes. Most routines
' log an error and carry on at the next statement.
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    '///////////////////////////////
    '///////////////////////////////




    'This splits out the data into EOD
    '///////////////////////////////////////////////////////////////
    Private Sub UpdatePriceRecord(ByRef MKTTrade As clsTrade, ByVal Intraday As Boolean)
        '///////////////////////////////////////////////////////////////
        Dim objIntraDB As New clsIntradayDB
        Dim objEodPrice As clsPrice
        Dim objEodPriceExisting As clsPrice
        Dim Ticker As String
        Dim MktDate As Date
        Dim MktDateNoHrs As Date
        Dim CloseP As Double
        Dim LowP As Double
        Dim OpenP As Double
        Dim Vol As Double
        Dim HighP As Double


        Ticker = MKTTrade.Ticker
        Vol = MKTTrade.Volume
        CloseP = MKTTrade.Price
        OpenP = MKTTrade.OpenPrice
        MktDate = MKTTrade.dDate
        ' Fix drops the fractional part of the OLE date, so a trade at 18:00 (for example
        ' 45000.75) becomes 45000.0, midnight of the same day, which is the key used for daily
        ' bars.
        MktDateNoHrs = DateTime.FromOADate(Fix(MktDate.ToOADate))
        HighP = MKTTrade.HighPrice
        LowP = MKTTrade.LowPrice

        ' Trades whose ticker length falls outside MinCodeLen..MaxCodeLen, or that are not after
        ' DateCutoff, are dropped and nothing is written.
        If Len(Ticker) >= MinCodeLen And Len(Ticker) <= MaxCodeLen Then
            If MktDate > DateCutoff Then
                objEodPrice = New clsPrice
                ' An intraday trade is keyed to its time with seconds removed, so all ticks within
                ' that minute fold into one bar; otherwise every tick of the day folds into one
                ' daily bar.
                If Intraday Then
                    objEodPrice.DateOfTrade = cDateSubs.RemoveSeconds(MktDate)
                Else
                    objEodPrice.DateOfTrade = MktDateNoHrs
                End If

                ' The ticker's stored bars, so that a bar already stored for this time is found.
                objIntraDB.LoadPriceFile(Ticker)
                'If this date is already in the database then update it
                If objIntraDB.ContainsDate(objEodPrice.DateOfTrade) Then
                    Try
                        ' The bar already stored for this time is fetched by its date key and
                        ' changed in place before being written back.
                        objEodPriceExisting = objIntraDB(objEodPrice.DateOfTrade)
                        'If this is a rubbish tick ignore it
                        If CloseP <> 0 Then
                            'If Low is 0 then Low will be ignored
                            If LowP <> 0 And LowP <= CloseP Then
                                ' A nonzero supplied low that is not above the close replaces the
                                ' stored low outright; otherwise the close only lowers it. For
                                ' example, stored low 10, LowP 0 and close 9.5 gives a low of 9.5.
                                objEodPriceExisting.Low = LowP
                            ElseIf CloseP < objEodPriceExisting.Low Then
                                objEodPriceExisting.Low = CloseP
                            End If

                            ' A supplied high equal to the close falls to the second test, which
                            ' only raises the stored high when the close exceeds it.
                            If HighP > CloseP Then
                                objEodPriceExisting.High = HighP
                            ElseIf CloseP > objEodPriceExisting.High Then
                                objEodPriceExisting.High = CloseP
                            End If
                            'Update close value
                            objEodPriceExisting.Close = CloseP
                        End If
                        'Always update Volume for every data point
                        objEodPriceExisting.Volume = Vol
                        ' Volume and the intraday flag are written even when the close is 0, so a
                        ' zero-price tick still saves the bar with its new volume.
                        objEodPriceExisting.Intraday = Intraday
                        ' The overwrite argument is the negation of DoNotOverwritePrices.
                        objIntraDB.AddPriceToDisk(objEodPriceExisting, Not (DoNotOverwritePrices))
                    Catch ex As Exception
                        ' On failure the error is logged and the bar is not saved for this trade.
                        cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
                    End Try
                    'If this is the first price of the day then treat as open etc..
                Else
                    Try
                        'If this is a rubbish tick ignore it
                        If CloseP <> 0 Then
                            'Use Ticker from that last record (ie it could have changed)
                            'Use Open from last tick (ie the first reading for today is the opening)
                            objEodPrice.Ticker = Ticker
                            ' The first tick for this time opens the bar. If OpenP, LowP and HighP
                            ' are all 0 and the close is 12.3, then open, low, high and close all
                            ' become 12.3.
                            If OpenP <> 0 Then
                                objEodPrice.Open = OpenP
                            Else
                                objEodPrice.Open = CloseP
                            End If
                            'Use Low from last tick unless it is higher than the current tick
                            If LowP <> 0 And LowP < CloseP Then
                                objEodPrice.Low = LowP
                            Else
                                objEodPrice.Low = CloseP
                            End If
                            If HighP > CloseP Then
                                objEodPrice.High = HighP
                            Else
                                objEodPrice.High = CloseP
                            End If
                            'Use Close from today
                            objEodPrice.Close = CloseP
                            ' Unlike the merge branch, a new bar is only saved when the close is
                            ' nonzero, so a zero-price first tick stores nothing.
                            objEodPrice.Volume = Vol
                            objEodPrice.Intraday = Intraday
                            objIntraDB.AddPriceToDisk(objEodPrice, Not (DoNotOverwritePrices))
                        End If
                    Catch ex As Exception
                        cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only TimerCollect is stopped and no controls are touched, so ResumeCollect can restart from
    ''' the same feed. TimerDDE keeps running, and unlisted feed numbers leave the status text
    ''' unchanged.
    ''' </summary>
    Public Sub PauseCollect()
        ' Used to pause feeds whilst doing other work, many feeds using DDE get corrupted if it's not active
        ' so pause until a convenient time (ie before or after EOD processing)
        On Error GoTo PauseCollectKill

        'Stop the main data collect timer
        TimerCollect.Stop()
        If CurrentFeed = 1 Then
            tssStatus.Text = "Feed Paused"
        ElseIf CurrentFeed = 3 Then
            tssStatus.Text = "Feed Paused"
        ElseIf CurrentFeed = 6 Then
            tssStatus.Text = "Feed Paused"
            ' The DDE feeds write their held prices before pausing.
            WriteDDEPrices()
        ElseIf CurrentFeed = 5 Then
            tssStatus.Text = "Feed Paused"
        ElseIf CurrentFeed = 7 Then
            tssStatus.Text = "Feed Paused"
            cDelay.DoEvents()
        ElseIf CurrentFeed = 4 Then
            tssStatus.Text = "Feed Paused"
            WriteDDEPrices()
        End If
        Exit Sub

PauseCollectKill:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Restarts polling for CurrentFeed. With Startup set, the first tick comes after 100 ms;
    ''' otherwise the interval is the box value in seconds times 1000, so "5" gives 5000 ms. A blank
    ''' or non-numeric box gives 0, which the timer rejects; the handler logs this and execution
    ''' continues with the previous interval.
    ''' </summary>
    Public Sub ResumeCollect(Optional ByVal Startup As Boolean = False)
        'Used to resume from pause
        On Error GoTo ResumeCollectKill


        If CurrentFeed = 1 Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtDelay.Text) * 1000
            End If
            TimerCollect.Enabled = True
        ElseIf CurrentFeed = 6 Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtDDEWriteFreq.Text) * 1000
            End If
            TimerCollect.Enabled = True
            ' The DDE feeds also run TimerDDE every second alongside the collect timer.
            TimerDDE.Interval = 1000
            TimerDDE.Enabled = True
        ElseIf CurrentFeed = 5 Then
            ' Feed 5 gets a fixed 30 s interval, but TimerCollect is not enabled in this branch.
            TimerCollect.Interval = 30000
        ElseIf CurrentFeed = 7 Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtFileFeedFreq.Text) * 1000
            End If
            TimerCollect.Enabled = True
        ElseIf CurrentFeed = 4 Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtDDEWriteFreq.Text) * 1000
            End If
            TimerCollect.Enabled = True
            TimerDDE.Interval = 1000
            TimerDDE.Enabled = True
        ElseIf CurrentFeed = 3 Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtXLDelay.Text) * 1000
            End If
            TimerCollect.Enabled = True
        End If

        ' While a feed runs, the settings and start controls are locked so they cannot change
        ' mid-collection. A CurrentFeed of 0 means no feed, so the full stop routine runs instead.
        If CurrentFeed <> 0 Then
            IntradaySettingsToolStripMenuItem.Enabled = False
            cmbFeed.Enabled = False
            cmdStart.Enabled = False
            cmdStop.Enabled = True
            txtDelay.Enabled = False
            cmdQTBackfillAll.Enabled = False
            txtNQFile.Enabled = False
            txtNQURL.Enabled = False
            txtNQPoll.Enabled = False
            cmdRescanQTPF.Enabled = False

        Else
            StopCollect()
        End If
        Exit Sub

ResumeCollectKill:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Public Sub StopCollect()
        'This stops the background data collection timers
        On Error GoTo StopCollectKill

        tssStatus.Text = "Feed Stopped"

        ' Both timers are stopped first so that no tick fires during the feed-specific teardown
        ' below.
        TimerDDE.Enabled = False
        TimerCollect.Stop()

        ' 1=QuoteTracker, 0=Stopped
        If CurrentFeed = 1 Then
            If QTUpdateEOD Then
                tssStatus.Text = "WARNING! 'Update EOD' selected. At end of day you should import a genuine EOD file to maintain data consistency!"
            End If
        ElseIf CurrentFeed = 5 Then
            'QC
            QCUnRegister()
            QCTerminate()
        ElseIf CurrentFeed = 7 Then
            'File
        ElseIf CurrentFeed = 4 Then
            WriteDDEPrices()
            DDELinkStop()
            tssStatus.Text = "Feed Stopped"
            'IBData
        ElseIf CurrentFeed = 6 Then
            WriteDDEPrices()
            IBDDELinkStop()
            tssStatus.Text = "Feed Stopped"
            'SUZ
        ElseIf CurrentFeed = 3 Then
            ' Feed 3 drains the whole queue before closing. Each pass of ImportStoredTrades
            ' removes up to 250 trades.
            Do While MKTColl.Count > 0
                TimerCollect.Enabled = False
                ImportStoredTrades()
            Loop
            ' Excel is only told to quit when it is hidden; the reference is dropped either way.
            If m_objExcel IsNot Nothing Then
                If m_objExcel.Visible = False Then
                    m_objExcel.Quit()
                End If
                m_objExcel = Nothing
            End If
        End If

        TimerImport.Stop()

        cmbFeed.Enabled = True
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        txtDelay.Enabled = True
        cmdQTBackfillAll.Enabled = True
        txtNQFile.Enabled = True
        txtNQURL.Enabled = True
        txtNQPoll.Enabled = True
        cmdRescanQTPF.Enabled = True
        IntradaySettingsToolStripMenuItem.Enabled = True
        ' CurrentFeed is cleared last so the branches above still see which feed was running.
        CurrentFeed = 0
        Exit Sub

StopCollectKill:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Processes up to 250 queued trades and returns how many it removed from MKTColl. It also
    ''' disables TimerImport, which is not re-enabled here.
    ''' </summary>
    Private Function ImportStoredTrades() As Integer
        'Process a subset of trades from the collection
        On Error GoTo RecvPricesKill

        TimerImport.Enabled = False

        Dim ChunkSize As Integer = 250
        Dim i As Integer
        Dim TickersToAdd As Integer
        Dim Ticker As String

        If DoNotAddNewCompanies = False Then
            'break the price records into chunklets to avoid memory leak
            TickersToAdd = ChunkSize
            ' First pass: items 1..250 are read by index without removing them, and unknown
            ' tickers are collected into cT. They are then added in one call so that the second
            ' pass finds them.
            For i = 1 To TickersToAdd
                If i <= MKTColl.Count Then
                    Ticker = MKTColl.Item(i).Ticker
                    If FCVar.cCo.TickerExists(Ticker) = False Then
                        cT.AddToList(Ticker)
                    End If
                Else
                    Exit For
                End If
            Next
            cDelay.RegularDoEvents()
            FCVar.cCo.AddNewCompaniesFromcTickers(cT)
        End If

        ' Second pass: the head item is always processed and then removed, so the next one shifts
        ' to index 1. With 600 queued, 250 are handled and TotalMKTPending becomes 350. Trades
        ' whose ticker is still unknown are removed and counted without being stored.
        For i = 1 To ChunkSize
            If i <= MKTColl.Count Then
                If FCVar.cCo.TickerExists(MKTColl.Item(1).Ticker) Then
                    UpdatePriceRecord(MKTColl.Item(1), True)
                End If
            Else
                Exit For
            End If
            MKTColl.Remove(1)
            ImportStoredTrades += 1
        Next

        TotalMKTPending = MKTColl.Count
        Exit Function

RecvPricesKill:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' Polls the quote server for the selected portfolio's tickers and imports the reply.
    ''' </summary>
    Private Sub ReadQT()
        'Check for intraday prices in QT 5
        On Error GoTo CheckQTPricesKill

        tssStatus.Text = "Checking feed"
        cDelay.DoEvents()

        Dim Prices As String
        Dim Stat As String
        Dim Tickerlist As String
        Dim Tix As String
        Dim PFSelected As clsQTPF

        Tickerlist = ""

        If cmbQTPortfolio.SelectedIndex >= 0 Then
            PFSelected = cmbQTPortfolio.SelectedItem
            Tix = PFSelected.ID
            ' An empty ticker list skips the request, and the status stays at "Checking feed".
            Tickerlist = ReadTickerList(Tix)

            If Tickerlist <> "" Then
                'getLast has a max no of tickers in the list - adjust as necessary depending on speed of PC/QT

                Dim strURL As String

                strURL = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?getLastQuote(" & Tickerlist & ")"

                Prices = cQT.DownloadToString(strURL)

                If DebugMode Then
                    MsgBox("Data from feed:" & vbCr & Prices)
                End If

                FreeFile()
                ' A successful reply begins with "OK"; the first four characters are stripped
                ' before the rest is parsed.
                If Prices.StartsWith("OK") Then
                    tssStatus.Text = "Importing"
                    cDelay.DoEvents()
                    Prices = Mid(Prices, 5)
                    Stat = "OK"
                    ImportQTPrices(Prices)
                    tssStatus.Text = "Last Update: " & Format(Now, "HH:mm:ss") & " " & Stat
                    Me.Text = "Live data " & Format(Now, "HH:mm:ss")
                Else
                    ' Any other reply is shown as the status, and an empty reply gets the setup
                    ' hint.
                    Stat = Prices

                    If Stat = "" Then
                        tssStatus.Text = "NO DATA. Ensure QT is running, and that you enabled the HTTP interface. Click Help for information."
                    Else
                        tssStatus.Text = Format(Now, "HH:mm:ss") & " - " & Stat
                    End If
                End If

            End If
        Else
            tssStatus.Text = "Please select a portfolio"
        End If
        Exit Sub


' The error is shown in the status bar and logged, and execution resumes at the statement after
' the one that failed.
CheckQTPricesKill:
        tssStatus.Text = Err.Description
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        cDelay.DoEvents()
        Resume Next
    End Sub

    Private Sub ImportQTPrices(QTData As String)
        Dim LogData As Boolean
        On Error GoTo ImportQTPricesKill

        ' CheckState is treated as true for both Checked and Indeterminate.
        If chkLogIncoming.CheckState Then LogData = True

        QTImport.ImportQTPrices(QTData, GetOffset(), QTUpdateEOD, LogData)

        ' NewData is set after the import call even if it raised an error, because the handler
        ' resumes here.
        NewData = True
        Exit Sub

ImportQTPricesKill:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Private Function GetOffset() As Double

        ' Adjust for timezone difference
        Try
            ' The result is a fraction of a day. For example, 2 hours 30 minutes gives 2.5 / 24 ≈
            ' 0.104167, and -2 hours gives -2 / 24. Any failure is swallowed and returns 0, meaning
            ' no offset.
            GetOffset = (CInt(HourOffset) + CInt(MinuteOffset) / 60) / 24
        Catch
        End Try
    End Function

End Class
