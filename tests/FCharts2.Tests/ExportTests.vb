Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Data > Export and the chart window's exports, images and printing (jobs 25-28), on a new
''' database in a temp folder.
''' </summary>
<Collection("Database")>
Public Class ExportTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "FCExport" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        SetDatabasePaths(Path.Combine(Folder, "Test.FCharts2"))
        cCo = New clsCompanies
        cWLs = New clsWatchListItems
        cWLs.LoadWatchlists()
        ' AAA and BBB trade on the last three days, AAA also at 10:00 and 11:00 today.
        For Each T As String In {"AAA", "BBB"}
            cCo.AddNewCompany(T, T & " Ltd")
            Dim DB As New clsEODDB
            For d As Integer = -2 To 0
                DB.AddPriceToRam(NewPrice(T, Today.AddDays(d), If(T = "AAA", 10, 20) + d), True)
            Next
            DB.SavePriceFile(T)
        Next
        Dim ID As New clsIntradayDB
        ID.AddPriceToRam(NewPrice("AAA", Today.AddHours(10), 10.5), True)
        ID.AddPriceToRam(NewPrice("AAA", Today.AddHours(11), 10.7), True)
        ID.SavePriceFile("AAA")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function NewPrice(Ticker As String, Day As Date, Close As Double) As clsPrice
        Dim P As New clsPrice
        P.Ticker = Ticker
        P.DateOfTrade = Day
        P.Intraday = Day.TimeOfDay.Ticks > 0
        P.Open = Close - 0.5 : P.High = Close + 1 : P.Low = Close - 1 : P.Close = Close
        P.Volume = 1000
        Return P
    End Function

    Private Shared Function Row(Ticker As String, Day As Date, Close As Double) As String
        Return Ticker & "," & Day.ToString("yyyyMMdd") & "," & (Close - 0.5) & "," & (Close + 1) & "," & (Close - 1) & "," & Close & ",1000"
    End Function

    ''' <summary>
    ''' Clicks a button on whichever tab it sits, answering the message boxes it shows.
    ''' </summary>
    Private Shared Sub Click(Button As Button, ParamArray Replies() As Object)
        Dim Page As Control = Button.Parent
        Do Until TypeOf Page Is TabPage OrElse Page Is Nothing
            Page = Page.Parent
        Loop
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
        Dim WL As Integer = cWLs.AddWL("Export " & Folder.GetHashCode)
        cCo.CompanyByCode("AAA").AddToWatchByID(WL)
        Using f As New frmExport
            f.Show()
            ' All prices of the watchlist's companies.
            f.optAllPrices.Checked = True
            f.chkInWatch.Checked = True
            f.cmbExportWL.SelectedItem = cWLs.WLByID(WL)
            Click(f.cmdExportEOD, DialogResult.Yes)
            Assert.Equal({Row("AAA", Today.AddDays(-2), 8), Row("AAA", Today.AddDays(-1), 9), Row("AAA", Today, 10)}, Output("AAA.txt"))
            Assert.False(File.Exists(Path.Combine(OUTPUT_PATH, "BBB.txt")))

            ' Every company on one day.
            f.chkInWatch.Checked = False
            f.optOnDate.Checked = True
            f.lblDateAfter.Text = cDateSubs.ShortFormatDate(Today.AddDays(-1))
            Click(f.cmdExportEOD, DialogResult.Yes)
            Assert.Equal({"<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>", Row("AAA", Today.AddDays(-1), 9), Row("BBB", Today.AddDays(-1), 19)},
                         Output(Today.AddDays(-1).ToString("yyyyMMdd") & ".csv"))

            ' Prices after a date, and the latest day alone.
            f.optAfter.Checked = True
            f.lblDateAfter.Text = cDateSubs.ShortFormatDate(Today.AddDays(-1))
            Click(f.cmdExportEOD, DialogResult.Yes)
            Assert.Equal({Row("BBB", Today.AddDays(-1), 19), Row("BBB", Today, 20)}, Output("BBB.txt"))
            Click(f.cmdExportLastDayEOD, DialogResult.Yes)
            Assert.Equal({Row("BBB", Today, 20)}, Output("BBB.txt"))

            ' Intraday prices, and today's intraday prices as one daily bar.
            f.optAllPrices.Checked = True
            Click(f.cmdExportIntraday, DialogResult.Yes)
            Assert.Equal({"<TICKER>,<PER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>,<OPEN_INT>",
                          "AAA,I," & Today.ToString("yyyyMMdd") & ",11:00,10.2,11.7,9.7,10.7,1000,0",
                          "AAA,I," & Today.ToString("yyyyMMdd") & ",10:00,10,11.5,9.5,10.5,1000,0"}, Output("I_AAA.txt"))
            Click(f.cmdExportLastIntradayToEOD, DialogResult.Yes)
            Assert.Equal({"AAA," & Today.ToString("yyyyMMdd") & ",10,11.7,9.5,10.7,1000"}, Output(Today.ToString("yyyyMMdd") & ".txt"))

            Click(f.cmdExportCodes)
            Assert.Equal({"AAA", "BBB"}, File.ReadAllLines(Path.Combine(DATAPATH, "Allcodes.csv")))
            Click(f.cmdExportTitles)
            Assert.Equal("AAA Ltd,AAA,ASX", File.ReadAllLines(Path.Combine(DATAPATH, "AllTitles.sym"))(0))
        End Using
    End Sub

End Class
