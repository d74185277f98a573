Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The downloads and the update check (jobs 17-24) on a new database in a temp folder, against
''' the test's own web server on 127.0.0.1, whose pages each test sets.
''' </summary>
<Collection("Database")>
Public Class DownloadTests
    Inherits TempDatabase

    ''' <summary>
    ''' Serves the pages in Pages to the code under test; closing it in Dispose makes the pending
    ''' EndGetContext throw, which ends the chain of Answer callbacks.
    ''' </summary>
    Private ReadOnly Web As New HttpListener
    ''' <summary>
    ''' Base URL with a trailing slash; each test builds the program's setting URLs from it, so
    ''' every download in these tests goes to this listener.
    ''' </summary>
    Private ReadOnly Site As String
    ''' <summary>
    ''' Page by path and query; a request for any other page gets a 404.
    ''' </summary>
    Private ReadOnly Pages As New Dictionary(Of String, String)
    ''' <summary>
    ''' Path and query of every request in arrival order, including those answered with 404; tests
    ''' assert on its count, order and contents, so each request the code under test makes is
    ''' visible here.
    ''' </summary>
    Private ReadOnly Asked As New List(Of String)
    ''' <summary>
    ''' Captured at construction so Dispose can put PATH back after OpenedPages has put the temp
    ''' folder in front of it.
    ''' </summary>
    Private ReadOnly OldPath As String = Environment.GetEnvironmentVariable("PATH")

    ''' <summary>
    ''' Each Answer queues the next accept before serving its request, so after this first
    ''' BeginGetContext the listener keeps accepting until it is closed.
    ''' </summary>
    Public Sub New()
        Site = "http://127.0.0.1:" & FreePort() & "/"
        Web.Prefixes.Add(Site)
        Web.Start()
        Web.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    ''' <summary>
    ''' The listener is closed before the base class disposes, so no late request is answered while
    ''' the temp database goes away.
    ''' </summary>
    Public Overrides Sub Dispose()
        Web.Close()
        Environment.SetEnvironmentVariable("PATH", OldPath)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system pick an unused port, which is read back and released; the
    ''' update test also uses a fresh one as an address where nothing listens.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        FreePort = CType(Free.LocalEndpoint, IPEndPoint).Port
        Free.Stop()
    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread for each request; re-arming the accept first lets another
    ''' request be taken while this one is answered.
    ''' </summary>
    Private Sub Answer(Result As IAsyncResult)
        Dim Context As HttpListenerContext
        Try
            Context = Web.EndGetContext(Result)
            Web.BeginGetContext(AddressOf Answer, Nothing)
        Catch ex As Exception
            Exit Sub ' closed
        End Try
        ' The key is the path plus the raw query, so Pages keys start with "/" and must match the
        ' client's query exactly, for example "/table.csv?s=BHP".
        Dim Page As String = Context.Request.Url.PathAndQuery
        ' Callbacks can run on several pool threads at once, so additions to the shared list are
        ' serialised.
        SyncLock Asked
            Asked.Add(Page)
        End SyncLock
        Dim Body As String = Nothing
        ' Pages is filled by the test thread before it starts the action that makes the request,
        ' so the lookup sees the finished entries.
        If Pages.TryGetValue(Page, Body) Then
            Dim Bytes() As Byte = Text.Encoding.ASCII.GetBytes(Body)
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Else
            ' An unknown page is answered with an empty 404, which the tests use for unknown
            ' tickers and unreachable files.
            Context.Response.StatusCode = 404
        End If
        Context.Response.Close()
    End Sub

    ''' <summary>
    ''' Polls for up to 30 seconds and pumps the message queue, so work the forms marshal back to
    ''' this thread can run; on timeout it just returns and the assertions after it report the
    ''' failure.
    ''' </summary>
    Private Shared Sub WaitFor(Done As Func(Of Boolean))
        Dim GiveUp As Date = Now.AddSeconds(30)
        Do Until Done() OrElse Now > GiveUp
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Reads the ticker's price file from disk into a new clsEODDB, so it checks what the code
    ''' under test saved, not what a form still holds in memory.
    ''' </summary>
    Private Shared Function Bar(Ticker As String, Day As Date) As clsPrice
        Dim DB As New clsEODDB
        DB.LoadPriceFile(Ticker)
        Return DB(Day)
    End Function

    ''' <summary>
    ''' Where no desktop opener is installed, one that notes what it was asked to open stands in.
    ''' </summary>
    Private Function OpenedPages() As String
        ' The script appends its first argument as one line to a log beside it, so the log's line
        ' count is the number of pages opened; the folder path is quoted in single quotes inside
        ' the script.
        Dim Opener As String = Path.Combine(Folder, "xdg-open")
        File.WriteAllText(Opener, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Opener & ".txt'" & vbLf)
        ' The script needs its execute bit before it can be found and run through PATH.
        Process.Start("chmod", "+x " & Opener).WaitForExit()
        ' Unix PATH entries are colon-separated; putting the folder first makes this script the
        ' xdg-open that is found first, until Dispose restores PATH.
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & OldPath)
        Return Opener & ".txt"
    End Function

    <Fact>
    Public Sub DownloaderFetchesTheQuotesAndFundamentalsInABatchAndImportsThem()
        For Each Ticker As String In {"ANZ", "BHP", "ZZZ"}
            cCo.AddTicker(Ticker)
        Next
        ' The Pages keys below show @@@ replaced by the batch: each ticker with the .AX suffix,
        ' joined by "+", for example "ANZ.AX+BHP.AX".
        cSettings.sSet("QUOTESURL", Site & "quotes.csv?s=@@@&f=sd1ohgl1v")
        ' A ticker the quote server does not know comes back as N/A.
        Pages("/quotes.csv?s=ANZ.AX+BHP.AX&f=sd1ohgl1v") = """ANZ.AX"",""3/5/2024"",27.1,27.6,27.0,27.5,500" & vbLf &
            """BHP.AX"",""3/5/2024"",45.1,45.5,45.0,45.2,1000" & vbLf & """QQQ.AX"",""N/A"",N/A,N/A,N/A,N/A,N/A" & vbLf
        ' The fundamentals request for the same batch, made because chkYahooFund is ticked; its
        ' row gives BHP a PE of 12.5.
        Pages("/quotes.csv?s=ANZ.AX+BHP.AX&f=srdeq&e=.csv") = "BHP.AX,12.5,50,2.1,20080310" & vbLf

        Using f As New frmDownload
            f.Show()
            f.txtSuffix.Text = ".AX"
            ' ZZZ is in the ignore list, so it appears in neither request although it was added as
            ' a ticker.
            f.txtIgnoreTickers.Text = "ZZZ"
            f.chkYahooFund.Checked = True
            Dim Refreshed As Boolean
            ' The run counts as done only once ForceRefresh has been raised and the button has
            ' gone back to Start.
            AddHandler f.ForceRefresh, Sub(Changes As Boolean) Refreshed = True
            f.cmdDownload.PerformClick()
            WaitFor(Function() Refreshed And f.cmdDownload.Text = "Start")
        End Using

        ' One quotes request and one fundamentals request: ANZ and BHP travel together and ZZZ is
        ' left out.
        Assert.Equal(2, Asked.Count)
        Assert.Equal(27.5, Bar("ANZ", #3/5/2024#).Close)
        Assert.Equal(45.2, Bar("BHP", #3/5/2024#).Close)
        Assert.Equal(12.5, cCo.CompanyByCode("BHP").PE)
        ' The N/A row for QQQ, a ticker never added, leaves no company behind.
        Assert.False(cCo.TickerExists("QQQ"))
    End Sub

    <Fact>
    Public Sub BackfillFetchesOneTickersHistoryInDatedSegmentsOrNothingForAnUnknownOne()
        For Each Ticker As String In {"BHP", "XYZ"}
            cCo.AddTicker(Ticker)
        Next
        cWLs.LoadWatchlists()
        cSettings.sSet("NewBackfillURL", Site & "table.csv?s=@@@")
        ' No pause between tickers keeps each single backfill quick.
        cSettings.sSet("BackfillDelay", 0)
        Pages("/table.csv?s=BHP") = "Date,Open,High,Low,Close,Volume,Adj Close" & vbLf &
            "2024-03-05,45.1,45.5,45.0,45.2,1000,45.2" & vbLf & "2024-03-04,44.1,44.5,44.0,44.2,900,44.2" & vbLf

        Using f As New frmBackfill
            f.Show()
            Dim Done As Integer
            ' Counts Finished events; each backfill is waited for before the next starts, so the
            ' order of Asked is fixed.
            AddHandler f.Finished, Sub(Cancelled As Boolean) Done += 1
            f.SingleBackFill("BHP")
            WaitFor(Function() Done = 1)
            ' No page exists for XYZ, so it gets a 404 and the run still finishes, storing
            ' nothing.
            f.SingleBackFill("XYZ")
            WaitFor(Function() Done = 2)
            ' %%% splits the 365 days into two segments, each sent with its own dates.
            f.txtBackfillURL.Text = Site & "seg.csv?s=@@@%%%"
            f.SingleBackFill("BHP")
            WaitFor(Function() Done = 3)
        End Using

        Assert.Equal(44.2, Bar("BHP", #3/4/2024#).Close)
        Assert.Equal(45.2, Bar("BHP", #3/5/2024#).Close)
        Assert.Contains("/table.csv?s=XYZ", Asked)
        Assert.Equal(0, New clsEODDB().LatestPrice("XYZ").Close)
        ' Builds the segment URL the backfill sends: end date in d, e and f, start date in a, b
        ' and c, months zero-based and two-digit; an end of 2024-03-05 gives d=02&e=5&f=2024.
        Dim Seg As Func(Of Date, Date, String) = Function(S, E) $"/seg.csv?s=BHP&d={E.Month - 1:00}&e={E.Day}&f={E.Year}&g=d&a={S.Month - 1:00}&b={S.Day}&c={S.Year}"
        ' Skipping the first two requests (BHP and XYZ) leaves the two dated segments: today-365
        ' to today-140, then today-140 to today.
        Assert.Equal({Seg(Today.AddDays(-365), Today.AddDays(-140)), Seg(Today.AddDays(-140), Today)}, Asked.Skip(2))
    End Sub

    <Fact>
    Public Sub CommandLineDownloadBackfillsEveryCompanyAndExits()
        ' The settings folder under Home is where the child process looks once XDG_CONFIG_HOME
        ' points at Home below.
        Dim Settings As String = Path.Combine(Folder, "Home", "FCharts2")
        Directory.CreateDirectory(Settings)
        ' The settings file holds key=value lines: the backfill URL template and no delay between
        ' tickers.
        File.WriteAllLines(Path.Combine(Settings, "Default.FCharts2"), {"NewBackfillURL=" & Site & "table.csv?s=@@@", "BackfillDelay=0"})
        File.WriteAllText(Path.Combine(Settings, "FC2Co.xml"), "<FCHARTS2><COMPANIES><COMPANY><Ticker>ANZ</Ticker></COMPANY><COMPANY><Ticker>BHP</Ticker></COMPANY></COMPANIES></FCHARTS2>")
        Pages("/table.csv?s=ANZ") = "Date,Open,High,Low,Close,Volume" & vbLf & "2024-03-05,27.1,27.6,27.0,27.5,500" & vbLf
        Pages("/table.csv?s=BHP") = "Date,Open,High,Low,Close,Volume" & vbLf & "2024-03-05,45.1,45.5,45.0,45.2,1000" & vbLf

        ' /DOWNLOAD backfills the first watchlist ("All") and ends once the prices are imported.
        Dim P As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FCharts2.exe") & """ /DOWNLOAD")
        P.UseShellExecute = False
        ' Points the child program at the temp Home, so it reads the settings and companies
        ' written above instead of the user's.
        P.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(Folder, "Home")
        Using Program As Process = Process.Start(P)
            ' Two minutes for the program to start, backfill both companies and exit on its own.
            Assert.True(Program.WaitForExit(120000))
            ' Forms left undisposed at End crashed Mono's finalizers: exit code 255.
            Assert.Equal(0, Program.ExitCode)
        End Using
        ' Price files sit under EOD, in a folder named by the ticker's first letter, as
        ' Data_<ticker>.fcp, with closes in C elements.
        Assert.Contains("<C>27.5</C>", File.ReadAllText(Path.Combine(Settings, "EOD", "A", "Data_ANZ.fcp")))
        Assert.Contains("<C>45.2</C>", File.ReadAllText(Path.Combine(Settings, "EOD", "B", "Data_BHP.fcp")))
    End Sub

    <Fact>
    Public Sub DirectDownloaderIsRefusedInSEAndItsBackfillImportsOneTicker()
        Using Main As New frmMain
            ' SetupForSE is private, so it is called by reflection on a form that is never shown.
            GetType(frmMain).GetMethod("SetupForSE", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, Nothing)
            Assert.False(Main.DirectDownloaderToolStripMenuItem.Enabled)
        End Using

        cSettings.sSet("Downloader_BackfillURL", Site & "history?code=@@@")
        ' Each history row is ticker, yyyyMMdd date, open, high, low, close and volume.
        Pages("/history?code=BHP") = "BHP,20240305,45.1,45.5,45.0,45.2,1000" & vbLf & "BHP,20240304,44.1,44.5,44.0,44.2,900" & vbLf
        Using DL As New frmDirectDownloader
            Assert.False(DL._txtHourOffset_0.Visible)
            Assert.True(DL.BackFill("BHP"))
            ' XYZ has no page, so the 404 gives no rows; BackFill reports False and sets
            ' LastError.
            Assert.False(DL.BackFill("XYZ"))
            Assert.Equal("No data in downloaded file", DL.LastError)
        End Using
        Assert.Equal(44.2, Bar("BHP", #3/4/2024#).Close)
    End Sub

    <Fact>
    Public Sub ChartBackfillInTheBackgroundShowsItsResultOnTheWindowsThread()
        cCo.AddTicker("BHP")
        cSettings.sSet("Downloader_BackfillURL", Site & "history?code=@@@")
        ' Today's and yesterday's dates make these bars the chart's most recent prices.
        Pages("/history?code=BHP") = "BHP," & Today.ToString("yyyyMMdd") & ",45.1,45.5,45.0,45.2,1000" & vbLf &
            "BHP," & Today.AddDays(-1).ToString("yyyyMMdd") & ",44.1,44.5,44.0,44.2,900" & vbLf
        ' A window touched from another thread then throws, as it does under a debugger.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Using Main As New frmMain, Chart As New frmChart("1", "")
                ' Reading Handle creates the main window's handle, which a control needs before
                ' work from another thread can be marshalled to it.
                Assert.NotEqual(IntPtr.Zero, Main.Handle)
                GetType(frmChart).GetMethod("InitChartWindows", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Chart, Nothing)
                Chart.DrawAllCharts("BHP")
                Chart.Show()
                ' Adding the chart to the private window list is how the main window finds the
                ' open chart of the ticker to refresh.
                CType(GetType(frmMain).GetField("colWindows", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), Collection).Add(Chart)
                GetType(frmMain).GetMethod("BackFill2", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {"BHP"})
                ' The backfill runs in the background; WaitFor pumps messages so its result,
                ' posted to this thread, can set the status text.
                WaitFor(Function() Main.tssStatus.Text = "Backfill of BHP complete")
                Assert.Equal("Backfill of BHP complete", Main.tssStatus.Text)
                Assert.Equal(45.2, Bar("BHP", Today).Close)
                ' The open chart of the ticker shows the new prices.
                Assert.Equal(45.2, Chart.PriceData.MostRecentPrice)
            End Using
        Finally
            ' The flag is shared by all controls, so it is reset even when an assertion fails.
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
    End Sub

    <Fact>
    Public Sub CompanyDataDownloadsEachTickedUrlAndImportsIt()
        cCo.AddTicker("BHP")
        cSettings.sSet("ManualFundURL1", Site & "fund1.csv")
        ' missing.csv has no page and gets a 404; it is still requested, and the first file is
        ' still imported.
        cSettings.sSet("ManualFundURL2", Site & "missing.csv")
        For i As Integer = 3 To 5
            ' Empty URLs 3 to 5 are not requested, so Asked holds just the two files.
            cSettings.sSet("ManualFundURL" & i, "")
        Next
        Pages("/fund1.csv") = "Ticker,PE,Dividend,EPS,ExDivDate" & vbLf & "BHP,12.5,50,2.1,20080310" & vbLf

        ' The URL dialog is answered OK once it shows.
        Dim ClickOK As New Windows.Forms.Timer With {.Interval = 50}
        ' A Windows Forms timer ticks on this thread while the modal dialog runs its own message
        ' loop, so it can press OK from inside the click handler.
        AddHandler ClickOK.Tick, Sub()
                                     For Each fUrls As frmUrls In Application.OpenForms.OfType(Of frmUrls)()
                                         If fUrls.Visible Then fUrls.cmdOK.PerformClick()
                                     Next
                                 End Sub
        ClickOK.Start()
        Using Main As New frmMain
            GetType(frmMain).GetMethod("DownloadAndImportCompanyDataToolStripMenuItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Nothing, EventArgs.Empty})
        End Using
        ClickOK.Stop()

        ' Exactly these two requests, in the order of the URL settings.
        Assert.Equal({"/fund1.csv", "/missing.csv"}, Asked)
        Assert.Equal(12.5, cCo.CompanyByCode("BHP").PE)
    End Sub

    <Fact>
    Public Sub LatestQuoteIsReadFromItsUrlOrReportedAsAnError()
        ' The query holds "BHP.ax": the ticker with the suffix appended as given; the row is open,
        ' "low - high" range, date, time, last price and volume.
        Pages("/d/quotes.csv?s=BHP.ax&f=omd1t1l1v&e=.csv") = """45.10"",""45.00 - 45.60"",""3/5/2024"",""4:10pm"",45.20,123400" & vbLf
        Dim Y As New clsIntradayY
        Dim P As clsPrice = Y.DataRowToPrice(Y.GrabData(Site & "d/quotes.csv?s=@@@&f=omd1t1l1v&e=.csv", "BHP", ".ax"))
        ' Open comes from the first field, high and low from the range, close from the last price
        ' and volume from the last field.
        Assert.Equal({45.1, 45.6, 45.0, 45.2, 123400.0}, {P.Open, P.High, P.Low, P.Close, P.Volume})
        ' A URL with no page gets a 404, which GrabData returns as text starting with "ERROR:".
        Assert.StartsWith("ERROR:", Y.GrabData(Site & "d/quotes.csv?s=@@@", "XYZ", ".ax"))
    End Sub

    <Fact>
    Public Sub OtherUrlsAreStoredAndTheLookUpsOpenThemFilledIn()
        Dim Opened As String = OpenedPages()
        Using fUrls As New frmSetupOtherURLS
            fUrls.Show()
            fUrls.txtYahooSingle.Text = Site & "q?s=@@@"
            ' OK stores the single-quote URL under YHSingleURL, checked next.
            fUrls.cmdOK.PerformClick()
        End Using
        Assert.Equal(Site & "q?s=@@@", cSettings.sGet("YHSingleURL", ""))

        cCo.AddTicker("BHP")
        ' In this template # becomes the ticker's first letter and @@@ the ticker, so BHP opens
        ' fund/B/BHP.
        cSettings.sSet("FundamentalsURL", Site & "fund/#/@@@")
        Using Main As New frmMain, Chart As New frmChart("1", "")
            ' The padded " BHP " opens q?s=BHP, so the ticker is trimmed before it goes into the
            ' URL.
            GetType(frmMain).GetMethod("QuickQuote", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {" BHP "})
            GetType(frmChart).GetMethod("InitChartWindows", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Chart, Nothing)
            Chart.DrawAllCharts("BHP")
            GetType(frmChart).GetMethod("mnuFundamentals_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Chart, {Nothing, EventArgs.Empty})
            ' The chart's Quick Quote item (Ctrl+Q) goes to the main window's QuickQuote, as frmMain hooks it.
            AddHandler Chart.QuickQuote, DirectCast(GetType(frmMain).GetMethod("QuickQuote", BindingFlags.NonPublic Or BindingFlags.Instance).CreateDelegate(GetType(frmChart.QuickQuoteEventHandler), Main), frmChart.QuickQuoteEventHandler)
            DirectCast(GetType(frmChart).GetProperty("mnuQuickQuote", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Chart), ToolStripMenuItem).PerformClick()
        End Using
        ' The pages open through separate xdg-open processes, so the log is polled until all three
        ' lines are there.
        WaitFor(Function() File.Exists(Opened) AndAlso File.ReadAllLines(Opened).Length = 3)
        ' Quick quote from the main window, fundamentals from the chart, then quick quote again
        ' through the chart's menu item.
        Assert.Equal({Site & "q?s=BHP", Site & "fund/B/BHP", Site & "q?s=BHP"}, File.ReadAllLines(Opened))
    End Sub

    <Fact>
    Public Sub UpdateCheckTellsOfANewVersionOrTheCurrentOneOrAnUnreachableServer()
        Using Main As New frmMain
            ' An updater with its own ini in the temp folder, so the check neither reads nor
            ' writes the user's files.
            GetType(frmMain).GetProperty("Updater", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, New frmUpdater(Path.Combine(Folder, "FCharts2.ini"), False))
            Dim Check As MethodInfo = GetType(frmMain).GetMethod("CheckForUpdate", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim Current As String = GetType(frmMain).Assembly.GetName.Version.ToString

            cSettings.sSet("WebSiteBaseURL", Site)
            Pages("/FCharts2_Version.txt") = "99.0.0.0" & vbCrLf
            Check.Invoke(Main, {True, False})
            Assert.Contains("99.0.0.0 is available", Main.tssStatus.Text)

            Pages("/FCharts2_Version.txt") = Current & vbCrLf
            Check.Invoke(Main, {True, False})
            Assert.Contains("You have the latest version", Main.tssStatus.Text)

            ' Nothing listens on a freshly freed port, so the request fails and the unreachable
            ' message is shown.
            cSettings.sSet("WebSiteBaseURL", "http://127.0.0.1:" & FreePort() & "/")
            Check.Invoke(Main, {True, False})
            Assert.Equal("Could not reach the update server to check for a new version.", Main.tssStatus.Text)

            ' A downloaded installer runs when the program ends.
            Main.Updater_InstallFile(Folder, "FCharts2Upd.exe")
            ' RunOnExit is cleared again so nothing is launched when the test run ends.
            Assert.Equal(Path.Combine(Folder, "FCharts2Upd.exe"), RunOnExit)
            RunOnExit = ""
        End Using
        ' The base URL is removed so later tests find no leftover update server.
        cSettings.DeleteSettingByName("WebSiteBaseURL")
    End Sub

    <Fact>
    Public Sub DownloaderShowsItsProgressOnTheWindowsThreadAndFetchesTheLastBatchPastADeletedCompany()
        For Each Ticker As String In {"ANZ", "BHP"}
            cCo.AddTicker(Ticker)
        Next
        ' ANZ is marked deleted, so it is left out of the batch and only BHP is requested.
        cCo.MarkDeleted("ANZ")
        cSettings.sSet("QUOTESURL", Site & "quotes.csv?s=@@@&f=sd1ohgl1v")
        ' The suffix box is emptied below, so the ticker goes into the URL as plain "BHP".
        Pages("/quotes.csv?s=BHP&f=sd1ohgl1v") = """BHP"",""3/5/2024"",45.1,45.5,45.0,45.2,1000" & vbLf
        ' A window touched from another thread then throws, as it does under a debugger.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Using f As New frmDownload
                f.Show()
                f.txtSuffix.Text = ""
                ' With fundamentals off, the one quotes request is the only one made.
                f.chkYahooFund.Checked = False
                f.cmdDownload.PerformClick()
                WaitFor(Function() f.cmdDownload.Text = "Start")
            End Using
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
        ' A single request holding only BHP shows the deleted company neither got its own request
        ' nor ended the run before BHP's batch.
        Assert.Equal({"/quotes.csv?s=BHP&f=sd1ohgl1v"}, Asked)
        Assert.Equal(45.2, Bar("BHP", #3/5/2024#).Close)
    End Sub

    <Fact>
    Public Sub BackfillStartedAgainWhileAStoppedRunEndsItsTickerLeavesThatRunStopped()
        For Each Ticker As String In {"ANZ", "BHP"}
            cCo.AddTicker(Ticker)
        Next
        cWLs.LoadWatchlists()
        cSettings.sSet("NewBackfillURL", Site & "table.csv?s=@@@")
        ' Each ticker waits a second before its download, so Stop and Start both land in the first.
        cSettings.sSet("BackfillDelay", 1000)

        Using f As New frmBackfill
            f.Show()
            Dim Done As Boolean
            ' Only a finish that was not cancelled counts, so the wait ends when the restarted run
            ' completes.
            AddHandler f.Finished, Sub(Cancelled As Boolean) If Not Cancelled Then Done = True
            ' Three clicks in a row: start, stop, then start again while the stopped run is still
            ' in its first ticker's wait.
            f.cmdBackfill.PerformClick()
            f.cmdBackfill.PerformClick()
            f.cmdBackfill.PerformClick()
            WaitFor(Function() Done)
        End Using

        ' A stopped run that went on downloading after the restart would add an extra request
        ' here.
        Assert.Single(Asked)
    End Sub

End Class
