' Handles the intraday form's live-price side: it lists open Excel workbooks and their sheets,
' turns DDE price samples into one-minute bars written to the intraday database, imports price
' files from a folder, and manages portfolios on a local quote server through HTTP requests.
' TimerDDE.Tick calls StoreDDEPrice for each ticker. StoreDDEPrice writes the finished bar through
' WriteDDEPrice when the minute changes, and WriteDDEPrices flushes every ticker's current bar.
' The DDEOpens/Highs/Lows/Closes/Volumes/Dates arrays and the txtDDE*Link boxes are shared state,
' indexed by ticker position from 0 to cDDET.TickerCount - 1. ReadSharedSettings sets DebugMode
' and the QT file paths, which DebugLog and CleanUpQTFiles rely on.
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoControls
Imports LibLorbetoWin.App

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combo is cleared before the Excel check, so it stays empty when nothing is attached. If
    ''' XLBookIndex returns -1, Workbooks(-1) raises an error, the handler jumps to L0, and the
    ''' combo stays empty.
    ''' </summary>
    Private Sub FillXLSheetCombo()
        On Error GoTo L0
        cmbXLSheets.Items.Clear()
        If m_objExcel Is Nothing Then Exit Sub

        Dim lBook As Integer
        lBook = XLBookIndex()

        Dim sh As Integer
        With m_objExcel.Application.Workbooks(lBook)
            For sh = 1 To .worksheets.Count
                cmbXLSheets.Items.Add(m_objExcel.Application.Workbooks(lBook).worksheets(sh).Name)
            Next sh
        End With

        If cmbXLSheets.Items.Count > 0 Then cmbXLSheets.SelectedIndex = 0

L0:
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the open workbook whose Name equals cmbXLFiles.Text, or -1
    ''' when nothing matches. GetObject with no path attaches to an already running Excel; if none
    ''' is running it raises an error and the handler returns -1. Example: with books "A.xls" and
    ''' "B.xls" open and the text "B.xls", the result is 2.
    ''' </summary>
    Private Function XLBookIndex() As Integer
        On Error GoTo L0

        XLBookIndex = -1
        If m_objExcel Is Nothing Then
            m_objExcel = GetObject(, "Excel.Application")
        End If

        Dim INDEX As Integer
        For INDEX = 1 To m_objExcel.Application.Workbooks.Count

            If CStr(m_objExcel.Application.Workbooks(INDEX).Name) = cmbXLFiles.Text Then
                XLBookIndex = INDEX
                Exit For
            End If
        Next INDEX
        Exit Function
L0:
        ' Set again here because an error after a match could otherwise leave a real index as the
        ' result. DoEvents lets the status text repaint at once.
        XLBookIndex = -1
        tssStatus.Text = "Error loading Excel file"
        cDelay.DoEvents()
    End Function


    Private Sub DDELinkStop()
        cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    Private Sub IBDDELinkStart()
    End Sub

    Private Sub IBDDELinkStop()
    End Sub

    Private Sub DDELinkStart()
        cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' Builds one OHLC bar per ticker for each clock minute. The timestamp is date plus time cut to
    ''' HH:mm. When the stored timestamp differs from the new one and is not the zero start value,
    ''' the finished bar is written and the arrays are reset. Example: with the stored minute at
    ''' 10:30, a sample at 10:31:05 writes the 10:30 bar, and then a close of 5.2 becomes the new
    ''' open, high, low and close. Nothing happens while TimerCollect is off.
    ''' </summary>
    Private Sub StoreDDEPrice(ByVal Index As Integer)

        On Error GoTo L0

        Dim ThisTicker As String = txtDDECloseLink(Index).Tag

        If TimerCollect.Enabled Then

            Dim dPriceDate As Date
            Dim dPriceTime As Date
            ' Outside command mode the field boxes are cleared and the clock is used. In command
            ' mode an empty field box means the clock is used instead of the linked value.
            ' DateValue or TimeValue raise an error on text they can't parse, which jumps to L0
            ' and leaves the bar untouched.
            If SourceTickerCommandMode = False Then
                txtDateField.Text = ""
                txtTimeField.Text = ""
                txtVolumeField.Text = ""
                dPriceDate = DateValue(cDateSubs.ShortFormatDate(Now))
                dPriceTime = TimeValue(Format(Now, "HH:mm"))
            Else
                If txtDateField.Text = "" Then
                    dPriceDate = DateValue(cDateSubs.ShortFormatDate(Now))
                Else
                    dPriceDate = DateValue(txtDDEDateLink(Index).Text)
                End If
                If txtTimeField.Text = "" Then
                    dPriceTime = TimeValue(Format(Now, "HH:mm"))
                Else
                    dPriceTime = TimeValue(txtDDETimeLink(Index).Text)
                End If

            End If
            DebugLog("DDE", "DDEDates(" & Index & ") is " & DDEDates(Index))
            ' ToOADate stores days as the whole part and time of day as the fraction, so adding
            ' the two gives one date-time. The FromOADate(0) test stops an empty bar being written
            ' on a ticker's first sample.
            If DDEDates(Index) <> DateTime.FromOADate(dPriceDate.ToOADate + dPriceTime.ToOADate) And DDEDates(Index) <> DateTime.FromOADate(0) Then
                DebugLog("DDE", "Entered new minute. Writing price for  " & ThisTicker)
                WriteDDEPrice(Index)
                DebugLog("DDE", "Resetting DDE prices in (" & Index & ") to 0")
                DDEOpens(Index) = 0
                DDEHighs(Index) = 0
                DDELows(Index) = 0
                DDECloses(Index) = 0
                DDEVolumes(Index) = 0
            Else
                DebugLog("DDE", "Time for " & Index & " still in same minute.")
            End If
            ' Stored after the write, so the next call compares against this minute.
            DDEDates(Index) = DateTime.FromOADate(dPriceDate.ToOADate + dPriceTime.ToOADate)
            DebugLog("DDE", "DDEDates(" & Index & ") changed to " & DDEDates(Index))
            If SourceTickerCommandMode Then
                DebugLog("DDE", "(" & ThisTicker & ") C: " & txtDDECloseLink(Index).Text & " V: " & txtDDEVolLink(Index).Text & " D: " & txtDDEDateLink(Index).Text & " T: " & txtDDETimeLink(Index).Text)
            Else
                DebugLog("DDE", "(" & ThisTicker & ") C: " & txtDDECloseLink(Index).Text)
            End If
            ' Volume is overwritten with the latest linked value, not added up. Val turns text
            ' that isn't numeric into 0.
            If SourceTickerCommandMode Then
                If txtVolumeField.Text = "" Then
                    DDEVolumes(Index) = 0
                Else
                    DDEVolumes(Index) = Val(DDECleanString(txtDDEVolLink(Index).Text))
                End If
            Else
                DDEVolumes(Index) = 0
            End If

            DebugLog("DDE", ThisTicker & " DDECloses(" & Index & ") changed from " & DDECloses(Index) & " to " & Val(txtDDECloseLink(Index).Text))
            ' An open of 0 means unset, so the first close after a reset becomes the open. A low
            ' of 0 is also treated as unset. High starts at 0, so the first positive close sets
            ' it.
            DDECloses(Index) = Val(txtDDECloseLink(Index).Text)
            If DDEOpens(Index) = 0 Then DDEOpens(Index) = DDECloses(Index)
            If DDECloses(Index) < DDELows(Index) Or DDELows(Index) = 0 Then DDELows(Index) = DDECloses(Index)
            If DDECloses(Index) > DDEHighs(Index) Then DDEHighs(Index) = DDECloses(Index)
            DebugLog("DDE", "Updated price of " & ThisTicker & " to O:" & DDEOpens(Index) & " H:" & DDEHighs(Index) & " L:" & DDELows(Index) & " C:" & DDECloses(Index))
        End If

        Exit Sub

L0:
        DebugLog("DDE", Err().Description & " in StoreDDEPrice")
        tssStatus.Text = Err().Description
        cDelay.DoEvents()
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' Trims first, then removes every carriage return anywhere in the text, not only those at the
    ''' ends.
    ''' </summary>
    Private Function DDECleanString(ByVal DirtyString As String) As String
        On Error GoTo L0

        DDECleanString = cText.cTrim(DirtyString)
        DDECleanString = Replace(DDECleanString, vbCr, "")
        Exit Function
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' Writes each ticker's current bar whether or not its minute has ended. The arrays are not
    ''' reset here.
    ''' </summary>
    Private Sub WriteDDEPrices()
        On Error GoTo L0

        DebugLog("DDE", "Writing prices for " & cDDET.TickerCount & " tickers")
        tssStatus.Text = "Writing..."
        cDelay.DoEvents()
        Dim Count As Integer
        For Count = 0 To (cDDET.TickerCount - 1)
            WriteDDEPrice(Count)
        Next Count
        tssStatus.Text = "Disk Write: " & Format(Now(), "HH:mm:ss")
        DebugLog("DDE", "Wrote prices at " & Format(Now(), "HH:mm:ss"))
        cDelay.DoEvents()
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Uses a new database object and price object on each call. A high, low or close of 0 takes
    ''' the open's value. Example: O 5, H 0, L 0, C 0 is written as 5/5/5/5. A bar whose open and
    ''' close are both 0 is skipped.
    ''' </summary>
    Private Sub WriteDDEPrice(ByVal Inner As Integer)
        On Error GoTo L0

        Dim oIntradayDatabase As New clsIntradayDB

        Dim oPrice As New clsPrice
        oPrice.Ticker = txtDDECloseLink(Inner).Tag
        oPrice.DateOfTrade = DDEDates(Inner)
        oPrice.Open = DDEOpens(Inner)
        oPrice.High = DDEHighs(Inner)
        oPrice.Low = DDELows(Inner)
        oPrice.Close = DDECloses(Inner)
        oPrice.Volume = DDEVolumes(Inner)
        oPrice.Intraday = True

        If oPrice.Close = 0 Then oPrice.Close = oPrice.Open
        If oPrice.High = 0 Then oPrice.High = oPrice.Open
        If oPrice.Low = 0 Then oPrice.Low = oPrice.Open
        If oPrice.Close <> 0 Then
            DebugLog("DDE", "Writing price for: " & oPrice.Ticker)
            DebugLog("DDE", "D: " & oPrice.DateOfTrade & " O: " & oPrice.Open & " H:" & oPrice.High & " L: " & oPrice.Low & " C: " & oPrice.Close & " V: " & oPrice.Volume)
            oIntradayDatabase.AddPriceToDisk(oPrice, True)
        Else
            DebugLog("DDE", "Not writing price for: " & oPrice.Ticker & " - Close is 0")
        End If

        oPrice = Nothing
        oIntradayDatabase = Nothing
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub QCInitialise()
        cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod)
    End Sub
    Private Sub QCTerminate()
        cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    Private Sub QCRegister()
        cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    Private Sub QCUnRegister()
        cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' The timer is switched off for the loop so that DoEvents or a slow pass can't start an
    ''' overlapping tick. Because the handler resumes after an error, the loop goes on and the timer
    ''' is switched back on. The status shows each ticker's close in turn and ends on the last one.
    ''' </summary>
    Private Sub TimerDDE_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerDDE.Tick
        On Error GoTo L0

        TimerDDE.Enabled = False
        Dim Count As Integer
        For Count = 0 To (cDDET.TickerCount - 1)
            StoreDDEPrice(Count)
            tssStatus.Text = txtDDECloseLink(Count).Tag & ": " & txtDDECloseLink(Count).Text
        Next Count
        cDelay.DoEvents()
        TimerDDE.Enabled = True
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Each change to the text is queued, including every partial change and a change to empty
    ''' text.
    ''' </summary>
    Private Sub txtQCData_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQCData.TextChanged
        On Error GoTo L0

        QCQueue.Add(txtQCData.Text)
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Does nothing unless DebugMode is set. The file is DATAPATH\ plus the prefix plus "log.txt";
    ''' for example, "DDE" gives DDElog.txt. DeleteFirst recreates the file and writes a header with
    ''' the assembly name and version. If creating the file returns Nothing, the jump to L0 reaches
    ''' the null check, which skips the write. The file is opened and closed on each call, so every
    ''' message reaches disk straight away.
    ''' </summary>
    Private Sub DebugLog(ByVal FilePrefix As String, ByVal Message As String,
            Optional ByVal DeleteFirst As Boolean = False)
        On Error GoTo L1

        If DebugMode = False Then Exit Sub
        Dim sFile As String = IO.Path.Combine(FCVar.DATAPATH, FilePrefix & "log.txt")
        Dim SW As System.IO.StreamWriter
        If DeleteFirst Then
            SW = cFile.CreateOutputAsciiFile(sFile)
            If SW Is Nothing Then GoTo L0
            SW.WriteLine(Now & vbTab & My.Application.Info.AssemblyName & " " & App.Version())
        Else
            SW = cFile.OpenAppendAsciiFile(sFile)
        End If
L0:
        If SW IsNot Nothing Then
            SW.WriteLine(Now & vbTab & Message)
            SW.Close()
        End If
        Exit Sub
L1:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Throttles status updates. m_LastFiftyth holds the earliest time for the next update,
    ''' measured in seconds since midnight. Example: an update at 100.0 sets 100.5, so a call at
    ''' 100.3 is dropped.
    ''' </summary>
    Private Sub QTImport_Progress(ByVal ProgressString As String) Handles QTImport.Progress
        On Error GoTo L0
        If DateAndTime.Timer < m_LastFiftyth + 0.5 Then Exit Sub
        m_LastFiftyth = DateAndTime.Timer + 0.5
        tssStatus.Text = ProgressString
        cDelay.DoEvents()
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Uses the same throttle as QTImport_Progress with a 0.25 second gap. It has no error handler,
    ''' so errors go to the caller.
    ''' </summary>
    Private Sub DisplayStatus(ByVal StringToShow As String)
        If DateAndTime.Timer < m_lastDisplay + 0.25 Then Exit Sub
        m_lastDisplay = DateAndTime.Timer + 0.25
        tssStatus.Text = StringToShow
        cDelay.DoEvents()
    End Sub


    ''' <summary>
    ''' Imports *.txt and *.csv files from the source folder through clsImportPrices. In
    ''' changed-only mode, only files newer than FILEFEEDLastReadTime are listed. The cutoff moves
    ''' to Now after the listing, so the next run picks up only files that are newer still.
    ''' </summary>
    Private Sub ReadFiles()
        Dim slsFiles As New clsCollection(Of String)

        ' Adds a trailing slash and trims, so the box holds a normalised folder path before the
        ' listing.
        txtSourcePath.Text = Trim(cFile.AddSlashIfMissing(txtSourcePath.Text))

        Dim bTempChangedOnly As Boolean = optChangedOnly.Checked
        If bTempChangedOnly Then
            cFile.FillFilesAfterDate(txtSourcePath.Text, "*.txt;*.csv", slsFiles, FILEFEEDLastReadTime)
            FILEFEEDLastReadTime = Now()
            lblFileFeedCutoff.Text = "Must be newer than " & _
                cDateSubs.ShortFormatDate(FILEFEEDLastReadTime) _
                & " " & Format(FILEFEEDLastReadTime, "HH:mm:ss")
        Else
            cFile.FillFiles(txtSourcePath.Text, "*.txt;*.csv", slsFiles)
        End If

        Dim Count As Integer
        Count = slsFiles.Count

        Dim sCollection As New clsCollection(Of String)

        If Count = 0 Then
            If bTempChangedOnly Then
                tssStatus.Text = "No new files in source folder"
            Else
                tssStatus.Text = "No files in source folder"
            End If
            cDelay.DoEvents()
            Exit Sub
        Else
            tssStatus.Text = "Importing " & Count & " files"
            cDelay.DoEvents()
        End If

        Dim Counter As Integer
        ' The listing is read from 1 to Count, and each name is joined to the folder to give a
        ' full path for the bulk import.
        For Counter = 1 To Count
            sCollection.Add(IO.Path.Combine(txtSourcePath.Text, slsFiles(Counter)))
        Next
        slsFiles.Clear()

        Dim oImportEngine As New clsImportPrices
        oImportEngine.BulkImportFiles(sCollection, False)

        tssStatus.Text = "Last import: " & Format(Now, "HH:mm:ss")
        cDelay.DoEvents()
        sCollection.Clear()
    End Sub

    ''' <summary>
    ''' Must run before sampling starts, because DebugMode gates DebugLog and the QT paths are used
    ''' by CleanUpQTFiles. The setting keys differ from some field names, for example
    ''' IntradaySubtractVolume and IntradayDebug, so a rename must keep the key strings.
    ''' </summary>
    Private Sub ReadSharedSettings()
        QT_HOST_FILE = IO.Path.Combine(FCVar.DATAPATH, "QTHOST.ini")
        QT_TEMP_FILE = IO.Path.Combine(FCVar.DATAPATH, "qtdata.csv")
        QT_BACKUP_FILE = IO.Path.Combine(FCVar.DATAPATH, "backup.csv")

        MaxCodeLen = cSettings.sGet("MaxCodeLen", 40)
        MinCodeLen = cSettings.sGet("MinCodeLen", 1)
        DoNotOverwritePrices = cSettings.sGet("DoNotOverwritePrices", False)
        SubtractIntradayVolume = cSettings.sGet("IntradaySubtractVolume", True)
        DateCutoff = cSettings.sGet("DateCutoff", DateTime.FromOADate(0))
        DoNotAddNewCompanies = cSettings.sGet("DoNotAddNewCompanies", False)
        DebugMode = cSettings.sGet("IntradayDebug", False)
        HourOffset = cSettings.sGet("IntradayHourOffset", 0)
        MinuteOffset = cSettings.sGet("IntradayMinuteOffset", 0)
    End Sub


    ''' <summary>
    ''' Deletes the temporary and backup CSV files if they exist. It needs ReadSharedSettings to
    ''' have set QT_TEMP_FILE and QT_BACKUP_FILE first.
    ''' </summary>
    Private Sub CleanUpQTFiles()
        On Error GoTo L0

        If cFile.FileExists(QT_TEMP_FILE) Then cFile.EraseFile(QT_TEMP_FILE)
        If cFile.FileExists(QT_BACKUP_FILE) Then cFile.EraseFile(QT_BACKUP_FILE)
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Adds the watch-list objects themselves, so cmdCreateQTPFFrom_Click can cast SelectedItem
    ''' back to clsWatchListItem. The combo shows their TitleWithCount.
    ''' </summary>
    Private Sub FillQTWatchlist()
        cmbWL.Items.Clear()
        cmbWL.DisplayMember = "TitleWithCount"
        For Each oWL As clsWatchListItem In cWLs
            cmbWL.Items.Add(oWL)
        Next
    End Sub

    ''' <summary>
    ''' Splits the portfolio list on CR and expects "id,title" on each line. A line with no comma,
    ''' or with more than one, is skipped. Trim removes the LF left at the start of each line after
    ''' the split. Example: "1,Tech" CR LF "2,Banks" gives ("1","Tech") and ("2","Banks").
    ''' </summary>
    Private Sub FillQTPortfolioCombo()
        cmbQTPortfolio.Items.Clear()
        Try
            tssStatus.Text = "Reading QT Portfolios"
            Dim sCRLFParts() As String = ReadQTPortfolios.Split(ControlChars.Cr)
            For Each sArgs As String In sCRLFParts
                Dim sParts() As String = sArgs.Split(","c)
                If sParts.Length = 2 Then
                    Dim oQT As New clsQTPF
                    oQT.ID = sParts(0).Trim
                    oQT.Title = sParts(1).Trim
                    cmbQTPortfolio.Items.Add(oQT)
                End If
            Next
            cmbQTPortfolio.DisplayMember = "Title"
            If cmbQTPortfolio.Items.Count > 0 Then
                cmbQTPortfolio.SelectedIndex = 0
            End If
        Catch ex As Exception
            tssStatus.Text = "Unable to read portfolio data from Quotetracker"
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the server portfolio's symbols with the tickers of every company in the chosen
    ''' watch list. It first removes the symbols that ReadTickerList reports, then sends one
    ''' AddStocksToPort with a comma-joined list. If the removal fails, its response is shown but
    ''' the add still goes ahead.
    ''' </summary>
    Private Sub cmdCreateQTPFFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateQTPFFrom.Click
        If cmbQTPortfolio.SelectedIndex < 0 Then Exit Sub
        If cmbWL.SelectedIndex < 0 Then Exit Sub
        Dim sPortfolioID As String = CType(cmbQTPortfolio.SelectedItem, clsQTPF).ID

        Dim lS As String = ReadTickerList(sPortfolioID)
        If lS <> "" Then
            Dim sCommand As String = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?" & _
            "RemoveStocksFromPort(" & sPortfolioID & "," & lS & ")"
            Dim sResponse As String = cQT.DownloadToString(sCommand)
            If Not sResponse.StartsWith("OK") Then
                tssStatus.Text = sResponse
            End If
        End If

        Dim oWL As clsWatchListItem = CType(cmbWL.SelectedItem, clsWatchListItem)
        lS = ""
        For Each oCo As clsCompany In cCo
            If oCo.InWatchByID(oWL.ID) Then
                lS = lS & oCo.Ticker & ","
            End If
        Next
        ' Drops the trailing comma left by the join. If no company is in the watch list, the list
        ' stays empty and is sent that way.
        If lS.EndsWith(",") Then
            lS = lS.Remove(lS.Length - 1, 1)
        End If
        Dim sCommand2 As String = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?" & _
            "AddStocksToPort(" & sPortfolioID & "," & lS & ")"
        Dim sResponse2 As String = cQT.DownloadToString(sCommand2)
        If sResponse2.StartsWith("OK") Then
            tssStatus.Text = "Portfolio created"
        Else
            tssStatus.Text = sResponse2
        End If
    End Sub

    ''' <summary>
    ''' Sends enumports and drops the first four characters of a successful reply, which are "OK"
    ''' and the two characters after it. If the reply is only "OK", Substring raises an error, which
    ''' is caught, so the result is empty and the combo gets no items.
    ''' </summary>
    Private Function ReadQTPortfolios() As String
        Dim sPortfolios As String = ""

        Dim sCommand As String = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?enumports"
        Dim lS As String = ""
        Try
            lS = cQT.DownloadToString(sCommand)
            If lS.StartsWith("OK") Then
                sPortfolios = lS.Substring(4)
            Else
                tssStatus.Text = lS
                sPortfolios = ""
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        ReadQTPortfolios = sPortfolios
    End Function

    ''' <summary>
    ''' Mid is 1-based, so Mid(lS, 5) skips the same four characters as Substring(4), but returns an
    ''' empty string for a short reply instead of raising an error. There is no Try here, so a
    ''' download failure goes to the caller.
    ''' </summary>
    Private Function ReadTickerList(ByVal ID As String) As String
        Dim sCommand As String = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?" & _
            "enumportsymbols(" & ID & ")"
        Dim lS As String = cQT.DownloadToString(sCommand)
        Dim sTickers As String = ""
        If lS.StartsWith("OK") Then
            sTickers = Mid(lS, 5)
        Else
            tssStatus.Text = lS
            sTickers = ""
        End If
        ReadTickerList = sTickers
    End Function


    ''' <summary>
    ''' The watch-list and portfolio combos are reloaded only while QTConnected is False.
    ''' </summary>
    Public Sub RefreshSettings()
        If QTConnected = False Then
            FillQTWatchlist()
            FillQTPortfolioCombo()
        End If

    End Sub

    Private Sub cmdRescanQTPF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRescanQTPF.Click
        FillQTWatchlist()
        FillQTPortfolioCombo()
    End Sub

    Private Sub IntradayHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntradayHelpToolStripMenuItem.Click
        cHelp.ShowHelp("html")
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ExitForm()
    End Sub

    ''' <summary>
    ''' The filter dialog is modal, so this returns only after the user closes it.
    ''' </summary>
    Private Sub TimeAndDayFiltersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeAndDayFiltersToolStripMenuItem.Click
        Dim NSU As New frmIntradayTimeFilters
        NSU.ShowDialog()
        NSU.Close()
    End Sub
End Class
