Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Answers the program's message boxes and file dialogs while a click runs: each reply in turn is
''' a DialogResult for a message box, a name typed into a file dialog ("" takes what the dialog
''' shows, Nothing cancels it), or what to do with another modal form. Message boxes past the
''' replies get OK.
''' </summary>
Friend Class DialogReplies
    Implements IDisposable

    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it only runs while a message loop is
    ''' pumping, such as the modal loop of the dialog being answered. It checks every 100 ms.
    ''' </summary>
    Private WithEvents Ticker As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Replies are used in the order given. Only a form that is actually handled takes one off the
    ''' queue.
    ''' </summary>
    Private ReadOnly Replies As New Queue(Of Object)

    Public Sub New(ParamArray Answers() As Object)
        For Each a As Object In Answers
            Replies.Enqueue(a)
        Next
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick() Handles Ticker.Tick
        ' The open forms are copied to an array first, because closing a form while looping would
        ' change Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            ' With the queue empty, Reply is Nothing. A message box then gets OK, and a file
            ' dialog gets Cancel.
            Dim Reply As Object = If(Replies.Count > 0, Replies.Peek, Nothing)
            ' Message boxes are recognised by their class name. A box that gets OK because the
            ' next reply is not a DialogResult leaves that reply for the form it is meant for.
            If f.GetType.Name = "MessageBoxForm" Then
                f.DialogResult = If(TypeOf Reply Is DialogResult, CType(Reply, DialogResult), DialogResult.OK)
                If Not TypeOf Reply Is DialogResult Then Continue For
            ElseIf TypeOf Reply Is Action(Of Form) AndAlso f.Modal Then
                CType(Reply, Action(Of Form))(f)
            ElseIf f.GetType.Name = "DialogForm" Then
                Dim Buttons = f.Controls.OfType(Of Button)()
                If Reply Is Nothing Then
                    Buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    ' A non-empty reply is typed into the editable combo box that holds the file
                    ' name. An empty one keeps the name the dialog already shows.
                    If CStr(Reply) <> "" Then f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = CStr(Reply)
                    ' Whichever of Open, Save or OK the dialog has is pressed.
                    Buttons.First(Function(b) b.Text = "Open" OrElse b.Text = "Save" OrElse b.Text = "OK").PerformClick()
                End If
            Else
                ' Other forms, such as the one that opened the dialog, are left alone and use up
                ' no reply.
                Continue For
            End If
            If Replies.Count > 0 Then Replies.Dequeue()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the answering. Any replies still queued are dropped.
        Ticker.Dispose()
    End Sub
End Class

''' <summary>
''' The price and company data imports (jobs 7-16, 17-21), on a new database in a temp folder.
''' </summary>
<Collection("Database")>
Public Class ImportTests
    Inherits TempDatabase

    ''' <summary>
    ''' Creates the folder if needed and writes the lines joined by CRLF, ending with a CRLF. It
    ''' returns the full path so a test can pass it on or give it as a dialog reply.
    ''' </summary>
    Private Function WriteFile(FolderName As String, Name As String, ParamArray Lines() As String) As String
        Directory.CreateDirectory(FolderName)
        Dim f As String = Path.Combine(FolderName, Name)
        File.WriteAllText(f, String.Join(vbCrLf, Lines) & vbCrLf)
        Return f
    End Function

    ''' <summary>
    ''' Reads a ticker's stored price file into a fresh clsEODDB. Each check therefore sees what the
    ''' import saved, not a copy in memory.
    ''' </summary>
    Private Function Prices(Ticker As String) As clsEODDB
        Dim DB As New clsEODDB
        DB.LoadPriceFile(Ticker)
        Return DB
    End Function

    <Fact>
    Public Sub SingleImportStoresTheGoodRowsAndDropsTheBadOne()
        ' The third data row has "abc" as its high, so that row alone should be rejected.
        Dim f As String = WriteFile(Folder, "prices.csv",
            "<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOL>",
            "BHP,20080310,35.1,35.5,34.9,35.2,1000",
            "BHP,20080311,35.2,36.0,35.0,35.8,2000",
            "BHP,20080312,35.8,abc,35.5,36.0,1500",
            "BHP,20080313,36.0,36.5,35.9,36.4,1200")

        Dim Imp As New clsImportPrices
        Imp.SingleImport(f)

        Dim DB As clsEODDB = Prices("BHP")
        ' Three of the four rows are stored. The last close is still taken from the 13 March row,
        ' 36.4, even though the bad row came before it.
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
        ' This file has no ticker column, so its ticker comes from the file name. Its rows are
        ' also newest first.
        WriteFile(InFolder, "CBA.csv",
            "Date,Open,High,Low,Close,Volume,Adj Close",
            "20080311,40.5,41.0,40.1,40.9,7000,40.9",
            "20080310,40.0,40.6,39.8,40.5,8000,40.5")

        Dim Imp As New clsImportPrices
        ' The second argument asks for the imported files to be deleted, which the empty-folder
        ' assert checks.
        Imp.BulkImportFromPath(InFolder, True)

        Assert.Equal(20.4, Prices("ANZ")(#3/11/2008#).Close)
        Assert.Equal(2, Prices("CBA").Count)
        Assert.True(FCVar.cCo.TickerExists("CBA"))
        Assert.Empty(Directory.GetFiles(InFolder))
    End Sub

    <Fact>
    Public Sub FundamentalsFileSetsTheCompanyFields()
        FCVar.cCo.AddTicker("BHP")
        ' BHP exists beforehand and NEW does not. NEW's dividend is "N/A" and its ex-dividend date
        ' is empty.
        Dim f As String = WriteFile(Folder, "fund.csv",
            "Ticker,PE,Dividend,EPS,ExDivDate",
            "BHP,12.5,50,2.1,20080310",
            "NEW,8,N/A,1.5,")

        Dim Imp As New clsImportFundamentals
        Imp.NewImportFD(f, True)

        Dim Co As clsCompany = FCVar.cCo.CompanyByCode("BHP")
        Assert.Equal(12.5, Co.PE)
        ' The dividend is stored as 50 / 100 = 0.5.
        Assert.Equal(0.5, Co.Dividend)
        Assert.Equal(2.1, Co.Earnings)
        Assert.Equal(#3/10/2008#, Co.ExDivDate)
        ' The import created NEW. Its "N/A" dividend reads as 0.
        Assert.Equal(8.0, FCVar.cCo.CompanyByCode("NEW").PE)
        Assert.Equal(0.0, FCVar.cCo.CompanyByCode("NEW").Dividend)
    End Sub

    ''' <summary>
    ''' A field as MetaStock stores it: a Microsoft Binary Format single in 4 bytes.
    ''' </summary>
    Private Shared Function Mbf(Value As Single) As Byte()
        ' Converts the IEEE single in b to MBF. The sign bit moves from byte 3 to the top of byte
        ' 2. Byte 3 takes the exponent plus 2, because MBF uses a bias one higher than IEEE and
        ' puts the leading 1 after the binary point. For 1.0, IEEE bytes 00 00 80 3F give exponent
        ' 127 and result 00 00 00 81.
        Dim b() As Byte = BitConverter.GetBytes(Value)
        ' Zero becomes four zero bytes. The formula would otherwise give an exponent byte of 2.
        If Value = 0 Then Return New Byte(3) {}
        Dim Exponent As Integer = ((b(3) And &H7F) << 1) Or (b(2) >> 7)
        Return {b(0), b(1), CByte((b(2) And &H7F) Or (b(3) And &H80)), CByte(Exponent + 2)}
    End Function

    ''' <summary>
    ''' Record bytes: pairs of an offset and a byte, an ASCII text or a byte array.
    ''' </summary>
    Private Shared Function Rec(Size As Integer, ParamArray Parts() As Object) As Byte()
        ' Each pair puts its value at its offset in a zeroed record of Size bytes. A string is
        ' written as ASCII, a byte array as it is, and anything else as one byte. A value that
        ' runs past Size makes CopyTo throw.
        Dim r(Size - 1) As Byte
        For i As Integer = 0 To Parts.Length - 1 Step 2
            Dim Bytes() As Byte = If(TypeOf Parts(i + 1) Is String, Text.Encoding.ASCII.GetBytes(CStr(Parts(i + 1))),
                If(TypeOf Parts(i + 1) Is Byte(), CType(Parts(i + 1), Byte()), {CByte(Parts(i + 1))}))
            Bytes.CopyTo(r, CInt(Parts(i)))
        Next
        Return r
    End Function

    ''' <summary>
    ''' A MetaStock data file: a first record the converter skips, then one record a day from
    ''' 10 March 2008: the date (years from 1900), each price at the day's close, the volume.
    ''' </summary>
    Private Shared Sub WriteMSData(FileName As String, Fields As Integer, ParamArray Closes() As Single)
        Using w As New BinaryWriter(File.Create(FileName))
            ' The first record is Fields * 4 zero bytes.
            w.Write(New Byte(Fields * 4 - 1) {})
            For d As Integer = 0 To Closes.Length - 1
                ' The date is stored as 1080310 plus the day: 108 years from 1900, month 03, day
                ' 10. A single holds such integers exactly, since they are below 2^24.
                w.Write(Mbf(1080310 + d))
                ' Every field between the date and the volume holds the day's close. So a 7-field
                ' record has 5 equal prices, and a 5-field record has 3.
                For f As Integer = 2 To Fields - 1
                    w.Write(Mbf(Closes(d)))
                Next
                w.Write(Mbf(1000))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MetaStockMastersAreConvertedImportedAndCopied()
        Dim MS As String = Path.Combine(Folder, "MS")
        Dim SubFolder As String = Path.Combine(MS, "Sub")
        Dim Out As String = Path.Combine(Folder, "Out")
        Directory.CreateDirectory(SubFolder)
        ' EMASTER: a 192 byte header and entries; XMASTER: 150 byte header and entries.
        File.WriteAllBytes(Path.Combine(MS, "EMASTER"), New Byte(191) {}.Concat(Rec(192, 2, 1, 6, 7, 11, "EEE", 60, "D")).ToArray)
        WriteMSData(Path.Combine(MS, "F1.DAT"), 7, 10, 11)
        File.WriteAllBytes(Path.Combine(MS, "XMASTER"), New Byte(149) {}.Concat(Rec(150, 1, "XXX", 62, "D", 65, 44, 66, 1)).ToArray)
        WriteMSData(Path.Combine(MS, "F300.MWD"), 7, 20, 21, 22)
        ' MASTER in a folder below: a 53 byte header and entries, here of 5 fields.
        File.WriteAllBytes(Path.Combine(SubFolder, "MASTER"), New Byte(52) {}.Concat(Rec(53, 0, 2, 4, 5, 33, "D", 36, "MMM")).ToArray)
        WriteMSData(Path.Combine(SubFolder, "F2.DAT"), 5, 30)
        ' Left by an earlier run: it must not be imported again.
        WriteFile(FCVar.MSDATAPATH, "OLD.txt", "<TICKER>,<DATE>,<CLOSE>", "OLD,20080310,5")

        ' One OK reply is queued, and any further message boxes get OK too. The form's settings
        ' turn off the date cut-off and ask for both an import into the database and an ASCII
        ' export.
        Using f As New frmImportMS, Replies As New DialogReplies(DialogResult.OK)
            f.Show()
            f.txtMSPath.Text = MS
            f.txtOutputPath.Text = Out
            f.chkDateCutoff.Checked = False
            f.chkImportIntoFC.Checked = True
            f.chkExportAscii.Checked = True
            f.cmdOK.PerformClick()
        End Using

        Assert.Equal(11.0, Prices("EEE")(#3/11/2008#).Close)
        ' The XMASTER entry's file got three closes, so XXX has three days.
        Assert.Equal(3, Prices("XXX").Count)
        ' In a 5-field record every price field holds the close, so the open of MMM reads 30.
        Assert.Equal(30.0, Prices("MMM")(#3/10/2008#).Open)
        Assert.False(FCVar.cCo.TickerExists("OLD"))
        ' Each of the three masters' securities is exported once to the output folder, as
        ' ticker.txt. The names are sorted before they are compared.
        Assert.Equal({"EEE.txt", "MMM.txt", "XXX.txt"}, Directory.GetFiles(Out).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' The converter's working folder is emptied, including OLD.txt, which was never imported.
        Assert.Empty(Directory.GetFiles(FCVar.MSDATAPATH))
    End Sub

    <Fact>
    Public Sub BodhiPricesAndASplitComeFromTheFolderInTheRegistry()
        Dim Bodhi As String = Path.Combine(Folder, "Bodhi")
        Directory.CreateDirectory(Bodhi)
        ' "<T> D.BOT": records of the date (OLE), open, high, low, close (singles), then gross,
        ' volume and open interest (doubles).
        Using w As New BinaryWriter(File.Create(Path.Combine(Bodhi, "ABC D.BOT")))
            ' Each record is 8 + 4 * 4 + 3 * 8 = 48 bytes. The closes are 10, 11 and 12 on 10, 11
            ' and 12 March.
            For d As Integer = 0 To 2
                w.Write(#3/10/2008#.AddDays(d).ToOADate)
                For Each v As Single In {10, 12, 9, 10 + d}
                    w.Write(v)
                Next
                w.Write(0.0) : w.Write(1000.0) : w.Write(0.0)
            Next
        End Using
        ' "<T> D.BOE": records of the date taken, the factor, 244 bytes of detail and the reason
        ' (5 is a split).
        File.WriteAllBytes(Path.Combine(Bodhi, "ABC D.BOE"), BitConverter.GetBytes(#3/12/2008#.ToOADate).
            Concat(BitConverter.GetBytes(0.5F)).Concat(Rec(245, 244, 5)).ToArray)
        ' A unique name under HKCU keeps each run's key separate. The default value of its Main
        ' subkey holds the folder.
        Dim Key As String = "Databases\BodhiOne\Test" & Guid.NewGuid.ToString("N")
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key & "\Main").SetValue("", Bodhi)
        Try
            Using f As New frmImportBodhi, Replies As New DialogReplies()
                f.Show()
                ' Substring(19) drops the 19 characters of "Databases\BodhiOne\", leaving the
                ' entry as the form lists it.
                f.List1.SelectedIndex = f.List1.FindStringExact(Key.Substring(19) & "\Main")
                f.chkAfterDate.Checked = False
                f.cmdImport.PerformClick()
                Assert.Equal(11.0, Prices("ABC")(#3/11/2008#).Close)

                ' The factor 0.5 is listed as a 2-for-1 split.
                Assert.Contains("ABC" & vbTab & "  Split 2", CStr(f.List2.Items(0)))
                f.List2.SetSelected(0, True)
                f.cmdApplyEvents.PerformClick()
            End Using
        Finally
            ' The key is removed even when an assert fails.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Key)
        End Try

        ' Prices before the split are halved and their volume doubled.
        Dim DB As clsEODDB = Prices("ABC")
        ' The close before the split date falls from 11 to 5.5, and the volume rises from 1000 to
        ' 2000. The 12 March close is not adjusted.
        Assert.Equal(5.5, DB(#3/11/2008#).Close)
        Assert.Equal(2000.0, DB(#3/11/2008#).Volume)
        Assert.Equal(12.0, DB(#3/12/2008#).Close)
    End Sub

    <Fact>
    Public Sub ClipboardRowsAndDroppedFilesBecomePrices()
        Using m As New frmMain
            ' Tab-separated rows with their tickers; a header without a ticker column names none.
            Clipboard.SetText("ANZ" & vbTab & "20080310" & vbTab & "20" & vbTab & "21" & vbTab & "19" & vbTab & "20.5" & vbTab & "100" & vbCrLf &
                              "BHP,20080310,35,36,34,35.5,200")
            ' Yes answers the confirmation the menu item asks for.
            Using New DialogReplies(DialogResult.Yes)
                m.ImportFromClipboardToolStripMenuItem.PerformClick()
            End Using
            ' This header has no ticker column, and the assert below shows no CLIPDATA company is
            ' made from it.
            Clipboard.SetText("Date,Open,High,Low,Close,Volume" & vbCrLf & "20080310,1,1,1,1,1")
            Using New DialogReplies(DialogResult.Yes)
                m.ImportFromClipboardToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(20.5, Prices("ANZ")(#3/10/2008#).Close)
            Assert.Equal(35.5, Prices("BHP")(#3/10/2008#).Close)
            Assert.False(FCVar.cCo.TickerExists("CLIPDATA"))

            Dim Dropped() As String = {WriteFile(Folder, "CBA.csv", "Date,Close", "20080310,40"), WriteFile(Folder, "NAB.csv", "Date,Close", "20080310,30")}
            ' A file drop is built listing both files. OnDragDrop is protected, so it is called by
            ' reflection as a real drop would call it.
            Dim Drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, Dropped), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)
            GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {Drop})
        End Using
        Assert.Equal(40.0, Prices("CBA")(#3/10/2008#).Close)
        Assert.Equal(30.0, Prices("NAB")(#3/10/2008#).Close)
    End Sub

    <Fact>
    Public Sub CompanyDataFormAddsTickersTitlesAndFundamentals()
        Using f As New frmImportCoData
            f.Show()
            ' Tickers come mixed in case, wrapped in double or single quotes, and split by a space
            ' and a line break. All three must be added in upper case without the quotes.
            f.txtTickers.Text = "bhp ""cba""" & vbCrLf & "'NAB'"
            Using New DialogReplies(DialogResult.OK)
                f.cmdAddMultiple.PerformClick()
            End Using
            ' The reply is the path typed into the file dialog. The same pattern is used for each
            ' import below.
            Using New DialogReplies(WriteFile(Folder, "tickers.csv", "TICKER,NAME", "ANZ,ANZ Bank"))
                f.cmdImportTickers.PerformClick()
            End Using
            ' A good titles file (ending with a line break) runs the auto-exclude list afterwards.
            File.WriteAllText(Path.Combine(FCVar.DATAPATH, "autoexclude.txt"), "ANZ")
            ' The titles file names BHP and adds WBC. Because it ends with a line break, the
            ' auto-exclude list then runs and removes ANZ.
            Using New DialogReplies(WriteFile(Folder, "titles.sym", "BHP Billiton,BHP,ASX", "Westpac,WBC,ASX"))
                f.cmdImportTitles.PerformClick()
            End Using
            Assert.False(FCVar.cCo.TickerExists("ANZ"))
            Using New DialogReplies(WriteFile(Folder, "fund.csv", "<TICKER>,<PE>,<Sector>", "NAB,9.5,Banks"))
                f.cmdImportCoData.PerformClick()
            End Using
        End Using

        For Each T As String In {"BHP", "CBA", "NAB", "WBC"}
            Assert.True(FCVar.cCo.TickerExists(T), T)
        Next
        Assert.Equal("BHP Billiton", FCVar.cCo.CompanyByCode("BHP").Title)
        Assert.Equal("Westpac", FCVar.cCo.CompanyByCode("WBC").Title)
        Assert.Equal(9.5, FCVar.cCo.CompanyByCode("NAB").PE)
        ' The sector "Banks" is stored in upper case.
        Assert.Equal("BANKS", FCVar.cCo.CompanyByCode("NAB").Sector)
    End Sub

    <Fact>
    Public Sub ASXCompanyListAddsItsCompanies()
        ' The file opens with a line of text and a blank line before its column header. Its rows
        ' come both with and without quotes.
        Dim Listed As String = WriteFile(Folder, "ASXListedCompanies.csv", "ASX listed companies as at Mon Mar 10 18:00:00 EST 2008", "",
            "Company name,ASX code,GICS industry group", """BHP BILLITON LIMITED"",""BHP"",""Materials""", "WESTPAC BANKING CORPORATION,WBC,Banks")
        Assert.True(New clsImportASXCompanyFile().ImportASXListedCompanies(Listed))
        Assert.Equal("BHP BILLITON LIMITED", FCVar.cCo.CompanyByCode("BHP").Title)
        Assert.Equal("WESTPAC BANKING CORPORATION", FCVar.cCo.CompanyByCode("WBC").Title)
        ' The column header row is not taken as a company.
        Assert.False(FCVar.cCo.TickerExists("ASX CODE"))
    End Sub

    <Fact>
    Public Sub ComsecContractNotesBecomeTransactionsOfKnownCompanies()
        FCVar.cCo.AddTicker("BHP")
        ' C3 is cancelled and XYZ is not a known company, so only C1 and C2 should become
        ' transactions.
        Dim Notes As String = WriteFile(Folder, "comsec.csv", "Confirmation Contract Notes Summary",
            "Contract Number,Trade Date,B/S,Code,Qty,Price,Brokerage,Other,Settlement Due,Status",
            "C1,2008-03-10,B,BHP,100,35.5,19.95,0,2008-03-13,Confirmed",
            "C2,2008-03-11,S,BHP,40,36,19.95,0,2008-03-14,Confirmed",
            "C3,2008-03-11,B,BHP,10,36,19.95,0,2008-03-14,Cancelled",
            "C4,2008-03-11,B,XYZ,10,1,19.95,0,2008-03-14,Confirmed")
        Using f As New frmImportCoData, Replies As New DialogReplies(Notes)
            f.Show()
            f.cmdImportComsec.PerformClick()
        End Using

        Dim Co As clsCompany = FCVar.cCo.CompanyByCode("BHP")
        Assert.Equal(2, Co.TranCount)
        Dim Buy As clsTran = CType(Co.colTrans(1), clsTran)
        Assert.Equal(eTranTypes.eBuy, Buy.TranType)
        Assert.Equal(100, Buy.Qty)
        Assert.Equal(35.5, Buy.Ea)
        ' The description is built from the contract number.
        Assert.Equal("Contract Number C1", Buy.Desc)
        Assert.False(FCVar.cCo.TickerExists("XYZ"))
    End Sub

    <Fact>
    Public Sub ComsecTradesAlikeOnOneDayAreAllKeptAndReplacedOnReimport()
        FCVar.cCo.AddTicker("BHP")
        ' This file has no column header. The two buys share a date and quantity and differ only
        ' in price.
        Dim Notes As String = WriteFile(Folder, "comsec.csv", "Confirmation Contract Notes Summary",
            "C1,2008-03-10,B,BHP,100,35.5,19.95,0,2008-03-13,Confirmed",
            "C2,2008-03-10,B,BHP,100,35.6,19.95,0,2008-03-13,Confirmed")
        Using f As New frmImportCoData
            f.Show()
            For Run As Integer = 1 To 2
                Using New DialogReplies(Notes)
                    f.cmdImportComsec.PerformClick()
                End Using
            Next
        End Using
        ' Both buys are kept. Importing the same notes again replaces them, so the count is 2 and
        ' not 4.
        Assert.Equal(2, FCVar.cCo.CompanyByCode("BHP").TranCount)
    End Sub

    ''' <summary>
    ''' An FCharts 1.x price record (60 bytes): date, open, close, low, high as Currency, volume,
    ''' a flag, open interest and the deleted flag.
    ''' </summary>
    Private Shared Sub WriteFC1Price(w As BinaryWriter, Day As Date, Close As Decimal)
        ' Each record is 8 + 4 * 8 + 8 + 2 + 8 + 2 = 60 bytes. Prices are Currency values scaled
        ' by 10000, in the order open, close, low, high, so the close is the second.
        w.Write(Day.ToOADate)
        For Each p As Decimal In {Close - 1, Close, Close - 2, Close + 1}
            w.Write(Decimal.ToOACurrency(p))
        Next
        w.Write(500.0) : w.Write(CShort(0)) : w.Write(0.0) : w.Write(CShort(0))
    End Sub

    <Fact>
    Public Sub FCharts1CompaniesPricesFormulaeAndUDIsAreImported()
        Dim FC1 As String = Path.Combine(Folder, "FC1")
        Dim FC1Prices As String = Path.Combine(FC1, "Prices")
        Directory.CreateDirectory(FC1Prices)
        ' Company2.dat: 1178 byte records; title at 42, P/E at 262.
        File.WriteAllBytes(Path.Combine(FC1Prices, "Company2.dat"), Rec(1178, 2, "BHP", 42, "BHP Ltd", 262, BitConverter.GetBytes(12.5)))
        Using w As New BinaryWriter(File.Create(Path.Combine(FC1Prices, "BHP")))
            WriteFC1Price(w, #3/10/2008#, 35)
            WriteFC1Price(w, #3/11/2008#, 36)
        End Using
        Using w As New BinaryWriter(File.Create(Path.Combine(FC1Prices, "BHP.idy")))
            ' BHP.idy holds one intraday record of 37 at 10:30, read later through clsIntradayDB.
            WriteFC1Price(w, #3/11/2008 10:30:00 AM#, 37)
        End Using
        Dim Ini As String = WriteFile(FC1, "FCharts.ini", "[Formulae]", "FormulaText1=close > ema1", "FormulaName1=Above",
                                      "FormulaText2=close < ema1", "FormulaName2=Below", "UV1Formula=ema(close,5)", "WATCHTITLE1=Banks")
        ' A fresh clsNews is put in place before the imports run.
        cNews = New clsNews

        ' Companies are converted first, so they exist before the price, UDI and formula imports
        ' run.
        Assert.True(New clsImportFC1Companies().ConvertFC1Companies(Path.Combine(FC1Prices, "Company2.dat")))
        Assert.True(New clsImportFC1Prices().ImportAllPriceData(FC1Prices))
        Assert.True(New clsImportFC1UDI().ImportUDI(Ini))
        Assert.True(New clsImportFC1Formulae().ImportFormulae(Ini))

        Assert.Equal("BHP Ltd", FCVar.cCo.CompanyByCode("BHP").Title)
        Assert.Equal(12.5, FCVar.cCo.CompanyByCode("BHP").PE)
        Assert.Equal("Banks", cWLs.WLByID(1).Title)
        Assert.Equal(36.0, Prices("BHP")(#3/11/2008#).Close)
        Dim Intraday As New clsIntradayDB
        Intraday.LoadPriceFile("BHP")
        Assert.Equal(37.0, Intraday.LatestPrice.Close)
        Assert.Equal("ema(close,5)", UDIDB("UDI1").Text)
        ' Imported formulas get IDs that begin with "FC1_", and they must keep their numbered
        ' order.
        Assert.Equal({"Above", "Below"}, FormulaDB.Cast(Of clsFormula).Where(Function(f) f.ID.StartsWith("FC1_")).Select(Function(f) f.Name))
    End Sub

    <Fact>
    Public Sub CompanyDetailsImportsAFileForOneCompany()
        ' The reply is the file path typed into the dialog. Prices go under WES, taken from the
        ' file name.
        Using f As New frmCompanyDetails, Replies As New DialogReplies(WriteFile(Folder, "WES.txt", "<DATE>,<CLOSE>", "20080310,30.5"))
            f.tsmImportFiles.PerformClick()
        End Using
        Assert.Equal(30.5, Prices("WES")(#3/10/2008#).Close)
        ' The import remembers the folder it read from.
        Assert.Equal(Folder, cSettings.sGet("SINGLEIMPORTPATH", ""))
    End Sub

    <Fact>
    Public Sub CommandLineImportFileImportsTheFileAndExits()
        Dim Home As String = Path.Combine(Folder, "Home")
        ' The program is started under mono with /IMPORTFILE and the path of a one-row CSV file.
        Dim P As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FCharts2.exe") & """ /IMPORTFILE """ &
                                      WriteFile(Folder, "RIO.csv", "Date,Close", "20080310,80.5") & """")
        P.UseShellExecute = False
        ' XDG_CONFIG_HOME points the program's data folder into Home, which is where the assert
        ' below reads.
        P.EnvironmentVariables("XDG_CONFIG_HOME") = Home
        Using Program As Process = Process.Start(P)
            ' The test fails if the program has not exited within 120 seconds.
            Assert.True(Program.WaitForExit(120000))
        End Using
        ' RIO's prices are stored under EOD, in a folder named by the ticker's first letter.
        Assert.Contains("80.5", File.ReadAllText(Path.Combine(Home, "FCharts2", "EOD", "R", "Data_RIO.fcp")))
    End Sub

End Class
