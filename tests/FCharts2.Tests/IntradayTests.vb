Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The intraday collector (jobs 71-73) on a new database in a temp folder, reading the QuoteTracker
''' stand-in (stubs/QTServer) on a free local port, the Excel stand-in and a folder of ASCII files.
''' </summary>
<Collection("Database")>
Public Class IntradayTests
    Inherits TempDatabase

    ''' <summary>
    ''' Trades file for the local quote server. The constructor writes it before the server is
    ''' started on it.
    ''' </summary>
    Private ReadOnly TradesFile As String = Path.Combine(Folder, "trades.csv")
    ' A Tuesday morning: the trades below are made from here.
    Private ReadOnly Base As Date = #3/5/2024 10:00:00 AM#
    ''' <summary>
    ''' Free local port for the quote server. It is also stored as the QTPort setting, so the
    ''' collector's window is given this port.
    ''' </summary>
    Private ReadOnly Port As Integer
    Private ReadOnly Server As QTServer.QuoteServer

    Public Sub New()
        ' Points the settings file at the temp folder, then deletes the offset, cutoff, feed and
        ' end-of-day keys. This way a value left in the settings cannot shift bar times or
        ' preselect a feed.
        DB_SETTINGS_FILEWITHPATH = Path.Combine(Folder, "Test.FCharts2")
        For Each Key As String In {"IntradayHourOffset", "IntradayMinuteOffset", "IntradayCutoffActive", "CurrentFeed", "QTUpdateEOD"}
            cSettings.DeleteSettingByName(Key)
        Next
        ' Two BHP trades in one minute, another five minutes on; one ANZ trade.
        File.WriteAllLines(TradesFile, {"Ticker,Date,Time,Price,Volume",
            Trade("BHP", 5, 45.2, 100), Trade("BHP", 35, 45.4, 200), Trade("ANZ", 120, 27.5, 50), Trade("BHP", 300, 45.0, 300)})
        ' Binding port 0 lets the system pick a free port. The listener is stopped at once to
        ' release that number for the server.
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        Port = CType(Free.LocalEndpoint, IPEndPoint).Port
        Free.Stop()
        cSettings.sSet("QTPort", Port)
        ' The server starts last, once both the port and the trades file exist.
        Server = New QTServer.QuoteServer(TradesFile, Port)
        Server.Start()
    End Sub

    Public Overrides Sub Dispose()
        ' Stops the server so its port is freed. It also clears the spreadsheet feed variable, in
        ' case that test ended before clearing it.
        Server.Stop()
        Environment.SetEnvironmentVariable("EXCEL_FEED_FILE", Nothing)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Builds one CSV row from an offset in seconds after Base. Offset 35 gives Base's date and
    ''' time 10:00:35, so offsets 5 and 35 fall in the 10:00 minute, 120 falls in 10:02 and 300 in
    ''' 10:05.
    ''' </summary>
    Private Function Trade(Ticker As String, Seconds As Integer, Price As Double, Volume As Integer) As String
        Return Ticker & "," & Base.AddSeconds(Seconds).ToString("yyyy-MM-dd,HH:mm:ss") & "," & Price & "," & Volume
    End Function

    ''' <summary>
    ''' Opens a fresh database and reloads the ticker's file on each call, so every call reads what
    ''' has been saved so far. Passing False reads the end-of-day file instead.
    ''' </summary>
    Private Shared Function Bars(Ticker As String, Optional Intraday As Boolean = True) As clsPriceDB
        Dim DB As clsPriceDB = If(Intraday, New clsIntradayDB, CType(New clsEODDB, clsPriceDB))
        DB.LoadPriceFile(Ticker)
        Return DB
    End Function

    ''' <summary>
    ''' Polls Done while pumping the message loop with DoEvents, so the form's timers keep running
    ''' on this thread. After 20 seconds it returns without failing, and the assertions that follow
    ''' report the timeout.
    ''' </summary>
    Private Shared Sub WaitFor(Done As Func(Of Boolean))
        Dim GiveUp As Date = Now.AddSeconds(20)
        Do Until Done() OrElse Now > GiveUp
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The collector's window, loaded, with the feed chosen by its place in the Source list.
    ''' </summary>
    Private Shared Function Collector(Feed As Integer) As frmIntraday
        ' The form is shown before the feed is chosen. In these tests index 0 is the quote server
        ' feed, 2 the spreadsheet feed and 4 the ASCII files feed.
        Dim f As New frmIntraday
        f.Show()
        f.cmbFeed.SelectedIndex = Feed
        Return f
    End Function

    <Fact>
    Public Sub QuoteTrackerFeedStoresTheLastQuoteAndTheDaysBar()
        Using f As frmIntraday = Collector(0)
            Assert.Equal("Main", f.cmbQTPortfolio.Text)
            ' With end-of-day updating on, the collector also writes a daily bar, which is read
            ' back below with Intraday False.
            f.chkUpdateEOD.CheckState = CheckState.Checked
            f.cmdStart.PerformClick()
            ' Uses And, not AndAlso, so both files are reloaded on every poll. The wait ends once
            ' each ticker has at least one bar.
            WaitFor(Function() Bars("BHP").Count > 0 And Bars("ANZ").Count > 0)
            f.cmdStop.PerformClick()
        End Using

        ' The latest bar is at 10:05 with close 45.0. Its volume of 600 is the sum 100 + 200 + 300
        ' of all three trades for that ticker, not the last trade's 300 alone.
        Dim Bar As clsPrice = Bars("BHP").LatestPrice
        Assert.Equal(Base.AddMinutes(5), Bar.DateOfTrade)
        Assert.Equal(45.0, Bar.Close)
        Assert.Equal(600.0, Bar.Volume)
        Dim Day As clsPrice = Bars("BHP", False).LatestPrice
        Assert.Equal(Base.Date, Day.DateOfTrade)
        ' Day bar from the three trades: open 45.2 is the first trade, high 45.4, low 45.0, and
        ' close 45.0 is the last trade.
        Assert.Equal({45.2, 45.4, 45.0, 45.0}, {Day.Open, Day.High, Day.Low, Day.Close})
        Assert.Equal(27.5, Bars("ANZ").LatestPrice.Close)
    End Sub

    <Fact>
    Public Sub QuoteTrackerBackfillMergesAMinutesTradesAndAllTakesEverySymbol()
        Using f As frmIntraday = Collector(0)
            f.txtQTTicker.Text = "XYZ"
            ' A ticker with no trades on the server adds no bars and reports this status.
            f.cmdQTBackfillSingle.PerformClick()
            Assert.Equal("Backfill complete, no prices found", f.tssStatus.Text)

            f.txtQTTicker.Text = "BHP"
            f.cmdQTBackfillSingle.PerformClick()
            Dim BHP As clsPriceDB = Bars("BHP")
            ' Backfill merges the 10:00:05 and 10:00:35 trades into one 10:00 bar (open 45.2, high
            ' 45.4, low 45.2, close 45.4). The 10:05 trade makes a second bar, giving two in all.
            Assert.Equal(2, BHP.Count)
            Dim First As clsPrice = BHP(Base)
            Assert.Equal({45.2, 45.4, 45.2, 45.4}, {First.Open, First.High, First.Low, First.Close})
            Assert.Equal(45.0, BHP(Base.AddMinutes(5)).Close)
            ' A single backfill writes only the ticker typed, so the other ticker stays empty
            ' until Backfill All runs.
            Assert.Equal(0, Bars("ANZ").Count)

            f.cmdQTBackfillAll.PerformClick()
            ' Backfill All stores the other ticker's 10:02 trade and also adds that ticker to the
            ' company list.
            Assert.Equal(27.5, Bars("ANZ")(Base.AddMinutes(2)).Close)
            Assert.True(cCo.TickerExists("ANZ"))
        End Using
    End Sub

    <Fact>
    Public Sub QuoteTrackerPortfolioIsMadeFromAWatchlist()
        ' Each ticker is added to the company list first, because AddToWatchByID is called on the
        ' company found by its code.
        Dim ID As Integer = cWLs.AddWL("Banks")
        For Each Ticker As String In {"CBA", "NAB"}
            cCo.AddTicker(Ticker)
            cCo.CompanyByCode(Ticker).AddToWatchByID(ID)
        Next
        Using f As frmIntraday = Collector(0)
            f.cmbWL.SelectedItem = cWLs.WLByID(ID)
            f.cmdCreateQTPFFrom.PerformClick()
            Assert.Equal("Portfolio created", f.tssStatus.Text)
        End Using
        Using Web As New WebClient
            ' Asks the server directly for portfolio 1's symbols and expects the two watchlist
            ' tickers, in order, after the OK line.
            Assert.Equal("OK" & vbCrLf & "CBA,NAB", Web.DownloadString("http://127.0.0.1:" & Port & "/req?enumportsymbols(1)"))
        End Using
        cWLs.DeleteWLByID(ID)
    End Sub

    <Fact>
    Public Sub ExcelFeedReadsTheRunningWorkbookOrSaysExcelIsNotRunning()
        Dim FeedFile As String = Path.Combine(Folder, "feed.csv")
        ' One feed row: ticker, date, time, three empty fields, then price 45.7 and volume 900.
        File.WriteAllLines(FeedFile, {"BHP," & Base.ToString("yyyy-MM-dd,HH:mm:ss") & ",,,,45.7,900"})
        ' The variable points the spreadsheet feed at this file. Once it is cleared, the same
        ' button reports that the program is not running.
        Environment.SetEnvironmentVariable("EXCEL_FEED_FILE", FeedFile)
        Using f As frmIntraday = Collector(2)
            ' Selects the tab that holds the spreadsheet controls, found as the parent of the
            ' Excel control.
            f.TabControl1.SelectedTab = CType(f.Excel.Parent, TabPage)
            ' Listing the files fills the workbook box with the file name and the sheet box with
            ' that name minus its extension.
            f.cmdXLFilename.PerformClick()
            Assert.Equal("feed.csv", f.cmbXLFiles.Text)
            Assert.Equal("feed", f.cmbXLSheets.Text)
            f.cmdStart.PerformClick()
            WaitFor(Function() Bars("BHP").Count > 0)
            f.cmdStop.PerformClick()
            ' The 10:00:00 row becomes the bar at Base with close 45.7.
            Assert.Equal(45.7, Bars("BHP")(Base).Close)

            Environment.SetEnvironmentVariable("EXCEL_FEED_FILE", Nothing)
            f.cmdXLFilename.PerformClick()
            Assert.Equal("Excel is not running", f.tssStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FilesFeedImportsEachFileAsItArrives()
        Dim FeedFolder As String = Path.Combine(Folder, "Feed")
        Directory.CreateDirectory(FeedFolder)
        Dim Header As String = "<TICKER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOL>"
        Dim Day As String = Base.ToString("yyyyMMdd")
        ' The second file is written only after this one is imported, which shows that files
        ' arriving during a run are picked up.
        File.WriteAllLines(Path.Combine(FeedFolder, "a.csv"), {Header, "CBA," & Day & ",10:00,100,101,99.5,100.5,1000"})
        Using f As frmIntraday = Collector(4)
            f.txtSourcePath.Text = FeedFolder
            ' A check interval of 1 keeps the wait for the second file well inside WaitFor's 20
            ' seconds.
            f.txtFileFeedFreq.Text = "1"
            f.cmdStart.PerformClick()
            WaitFor(Function() Bars("CBA").Count = 1)
            File.WriteAllLines(Path.Combine(FeedFolder, "b.csv"), {Header, "CBA," & Day & ",10:01,100.5,102,100,101.5,800"})
            WaitFor(Function() Bars("CBA").Count = 2)
            f.cmdStop.PerformClick()
            f.CloseToolStripMenuItem.PerformClick()
        End Using
        ' The feed chosen is the one selected at the next opening.
        Using f As New frmIntraday
            f.Show()
            Assert.Equal("Ascii Files", f.cmbFeed.Text)
        End Using
        ' Base.Date plus 601 minutes is 10:01 on Base's day, the second file's bar with close
        ' 101.5.
        Assert.Equal(101.5, Bars("CBA")(Base.Date.AddMinutes(601)).Close)
    End Sub

    <Fact>
    Public Sub IntradaySettingsAndTimeFiltersAreStoredAndApplied()
        ' A two-hour offset moves the backfilled trades on by two hours.
        Using fSettings As New frmIntradaySettings
            fSettings.Show()
            fSettings.txtHourOffset.Text = "2"
            ' OK writes the offset into the settings file, and the next line checks the file text.
            fSettings.cmdOk.PerformClick()
        End Using
        Assert.Contains("IntradayHourOffset=2", File.ReadAllText(DB_SETTINGS_FILEWITHPATH))
        Using f As frmIntraday = Collector(0)
            f.txtQTTicker.Text = "BHP"
            f.cmdQTBackfillSingle.PerformClick()
        End Using
        ' The 10:05 trade, backfilled with a two-hour offset, lands at 12:05.
        Assert.Equal(45.0, Bars("BHP")(Base.AddHours(2).AddMinutes(5)).Close)

        ' Only the first minute's bar is inside the day's one range.
        Dim Day As Integer = Base.AddHours(2).DayOfWeek
        Using fFilters As New frmIntradayTimeFilters
            fFilters.Show()
            ' Each day has six cutoff boxes. For Tuesday (DayOfWeek 2), boxes 12 and 13 hold the
            ' first range, 12:00 to 12:01.
            fFilters.chkDay(Day).CheckState = CheckState.Checked
            fFilters.txtIntradayCutoff(Day * 6).Text = Base.AddHours(2).ToString("HH:mm")
            fFilters.txtIntradayCutoff(Day * 6 + 1).Text = Base.AddHours(2).AddMinutes(1).ToString("HH:mm")
            fFilters.cmdOk.PerformClick()
        End Using
        Dim Chart As New clsPriceData
        ' Raw intraday data after the filters: the 12:00 bar (close 45.4) is inside 12:00–12:01
        ' and the 12:05 bar is not.
        Chart.LoadNPrices("BHP", -1, eFrequency.pRAWDATA, eSpan.AllIntraday)
        Assert.Equal({45.4}, Chart.Close)
    End Sub

    <Fact>
    Public Sub CoarserBarsTakeTheRowsFromTheStartOfEachBarAndKeepTheLastOpenOne()
        ' One row a minute from 10:00 to 12:29 (close 1 to 150, volume 1000 each): two whole hours
        ' and half of the third.
        WritePrices(New clsIntradayDB, "INT", Enumerable.Range(1, 150).Select(Function(i) CDbl(i)).ToArray)
        Dim Chart As New clsPriceData
        ' Hour bars from 150 rising rows: opens and lows 1, 61 and 121, highs and closes 60, 120
        ' and 150. Volumes are 60 × 1000, 60 × 1000 and 30 × 1000.
        Chart.LoadNPrices("INT", -1, eFrequency.pONEHOUR, eSpan.AllIntraday)
        Assert.Equal({1.0, 61, 121}, Chart.Open)
        Assert.Equal({60.0, 120, 150}, Chart.High)
        Assert.Equal({1.0, 61, 121}, Chart.Low)
        Assert.Equal({60.0, 120, 150}, Chart.Close)
        Assert.Equal({60000.0, 60000, 30000}, Chart.Volume)
        ' The third hour is still open, so its time is its last row, 12:29, not the hour's end.
        Assert.Equal(Today.AddHours(12).AddMinutes(29), Chart.DateOfTrade(2))
    End Sub

    <Fact>
    Public Sub SettingsMenuDialogsAreClosedAfterOK()
        ' Left open, Mono's finalizer disposes them at exit, and the program ends in a GDI+ crash.
        Dim Shown As New List(Of Form)
        ' A Windows Forms timer runs on the test's thread, so it ticks inside a modal dialog's
        ' message loop and can click OK there.
        Dim Tick As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Tick.Tick, Sub()
                                  ' ToList copies the list first, because clicking OK closes a
                                  ' form and changes OpenForms while it is being enumerated.
                                  For Each d As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList
                                      Shown.Add(d)
                                      CType(d.Controls.Find("cmdOk", True)(0), Button).PerformClick()
                                  Next
                              End Sub
        Tick.Start()
        Using f As frmIntraday = Collector(0)
            ' Each item opens its dialog modally, so PerformClick returns only after the timer has
            ' clicked that dialog's OK.
            f.TimeAndDayFiltersToolStripMenuItem.PerformClick()
            f.IntradaySettingsToolStripMenuItem.PerformClick()
        End Using
        Tick.Dispose()
        ' Two distinct forms prove that both dialogs were shown.
        Assert.Equal(2, Shown.Distinct.Count)
        Assert.All(Shown, Sub(d) Assert.True(d.IsDisposed, d.Name))
    End Sub

    <Fact>
    Public Sub OpenIntradayChartRedrawsWithTheNewPriceAndItsAlertRunsItsProgram()
        cCo.AddTicker("BHP")
        Dim DB As New clsIntradayDB
        For i As Integer = 0 To 2
            ' Three one-minute bars with closes 45.0, 45.1 and 45.2 (45 + i/10), all at or below
            ' the 45.5 alert level.
            DB.AddPriceToRam(Bar(i, 45 + i / 10), True)
        Next
        DB.SavePriceFile("BHP")
        ' The alert: formula (1) buys above 45.5, its sound is a custom one, and it runs a program.
        cSettings.sSet("FormulaText0", "close > 45.5")
        Using fAlerts As New frmAudioAlerts
            fAlerts.Show()
            fAlerts.optCustomSound(0).Checked = True
            fAlerts.cmdOK.PerformClick()
        End Using
        Dim Ran As String = Path.Combine(Folder, "ran.txt")
        ' Exec1 names the program the alert runs: a script that writes ran.txt, the file the test
        ' waits for.
        cSettings.sSet("Exec1", Executable("alert.sh", "echo ran > '" & Ran & "'"))
        ' Where no desktop opener is installed, one that runs the file stands in for it.
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Because the folder is put first on PATH, this xdg-open is found before any installed
        ' one.
        Executable("xdg-open", "exec ""$1""")
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & OldPath)

        Using Main As New frmMain, Chart As New frmChart("1", "")
            ' InitChartWindows is private and makes the chart panes, which the frequency, span and
            ' draw calls below need.
            GetType(frmChart).GetMethod("InitChartWindows", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Chart, Nothing)
            Chart.ChangeFreqAndSpan(eFrequency.pONEMIN, eSpan.AllIntraday)
            Chart.DrawAllCharts("BHP")
            Chart.cCharts(0).ChartSettings.Overlays.ActivateOverlay(eOverlays.INDICATOR12OVERLAY)
            ' Puts the chart in frmMain's private window collection, so the refresh tick invoked
            ' below has it among its windows.
            CType(GetType(frmMain).GetField("colWindows", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), Collection).Add(Chart)
            IForm = New frmIntraday
            Assert.Equal(45.2, Chart.PriceData.MostRecentPrice)

            ' Writes a 45.8 bar at minute 3 straight to disk, above the 45.5 level of the alert
            ' formula.
            DB.AddPriceToDisk(Bar(3, 45.8))
            ' RefreshTimer_Tick is private, so it is invoked directly. The chart should then show
            ' 45.8 and the alert should start its program.
            GetType(frmMain).GetMethod("RefreshTimer_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Nothing, EventArgs.Empty})
            Assert.Equal(45.8, Chart.PriceData.MostRecentPrice)
            WaitFor(Function() File.Exists(Ran))
        End Using
        ' PATH is restored so the script folder does not stay first for later tests.
        Environment.SetEnvironmentVariable("PATH", OldPath)
        Assert.True(File.Exists(Ran))
    End Sub

    <Fact>
    Public Sub IntradaySettingsShownModallyReportOKAndCloseAfterwards()
        Dim Tick As New System.Windows.Forms.Timer With {.Interval = 100}
        Using fSettings As New frmIntradaySettings
            AddHandler Tick.Tick, Sub()
                                      ' The timer stops before clicking, so OK is pressed only
                                      ' once. ShowDialog then returns OK, and the Close after it
                                      ' must dispose the form.
                                      If fSettings.Visible Then Tick.Stop() : fSettings.cmdOk.PerformClick()
                                  End Sub
            Tick.Start()
            Assert.Equal(DialogResult.OK, fSettings.ShowDialog())
            fSettings.Close()
            Assert.True(fSettings.IsDisposed)
        End Using
        Tick.Dispose()
    End Sub

    <Fact>
    Public Sub QuoteTrackerBackfillReadsAReplyThatEndsInALineBreak()
        ' A reply whose last row ends in a line break, from a server of the test's own.
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        ' Same free-port trick as the constructor, giving this test a port no other server uses.
        Free.Start()
        Dim OwnPort As Integer = CType(Free.LocalEndpoint, IPEndPoint).Port
        Free.Stop()
        Using Web As New HttpListener
            Web.Prefixes.Add("http://127.0.0.1:" & OwnPort & "/")
            Web.Start()
            ' Answers exactly one request: OK, one trade row, then a trailing CRLF.
            Web.BeginGetContext(Sub(r)
                                    Dim c As HttpListenerContext = Web.EndGetContext(r)
                                    Dim Body() As Byte = Text.Encoding.ASCII.GetBytes("OK" & vbCrLf & "03/05/2024,10:00:05,45.2,,,100" & vbCrLf)
                                    c.Response.OutputStream.Write(Body, 0, Body.Length)
                                    c.Response.Close()
                                End Sub, Nothing)
            Using f As frmIntraday = Collector(0)
                f.txtQTPort.Text = CStr(OwnPort)
                f.txtQTTicker.Text = "BHP"
                f.cmdQTBackfillSingle.PerformClick()
                ' The trailing line break must not count as a row, so exactly 1 price is reported.
                Assert.Equal("Backfill complete, 1 prices added", f.tssStatus.Text)
            End Using
        End Using
        ' The row's 10:00:05 trade falls in the 10:00 bar at Base, with close 45.2.
        Assert.Equal(45.2, Bars("BHP")(Base).Close)
    End Sub

    Private Function Bar(Minute As Integer, Close As Double) As clsPrice
        ' A flat bar Minute minutes after Base: open, high, low and close all equal Close, and
        ' volume is 100.
        Dim P As New clsPrice With {.Ticker = "BHP", .DateOfTrade = Base.AddMinutes(Minute), .Intraday = True}
        P.Open = Close : P.High = Close : P.Low = Close : P.Close = Close : P.Volume = 100
        Return P
    End Function

    Private Function Executable(Name As String, Command As String) As String
        Dim FileName As String = Path.Combine(Folder, Name)
        ' Writes a shell script with a #!/bin/sh line, then waits for chmod so the file can be run
        ' at once.
        File.WriteAllText(FileName, "#!/bin/sh" & vbLf & Command & vbLf)
        Process.Start("chmod", "+x " & FileName).WaitForExit()
        Return FileName
    End Function

    <Fact>
    Public Sub QuoteTrackerBackfillAllThatCannotReadTheTickerListResumesTheCollection()
        Using f As frmIntraday = Collector(0)
            f.cmdStart.PerformClick()
            ' Collection must be running before the failed backfill is tried.
            Assert.True(f.TimerCollect.Enabled)
            ' A port where no QuoteTracker answers.
            Dim Free As New TcpListener(IPAddress.Loopback, 0)
            Free.Start()
            ' The port is read and then released, so nothing listens on it.
            f.txtQTPort.Text = CStr(CType(Free.LocalEndpoint, IPEndPoint).Port)
            Free.Stop()
            ' The button is disabled while the feed runs, so its handler is called.
            GetType(frmIntraday).GetMethod("cmdQTBackfillAll_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            Assert.Equal("Failed to connect to Quotetracker", f.tssStatus.Text)
            ' After the connection fails, the collection timer must still be enabled.
            Assert.True(f.TimerCollect.Enabled)
            f.cmdStop.PerformClick()
        End Using
    End Sub

End Class
