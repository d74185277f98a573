Option Explicit On
Imports System.Text
Imports LibLorbeto.XMLClasses
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals
Imports System.IO

''' <summary>
''' Each ticker file holds a header line, a sorted section written newest first, the "&lt;Sorted to
''' here /&gt;" marker, then rows appended unsorted. The load routines read the whole file into
''' listP, keyed by date string. The stream routines read only what they need.
''' </summary>
Public MustInherit Class clsPriceDB
    Implements IEnumerable


#Region " Private Variables "
    ''' <summary>
    ''' Shared by PriceToXML and XMLToPrice, so both use one tag format.
    ''' </summary>
    Dim cXml As New clsXml
    ''' <summary>
    ''' Keys come from clsPrice.Key or from Format(date, "yyyy-MM-dd HH:mm"). The two must match for
    ''' the lookups below to find anything.
    ''' </summary>
    Private listP As New SortedList  'holds Price objects, indexed by the Date of each
    Private mvarDirty As Boolean ' set to true if an item is deleted
    Private mvarTicker As String = "" 'current ticker
    Private mvarFileDate As Date 'date and time that the price file was opened
#End Region

    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Const TwoSpaces As String = "  "
    Friend PriceDBPath As String = ""
    Dim Intraday As Boolean

#Region " Constructors "

    ''' <summary>
    ''' Only stores the path. Call SetupDB to create the folders.
    ''' </summary>
    Public Sub New(ByVal PricePath As String, ByVal IsIntraday As Boolean)
        'Sets the underlying database where prices are kept.
        PriceDBPath = PricePath
        Intraday = IsIntraday
    End Sub

    Public Sub SetupDB()
        MakePaths()
    End Sub

    Private Sub MakePaths()
        'Sets up the folders in the database (AuxDB or PriceDB)
        Dim Loopy As Integer
        Try
            cLog.AddAction("Creating price folder plus subfolders in " & PriceDBPath)
            cFile.MkMissingDir(PriceDBPath)
            ' Character codes 65 to 90 are "A" to "Z", one folder per letter.
            For Loopy = 65 To 90
                cFile.MkMissingDir(Path.Combine(PriceDBPath, Chr(Loopy)))
            Next
            For Loopy = 0 To 9
                ' The integer is converted to text, giving folders "0" to "9".
                cFile.MkMissingDir(Path.Combine(PriceDBPath, Loopy))
            Next
            cFile.MkMissingDir(Path.Combine(PriceDBPath, "Other"))
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
#End Region


#Region " Public Properties "

    Public Property Ticker() As String
        Get
            Return mvarTicker
        End Get
        Set(ByVal Value As String)
            mvarTicker = Value
        End Set
    End Property

    'returns the number of prices in the collection
    Public ReadOnly Property Count() As Integer
        Get
            Return listP.Count
        End Get
    End Property


    'returns True if - and only if - a price for the passed date/time is stored in the collection
    Public Function ContainsDate(ByVal DateOfTrade As Date) As Boolean
        Dim striDate As String
        striDate = Format(DateOfTrade, "yyyy-MM-dd HH:mm")
        ' Falls through to the default False when the key is absent.
        If listP.ContainsKey(striDate) Then
            Return True
        End If
    End Function

    'this property can be used to find a price with a particular date from the collection
    'if not found, returns an empty price
    Default ReadOnly Property PriceByDate(ByVal DateOfTrade As Date) As clsPrice
        Get
            Dim striDate As String
            Try
                striDate = Format(DateOfTrade, "yyyy-MM-dd HH:mm")
                If listP.ContainsKey(striDate) Then
                    Return listP.Item(striDate)
                Else
                    Return New clsPrice
                End If
            Catch ex As Exception
                Return New clsPrice
            End Try
        End Get
    End Property

    'For the indexed property/array behaviour
    ReadOnly Property PriceByIndex(ByVal Index As Integer) As clsPrice
        Get
            Try
                If (Index >= 0 And Index < listP.Count) Then
                    Return listP.GetByIndex(Index)
                Else
                    ' Out of range returns Nothing, unlike PriceByDate, which returns an empty
                    ' clsPrice.
                    Return Nothing
                End If
            Catch ex As Exception
                Return New clsPrice
            End Try
        End Get
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            Return mvarDirty
        End Get
    End Property

#End Region

#Region " Public Functions "

    Public Function DeletePriceFromDisk(ByVal Ticker As String, ByVal DateOfTrade As Date) As Boolean
        'delete a price from the database on the disk
        'directly works in the database on the disk
        Dim ret As Boolean = False
        Dim StartedDirty As Boolean
        StartedDirty = mvarDirty
        'First load the prices from the Ticker file.
        If LoadPriceFile(Ticker, True) Then
            If DeletePriceFromRam(DateOfTrade) Then
                If SavePriceFile(Ticker) Then
                    ret = True
                End If
            End If
        End If
        Return ret
    End Function


    Public Function AddPriceToDisk(ByRef cPrice As clsPrice, Optional ByVal ForceReplaceEarlier As Boolean = True) As Boolean
        Dim Filename As String
        Dim strPrice As String

        'add a price directly to the database on the disk, checking for duplicates, but overwriting old ones
        'Note: assumes there are no duplicates. (Simple to change if you want the price lists not to be sorted...)

        Try
            ' The flag is written as <*> on the appended row. On reading, a flagged row replaces
            ' an earlier row with the same key, and an unflagged one does not.
            cPrice.ForceReplaceEarlier = ForceReplaceEarlier
            If cPrice.Ticker = "" Then
                cLog.AddAction("Ticker is empty", System.Reflection.MethodBase.GetCurrentMethod)
                AddPriceToDisk = False
                Exit Function
            End If

            Filename = PriceFileWithPath(cPrice.Ticker)
            strPrice = PriceToXML(cPrice)

            If Not cFile.FileExists(Filename) Then
                ' A new file gets the header but no "<Sorted to here />" marker, so
                ' FindEndSortedDataPos returns 0 and the disk readers treat every row in it as
                ' unsorted until SavePriceFile rewrites it.
                cFile.WriteTextFile(Filename, HeaderLine(cPrice.Ticker, 1) & vbCrLf & strPrice)
            Else
                cFile.AppendToTextFile(Filename, strPrice)
            End If
            AddPriceToDisk = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False for an empty collection. The header count covers only the prices batched for
    ''' the first price's ticker.
    ''' </summary>
    Public Function AddPricesToDisk(ByRef colPricesSameTicker As Collection, Optional ByVal ForceReplaceEarlier As Boolean = True) As Boolean
        'Add several prices into the database with just one access.
        Dim ExampleP As clsPrice
        Dim strppp As New StringBuilder
        Dim strTick As String
        Dim strFilename As String
        Dim CounterPrice As clsPrice
        Dim Loopy As Integer = 0
        Try
            If colPricesSameTicker.Count > 0 Then
                'Just check the first one is valid
                ExampleP = colPricesSameTicker.Item(1)
                strTick = ExampleP.Ticker
                strFilename = PriceFileWithPath(ExampleP.Ticker)
                For Each CounterPrice In colPricesSameTicker
                    ' Prices for another ticker, compared case-insensitively, are written one by
                    ' one to their own files. The rest go out in one write.
                    If CounterPrice.Ticker.ToLower <> strTick.ToLower Then
                        AddPriceToDisk(CounterPrice, ForceReplaceEarlier)
                    Else
                        Loopy += 1
                        CounterPrice.ForceReplaceEarlier = ForceReplaceEarlier
                        strppp.Append(PriceToXML(CounterPrice))
                    End If
                Next

                If Not cFile.FileExists(strFilename) Then
                    cFile.WriteTextFile(strFilename, HeaderLine(strTick, Loopy) & vbCrLf & strppp.ToString)
                Else
                    cFile.AppendToTextFile(strFilename, strppp.ToString)
                End If
                AddPricesToDisk = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            AddPricesToDisk = False
        End Try
    End Function

    Public Function AddPriceToRam(ByRef cPrice As clsPrice, ByVal ReplaceExisting As Boolean) As Boolean
        Dim Exists As Boolean
        AddPriceToRam = False
        Try
            Exists = PriceExistsInRam(cPrice.Key)
            If Exists Then
                If ReplaceExisting Then
                    DeletePriceFromRam(cPrice.DateOfTrade)
                    Exists = False
                End If
            End If

            If Not Exists Then
                listP.Add(cPrice.Key, cPrice)
                AddPriceToRam = True
            Else
                Return False
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public Function UpdatePrice(ByRef cPrice As clsPrice) As Boolean
        DeletePriceFromRam(cPrice.Key)
        AddPriceToRam(cPrice, False)
    End Function


    Public Function DeletePriceFromRam(ByRef DatePlusTime As Date) As Boolean
        Dim striDate As String
        striDate = Format(DatePlusTime, "yyyy-MM-dd HH:mm")
        DeletePriceFromRam = DeletePriceFromRam(striDate)
    End Function

    Public Function DeletePriceFromRam(ByRef Key As String) As Boolean
        'delete the price only in the collection in memory.
        'Use Savedatabase to save to disk.
        If PriceExistsInRam(Key) Then
            ' Taken out of listP, so it is no longer counted or enumerated, nor saved.
            listP.Remove(Key)
            DeletePriceFromRam = True
            mvarDirty = True
        Else
            DeletePriceFromRam = False
        End If
    End Function

    Private Sub MarkDeleted(ByVal Key As String)
        If PriceExistsInRam(Key) Then
            CType(listP.Item(Key), clsPrice).Deleted = True
        End If
    End Sub

    Public Function PriceExistsInRam(ByVal DatePlusTime As Date) As Boolean
        Dim retval As Boolean
        retval = PriceExistsInRam(Format(DatePlusTime, "yyyy-MM-dd HH:mm"))
        Return retval
    End Function

    Public Function PriceExistsInRam(ByVal Key As String) As Boolean
        Dim retval As Boolean
        retval = listP.Contains(Key)
        Return retval
    End Function

    Public Sub Clear()
        'Clear all prices from the collection
        listP.Clear()
        mvarDirty = False
        ' Resets the file time to the OLE zero date, so DiskFileIsNewer reports a change for any
        ' existing file.
        mvarFileDate = DateTime.FromOADate(0)
    End Sub

    'loads a price file with a particular ticker.
    'Clears all prices before loading new ones.
    Public Function LoadPriceFile(ByVal Ticker As String) As Boolean
        Return LoadPriceFile(Ticker, True)
    End Function

    'Add a price file in to the database already loaded with prices.
    Public Function MergePriceFile(ByVal Ticker As String) As Boolean
        Return LoadPriceFile(Ticker, False)
    End Function

    Public Function LoadPriceFile(ByVal Ticker As String, ByVal Clearfirst As Boolean) As Boolean
        'Load a price file from the database on the disk.
        mvarTicker = Ticker
        Dim Filename As String
        Dim mypDBCache As clsDBCacheRec

        Filename = PriceFileWithPath(Ticker)

        If Clearfirst Then
            listP.Clear()
        End If
        LoadPriceFile = False

        mypDBCache = New clsDBCacheRec

        ' Load from disk
        LoadPriceFile = LoadFromDisk2(Ticker, Filename)

    End Function

    Private Function LoadFromCache(ByRef cC As clsDBCacheRec) As Boolean
        Dim mypriceA As clsPrice

        Try

            For Each mypriceA In cC.listP.Values
                If Not listP.Contains(mypriceA.Key) Then
                    listP.Add(mypriceA.Key, mypriceA)
                End If
            Next

            LoadFromCache = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            LoadFromCache = False
        End Try
    End Function


    Private Function LoadFromDisk2(ByVal Ticker As String, ByVal Filename As String) As Boolean
        Dim cPriceA As clsPrice
        Dim FileContents As String = ""
        Dim counter As Integer
        LoadFromDisk2 = False
        ' The list is emptied only by the caller when Clearfirst is set. If the file cannot be
        ' read, the result is False.

        Dim ReplaceExisting As Boolean
        ReplaceExisting = cSettings.sGet("ReplaceExisting", True)
        Dim PriceLines(0) As String

        If cFile.LoadTextFile(Filename, FileContents) Then
            ' Recorded so DiskFileIsNewer can compare against the file's current modified time.
            mvarFileDate = cFile.FileModifiedDate(Filename)
            ' Each row ends with "</P>" plus CRLF, written by PriceToXML. Element 0 holds the
            ' header and the first row, and pieces without "<P>", such as the marker line, are skipped.
            PriceLines = Split(FileContents, "</P>" & vbCrLf)
            If PriceLines.Length > 0 Then
                mvarTicker = Ticker
                Dim header As String = PriceLines(0)
                For counter = 0 To PriceLines.Length - 1
                    If PriceLines(counter).Contains("<P>") Then
                        cPriceA = XMLToPrice(PriceLines(counter))
                        cPriceA.Ticker = Ticker
                        ' Rows with a zero Close are never loaded. This also drops empty prices
                        ' produced by unparseable rows.
                        If cPriceA.Close <> 0.0 Then
                            If Not listP.Contains(cPriceA.Key) Then
                                listP.Add(cPriceA.Key, cPriceA)
                            Else
                                ' The sorted section comes first in the file, so an appended
                                ' duplicate only wins if it was written with ForceReplaceEarlier.
                                If cPriceA.ForceReplaceEarlier Then
                                    listP.Remove(cPriceA.Key)
                                    listP.Add(cPriceA.Key, cPriceA)
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            LoadFromDisk2 = True
        End If
    End Function


    Public Function SavePriceFile() As Boolean
        Return SavePriceFile("")
    End Function

    Public Function SavePriceFile(ByVal NewTicker As String) As Boolean
        Dim strFile As String
        Dim astring As StringBuilder
        Dim cPrice As clsPrice
        Dim ind As Integer

        SavePriceFile = False
        If NewTicker <> "" Then
            mvarTicker = NewTicker
        End If

        Try
            strFile = PriceFileWithPath(mvarTicker)

            'save to the file
            astring = New StringBuilder
            astring.AppendLine(HeaderLine(mvarTicker, listP.Count))

            ' Sort by date DESCENDING - with the most recent first
            For ind = listP.Count - 1 To 0 Step -1
                cPrice = listP.GetByIndex(ind)
                ' Saved rows never carry <*>. Once rewritten, the whole file is sorted and no row
                ' needs to override another.
                cPrice.ForceReplaceEarlier = False
                If Not cPrice.Deleted Then
                    ' Rows marked Deleted, and rows dated on or before 1 Jan 1900 (such as an
                    ' empty clsPrice), are dropped here. This is where deletions reach the disk.
                    If cPrice.DateOfTrade > #1/1/1900# Then
                        astring.Append(PriceToXML(cPrice))
                    End If
                End If
            Next

            ' The marker closes the sorted, newest-first section. AddPriceToDisk and
            ' AddPricesToDisk append rows after it, and the stream readers treat everything past
            ' it as unsorted.
            astring.AppendLine("<Sorted to here />")
            cFile.EraseFile(strFile)
            cFile.WriteTextFile(strFile, astring.ToString)
            SavePriceFile = True
            mvarDirty = False
        Catch ex As Exception
            ' On failure mvarDirty is left as it was and the result is False. The file is erased
            ' only once the new text has been built.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            SavePriceFile = False
        End Try
    End Function


    Private Function PriceToXML(ByVal cPrice As clsPrice) As String
        Dim retval As New StringBuilder

        retval.Append(TwoSpaces & "<P>")
        retval.Append(cXml.EncloseFloat(cPrice.Open, "<O>", "</O>"))
        retval.Append(cXml.EncloseFloat(cPrice.High, "<H>", "</H>"))
        retval.Append(cXml.EncloseFloat(cPrice.Low, "<L>", "</L>"))
        retval.Append(cXml.EncloseFloat(cPrice.Close, "<C>", "</C>"))
        ' OpenInt is written only when non-zero and VolDiv only when positive, so files stay small
        ' for prices without them.
        If cPrice.OpenInt <> 0 Then
            retval.Append(cXml.EncloseFloat(cPrice.OpenInt, "<OI>", "</OI>"))
        End If
        ' Volume must fit in an Integer. CInt throws OverflowException above Integer.MaxValue, and
        ' the caller logs it and returns False.
        retval.Append(cXml.EncloseInt(CInt(cPrice.Volume), "<V>", "</V>"))
        If cPrice.VolDiv > 0 Then
            retval.Append(cXml.EncloseInt(cPrice.VolDiv, "<DV>", "</DV>"))
        End If
        ' Intraday prices keep their time and an <I> tag. Daily prices are stored by date only.
        If cPrice.Intraday Then
            retval.Append(cXml.EncloseDate(cPrice.DateOfTrade, "<D>", "</D>"))
            retval.Append(cXml.EncloseBool(cPrice.Intraday, "<I>", "</I>"))
        Else
            retval.Append(cXml.EncloseDateWithoutTime(cPrice.DateOfTrade, "<D>", "</D>"))
        End If
        If cPrice.ForceReplaceEarlier Then
            retval.Append(cXml.EncloseBool(cPrice.ForceReplaceEarlier, "<*>", "</*>"))
        End If
        retval.Append("</P>" & vbCrLf)


        PriceToXML = retval.ToString
    End Function

    Private Function XMLToPrice(ByVal strXML As String) As clsPrice
        Dim cP As New clsPrice

        cP.Open = cXml.ExtractFloat(strXML, "<O>", "</O>")
        cP.High = cXml.ExtractFloat(strXML, "<H>", "</H>")
        cP.Low = cXml.ExtractFloat(strXML, "<L>", "</L>")
        cP.Close = cXml.ExtractFloat(strXML, "<C>", "</C>")
        cP.Volume = cXml.ExtractInt(strXML, "<V>", "</V>")
        cP.VolDiv = cXml.ExtractInt(strXML, "<DV>", "</DV>")
        cP.OpenInt = cXml.ExtractFloat(strXML, "<OI>", "</OI>")
        cP.DateOfTrade = cXml.ExtractDate(strXML, "<D>", "</D>")
        cP.Intraday = cXml.ExtractBool(strXML, "<I>", "</I>")
        cP.ForceReplaceEarlier = cXml.ExtractBool(strXML, "<*>", "</*>")
        XMLToPrice = cP
    End Function

    Private Function DiskFileIsNewer(ByVal Ticker As String)
        Dim FileModified As DateTime

        FileModified = cFile.FileModifiedDate(PriceFileWithPath(Ticker))

        ' Any difference counts, including an older file.
        If FileModified <> mvarFileDate Then
            DiskFileIsNewer = True
        Else
            DiskFileIsNewer = False
        End If
    End Function

    Public Sub DeleteBetweenTimes(ByVal Ticker As String, ByVal StartTime As DateTime, ByVal EndTime As DateTime)
        'Mark Prices deleted in the Collection from start date/time to end date/time, relevant to the setting of 'intraday-ness'.
        LoadPriceFile(Ticker)
        For Each cP As clsPrice In listP.Values
            ' Both ends are inclusive, and the comparison uses TimeOfTrade, not DateOfTrade.
            If cP.TimeOfTrade >= StartTime And cP.TimeOfTrade <= EndTime Then
                cP.Deleted = True
            End If
        Next
        SavePriceFile(Ticker)
    End Sub

    Public Sub DeleteDB(ByVal Ticker As String)
        ' Erase the database for a particular ticker from the disk

        Dim strFile As String

        Try
            ' The in-memory prices are dropped only when the erased ticker is the one currently
            ' loaded.
            If Ticker = mvarTicker Then Clear()
            strFile = PriceFileWithPath(Ticker)

            cFile.EraseFile(strFile)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Public Function DeletePriceOn(ByVal Ticker As String, ByVal DateOfTrade As Date) As Boolean
        'Delete a price with a particular dateofprice
        'Loads the all prices (faster to delete a lot at once), marks the one as deleted 
        'then saves all prices back again (except for the deleted one)
        Dim striDate As String

        DeletePriceOn = False

        ' Assuming no time is passed, we need to build a string that makes up to the start of the day for the dateofprice
        striDate = Format(DateOfTrade, "yyyy-MM-dd HH:mm")

        'First load the prices from the Ticker file.
        If LoadPriceFile(Ticker, True) Then
            If listP.Contains(striDate) Then
                MarkDeleted(striDate)
                If SavePriceFile() Then
                    DeletePriceOn = True
                End If
            End If
        End If
    End Function


    Public Function DeletePricesBefore(ByVal Ticker As String, ByVal DeleteBeforeThisDate As DateTime) As Boolean
        DeletePricesBefore = False

        ' Delete prices before a particular date
        If LoadPriceFile(Ticker, True) Then
            For Each cP As clsPrice In listP.Values
                ' On or before: every price of that day goes too, intraday ones included.
                If cP.DateOfTrade.Date <= DeleteBeforeThisDate.Date Then
                    cP.Deleted = True
                End If
            Next
            If SavePriceFile() Then DeletePricesBefore = True
        End If
    End Function

    Public Function DeletePricesAfter(ByVal Ticker As String, ByVal DeleteAfterThisDate As DateTime) As Boolean
        DeletePricesAfter = False
        'Delete prices after a particular date
        If LoadPriceFile(Ticker, True) Then
            For Each cP As clsPrice In listP.Values
                ' On or after: every price of that day goes too.
                If cP.DateOfTrade.Date >= DeleteAfterThisDate.Date Then
                    cP.Deleted = True
                End If
            Next
            If SavePriceFile() Then DeletePricesAfter = True
        End If
    End Function


    Public Function DeleteZeroVolumes(ByVal Ticker As String, ByVal MaxPrice As Double) As Boolean
        'Delete prices with a zero volume less than or equal to a particular price.
        DeleteZeroVolumes = False
        If LoadPriceFile(Ticker, True) Then
            For Each cP As clsPrice In listP.Values
                ' A price is deleted only when its volume is zero and its Close is at or below
                ' MaxPrice.
                If cP.Volume = 0.0 Then
                    If cP.Close <= MaxPrice Then
                        cP.Deleted = True
                    End If
                End If
            Next
            If SavePriceFile() Then DeleteZeroVolumes = True
        End If
    End Function

    Public Function DeleteZeroPrices(ByVal Ticker As String) As Boolean
        ' This deletes any price where ANY of the prices are zero.
        ' This is dangerous if used to remove anything but the most recent pricing!
        Dim ZeroFound As Boolean
        DeleteZeroPrices = False
        If LoadPriceFile(Ticker, True) Then
            For Each cP As clsPrice In listP.Values
                Try
                    If cP.Close = 0 Or cP.Open = 0 Or cP.High = 0 Or cP.Low = 0 Then
                        MarkDeleted(cP.Key)
                        ZeroFound = True
                    End If
                Catch ex As Exception
                    cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                End Try
            Next
            ' The file is rewritten only when a zero price was found. The Progress event is raised
            ' even if that save fails.
            If ZeroFound Then
                If SavePriceFile() Then DeleteZeroPrices = True
                RaiseEvent Progress("Cleared zero price from " & Ticker, 0, 0)
            End If
        End If
    End Function

    Public Sub MergeWithFile(ByVal OldTickerToReadFrom As String, ByVal NewTicker As String)
        LoadPriceFile(OldTickerToReadFrom, True)
        ' This also changes the Ticker of the loaded prices in memory.
        For Each cP As clsPrice In listP.Values
            cP.Ticker = NewTicker
            ' Appended without the flag, so rows already in NewTicker's file keep precedence over
            ' these when read. Each price is a separate file write.
            AddPriceToDisk(cP, False)
        Next
    End Sub

    'make a header appropriate to the database/ticker/prices to be stored
    Private Function HeaderLine(ByVal Ticker As String, ByVal PriceCount As Integer) As String
        Dim strArhh As String
        ' The header has the form <FCharts2>ticker;count;oldest;newest</FCharts2>. The count is
        ' the one passed in; the dates come from the prices currently in listP.
        strArhh = "<FCharts2>" & Ticker
        strArhh = strArhh & ";" & PriceCount
        If listP.Count >= 1 Then
            Dim cFirstPrice As clsPrice = listP.GetByIndex(0)
            strArhh = strArhh & ";" & Format(cFirstPrice.DateOfTrade, "yyyy-MM-dd")
            cFirstPrice = listP.GetByIndex(listP.Count - 1)
            strArhh = strArhh & ";" & Format(cFirstPrice.DateOfTrade, "yyyy-MM-dd")
        End If
        strArhh = strArhh & "</FCharts2>"
        HeaderLine = strArhh
    End Function

    'routine to translate ticker code into a file path + file name
    Public Function PriceFileWithPath(ByVal Ticker As String) As String
        ' The folder is picked from the first character of the ticker as passed in. The file name
        ' uses the cleaned ticker.
        Dim strDir As String = BuildPath(Left(Ticker, 1))
        Ticker = FCSubs.CleanStockCode(Ticker)
        PriceFileWithPath = Path.Combine(strDir, PriceFileOnly(Ticker))
    End Function

    'routine to translate ticker code into a file name
    Private Function PriceFileOnly(ByVal Ticker As String) As String
        PriceFileOnly = "Data_" & Ticker & ".fcp"
    End Function

    Public Function BinaryFileWithPath(ByVal Ticker As String) As String
        Dim strDir As String = BuildPath(Left(Ticker, 1))
        Ticker = FCSubs.CleanStockCode(Ticker)
        Return Path.Combine(strDir, BinaryFileOnly(Ticker))
    End Function
    'routine to translate ticker code into a file name
    Private Function BinaryFileOnly(ByVal Ticker As String) As String
        Return "Data_" & Ticker & ".dat"
    End Function

    'build the path to the correct sub-directory
    Public Function BuildPath(ByVal FirstLetter As String) As String
        Dim FL As String
        FL = FirstLetter
        Select Case FL
            ' Lower-case letters map to folders of the same name, which the Windows file system
            ' treats as the upper-case folder. An empty ticker goes to "Other".
            Case "A" To "Z", "a" To "z", "0" To "9"
                BuildPath = Path.Combine(PriceDBPath, FirstLetter)
            Case Else
                'Others go in the Other folder
                BuildPath = Path.Combine(PriceDBPath, "Other")
        End Select
    End Function


    Public Function NextLetter(ByVal PreviousLetter As String) As String
        On Error GoTo oh_dear
        ' Visits folders in the order "0" to "9", "A" to "Z", then "Other". An empty string ends
        ' the walk.
        Select Case PreviousLetter
            Case "Other"
                NextLetter = ""
            Case "0" To "8", "A" To "Y"
                NextLetter = Chr(Asc(PreviousLetter) + 1)
            Case "9"
                NextLetter = "A"
            Case "Z"
                NextLetter = "Other"
            Case Else
                NextLetter = ""
        End Select
        Exit Function
oh_dear:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Public Function LatestPrice() As clsPrice
        'returns the latest price currently loaded into the collection
        Dim strkey As String
        ' The highest key is the latest price. The list must not be empty, or GetKey(-1) throws.
        strkey = listP.GetKey(listP.Values.Count - 1)
        Return listP.Item(strkey)
    End Function

    Public Function LatestPrice(ByVal Ticker As String) As clsPrice
        Return ReadLatestPriceFromDisk(Ticker)
    End Function

    Private Function ReadLatestPriceFromDisk(ByVal Ticker As String) As clsPrice
        'Reads the latest price from disk, without loading the entire file into RAM.
        Return FirstPriceOnOrBefore(Ticker, Now.AddDays(365).Date)
    End Function

    Public Sub LoadNPrices(ByVal Ticker As String, ByVal NumberToLoad As Integer)
        'Load a price file from the database on the disk, reading from the latest available first.
        'Stop when N are loaded into RAM.
        Dim fs As FileStream
        Dim BUF As BufferedStream
        Dim BufLength As Integer = 16000
        Dim cP As clsPrice
        Dim Filename As String
        Dim StartOfUnsortedData As Integer
        Dim ThisKey As String
        Dim StoreIt As Boolean
        Dim PricesRead As Integer

        Dim newcoll As New Microsoft.VisualBasic.Collection

        Filename = PriceFileWithPath(Ticker)

        ' -1 means load everything, capped at one million sorted rows.
        If NumberToLoad = -1 Then
            NumberToLoad = 1000000
        End If

        Clear()

        ' FileMode.Open requires the file to exist. FileShare.ReadWrite lets other writers keep
        ' the file open while it is read.
        fs = New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, BufLength, False)
        BUF = New BufferedStream(fs, BufLength)
        ' Read the portion of the collection that needs sorting, put the read prices into an array/collection.
        StartOfUnsortedData = FindEndSortedDataPos(BUF)
        ' Building the new collection - merging the clipped data with the data that is not yet sorted.
        newcoll = ReadMergePrices(BUF, StartOfUnsortedData)

        BUF.Seek(0, SeekOrigin.Begin)
        PricesRead = 0
        Do
            cP = ReadPriceFromStream(BUF)
            If cP.Close <> 0 Then
                StoreIt = True
                ThisKey = cP.Key
                If newcoll.Contains(ThisKey) Then
                    ' A flagged unsorted price overrides the sorted one with the same key. An
                    ' unflagged one gives way to the sorted row.
                    If CType(newcoll.Item(ThisKey), clsPrice).ForceReplaceEarlier Then
                        ' Do not store this one
                        StoreIt = False
                    Else
                        newcoll.Remove(ThisKey)
                    End If
                End If

                If StoreIt Then
                    newcoll.Add(cP, cP.Key())
                    PricesRead += 1
                End If
            End If
        Loop Until (BUF.Position >= StartOfUnsortedData Or PricesRead >= NumberToLoad)
        BUF.Close()
        fs.Close()

        For Each cP In newcoll
            AddPriceToRam(cP, False)
        Next
    End Sub

    Public Function ReadPricesAfter(ByVal Ticker As String, ByVal DateofTrade As Date) As Microsoft.VisualBasic.Collection
        'reads prices for ticker from the disk on and after the Parameter date.

        Dim fs As FileStream
        Dim BUF As BufferedStream
        Dim BufLength As Integer = 16000
        Dim cP As clsPrice
        Dim strKey As String
        Dim Filename As String
        Dim StartOfUnsortedData As Integer
        Dim cPrice As clsPrice
        Dim coll As New Microsoft.VisualBasic.Collection
        Dim newcoll As Microsoft.VisualBasic.Collection
        Dim StoreIt As Boolean

        Filename = PriceFileWithPath(Ticker)

        fs = New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, BufLength, False)
        BUF = New BufferedStream(fs, BufLength)
        ' Read the portion of the collection that needs sorting, put the read prices into an array/collection.
        StartOfUnsortedData = FindEndSortedDataPos(BUF)
        ' Building the new collection - merging the clipped data with the data that is not yet sorted.
        newcoll = ReadMergePrices(BUF, StartOfUnsortedData)
        BUF.Seek(0, SeekOrigin.Begin)

        For Each cPrice In newcoll
            If cPrice.DateOfTrade >= DateofTrade Then
                coll.Add(cPrice, cPrice.Key)
            End If
        Next

        ' Now work backwards from the most recent price
        Do
            cP = ReadPriceFromStream(BUF)
            ' The sorted section is newest first, so the first row older than the date ends the
            ' scan.
            If cP.DateOfTrade < DateofTrade Then
                Exit Do
            End If
            StoreIt = True
            strKey = cP.Key
            If coll.Contains(strKey) Then
                cPrice = coll.Item(strKey)
                If cPrice.ForceReplaceEarlier Then
                    ' Do not store this one
                    StoreIt = False
                Else
                    coll.Remove(cP.Key())
                End If
            End If
            If StoreIt Then
                coll.Add(cP, cP.Key())
            End If
        Loop Until BUF.Position >= StartOfUnsortedData

        BUF.Close()
        fs.Close()
        ReadPricesAfter = coll
    End Function

    Public Function FirstPriceOnOrBefore(ByVal Ticker As String, ByVal DateOfTrade As Date) As clsPrice
        'returns the first price on or before a given of trade for the parameter Ticker code.
        'reads the database on the disk - doesn't need to load the prices into RAM.
        Dim fs As FileStream
        Dim BUF As BufferedStream
        Dim BufLength As Integer = 16000
        Dim cP As New clsPrice
        Dim strDate As String
        Dim Filename As String
        Dim StartOfUnsortedData As Integer
        Dim cUnSortedPrice As clsPrice
        Dim newcoll As Microsoft.VisualBasic.Collection

        Try
            Filename = PriceFileWithPath(Ticker)

            ' Built the same way as the keys, so the lookup only matches a price whose date and
            ' time format identically.
            strDate = Format(DateOfTrade, "yyyy-MM-dd HH:mm")
            fs = New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, BufLength, False)
            BUF = New BufferedStream(fs, BufLength)

            ' Read the portion of the collection that needs sorting, put the read prices into an array/collection.
            StartOfUnsortedData = FindEndSortedDataPos(BUF)
            ' Building the new collection - merging the clipped data with the data that is not yet sorted.
            newcoll = ReadMergePrices(BUF, StartOfUnsortedData)

            If newcoll.Contains(strDate) Then
                cP = newcoll.Item(strDate)
                ' A flagged unsorted price for exactly this date overrides anything in the sorted
                ' section, so it is returned at once.
                If cP.ForceReplaceEarlier Then
                    ' Ooh, a price from the data that has not yet been sorted
                    BUF.Close()
                    fs.Close()
                    FirstPriceOnOrBefore = cP
                    Exit Function
                End If
            End If
            BUF.Seek(0, SeekOrigin.Begin)

            'Search the already sorted section
            'Start the search at the most recent prices
            Do
                cP = ReadPriceFromStream(BUF)
                If cP.DateOfTrade = DateOfTrade Then
                    ' perfect, exact match
                    BUF.Close()
                    fs.Close()
                    FirstPriceOnOrBefore = cP
                    Exit Function
                End If

            Loop Until (cP.DateOfTrade < DateOfTrade Or BUF.Position >= StartOfUnsortedData)
            BUF.Close()
            fs.Close()

            For Each cUnSortedPrice In newcoll
                If cUnSortedPrice.DateOfTrade <= DateOfTrade Then
                    ' Ignore those later then the search date
                    If cUnSortedPrice.ForceReplaceEarlier Then
                        ' An unsorted price replaces the candidate always (if true)
                        ' Unless it is REALLY old...
                        If cUnSortedPrice.DateOfTrade >= cP.DateOfTrade Then
                            cP = cUnSortedPrice
                        End If
                    Else
                        ' must be newer than the already-found price
                        If cUnSortedPrice.DateOfTrade > cP.DateOfTrade Then
                            cP = cUnSortedPrice
                        End If
                    End If
                End If
            Next
            'loop through any unsorted prices.

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        ' We failed to find a match
        FirstPriceOnOrBefore = cP
        Exit Function
    End Function


    Private Function ReadPriceFromStream(ByRef BUF As BufferedStream) As clsPrice

        Dim xml As String = ""
        Dim FileLength As Integer
        Dim ach As Char
        Dim cPrice As clsPrice

        ' At end of stream an empty clsPrice is returned, with Close 0. Callers rely on that to
        ' ignore it.
        If BUF.Position = BUF.Length Then
            Return New clsPrice
        Else

            FileLength = CInt(BUF.Length)

            ' Bytes are read one at a time until a row closes with "</P>" or the stream ends. A
            ' truncated last row is still parsed.
            Do
                ach = Chr(BUF.ReadByte())
                xml &= ach
                If ach = ">" Then
                    If xml.EndsWith("</P>") Then Exit Do
                End If
            Loop Until BUF.Position = FileLength

            cPrice = XMLToPrice(xml)

        End If
        Return cPrice
    End Function

    Private Function ReadMergePrices(ByRef BUF As BufferedStream, ByVal EndSorted As Integer) As Microsoft.VisualBasic.Collection
        Dim FileLength As Integer
        Dim cPrice As clsPrice
        Dim newcoll As Microsoft.VisualBasic.Collection

        ' The remainder after the marker is only its line ending when nothing has been appended,
        ' for example 2 bytes for CRLF, so anything up to 15 bytes counts as no unsorted prices.
        If (BUF.Length - EndSorted - "<Sorted to here />".Length) <= 15 Then
            Return New Microsoft.VisualBasic.Collection
        End If

        BUF.Seek(EndSorted, SeekOrigin.Begin)

        newcoll = New Microsoft.VisualBasic.Collection
        FileLength = CInt(BUF.Length)
        Do
            cPrice = ReadPriceFromStream(BUF)
            ' Blank prices, such as the marker fragment or an empty tail, have Close 0 and are
            ' skipped.
            If cPrice.Close > 0 Then
                If newcoll.Contains(cPrice.Key) Then
                    ' A later appended row replaces an earlier one with the same key only when it
                    ' carries the flag. Otherwise the first one read is kept.
                    If cPrice.ForceReplaceEarlier Then
                        newcoll.Remove(cPrice.Key)
                        newcoll.Add(cPrice, cPrice.Key)
                    End If
                Else
                    newcoll.Add(cPrice, cPrice.Key)
                End If
            End If
        Loop Until BUF.Position = FileLength

        Return newcoll
    End Function

    Private Function FindEndSortedDataPos(ByRef BUF As BufferedStream) As Integer
        'Searches through a file for a portion to be 'clipped' out
        ' This is the data that is sorted AND filtered apart from the new data
        ' Simply look for the text <Sorted to here />
        Dim sbFoundXML As New StringBuilder
        Dim BufLength As Integer = 8912
        ' VB array bounds are inclusive, so this holds BufLength + 1 bytes. Only BufLength are
        ' read at a time.
        Dim bite(BufLength) As Byte
        Dim bytesread As Integer = 0
        Dim CharsInBuf As Integer

        FindEndSortedDataPos = 0
        BUF.Seek(0, SeekOrigin.Begin)
        Do
            bytesread = BUF.Read(bite, 0, BufLength)
            If bytesread > 0 Then
                ' ASCII decoding gives exactly one char per byte (other bytes become '?'), so a
                ' string index equals a byte offset in the stream.
                sbFoundXML.Append(Text.Encoding.ASCII.GetString(bite, 0, bytesread))

                ' The whole text read so far is searched, so a marker split across two reads is
                ' still found.
                If sbFoundXML.ToString.Contains("<Sorted to here />") Then
                    ' InStr is 1-based. Subtracting 1 gives the 0-based byte offset of the
                    ' marker's first character.
                    CharsInBuf = InStr(sbFoundXML.ToString, "<Sorted to here />") - 1
                    BUF.Seek(CharsInBuf, SeekOrigin.Begin)
                    Return CharsInBuf
                End If
            End If
        Loop Until bytesread = 0
        ' No marker means no sorted section. Callers then treat the whole file, header included,
        ' as unsorted data.
        BUF.Seek(0, SeekOrigin.Begin)
        Return 0
    End Function

    Private Function RemoveDeletedPrices() As Boolean
        Dim AnySorted As Boolean
        Dim coll As New Microsoft.VisualBasic.Collection
        Dim cP As clsPrice
        Dim ThisKey As String

        Try
            For Each cP In listP.Values
                ' Keys are gathered first because a SortedList cannot be changed while its values
                ' are being enumerated.
                If cP.Deleted Then
                    coll.Add(cP.Key)
                End If
            Next

            If coll.Count > 0 Then
                AnySorted = True
            End If

            For Each ThisKey In coll
                If listP.ContainsKey(ThisKey) Then
                    listP.Remove(ThisKey)
                End If
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return AnySorted
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' Enumerates prices in key order, oldest first, including any marked Deleted.
        GetEnumerator = listP.Values.GetEnumerator
    End Function

    Public Function FirstPriceOnOrBefore(ByVal PriceDate As Date) As clsPrice
        'Find the most recent price on or before the parameter date
        If PriceExistsInRam(PriceDate) Then
            Return PriceByDate(PriceDate)
        Else
            ' Traverse the loaded prices from the most RECENT to the OLDEST
            FirstPriceOnOrBefore = New clsPrice
            For ind As Integer = listP.Count - 1 To 0 Step -1
                If CType(listP.GetByIndex(ind), clsPrice).DateOfTrade <= PriceDate Then
                    Return listP.GetByIndex(ind)
                End If
            Next
        End If
    End Function

#End Region

End Class
