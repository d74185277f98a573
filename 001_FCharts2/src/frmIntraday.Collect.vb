' Code-behind for the intraday collection form: the user picks a feed, StartCollect checks and
' saves that feed's inputs, and the TimerCollect ticks then poll the feed. Collected trades are
' queued in MKTColl, and ImportStoredTrades drains that queue, both from QTBackfill and on each
' TimerImport tick. Form-level state shared across these methods includes CurrentFeed, which
' selects the branch in StartCollect and the tick handler, LocalHost, which supplies the backfill
' host, and SourceTickerCommandMode, which the DDE option buttons set and StartCollect reads.
' frmIntraday_Load must run first, because it creates MKTColl and QCQueue, loads LocalHost and
' selects the stored feed before anything else uses them.
Option Strict Off
Option Explicit On

Imports LibLorbeto.SJMath
Imports LibLorbetoWin
Imports LibLorbetoWin.cSubs
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fetches time-and-sales for one ticker from the local HTTP service at LocalHost and the port
    ''' in txtQTPort, turns each comma-separated reply line into a clsTrade in MKTColl, then drains
    ''' MKTColl and returns the total that ImportStoredTrades reports. Every exit path, failure
    ''' included, goes through ImportPending, so trades already queued by anything else are imported
    ''' too.
    ''' </summary>
    Private Function QTBackfill(OffSetTime As Date, Ticker As String) As Integer
        Dim TradeCounter As Integer
        Dim RawData As String = ""
        Dim sTicker As String = cHtml.HtmlEncode(Ticker)
        Dim RequestString As String = "http://" + LocalHost + ":" + Trim(txtQTPort.Text) + "/req?GetTimeSales(" + sTicker + ",0,0)"
        Dim strItemLines() As String
        Dim ItemCount As Integer
        Dim Increment As Integer
        Dim strItem() As String
        Dim LocalTrade As clsTrade
        Dim CumulativeVolume As Double
        Dim DateString As String

        cLog.AddAction("Backfilling with " + RequestString)

        Try
            ' A failed download is swallowed, which leaves RawData as an empty string, so the "OK"
            ' check below reports the failure.
            RawData = cQT.DownloadToString(RequestString)
        Catch ex As Exception
        End Try

        If Not (RawData.StartsWith("OK")) Then
            DisplayStatus("Failed to read " + Ticker)
            cLog.AddAction("QT failed to read " + sTicker, System.Reflection.MethodBase.GetCurrentMethod())
            GoTo ImportPending
        End If

        If DebugMode = True Then
            NormalMouse()
            ' Pressing Cancel throws out of this function; the function has no handler, so the
            ' exception reaches the caller and nothing is imported.
            If MsgBox("Data for " + Ticker + ": " + Chr(13) + RawData, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Throw New System.Exception("QTBackFill Cancelled")
            BusyMouse()
        End If

        ' Drops the first reply line, the one that starts with "OK", so only data lines remain.
        RawData = Mid(RawData, InStr(RawData, vbLf) + 1)

        If InStr(RawData, ",") = 0 Then
            DisplayStatus("No suitable data for " + Ticker)
            cLog.AddAction("No suitable data for " + sTicker, System.Reflection.MethodBase.GetCurrentMethod())
            GoTo ImportPending
        End If

        strItemLines = Split(RawData, vbCrLf)
        ItemCount = strItemLines.Length

        If ItemCount <= 0 Then
            GoTo ImportPending
        End If

        For Increment = 0 To ItemCount - 1

            LocalTrade = New clsTrade

            strItem = Split(strItemLines(Increment), ",")
            ' An empty line, such as the one after the reply's last line break, splits into one
            ' empty field and is skipped.
            If strItem.Length > 1 Then
                ' Rebuilds the first field, laid out as mm?dd?yyyy, into day, abbreviated month
                ' name and year joined by the locale's date separator, so DateValue reads it the
                ' same way under any regional date order.
                DateString = Mid(strItem(0), 4, 2) + cDateSubs.DateSeparator() + MonthName(CInt(Microsoft.VisualBasic.Left(strItem(0), 2)), True) + cDateSubs.DateSeparator() + Microsoft.VisualBasic.Right(strItem(0), 4)

                ' this is the end of each bar
                LocalTrade.dDate = Date.FromOADate(DateValue(DateString).ToOADate + TimeValue(strItem(1)).ToOADate + OffSetTime.ToOADate)
                LocalTrade.Ticker = cHtml.HtmlDecode(Ticker)

                ' Volume is a running total that starts at zero. The first line's field 5 is never
                ' added, so fields 5 of 100, 200 and 50 give volumes 0, 200 and 250.
                If Increment = 0 Then
                    LocalTrade.Volume = 0
                    CumulativeVolume = 0
                Else
                    CumulativeVolume = CumulativeVolume + Val(strItem(5))
                    LocalTrade.Volume = CumulativeVolume
                End If

                ' Val returns 0 for text that is not numeric, so a malformed price field still
                ' queues a trade at price 0.
                LocalTrade.Price = Val(strItem(2))

                MKTColl.Add(LocalTrade)
                TotalMKTPending = TotalMKTPending + 1
            End If
        Next

        ' Increment has passed the last index, so the number shown is the count of split lines,
        ' including any empty ones that were skipped.
        DisplayStatus("Read " + CStr(Increment) + " records for " + Ticker)
        cLog.AddAction("Read " + CStr(Increment) + " records for " + sTicker, System.Reflection.MethodBase.GetCurrentMethod())

ImportPending:
        ' Repeats until the collection is empty, so each ImportStoredTrades call has to take items
        ' out of MKTColl.
        Do While MKTColl.Count > 0
            TradeCounter = TradeCounter + ImportStoredTrades
        Loop

        Return TradeCounter
    End Function

    ''' <summary>
    ''' Resets only the controls. The new values are stored as settings when StartCollect next runs
    ''' for feed 1.
    ''' </summary>
    Private Sub cmdQTDefaults_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdQTDefaults.Click
        On Error GoTo ErrorTrap

        Select Case MsgBox("Reset QuoteTracker settings to defaults?", MsgBoxStyle.YesNo)
            Case vbNo
                Exit Sub
        End Select

        txtQTPort.Text = CStr(DefaultQTPort)
        txtDelay.Text = "60"
        chkUpdateEOD.Checked = False

        Exit Sub

' Any error is logged and execution resumes at the statement after the one that failed.
ErrorTrap:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

	Private Sub cmdStop_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdStop.Click
		On Error GoTo ErrorTrap

		StopCollect()

		Exit Sub

ErrorTrap:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub

	Private Sub cmdStart_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdStart.Click
		' Pauses first, so pressing Start while collection is running restarts it with the new
		' settings.
		PauseCollect()
        StartCollect()
    End Sub

    ''' <summary>
    ''' Works in two passes over CurrentFeed. The first checks the inputs for the chosen feed and
    ''' stores them as settings, and any invalid value exits before anything starts. The second
    ''' starts that feed's link and calls ResumeCollect(True). Feed 2 and unlisted indexes reach
    ''' Case Else in both passes, so nothing starts for them.
    ''' </summary>
    Private Sub StartCollect()
        On Error GoTo ErrorTrap

        tssStatus.Text = ""
        ReadSharedSettings()

        If cFile.FileExists(QT_TEMP_FILE) Then cFile.EraseFile(QT_TEMP_FILE)

        ' The feed index comes from the clsFeedItem chosen in cmbFeed, not from the combo's
        ' position.
        CurrentFeed = CType(cmbFeed.SelectedItem, frmIntraday.clsFeedItem).FeedIndex

        Select Case CurrentFeed
            Case 1  ' QuoteTracker
                ' Val gives 0 for blank or non-numeric text, so those fail the inclusive 1–60
                ' range: "0.5" is refused and "60" is accepted.
                If CDbl(Val(txtDelay.Text)) < 1 Or CDbl(Val(txtDelay.Text)) > 60 Then
                    MsgBox("Delay can only be 1 to 60 seconds")
                    Exit Sub
                End If

                cSettings.sSet("QTDelay", CDbl(Val(txtDelay.Text)))
                cSettings.sSet("QTPort", txtQTPort.Text)

            Case 6 'IB via DDE
            Case 7 'Files
                If CDbl(Val(txtFileFeedFreq.Text)) < 1 Or CDbl(Val(txtFileFeedFreq.Text)) > 60 Then
                    MsgBox("Delay can only be 1 to 60 minutes")
                    Exit Sub
                End If

                cSettings.sSet("FileFeedDelay", CDbl(Val(txtFileFeedFreq.Text)))
                cSettings.sSet("FileFeedPath", txtSourcePath.Text)
                cSettings.sSet("FileFeedChangedOnly", optChangedOnly.Checked)
            Case 4  ' DDE Client
                If SourceTickerCommandMode = True Then
                    DebugLog("DDE", "DDE starting in Source|Ticker!Command mode", True)
                    cSettings.sSet("DDECloseField", txtCloseField)
                    cSettings.sSet("DDEVolumeField", txtVolumeField)
                    cSettings.sSet("DDEDateField", txtDateField)
                    cSettings.sSet("DDETimeField", txtTimeField)
                    cSettings.sSet("DDESTC", True)
                Else
                    DebugLog("DDE", "DDE starting in Source|Command!Ticker mode", True)
                    cSettings.sSet("DDECommand", txtDDE_SCT_Command.Text)
                    cSettings.sSet("DDESTC", False)
                End If

                cSettings.sSet("DDESource", txtDDESource)
                cSettings.sSet("DDESuffix", txtDDESuffix)
                cSettings.sSet("DDEPrefix", txtDDEPrefix.Text)
                ' These settings are stored before the frequency check, so an out-of-range value
                ' stays saved even though the start is cancelled.
                cSettings.sSet("DDEWriteFreq", txtDDEWriteFreq)

                If CDbl(txtDDEWriteFreq.Text) < 1 Or CDbl(txtDDEWriteFreq.Text) > 60 Then
                    MsgBox("DDE Write frequency must be 1 to 60")
                    DebugLog("DDE", "DDE cancelled - frequency out of range 1 - 60", False)
                    Exit Sub
                End If

                If SourceTickerCommandMode = True Then
                    txtDDESource.Text = Trim(txtDDESource.Text)
                    ' Comparing a string with Nothing in VB is true for an empty string, and the
                    ' Trim before it means text made only of spaces fails too.
                    If txtDDESource.Text = Nothing Then
                        DebugLog("DDE", "DDE cancelled - no source specified", False)
                        MsgBox("No DDE Source specified")
                        Exit Sub
                    End If
                    txtCloseField.Text = Trim(txtCloseField.Text)
                    If txtCloseField.Text = Nothing Then
                        DebugLog("DDE", "DDE cancelled - Close field not specified", False)
                        MsgBox("Close field required")
                        Exit Sub
                    End If
                Else
                    txtDDE_SCT_Command.Text = Trim(txtDDE_SCT_Command.Text)
                    If txtDDE_SCT_Command.Text = Nothing Then
                        DebugLog("DDE", "DDE cancelled - No DDE Command specified", False)
                        MsgBox("No DDE Command specified")
                        Exit Sub
                    End If
                End If
                DebugLog("DDE", "DDE starting", False)

            Case 3 ' Excel
                If cmbXLFiles.Text = Nothing Then
                    MsgBox("Please select an Excel file")
                    Exit Sub
                End If

                If cmbXLSheets.Text = Nothing Then
                    MsgBox("Please select a sheet within the file")
                    Exit Sub
                End If

                If CDbl(Val(txtXLDelay.Text)) < 1 Or CDbl(Val(txtXLDelay.Text)) > 60 Then
                    MsgBox("Excel poll delay can only be 1 to 60 seconds")
                    Exit Sub
                End If

                ' Only the lower bound is checked, so any positive row number is accepted.
                If CDbl(Val(txtXLFirstDataRow.Text)) <= 0 Then
                    MsgBox("First data row must be greater than 0")
                    Exit Sub
                End If

                If Trim(txtXLTickerCol.Text) = Nothing Then
                    MsgBox("Please specify a ticker column (e.g. 'A')")
                    Exit Sub
                End If

                If Trim(txtXLDateCol.Text) = Nothing Then
                    MsgBox("Please specify a date column (e.g. 'B')")
                    Exit Sub
                End If

                If cmbXLSheets.Text = Nothing Then
                    MsgBox("Please specify a worksheet to read from")
                    Exit Sub
                End If

                cSettings.sSet("XLPollingFrequency", CDbl(Val(txtXLDelay.Text)))

                cSettings.sSet("XLFirstDataRow", txtXLFirstDataRow)
                cSettings.sSet("XLTickerCol", txtXLTickerCol)
                cSettings.sSet("XLDateCol", txtXLDateCol)
                cSettings.sSet("XLTimeCol", txtXLTimeCol)
                cSettings.sSet("XLCloseCol", txtXLCloseCol)
                cSettings.sSet("XLVolumeCol", txtXLVolumeCol)
                cSettings.sSet("XLHighCol", txtXLHighCol)
                cSettings.sSet("XLLowCol", txtXLLowCol)
                cSettings.sSet("XLOpenCol", txtXLOpenCol)
                cSettings.sSet("XLFeedFile", cmbXLFiles.Text)
                cSettings.sSet("XLFeedSheet", cmbXLSheets.Text)

			Case Else

		End Select

		' Feed 7's path check runs here, after the first pass has already stored the path, so an
		' empty path is saved before the start is refused. Feed 5 has no checks in the first pass;
		' it is initialised and registered before it resumes.
		Select Case CurrentFeed
			Case 1 'QuoteTracker
				ResumeCollect(True)

            Case 6 ' IB DDE
                IBDDELinkStart()
                ResumeCollect(True)
            Case 7
                If Trim(txtSourcePath.Text) = Nothing Then
                    MsgBox("Please specify the path to read data from")
                    Exit Sub
                End If

                ResumeCollect(True)
            Case 4 ' DDE Client
                DDELinkStart()
                ResumeCollect(True)
            Case 3 ' Excel
                ResumeCollect(True)
            Case 5 ' QCollector
				QCInitialise()
				QCRegister()
				ResumeCollect(True)

			Case Else

		End Select

		Exit Sub

' For error numbers 282 and 285 the message goes to the status strip, and the routine ends without
' resuming. Any other error is logged and execution resumes at the next statement.
ErrorTrap:
        If Err.Number = 282 Or Err.Number = 285 Then
            tssStatus.Text = Err.Description
            cDelay.DoEvents()
        Else
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
            Resume Next
        End If
    End Sub


    Private Sub cmdXLFilename_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdXLFilename.Click

        ' Runs ExamineExcel first and then refills the file list with FillXLFilesCombo.
        ExamineExcel()
        FillXLFilesCombo()

    End Sub

    ''' <summary>
    ''' The order matters here. Settings and the collections are created first, LocalHost is loaded,
    ''' the stored feed is selected, and collection is stopped. Only then can auto-start call
    ''' StartCollect with everything in place.
    ''' </summary>
    Private Sub frmIntraday_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorTrap

        ReadSharedSettings()

        QCQueue = New Collection
        QTImport = New clsImportQT

        'Source feed

        cmbFeed.Items.Clear()
        cmbFeed.DisplayMember = "Title"

        ' Each entry pairs a display title with the feed index that StartCollect and the timer
        ' switch on. The combo offers no entry with index 6.
        AddToCombo(cmbFeed, "QuoteTracker", 1)
        AddToCombo(cmbFeed, "MarketCast", 2)
        AddToCombo(cmbFeed, "Excel", 3)
        AddToCombo(cmbFeed, "DDE Link", 4)
        AddToCombo(cmbFeed, "Ascii Files", 7)
        AddToCombo(cmbFeed, "QCollector", 5)

        '   Initialise form values
        txtDDEPrefix.Text = cSettings.sGet("DDEPrefix", "")
        txtDDESuffix.Text = cSettings.sGet("DDESuffix", "")
        txtDDESource.Text = cSettings.sGet("DDESource", "SOURCE")
        txtCloseField.Text = cSettings.sGet("DDECloseField", "CLOSE")
        txtVolumeField.Text = cSettings.sGet("DDEVolumeField", "")
        txtDateField.Text = cSettings.sGet("DDEDateField", "")
        txtTimeField.Text = cSettings.sGet("DDETimeField", "")

        txtDelay.Text = cSettings.sGet("QTDelay", "60")
        txtQTPort.Text = CStr(cSettings.sGet("QTPort", DefaultQTPort))

        txtDDEWriteFreq.Text = CStr(cSettings.sGet("DDEWriteFreq", 5))

        txtXLFirstDataRow.Text = CStr(cSettings.sGet("XLFirstDataRow", 1))
        txtXLTickerCol.Text = cSettings.sGet("XLTickerCol", "A")
        txtXLDateCol.Text = cSettings.sGet("XLDateCol", "B")
        txtXLTimeCol.Text = cSettings.sGet("XLTimeCol", "C")
        txtXLCloseCol.Text = cSettings.sGet("XLCloseCol", "G")
        txtXLVolumeCol.Text = cSettings.sGet("XLVolumeCol", "H")
        txtXLHighCol.Text = cSettings.sGet("XLHighCol", "")
        txtXLOpenCol.Text = cSettings.sGet("XLOpenCol", "")
        txtXLLowCol.Text = cSettings.sGet("XLLowCol", "")
        XLFeedFile = cSettings.sGet("XLFeedFile", "")
        XLFeedSheet = cSettings.sGet("XLFeedSheet", "")

        txtXLDelay.Text = CStr(cSettings.sGet("XLPollingFrequency", 5))
        txtNQPoll.Text = CStr(cSettings.sGet("NQPollingFrequency", 5))

        txtFileFeedFreq.Text = CStr(cSettings.sGet("FileFeedDelay", 5))
        txtSourcePath.Text = cSettings.sGet("FileFeedPath", "")
        ' The two file options form a pair, so when the stored value unchecks "changed only", the
        ' "all files" option has to be checked explicitly.
        optChangedOnly.Checked = cSettings.sGet("FileFeedChangedOnly", True)

        If optChangedOnly.Checked = False Then
            optAllFiles.Checked = True
        End If

        MKTProcessQty = cSettings.sGet("MKTProcessQty", 60)
        MKTUpdateInterval = cSettings.sGet("MKTUpdateInterval", 20)
        chkMKTOffMarket.CheckState = cSettings.sGet("MKTOffMarket", CheckState.Checked)
        txtMKTProcessQty.Text = CStr(MKTProcessQty)
        txtMKTUpdateInterval.Text = CStr(MKTUpdateInterval)

        IntradayPadding = cSettings.sGet("IntradayPadding", True)

        If cSettings.sGet("QTUpdateEOD", False) = True Then
            chkUpdateEOD.Checked = True
            QTUpdateEOD = True
        Else
            chkUpdateEOD.Checked = False
            QTUpdateEOD = False
        End If

        txtDDE_SCT_Command.Text = cSettings.sGet("DDECommand", "DATAFEED")

        If cSettings.sGet("DDESTC", True) = True Then
            optDDE_STC.Checked = True
        Else
            optDDE_SCT.Checked = True
        End If

        Dim LocalFeed As Integer

        If cFile.FileExists(QT_HOST_FILE) Then
            cFile.LoadTextFile(QT_HOST_FILE, LocalHost, False)
            LocalHost = cText.EatJunkFromEndF(LocalHost)
        Else
            LocalHost = "127.0.0.1"
            cFile.WriteTextFile(QT_HOST_FILE, LocalHost, False)
        End If

        MKTColl = New Collection
        CurrentFeed = CInt(cSettings.sGet("CurrentFeed", 1))

        ' Select current feed
        If CurrentFeed <= 0 Then
            CurrentFeed = 1
        End If

        ' LocalFeed counts from 1 while combo positions count from 0, hence the subtraction. A
        ' stored feed with no matching entry, such as 6, leaves the selection unchanged.
        For LocalFeed = 1 To cmbFeed.Items.Count
            Dim LocalItem1 As clsFeedItem = CType(cmbFeed.Items(LocalFeed - 1), frmIntraday.clsFeedItem)
            If LocalItem1.FeedIndex = CurrentFeed Then
                cmbFeed.SelectedIndex = LocalFeed - 1
                Exit For
            End If
        Next

        ' Collection always starts stopped when the form loads. It only begins through cmdStart or
        ' the auto-feed setting below.
        StopCollect()

        FillQTWatchlist()
        FillQTPortfolioCombo()

        ' When auto-start is on, the form is shown and pending events are processed before it is
        ' minimised, and only then does collection start.
        If cSettings.sGet("IntradayAutoFeed", False) = True Then
            cLog.AddAction("Auto-starting intraday data collection")
            Me.Show()
            cDelay.DoEvents()
            Me.WindowState = FormWindowState.Minimized
            StartCollect()
        End If

        Exit Sub

ErrorTrap:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Wraps the title and feed index in a clsFeedItem and adds it to cmbFeed, where the "Title"
    ''' DisplayMember supplies the visible text.
    ''' </summary>
    Private Sub AddToCombo(ByRef C As System.Windows.Forms.ComboBox, Title As String, Value As Integer)
        Dim FeedItem As New clsFeedItem
        FeedItem.Title = Title
        FeedItem.FeedIndex = Value
        cmbFeed.Items.Add(FeedItem)
    End Sub

	''' <summary>
	''' Closing stops collection, then cancels the close and hides the form instead, so the form
	''' instance and its field values stay alive.
	''' </summary>
	Private Sub frmIntraday_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		StopCollect()

		Me.Hide()
		eventArgs.Cancel = True

	End Sub

    ''' <summary>
    ''' Passes a status message straight to DisplayStatus.
    ''' </summary>
    Private Sub cQT_Status(Status As String)
        DisplayStatus(Status)
    End Sub

    Private Sub optDDE_SCT_CheckedChanged(eventSender As Object, eventArgs As System.EventArgs) Handles optDDE_SCT.CheckedChanged
        ' CheckedChanged fires for both buttons of the pair, so only the button being checked
        ' acts. It shows the SCT frame and clears SourceTickerCommandMode, which StartCollect
        ' reads. Reading .Checked on an Object relies on late binding under Option Strict Off.
        If eventSender.Checked Then
            Try
                fraDDE_STC.Visible = False
                fraDDE_SCT.Visible = True
                SourceTickerCommandMode = False
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If
    End Sub

    Private Sub optDDE_STC_CheckedChanged(eventSender As Object, eventArgs As System.EventArgs) Handles optDDE_STC.CheckedChanged
        ' The mirror of the SCT handler: this shows the STC frame and sets
        ' SourceTickerCommandMode, which makes StartCollect save the field names and validate the
        ' source and close field.
        If eventSender.Checked Then
            Try
                fraDDE_STC.Visible = True
                fraDDE_SCT.Visible = False
                SourceTickerCommandMode = True
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The polled feeds 1, 3 and 7 pause, read once and resume with False. Feeds 4, 5 and 6 only
    ''' pause and resume, with no read call in this handler. Feed 0 pauses without resuming, and
    ''' feed 2 does nothing. Exceptions are shown in the status strip and logged, so one failed poll
    ''' does not escape the handler.
    ''' </summary>
    Private Sub TimerCollect_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles TimerCollect.Tick
        Try
            Select Case CurrentFeed
                Case 0
                    PauseCollect()
                Case 1  ' QuoteTracker
                    PauseCollect()
                    ReadQT()
                    ResumeCollect(False)
                Case 2 'MarketCast
                Case 3 ' Excel
                    PauseCollect()
                    ReadXL()
                    ResumeCollect(False)
                Case 7 ' Ascii Files
                    PauseCollect()
                    ReadFiles()
                    ResumeCollect(False)
                Case 4 ' DDE Client
                    PauseCollect()
                    ResumeCollect(False)
                Case 5 ' QCollector
                    PauseCollect()
                    ResumeCollect(False)
                Case 6 ' IB DDE
                    PauseCollect()
                    ResumeCollect(False)
            End Select
        Catch ex As Exception
            tssStatus.Text = ex.Message
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
	End Sub

    ''' <summary>
    ''' Imports the stored trades, then re-enables TimerImport after each import.
    ''' </summary>
    Private Sub Timer2_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles TimerImport.Tick
        Call ImportStoredTrades()
		TimerImport.Enabled = True
	End Sub
End Class
