Imports System.IO

''' <summary>
''' The price and company data imports (jobs 7, 10, 17-21), on a new database in a temp folder.
''' </summary>
<Collection("Database")>
Public Class ImportTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "FCImport" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        modSetupFilenames.SetDatabasePaths(Path.Combine(Folder, "Test.FCharts2"))
        FCVar.cCo = New clsCompanies
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Private Function WriteFile(FolderName As String, Name As String, ParamArray Lines() As String) As String
        Directory.CreateDirectory(FolderName)
        Dim f As String = Path.Combine(FolderName, Name)
        File.WriteAllText(f, String.Join(vbCrLf, Lines) & vbCrLf)
        Return f
    End Function

    Private Function Prices(Ticker As String) As clsEODDB
        Dim DB As New clsEODDB
        DB.LoadPriceFile(Ticker)
        Return DB
    End Function

    <Fact>
    Public Sub SingleImportStoresTheGoodRowsAndDropsTheBadOne()
        Dim f As String = WriteFile(Folder, "prices.csv",
            "<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOL>",
            "BHP,20080310,35.1,35.5,34.9,35.2,1000",
            "BHP,20080311,35.2,36.0,35.0,35.8,2000",
            "BHP,20080312,35.8,abc,35.5,36.0,1500",
            "BHP,20080313,36.0,36.5,35.9,36.4,1200")

        Dim Imp As New clsImportPrices
        Imp.SingleImport(f)

        Dim DB As clsEODDB = Prices("BHP")
        Assert.Equal(3, DB.Count)
        Assert.Equal(35.8, DB(#3/11/2008#).Close)
        Assert.False(DB.ContainsDate(#3/12/2008#))
        Assert.Equal(36.4, FCVar.cCo.CompanyByCode("BHP").LastClose)
    End Sub

    <Fact>
    Public Sub FolderImportTakesTwoFormatsAndDeletesTheFiles()
        Dim InFolder As String = Path.Combine(Folder, "In")
        ' The MetaStock converter's output, and a download with no ticker column.
        WriteFile(InFolder, "ANZ.txt",
            "<TICKER>,<PER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>",
            "ANZ,D,20080310,20.0000,20.5000,19.9000,20.2000,5000",
            "ANZ,D,20080311,20.2000,20.6000,20.1000,20.4000,6000")
        WriteFile(InFolder, "CBA.csv",
            "Date,Open,High,Low,Close,Volume,Adj Close",
            "20080311,40.5,41.0,40.1,40.9,7000,40.9",
            "20080310,40.0,40.6,39.8,40.5,8000,40.5")

        Dim Imp As New clsImportPrices
        Imp.BulkImportFromPath(InFolder, True)

        Assert.Equal(20.4, Prices("ANZ")(#3/11/2008#).Close)
        Assert.Equal(2, Prices("CBA").Count)
        Assert.True(FCVar.cCo.TickerExists("CBA"))
        Assert.Empty(Directory.GetFiles(InFolder))
    End Sub

    <Fact>
    Public Sub FundamentalsFileSetsTheCompanyFields()
        FCVar.cCo.AddTicker("BHP")
        Dim f As String = WriteFile(Folder, "fund.csv",
            "Ticker,PE,Dividend,EPS,ExDivDate",
            "BHP,12.5,50,2.1,20080310",
            "NEW,8,N/A,1.5,")

        Dim Imp As New clsImportFundamentals
        Imp.NewImportFD(f, True)

        Dim Co As clsCompany = FCVar.cCo.CompanyByCode("BHP")
        Assert.Equal(12.5, Co.PE)
        Assert.Equal(0.5, Co.Dividend)
        Assert.Equal(2.1, Co.Earnings)
        Assert.Equal(#3/10/2008#, Co.ExDivDate)
        Assert.Equal(8.0, FCVar.cCo.CompanyByCode("NEW").PE)
        Assert.Equal(0.0, FCVar.cCo.CompanyByCode("NEW").Dividend)
    End Sub

End Class
