Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Price maintenance, companies and watchlists, the advance/decline count, the live scanner,
''' transactions and news, each on a new database in a temp folder.
''' </summary>
<Collection("Database")>
Public Class DataTests
    Inherits TempDatabase

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the watchlists are loaded again before every
    ''' test; the watchlist test below deletes ID 2 and expects that one to have been in the loaded
    ''' set.
    ''' </summary>
    Public Sub New()
        cWLs.LoadWatchlists()
    End Sub

    <Fact>
    Public Sub PriceCleanupErasesOnOrBeforeTheDateAndOrphanPrices()
        Dim EOD As New clsEODDB
        ' The intraday ticker ZZZ is deleted from the companies but keeps its price file, so
        ' WipeOrphanPrices has a file with no company behind it to remove.
        Dim FirstDay As Date = WritePrices(EOD, "AAA", 10, 11, 12, 13)
        WritePrices(New clsIntradayDB, "ZZZ", 5, 6)
        cCo.DeleteNow("ZZZ")

        Dim Cleaner As New clsPriceCleanup
        ' Cutting on or before the day after the first bar leaves two of the four bars; the
        ' asserts below check that the cut day is gone and the next day is kept.
        Cleaner.DeletePricesBefore(CStr(FirstDay.AddDays(1)), False)
        Cleaner.WipeOrphanPrices()

        Dim Fcp As String = File.ReadAllText(EOD.PriceFileWithPath("AAA"))
        Assert.DoesNotContain("<D>" & FirstDay.AddDays(1).ToString("yyyy-MM-dd") & "</D>", Fcp)
        Assert.Contains("<D>" & FirstDay.AddDays(2).ToString("yyyy-MM-dd") & "</D>", Fcp)
        ' Splitting on "<P>" gives one more piece than there are records, so subtracting one
        ' counts the price records left: 2.
        Assert.Equal(2, Fcp.Split({"<P>"}, StringSplitOptions.None).Length - 1)
        Assert.False(File.Exists(New clsIntradayDB().PriceFileWithPath("ZZZ")))
    End Sub

    <Fact>
    Public Sub KeepListErasesOnlyTheCompaniesItDoesNotName()
        WritePrices(New clsEODDB, "AAA", 10, 11)
        WritePrices(New clsEODDB, "BBB", 10, 11)
        Dim Keep As String = Path.Combine(Folder, "keep.txt")
        File.WriteAllText(Keep, "# companies to keep" & vbCrLf & "AAA" & vbCrLf)

        Dim List As New clsCodeList
        List.LoadList(Keep)
        ' Only AAA is named in the list, so BBB is expected to be flagged Deleted and lose its
        ' price file, while AAA keeps both.
        List.KeepAllInList()

        Assert.False(cCo.CompanyByCode("AAA").Deleted)
        Assert.True(cCo.CompanyByCode("BBB").Deleted)
        Assert.True(File.Exists(New clsEODDB().PriceFileWithPath("AAA")))
        Assert.False(File.Exists(New clsEODDB().PriceFileWithPath("BBB")))
    End Sub

    <Fact>
    Public Sub CompanyRecordKeepsItsFieldsInFC2CoXml()
        cCo.AddNewCompany("AAA", "Alpha Ltd")
        With cCo.CompanyByCode("AAA")
            .Sector = "XMJ"
            .PE = 12.5
            .Dividend = 0.4
            .IssuedShares = 2000000
            .Earnings = 0.31
            .CGVI = 1.7
            .LastClose = 3.85
            .LastDate = #3/6/2026#
            .InIndex(3) = True
            .AddToWatchByID(2)
        End With
        CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        ' The raw XML is checked for "12.5" with a period, so the number is written the same way
        ' whatever the culture.
        Assert.Contains("<PE>12.5</PE>", File.ReadAllText(XML_COMPANY_FILENAME))

        Dim Back As New clsCompanies
        CoDB.ReadDatabase(Back, XML_COMPANY_FILENAME)
        With Back.CompanyByCode("AAA")
            Assert.Equal("Alpha Ltd", .Title)
            Assert.Equal("XMJ", .Sector)
            Assert.Equal(12.5, .PE)
            Assert.Equal(0.4, .Dividend)
            Assert.Equal(2000000.0, .IssuedShares)
            Assert.Equal(0.31, .Earnings)
            Assert.Equal(1.7, .CGVI)
            Assert.Equal(3.85, .LastClose)
            Assert.Equal(#3/6/2026#, .LastDate)
            Assert.True(.InIndex(3))
            ' Only index 3 was set, so index 1 being false shows the flags are stored one by one
            ' and not all set together.
            Assert.False(.InIndex(1))
            Assert.True(.InWatchByID(2))
        End With
    End Sub

    <Fact>
    Public Sub CleanupDeletesEveryTransactionThenEveryCompany()
        cCo.AddNewCompany("AAA", "Alpha Ltd")
        cCo.CompanyByCode("AAA").AddTrans(New clsTran With {.TranType = eTranTypes.eBuy, .TranDate = Today, .Qty = 10, .Ea = 1}, False)
        CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        Assert.Contains("<TRANS>", File.ReadAllText(XML_COMPANY_FILENAME))

        ' Transactions are erased first and the file is read again after each step, so the first
        ' check shows the transactions gone while the company is still written.
        EraseAllTrans()
        Assert.DoesNotContain("<TRANS>", File.ReadAllText(XML_COMPANY_FILENAME))
        EraseAllCompanies()
        Assert.DoesNotContain("<Ticker>", File.ReadAllText(XML_COMPANY_FILENAME))
    End Sub

    <Fact>
    Public Sub WatchlistsAreKeptInWatchlistsXmlAndFilledByTheSetupForm()
        cCo.AddNewCompany("AAA", "Alpha Ltd")
        cCo.AddNewCompany("BBB", "Beta Ltd")
        Dim Miners As Integer = cWLs.AddWL("Miners")
        ' The test expects ID 2 to be the list titled "Close Watch", which must be missing from
        ' the saved XML once deleted.
        cWLs.DeleteWLByID(2)
        cWLs.SaveWatchlists()
        Dim Xml As String = File.ReadAllText(WATCHLIST_FILE)
        Assert.Contains("<TITLE>Miners</TITLE>", Xml)
        Assert.DoesNotContain("Close Watch", Xml)

        Using f As New frmSetupWatchIndex
            f.Show()
            f.cmbWLReset.SelectedItem = cWLs.WLByID(Miners)
            f.txtTickers.Text = "AAA, BBB"
            ' Choosing Miners and adding "AAA, BBB" by hand should tag both companies; reloading
            ' from the file below also checks that Miners keeps the ID AddWL gave it.
            f.cmdManualAdd.PerformClick()
        End Using

        cWLs.LoadWatchlists()
        Assert.Equal(Miners, cWLs.WLByTitle("Miners").ID)
        Assert.True(cCo.CompanyByCode("AAA").InWatchByID(Miners))
        Assert.True(cCo.CompanyByCode("BBB").InWatchByID(Miners))
    End Sub

    <Fact>
    Public Sub AdvanceDeclineCountsEachCloseAgainstTheDayBefore()
        WritePrices(New clsEODDB, "AAA", 10, 11, 12)
        WritePrices(New clsEODDB, "BBB", 10, 9, 8)
        cCo.AddNewCompany("CCC", "No prices Ltd")

        Using f As New frmAdvanceDecline
            f.Show()
            f.cmdCalc.PerformClick()
            ' AAA rises twice (10 to 11 to 12) and BBB falls twice (10 to 9 to 8), giving 2
            ' advances and 2 declines; CCC has no prices and adds nothing.
            Assert.StartsWith("Advances 2, declines 2, unchanged 0", f.lblTotals.Text)
            Assert.Equal(2, f.lvResults.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LiveScannerListsOnlyTheTickersMatchingOnTheLastBar()
        WritePrices(New clsIntradayDB, "AAA", 10, 11, 13)
        ' BBB peaks at 13 on its middle bar but closes at 11, so only AAA, whose last close is 13,
        ' matches "close > 12".
        WritePrices(New clsIntradayDB, "BBB", 10, 13, 11)

        Using f As New frmIntradayScanner
            f.Show()
            f.cmbWatch.SelectedIndex = 0
            f.txtScanFormula.Text = "close > 12"
            ' Runs the scan without waiting between passes; the loop pumps messages for up to 30
            ' seconds until the result root node appears.
            f.txtScanInterval.Text = "0"
            f.cmdStart.PerformClick()
            Dim GiveUp As Date = Now.AddSeconds(30)
            Do Until f.TreeView1.Nodes.ContainsKey("MainTreeRoot") Or Now > GiveUp
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            ' A second click on the same button stops the running scan before the results are
            ' read.
            f.cmdStart.PerformClick()

            Dim Found = f.TreeView1.Nodes("MainTreeRoot").Nodes
            Assert.Equal(1, Found.Count)
            Assert.Equal("AAA", Found(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub NewsItemIsSavedAndReadBack()
        cCo.AddNewCompany("AAA", "Alpha Ltd")
        Dim News As New clsNewsDB
        News.AddNewsItem("AAA", #3/10/2026#, "Half-year result", True)

        Dim Back As New clsNewsDB
        Back.LoadAllNews(NEWS_PATH_AND_FILE, True)
        ' The stored text is expected back with a trailing line break, and a date with no item
        ' reports no news.
        Assert.Equal("Half-year result" & vbCrLf, Back.GetNewsOnDate("AAA", #3/10/2026#))
        Assert.False(Back.NewsOnDate("AAA", #3/11/2026#))
    End Sub

    <Fact>
    Public Sub FirstTransactionOfACompanyUpdatesItsHolding()
        cCo.AddNewCompany("AAA", "Alpha Ltd")
        With cCo.CompanyByCode("AAA")
            .AddTrans(New clsTran With {.TranType = eTranTypes.eBuy, .TranDate = Today, .Qty = 100, .Ea = 2}, False)
            Assert.Equal(100, .QtyHeld)
            Assert.True(.Held)
            ' A buy of 100 at 2 each gives a holding of 100 and 200 paid.
            Assert.Equal(200.0, .TotalPaid)
        End With
    End Sub

    <Fact>
    Public Sub DeletingPricesOnADateCarriesOnPastACompanyThatFails()
        Dim EOD As New clsEODDB
        WritePrices(EOD, "AAA", 10, 11)
        WritePrices(EOD, "BBB", 10, 11)
        ' A volume too large for an Integer stops AAA's file from loading.
        File.WriteAllText(EOD.PriceFileWithPath("AAA"), File.ReadAllText(EOD.PriceFileWithPath("AAA")).Replace("<V>1000</V>", "<V>3000000000</V>"))

        Dim Cleaner As New clsPriceCleanup
        Dim Finished As Boolean
        AddHandler Cleaner.Finished, Sub() Finished = True
        ' DeletePricesOn returns False when a company fails, yet it must still raise Finished,
        ' clear the wait cursor and go on to remove today's bar from BBB.
        Assert.False(Cleaner.DeletePricesOn(Today, False))

        Assert.True(Finished)
        Assert.False(Application.UseWaitCursor)
        Assert.DoesNotContain("<D>" & Today.ToString("yyyy-MM-dd") & "</D>", File.ReadAllText(EOD.PriceFileWithPath("BBB")))
    End Sub

    <Fact>
    Public Sub IntradayBarsAtTheSameHourBeforeAndAfterNoonAreKeptApart()
        Dim DB As New clsIntradayDB
        ' 9:30 AM and 9:30 PM share the same hour on a 12-hour clock; two records read back mean
        ' the stored times keep AM and PM apart.
        For Each Bar As Date In {#3/5/2026 9:30:00 AM#, #3/5/2026 9:30:00 PM#}
            DB.AddPriceToDisk(New clsPrice With {.Ticker = "AAA", .DateOfTrade = Bar, .Open = 1, .High = 1, .Low = 1, .Close = 1, .Volume = 100, .Intraday = True})
        Next

        Dim Back As New clsIntradayDB
        Back.LoadPriceFile("AAA")
        Assert.Equal(2, Back.Count)
    End Sub

    <Fact>
    Public Sub CentsToDollarsShowsTheTickerBoxAndConvertsOnlyThatCompany()
        Dim EOD As New clsEODDB
        WritePrices(EOD, "AAA", 250)
        WritePrices(EOD, "BBB", 300)

        Using f As New frmCentsToDollars
            f.Show()
            f.lblMulDivDate.Text = cDateSubs.ShortFormatDate(Today)
            ' Picking one ticker must show the ticker box; the ticker is typed in lower case and
            ' the test expects AAA to be converted.
            f.optOneTicker.Checked = True
            Assert.True(f.txtConvTicker.Visible)
            f.txtConvTicker.Text = "aaa"
            Using New DialogReplies(DialogResult.OK)
                ' The click runs inside a DialogReplies scope set to OK, so the conversion goes
                ' ahead without a person answering.
                f.cmdDivideBy100.PerformClick()
            End Using
        End Using

        EOD.LoadPriceFile("AAA")
        ' A close of 250 divided by 100 gives 2.5, while BBB's 300 is left as it was.
        Assert.Equal(2.5, EOD(Today).Close)
        EOD.LoadPriceFile("BBB")
        Assert.Equal(300, EOD(Today).Close)
    End Sub

End Class
