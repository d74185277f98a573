' Runs a repeating scan of a chosen watchlist against a user-entered entry formula on one-minute
' prices, and lists the tickers that pass in a tree view. StartOrStop checks the formula and arms
' TimerScan. Each tick advances a countdown, and DoScan fires once the count passes the interval.
' The flags Started, CancelScan and RunningScan are shared by the handlers to stop, cancel or
' block a re-entrant scan. Settings are read on Load and written whenever the form is hidden.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Public Class frmIntradayScanner

    Dim RunningScan As Boolean
    Dim SecondCount As Integer
    Dim SecondsBetweenScan As Integer
    Dim Started As Boolean
    Dim EnteredFormula As String
    Dim CancelScan As Boolean

    Private WithEvents cProgress As New LibLorbetoWin.clsProgress


    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Stops the timer first so a hidden form does not keep scanning.
        If Started Then StartOrStop()
        CancelScan = True
        SaveLocalSettings()
        Me.Hide()
    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        StartOrStop()
    End Sub

    Private Sub frmLiveScan_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        For Each cItem As clsWatchListItem In cWLs
            cmbWatch.Items.Add(cItem)
        Next

        txtScanFormula.Text = cSettings.sGet("LiveScanFormula", "Close > ema1 and previous close < ema1")
        txtScanInterval.Text = cSettings.sGet("LiveScanInterval", 180)
        Dim iWatch As Integer = cSettings.sGet("LiveScanWatchlist", 0)
        ' The index is range-checked so a stale saved index cannot throw; -1 leaves the combo with
        ' no selection.
        If iWatch >= -1 And iWatch < cmbWatch.Items.Count Then cmbWatch.SelectedIndex = iWatch
        FillSpanCombo(ComboBox1, True)

    End Sub

    Private Sub frmLiveScan_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            ' A user close is cancelled and the form is only hidden, so its state survives for the
            ' next show.
            eventArgs.Cancel = True
            If Started Then StartOrStop()
            CancelScan = True
            SaveLocalSettings()
            Me.Hide()
        End If
    End Sub

    Private Sub TimerScan_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerScan.Tick
        ' The timer is held off during the tick so a long scan cannot trigger overlapping ticks.
        TimerScan.Enabled = False
        ' With an interval of 3, after a scan the count goes 1, 2, 3 (showing 2, 1, 0), then 4
        ' (not shown), and the next tick scans. So a scan comes every interval+2 ticks.
        If SecondCount > SecondsBetweenScan Then
            SecondCount = 0
            DoScan()
        Else
            SecondCount = SecondCount + 1
            If SecondCount <= SecondsBetweenScan Then cProgress.ShowProgressString(picProgress, 0, 1, "Time to next scan: " & SecondsBetweenScan - SecondCount)
        End If
        ' After a cancel the timer stays off. DoScan re-enables it itself when a scan finishes
        ' normally.
        If CancelScan = False Then TimerScan.Enabled = True
    End Sub

    Private Sub DoScan()
        Dim tg As clsFilter
        Dim cFTD As clsFilterParam

        Dim iFrom As Integer
        Dim vItem As Object
        Dim ps As clsPriceData
        Dim iTo As Integer

        ' Guards against starting a second scan while one is still looping.
        If RunningScan = False Then
            RunningScan = True

            cProgress.ShowProgressString(picProgress, 0, 1, "Clearing previous results")
            SetupTree()
            cProgress.ShowProgressString(picProgress, 0, 1, "Beginning Scan")
            tg = New clsFilter
            cFTD = New clsFilterParam
            cFTD.Rating = 0
            cFTD.SectorCode = ""
            cFTD.WatchID = cmbWatch.SelectedItem.id
            tg.CreateFilter(cFTD)

            ps = New clsPriceData
            ' Only the entry formula decides a match. The exit formula is set to an always-true
            ' expression.
            ps.SetLongEntryFormula(EnteredFormula)
            ps.SetLongExitFormula("1 = 1")

            ' The count of watchlist stocks is used only as the progress total.
            iTo = tg.StocksInWatchByID(cFTD.WatchID)

            Dim tspan As eSpan = GetSpan(True, ComboBox1)

            For Each vItem In tg.TickersUnsorted
                iFrom = iFrom + 1
                ' Refreshes before each load and clears after it, so no ticker's prices carry over
                ' to the next.
                ps.ForceRefresh()
                ps.LoadPrices(vItem, eFrequency.pONEMIN, tspan)
                If ps.Numberloaded = 0 Then
                    cProgress.ShowProgressString(picProgress, iFrom, iTo, "No intraday prices: " & vItem)
                ElseIf ps.DetermineRating(True) = 1 Then
                    ' The ticker is the node key under the root made by SetupTree.
                    TreeView1.Nodes("MainTreeRoot").Nodes.Add(vItem, FCVar.cCo.CompanyTitle(vItem) & " [" & vItem & "]")
                    cProgress.ShowProgressString(picProgress, iFrom, iTo, "Passed Scan: " & vItem)
                Else
                    cProgress.ShowProgressString(picProgress, iFrom, iTo, "Failed Scan: " & vItem)
                End If
                ps.ClearAll()
                ' A cancel exits at once and leaves the timer disabled.
                If CancelScan Then
                    RunningScan = False
                    Exit Sub
                End If
            Next

            RunningScan = False
            ps = Nothing
            TimerScan.Enabled = True
        End If
    End Sub

    Private Sub SetupTree()
        TreeView1.Nodes.Clear()
        ' DoScan looks up the "MainTreeRoot" key, so this root must exist before any results are
        ' added.
        TreeView1.Nodes.Add("MainTreeRoot", "Matched at " & Format(Now, "HH:mm:ss"))
        TreeView1.Nodes("MainTreeRoot").Expand()
    End Sub
    Private Sub StartOrStop()
        On Error GoTo L0
        If Started = True Then
            TimerScan.Enabled = False
            CancelScan = True
            Started = False
            cmdStart.Text = "Start"
            Frame1.Enabled = True
            txtScanFormula.ReadOnly = False
            cDelay.DoEvents()
            cProgress.ShowProgressString(picProgress, 0, 1, "Stopped")
            Exit Sub
        End If

        CancelScan = False

        ' Line breaks become spaces. The single doubled-space pass only halves runs, so three
        ' spaces become two.
        EnteredFormula = Replace(txtScanFormula.Text, vbCr, " ")
        EnteredFormula = Replace(EnteredFormula, vbLf, " ")
        EnteredFormula = Trim(Replace(EnteredFormula, "  ", " "))

        ' TestFormula is expected to raise on a bad formula, which jumps to L0 before Started is
        ' set, so the scan never arms.
        TestFormula(EnteredFormula)

        ' Non-numeric text gives Val 0, so the interval becomes 0 and a scan runs every second
        ' tick.
        If Val(txtScanInterval.Text) < 0 Then txtScanInterval.Text = 60
        SecondsBetweenScan = Val(txtScanInterval.Text)
        ' Starting the count at the interval makes the first scan happen on the second tick.
        SecondCount = SecondsBetweenScan
        Started = True
        cmdStart.Text = "Stop"
        TimerScan.Enabled = True
        Frame1.Enabled = False
        txtScanFormula.ReadOnly = True

        Exit Sub
L0:
        ' Error 23500 is shown as a plain message. Any other error goes to the general error
        ' display.
        If Err.Number = 23500 Then
            MsgBox(Err.Description)
        Else
            cShowError.ShowErrObj(Err, Reflection.MethodBase.GetCurrentMethod, "index.htm")
        End If
    End Sub
    Private Sub SaveLocalSettings()
        ' These keys match the ones read in Load.
        cSettings.sSet("LiveScanFormula", txtScanFormula.Text)
        cSettings.sSet("LiveScanInterval", txtScanInterval.Text)
        cSettings.sSet("LiveScanWatchlist", cmbWatch.SelectedIndex)
    End Sub

End Class
