Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' A printer for Mono's print system, which asks CUPS for its printers: named as the CUPS_SERVER,
''' it answers every IPP request with one printer, Test, and serves that printer's PPD.
''' </summary>
Friend Class FakePrinter
    Implements IDisposable

    ''' <summary>
    ''' Answers every HTTP request that libcups makes while it is the CUPS_SERVER.
    ''' </summary>
    Private ReadOnly Listener As New Net.HttpListener
    ''' <summary>
    ''' Host and port of the listener, also used in the printer URI sent back.
    ''' </summary>
    Private ReadOnly Address As String

    ''' <summary>
    ''' The PPD describes a single A4 page size of 595 by 842 points, with a margin around its
    ''' printable area.
    ''' </summary>
    Private Const PPD As String = "*PPD-Adobe: ""4.3""" & vbLf & "*FormatVersion: ""4.3""" & vbLf & "*FileVersion: ""1.0""" & vbLf &
        "*LanguageVersion: English" & vbLf & "*LanguageEncoding: ISOLatin1" & vbLf & "*PCFileName: ""TEST.PPD""" & vbLf &
        "*Manufacturer: ""Test""" & vbLf & "*Product: ""(Test)""" & vbLf & "*PSVersion: ""(3010.000) 0""" & vbLf &
        "*ModelName: ""Test""" & vbLf & "*ShortNickName: ""Test""" & vbLf & "*NickName: ""Test""" & vbLf &
        "*OpenUI *PageSize: PickOne" & vbLf & "*DefaultPageSize: A4" & vbLf & "*PageSize A4: ""<</PageSize[595 842]>>setpagedevice""" & vbLf &
        "*CloseUI: *PageSize" & vbLf & "*DefaultImageableArea: A4" & vbLf & "*ImageableArea A4: ""18 36 577 806""" & vbLf &
        "*DefaultPaperDimension: A4" & vbLf & "*PaperDimension A4: ""595 842""" & vbLf

    ''' <summary>
    ''' Port 0 lets the system choose a free port, which is read back and released before the
    ''' listener binds it.
    ''' </summary>
    Public Sub New()
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Address = "127.0.0.1:" & CType(Probe.LocalEndpoint, Net.IPEndPoint).Port
        Probe.Stop()
        ' libcups names a loopback server "localhost" in its requests.
        Listener.Prefixes.Add("http://" & Address & "/")
        Listener.Prefixes.Add("http://" & Address.Replace("127.0.0.1", "localhost") & "/")
        Listener.Start()
        ' libcups reads CUPS_SERVER, so from here on printer lookups in this process reach this
        ' listener.
        Environment.SetEnvironmentVariable("CUPS_SERVER", Address)
        ' A background thread does not keep the process alive if Dispose is never reached.
        Call New Threading.Thread(AddressOf Serve) With {.IsBackground = True}.Start()
    End Sub

    ''' <summary>
    ''' Every POST is answered with the same IPP reply, whatever the operation, so each query sees
    ''' one printer, Test; every other request gets the PPD text.
    ''' </summary>
    Private Sub Serve()
        Do
            Dim c As Net.HttpListenerContext
            Try
                ' GetContext blocks until a request arrives; closing the listener makes it throw,
                ' which ends the loop.
                c = Listener.GetContext
            Catch ex As Exception
                Exit Do
            End Try
            Dim Reply() As Byte = Text.Encoding.ASCII.GetBytes(PPD)
            If c.Request.HttpMethod = "POST" Then
                Dim Request As New MemoryStream
                c.Request.InputStream.CopyTo(Request)
                ' IPP 2.0, successful-ok, the request's id; its charset and language; the printer.
                Dim r As New List(Of Byte) From {2, 0, 0, 0}
                ' Bytes 4 to 7 of an IPP request are its request id, echoed so the client can
                ' match the reply.
                r.AddRange(Request.ToArray.Skip(4).Take(4))
                ' Tag 1 opens the operation-attributes group.
                r.Add(1)
                Attribute(r, &H47, "attributes-charset", "utf-8")
                Attribute(r, &H48, "attributes-natural-language", "en")
                ' Tag 4 opens the printer-attributes group.
                r.Add(4)
                Attribute(r, &H42, "printer-name", "Test")
                Attribute(r, &H45, "printer-uri-supported", "ipp://" & Address & "/printers/Test")
                ' Tag 3 ends the attributes.
                r.Add(3)
                Reply = r.ToArray
                c.Response.ContentType = "application/ipp"
            End If
            ' The length is set before the body is written.
            c.Response.ContentLength64 = Reply.Length
            c.Response.OutputStream.Write(Reply, 0, Reply.Length)
            c.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Writes one IPP attribute: the value tag, then the name and the value each as a two-byte
    ''' big-endian length and ASCII bytes; "en" becomes 0, 2, 'e', 'n'. A part longer than 255
    ''' characters makes CByte throw.
    ''' </summary>
    Private Shared Sub Attribute(r As List(Of Byte), Tag As Byte, Name As String, Value As String)
        r.Add(Tag)
        For Each Part As String In {Name, Value}
            r.Add(0) : r.Add(CByte(Part.Length))
            r.AddRange(Text.Encoding.ASCII.GetBytes(Part))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class

''' <summary>
''' Data > Export and the chart window's exports, images and printing (jobs 25-28), on a new
''' database in a temp folder.
''' </summary>
<Collection("Database")>
Public Class ExportTests
    Inherits TempDatabase

    Public Sub New()
        ' A new watchlist set, so the export forms see only this test's watchlists.
        cWLs = New clsWatchListItems
        cWLs.LoadWatchlists()
        ' AAA and BBB trade on the last three days, AAA also at 10:00 and 11:00 today.
        For Each T As String In {"AAA", "BBB"}
            cCo.AddNewCompany(T, T & " Ltd")
            Dim DB As New clsEODDB
            For d As Integer = -2 To 0
                ' AAA closes at 10 + d and BBB at 20 + d, so the three days run from Today-2 to
                ' Today with AAA at 8, 9, 10 and BBB at 18, 19, 20.
                DB.AddPriceToRam(NewPrice(T, Today.AddDays(d), If(T = "AAA", 10, 20) + d), True)
            Next
            DB.SavePriceFile(T)
        Next
        Dim ID As New clsIntradayDB
        ' Two intraday bars for AAA today, 10.5 at 10:00 and 10.7 at 11:00, used by the intraday
        ' exports.
        ID.AddPriceToRam(NewPrice("AAA", Today.AddHours(10), 10.5), True)
        ID.AddPriceToRam(NewPrice("AAA", Today.AddHours(11), 10.7), True)
        ID.SavePriceFile("AAA")
    End Sub

    Private Shared Function NewPrice(Ticker As String, Day As Date, Close As Double) As clsPrice
        Dim P As New clsPrice
        P.Ticker = Ticker
        P.DateOfTrade = Day
        ' Only a time of day other than midnight marks the price as intraday.
        P.Intraday = Day.TimeOfDay.Ticks > 0
        ' Open, high and low follow from the close: a close of 10.5 gives open 10, high 11.5, low
        ' 9.5.
        P.Open = Close - 0.5 : P.High = Close + 1 : P.Low = Close - 1 : P.Close = Close
        P.Volume = 1000
        Return P
    End Function

    Private Shared Function Row(Ticker As String, Day As Date, Close As Double) As String
        ' The expected export line, with the same offsets as NewPrice; a close of 8 gives
        ' "AAA,yyyyMMdd,7.5,9,7,8,1000", and the numbers use the default Double-to-String.
        Return Ticker & "," & Day.ToString("yyyyMMdd") & "," & (Close - 0.5) & "," & (Close + 1) & "," & (Close - 1) & "," & Close & ",1000"
    End Function

    ''' <summary>
    ''' Clicks a button on whichever tab it sits, answering the message boxes it shows.
    ''' </summary>
    Private Shared Sub Click(Button As Button, ParamArray Replies() As Object)
        ' Walks up the parents until a tab page is found; a button on no tab leaves Page as
        ' Nothing and nothing is selected.
        Dim Page As Control = Button.Parent
        Do Until TypeOf Page Is TabPage OrElse Page Is Nothing
            Page = Page.Parent
        Loop
        ' Selecting the tab makes the button visible before it is clicked.
        If Page IsNot Nothing Then CType(Page.Parent, TabControl).SelectedTab = CType(Page, TabPage)
        Using New DialogReplies(Replies)
            Button.PerformClick()
        End Using
    End Sub

    Private Function Output(Name As String) As String()
        Return File.ReadAllLines(Path.Combine(OUTPUT_PATH, Name))
    End Function

    <Fact>
    Public Sub ExportFormWritesPricesTickersAndTitles()
        ' The folder's hash makes the watchlist name differ from one temp folder to the next.
        Dim WL As Integer = cWLs.AddWL("Export " & Folder.GetHashCode)
        cCo.CompanyByCode("AAA").AddToWatchByID(WL)
        Using f As New frmExport
            f.Show()
            ' All prices of the watchlist's companies.
            f.optAllPrices.Checked = True
            f.chkInWatch.Checked = True
            f.cmbExportWL.SelectedItem = cWLs.WLByID(WL)
            ' Yes answers the message box the export shows.
            Click(f.cmdExportEOD, DialogResult.Yes)
            Assert.Equal({Row("AAA", Today.AddDays(-2), 8), Row("AAA", Today.AddDays(-1), 9), Row("AAA", Today, 10)}, Output("AAA.txt"))
            ' BBB is not on the watchlist, so it gets no file.
            Assert.False(File.Exists(Path.Combine(OUTPUT_PATH, "BBB.txt")))

            ' Every company on one day.
            f.chkInWatch.Checked = False
            f.optOnDate.Checked = True
            ' The same date label serves both the on-date and the after-date choices.
            f.lblDateAfter.Text = cDateSubs.ShortFormatDate(Today.AddDays(-1))
            Click(f.cmdExportEOD, DialogResult.Yes)
            ' The on-date export writes one file named for the day, with a header line and one row
            ' per company.
            Assert.Equal({"<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>", Row("AAA", Today.AddDays(-1), 9), Row("BBB", Today.AddDays(-1), 19)},
                         Output(Today.AddDays(-1).ToString("yyyyMMdd") & ".csv"))

            ' Prices after a date, and the latest day alone.
            f.optAfter.Checked = True
            f.lblDateAfter.Text = cDateSubs.ShortFormatDate(Today.AddDays(-1))
            Click(f.cmdExportEOD, DialogResult.Yes)
            ' After Today-1 gives Today-1 and Today, so the given date itself is included; the
            ' file is rewritten on each export.
            Assert.Equal({Row("BBB", Today.AddDays(-1), 19), Row("BBB", Today, 20)}, Output("BBB.txt"))
            Click(f.cmdExportLastDayEOD, DialogResult.Yes)
            ' The last-day export rewrites BBB.txt with today's row alone.
            Assert.Equal({Row("BBB", Today, 20)}, Output("BBB.txt"))

            ' Intraday prices, and today's intraday prices as one daily bar.
            f.optAllPrices.Checked = True
            Click(f.cmdExportIntraday, DialogResult.Yes)
            Assert.Equal({"<TICKER>,<PER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>,<OPEN_INT>",
                          "AAA,I," & Today.ToString("yyyyMMdd") & ",11:00,10.2,11.7,9.7,10.7,1000,0",
                          "AAA,I," & Today.ToString("yyyyMMdd") & ",10:00,10,11.5,9.5,10.5,1000,0"}, Output("I_AAA.txt"))
            Click(f.cmdExportLastIntradayToEOD, DialogResult.Yes)
            ' Today's bars merged into one: open 10 of the 10:00 bar, high 11.7 and close 10.7 of
            ' the 11:00 bar, low 9.5 of the 10:00 bar.
            Assert.Equal({"AAA," & Today.ToString("yyyyMMdd") & ",10,11.7,9.5,10.7,1000"}, Output(Today.ToString("yyyyMMdd") & ".txt"))

            Click(f.cmdExportCodes)
            ' Codes and titles go to DATAPATH, not OUTPUT_PATH.
            Assert.Equal({"AAA", "BBB"}, File.ReadAllLines(Path.Combine(DATAPATH, "Allcodes.csv")))
            Click(f.cmdExportTitles)
            Assert.Equal("AAA Ltd,AAA,ASX", File.ReadAllLines(Path.Combine(DATAPATH, "AllTitles.sym"))(0))
        End Using
    End Sub

    ''' <summary>
    ''' A chart window showing AAA's daily prices, with its menu items found by name.
    ''' </summary>
    Private Shared Function NewChart() As frmChart
        Dim Chart As New frmChart("1", "")
        Chart.Show()
        ' InitChartWindows is private, so it is called by reflection before anything is drawn.
        GetType(frmChart).GetMethod("InitChartWindows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Chart, Nothing)
        ' Daily bars over all data, so all three days are on the chart.
        Chart.ChangeFreqAndSpan(eFrequency.pDAY, eSpan.AllData)
        Chart.DrawAllCharts("AAA")
        Return Chart
    End Function

    Private Shared Sub ClickMenu(Chart As frmChart, Name As String, ParamArray Replies() As Object)
        ' Menu items are looked up by name as non-public instance properties of the chart.
        Dim Item = CType(GetType(frmChart).GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Chart), ToolStripMenuItem)
        Using New DialogReplies(Replies)
            Item.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ChartExportsItsPricesAndUDIs()
        Using Chart As frmChart = NewChart()
            ' OK answers the export's dialog; this export writes to DATAPATH.
            ClickMenu(Chart, "mnuExportEOD", DialogResult.OK)
            Assert.Equal({Row("AAA", Today.AddDays(-2), 8), Row("AAA", Today.AddDays(-1), 9), Row("AAA", Today, 10)}, File.ReadAllLines(Path.Combine(DATAPATH, "AAA.txt")))
            ' The same three days also go to AAA.txt in OUTPUT_PATH.
            ClickMenu(Chart, "AllDataToEODIntradayFileToolStripMenuItem")
            Assert.Equal(3, Output("AAA.txt").Length)
            UDIDB = New clsUDIs
            ' UDI1 is the midpoint of high and low and UDI2 the constant 5.
            UDIDB.AddUDI(New clsUDI With {.ID = "UDI1", .Text = "(high + low) / 2"})
            UDIDB.AddUDI(New clsUDI With {.ID = "UDI2", .Text = "5"})
            ClickMenu(Chart, "mnuExportUDI", DialogResult.OK)
            Dim UDIRows() As String = File.ReadAllLines(Path.Combine(DATAPATH, "AAA_UDI.txt"))
            Assert.Equal(3, UDIRows.Length)
            ' One field before the indicator columns, then one column for each UDI slot.
            Assert.Equal(MAX_UDI() + 1, UDIRows(2).Split(","c).Length)
            ' On today's row high 11 and low 9 give UDI1 = 10.000, UDI2 is 5.000, and the next
            ' slot, with no UDI, holds 0.0000.
            Assert.Equal({"10.000", "5.000", "0.0000"}, UDIRows(2).Split(","c).Skip(1).Take(3))
        End Using
    End Sub

    <Fact>
    Public Sub ChartImageIsSavedAndCopied()
        Dim Png As String = Path.Combine(Folder, "chart.png")
        Using Chart As frmChart = NewChart()
            ' The file path answers the save dialog, then OK the message that follows.
            ClickMenu(Chart, "mnuMainSave", Png, DialogResult.OK)
            Using Saved As New Drawing.Bitmap(Png)
                Assert.Equal(Chart.CopyCurrentChartToBitmap.Size, Saved.Size)
                Dim Colours As New HashSet(Of Integer)
                ' Sampling every fourth pixel is enough to find more than two colours once prices
                ' and axes are drawn.
                For x As Integer = 0 To Saved.Width - 1 Step 4
                    For y As Integer = 0 To Saved.Height - 1 Step 4
                        Colours.Add(Saved.GetPixel(x, y).ToArgb)
                    Next
                Next
                Assert.True(Colours.Count > 2)
            End Using
            ' Clearing first means ContainsImage can only be true after the copy.
            Clipboard.Clear()
            ClickMenu(Chart, "CopyChartToClipboardToolStripMenuItem")
            Assert.True(Clipboard.ContainsImage)
        End Using
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheChart()
        Dim Pages As Integer
        Dim Colours As New HashSet(Of Integer)
        ' Handles the preview dialog: prints its document again through a PreviewPrintController,
        ' which keeps each page as an image, counts the pages, samples the first page every third
        ' pixel and closes the dialog.
        Dim Preview As Action(Of Form) =
            Sub(f)
                ' The preview's document printed again, as the preview prints it.
                Dim Doc As Drawing.Printing.PrintDocument = CType(f, PrintPreviewDialog).Document
                Dim Controller As New Drawing.Printing.PreviewPrintController
                Doc.PrintController = Controller
                Using New DialogReplies()
                    Doc.Print()
                End Using
                Pages = Controller.GetPreviewPageInfo.Length
                Dim Page As Drawing.Bitmap = CType(Controller.GetPreviewPageInfo(0).Image, Drawing.Bitmap)
                For x As Integer = 0 To Page.Width - 1 Step 3
                    For y As Integer = 0 To Page.Height - 1 Step 3
                        Colours.Add(Page.GetPixel(x, y).ToArgb)
                    Next
                Next
                f.Close()
            End Sub
        ' The printer must exist before printing starts, so Mono's print system finds printer
        ' Test.
        Using Printer As New FakePrinter, Chart As frmChart = NewChart()
            ' The replies are used in order: an empty string for the first dialog, then the
            ' preview handler.
            ClickMenu(Chart, "PrintToolStripMenuItem", "", Preview)
        End Using
        ' The chart fits on one page, and the sampled colours show it was drawn.
        Assert.Equal(1, Pages)
        Assert.True(Colours.Count > 2)
    End Sub

    <Fact>
    Public Sub IndicatorExportTakesOnlyTheChosenWatchlist()
        Dim WL As Integer = cWLs.AddWL("Indicators " & Folder.GetHashCode)
        cCo.CompanyByCode("BBB").AddToWatchByID(WL)
        Dim Csv As String = Path.Combine(Folder, "ind.csv")
        Using f As New frmExportIndicators
            f.Show()
            f.txtVariables.Text = "CLOSE"
            ' The last entry of the list is taken to be the watchlist just added.
            f.cmbWatchlist.SelectedIndex = f.cmbWatchlist.Items.Count - 1
            ' The file path answers the save dialog.
            Click(f.cmdExport, Csv)
        End Using
        Dim Lines() As String = File.ReadAllLines(Csv)
        ' A header line and one row for BBB, the only company on the watchlist.
        Assert.Equal(2, Lines.Length)
        Assert.StartsWith("BBB,", Lines(1))
    End Sub

    <Fact>
    Public Sub IndicatorExportOfADateRangeToOneFileKeepsEveryDay()
        Dim Csv As String = Path.Combine(Folder, "range.csv")
        Using f As New frmExportIndicators
            f.Show()
            f.txtVariables.Text = "CLOSE"
            f.optBetween.Checked = True
            ' The dates go in as text in the current culture's short format.
            f.lblFirstDate.Text = CStr(Today.AddDays(-2))
            f.lblLastDate.Text = CStr(Today)
            f.chkSingleFile.Checked = True
            Click(f.cmdExport, Csv)
        End Using
        Dim Lines() As String = File.ReadAllLines(Csv)
        Assert.Equal("Ticker,Date,CLOSE", Lines(0))
        ' A header line plus three days for each of the two companies: 1 + 3 × 2 = 7 lines.
        Assert.Equal(7, Lines.Length)
    End Sub

End Class
