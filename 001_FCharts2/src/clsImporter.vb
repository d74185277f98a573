Imports LibLorbetoWin.Globals

Public Class clsImporter
    Public Event Progress(ByVal ProgressString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    Private CurrentPath As String = FCVar.DATAPATH
    ''' <summary>
    ''' The field separator of the file being read: ";" when its header row has no comma.
    ''' </summary>
    Private Separator As String = ","

    ''' <summary>
    ''' Returns False if any file could not be imported. Each file's prices are stored before the
    ''' next file is read.
    ''' </summary>
    Public Function ImportMultiple(ByVal FilenamesWithPaths As Collection) As Boolean
        Dim oSet As New clsImporterSettings
        Dim AllData As New Collection
        Dim iCnt As Integer
        Dim RetVal As Boolean = True

        ' The code lengths are the ones the downloaders and company imports use.
        oSet.MinTickerLen = cSettings.sGet("MinCodeLen", 1)
        oSet.MaxTickerLen = cSettings.sGet("MaxCodeLen", 40)
        oSet.ReplaceExisting = cSettings.sGet("ReplaceExisting", True)
        oSet.ForceReplaceEarlier = oSet.ReplaceExisting
        oSet.ExistingTickersOnly = cSettings.sGet("DoNotAddNewCompanies", False)

        For Each Filename As String In FilenamesWithPaths
            iCnt = iCnt + 1
            RaiseEvent Progress("Importing " & cFile.FileOnly(Filename), iCnt, FilenamesWithPaths.Count)
            If ImportFile(Filename, AllData, oSet) Then
                StorePrices(AllData, oSet)
            Else
                RetVal = False
            End If
            AllData.Clear()
        Next

        Return RetVal
    End Function

    Public Function ImportFromPath(ByVal ImportPath As String, ByVal ValidExt As String) As Boolean

    End Function

    ''' <summary>
    ''' Appends each ticker's prices to its price file, adds companies for new tickers, and
    ''' refreshes their last close.
    ''' </summary>
    Private Sub StorePrices(ByVal colData As Collection, ByVal oSet As clsImporterSettings)
        Dim NewTickers As New clsTickers
        Dim colPrices As Collection

        For Each PriceDB As clsPriceDB In colData
            colPrices = New Collection
            For Each IDPrice As clsPrice In PriceDB
                colPrices.Add(IDPrice)
            Next
            PriceDB.AddPricesToDisk(colPrices, oSet.ForceReplaceEarlier)

            ' AddToList passes over a ticker already on the list.
            If Not cCo.TickerExists(PriceDB.Ticker) Then NewTickers.AddToList(PriceDB.Ticker)
        Next

        cCo.AddNewCompaniesFromcTickers(NewTickers)

        For Each PriceDB As clsPriceDB In colData
            If TypeOf PriceDB Is clsEODDB Then ReadLastPriceIntoCompany(PriceDB.Ticker)
        Next
    End Sub

    Public Function ImportFile(ByVal Filename As String, ByRef AllData As Collection, ByVal oSet As clsImporterSettings) As Boolean
        Dim u() As String
        Dim dSomeData As String = ""
        Dim ImportSuccess As Boolean
        cFile.LoadTextFile(Filename, dSomeData, False)

        ' Turning CR into LF and then collapsing doubled LF makes CRLF, CR-only and LF-only files
        ' split the same way. Only one pass is made, so some blank lines can remain. The import
        ' loops skip them.
        dSomeData = Replace(dSomeData, Chr(13), Chr(10))
        dSomeData = Replace(dSomeData, Chr(10) & Chr(10), Chr(10))
        ' Tab-separated files are turned into comma-separated ones, so the rest of the code only
        ' splits on commas.
        If InStr(dSomeData, Chr(9)) > 0 Then dSomeData = Replace(dSomeData, Chr(9), ",")

        u = Split(dSomeData, Chr(10))

        ' The MetaStock converter writes ";" between fields where the comma is taken by numbers.
        If InStr(u(0), ",") = 0 And InStr(u(0), ";") > 0 Then
            Separator = ";"
        Else
            Separator = ","
        End If

        ' At least two lines are needed. A single-line file imports nothing and returns False.
        If UBound(u) > 0 Then
            Dim Top_Row As String = u(0)
            ' Any first row containing "close" in any case is treated as a header.
            If LooksLikeHeader(Top_Row) Then
                'We have been passed a header row.
                Dim FileTicker As String = UCase(cFile.FileWithoutExt(cFile.FileOnly(Filename)))
                ' The clipboard's rows carry their own ticker; the name of its temporary file is none.
                If FileTicker = "CLIPDATA" Then FileTicker = ""
                ImportSuccess = ImportDataWithHeader(u, AllData, oSet, FileTicker)
            Else
                'No header row. Assume default.
                ImportSuccess = ImportDataWithoutHeader(u, AllData, oSet)
            End If
        End If

        Return ImportSuccess
    End Function

    Private Function LocateCols(ByVal FirstRow As String, ByRef HL As clsHeaderLoc) As Boolean
        Dim u() As String
        Dim HeadersMatched As Boolean = False

        u = Split(FirstRow, Separator)

        For iCnt = 0 To u.Length - 1
            ' Each header field must match a whole tag once translated. Unrecognised headers are
            ' ignored.
            Select Case TranslateColHeaders(u(iCnt))
                Case "<open>" : HL.OpenCol = iCnt
                Case "<high>" : HL.HighCol = iCnt
                Case "<close>" : HL.CloseCol = iCnt
                Case "<low>" : HL.LowCol = iCnt
                Case "<vol>", "<volume>" : HL.VolumeCol = iCnt
                Case "<date>", "<dtyyyymmdd>" : HL.DateCol = iCnt
                Case "<time>" : HL.TimeCol = iCnt
                Case "<oi>", "<open_int>" : HL.OICol = iCnt
                Case "<ticker>" : HL.TickerCol = iCnt
            End Select
        Next

        ' Date and close columns are required, and a ticker column unless the file name gives the
        ' ticker. The other columns are optional.
        If (HL.TickerCol >= 0 Or HL.Ticker <> "") And (HL.DateCol >= 0) And (HL.CloseCol >= 0) Then HeadersMatched = True

        Return HeadersMatched
    End Function

    Private Function LooksLikeHeader(ByVal StringToCheck As String) As Boolean
        Dim blRet = False

        If InStr(1, StringToCheck, "close", CompareMethod.Text) > 0 Then blRet = True

        Return blRet
    End Function

    Private Function TranslateColHeaders(ByVal HeaderRow As String) As String
        Dim RetVal As String

        ' Headers are matched in lower case, with or without angle brackets, so "<CLOSE>" and
        ' "Close" both become "<close>".
        RetVal = LCase(Trim(HeaderRow))
        If Left(RetVal, 1) <> "<" Then RetVal = "<" & RetVal & ">"
        ' This lets a "<First>" header be treated as "<open>".
        RetVal = Replace(RetVal, "first", "open")

        Return RetVal
    End Function


    Private Function RFCToDate(ByVal RFCDate As String) As Date
        Dim RetVal As Date
        'given a date formatted YYYYMMDD, build a datetime with it
        If Len(RFCDate) = 8 Then
            RetVal = DateSerial(Year:=CInt(Left(RFCDate, 4)), Month:=CInt(Mid(RFCDate, 5, 2)), Day:=CInt(Right(RFCDate, 2)))
        End If

        Return RetVal
    End Function

    Private Function ImportDataWithHeader(ByRef aData() As String, ByRef colData As Collection, ByVal oSet As clsImporterSettings, ByVal FileTicker As String) As Boolean
        Dim IDPrice As clsPrice


        Dim StoredTickerIDB As New clsIntradayDB
        Dim thisEODB As New clsEODDB

        Dim sThisTicker As String = ""
        Dim sOldTicker As String = ""
        Dim HL As New clsHeaderLoc
        Dim PriceData As String = ""
        Dim rv As Boolean = False
        Dim blWriteAsIntraday As Boolean
        Dim iMax As Integer

        iMax = UBound(aData)

        If iMax > 0 Then
            PriceData = aData(0)
            HL.Ticker = FileTicker
            If LocateCols(PriceData, HL) = False Then
                'No ticker or date or close
                cLog.AddAction("Found a header row in the data file, but couldn't identify ticker, date and close.", System.Reflection.MethodBase.GetCurrentMethod())
                cLog.AddAction(PriceData)
            Else
                ' Conditions met, so let's go through the data and add it all to our rolling Collection
                For iCnt = 1 To iMax
                    PriceData = Trim(aData(iCnt))
                    If PriceData <> "" Then
                        ' A row with a field that is not a number gets no close, so it is dropped.
                        IDPrice = LineToPrice(PriceData, HL)
                        'Find out if it's intraday or EOD
                        blWriteAsIntraday = IDPrice.Intraday

                        If OKToImport(oSet, IDPrice) Then


                            sThisTicker = IDPrice.Ticker
                            ' Rows with a zero or negative close, or with no ticker, are dropped.
                            If (IDPrice.Close > 0) And (sThisTicker <> "") Then
                                'We check for end-of-ticker here
                                If sThisTicker <> sOldTicker Then
                                    RaiseEvent Progress("Processing ticker " & sThisTicker & ", line " & CStr(iCnt) & " of " & CStr(iMax), iCnt, iMax)

                                    If blWriteAsIntraday Then
                                        StoredTickerIDB = FetchOrCreatePriceData(colData, sThisTicker, True)
                                    Else
                                        thisEODB = FetchOrCreatePriceData(colData, sThisTicker, False)
                                    End If

                                    sOldTicker = sThisTicker
                                End If

                                'First we accumulate the price structure
                                If blWriteAsIntraday Then
                                    StoredTickerIDB.AddPriceToRam(IDPrice, oSet.ReplaceExisting)
                                Else
                                    thisEODB.AddPriceToRam(IDPrice, oSet.ReplaceExisting)
                                End If


                            End If
                        End If
                    End If
                Next

                rv = True
            End If
        End If


        Return rv
    End Function

    Private Function ImportDataWithoutHeader(ByRef aData() As String, ByRef colData As Collection, ByVal oSet As clsImporterSettings) As Boolean
        Dim IDPrice As clsPrice


        Dim StoredTickerIDB As New clsIntradayDB
        Dim thisEODB As New clsEODDB

        Dim sThisTicker As String = ""
        Dim sOldTicker As String = ""
        Dim HL As New clsHeaderLoc
        Dim PriceData As String = ""
        Dim rv As Boolean = False
        Dim blWriteAsIntraday As Boolean
        Dim iMax As Integer

        iMax = UBound(aData)

        If iMax > 0 Then
            ' Without a header, the column order is fixed as ticker, date, open, high, low, close,
            ' volume.
            HL.TickerCol = 0
            HL.DateCol = 1
            HL.OpenCol = 2
            HL.HighCol = 3
            HL.LowCol = 4
            HL.CloseCol = 5
            HL.VolumeCol = 6

            ' Go through the data and add it all to our rolling Collection
            For iCnt = 0 To iMax
                PriceData = Trim(aData(iCnt))
                If PriceData <> "" Then
                    IDPrice = LineToPrice(PriceData, HL)
                    'Find out if it's intraday or EOD
                    blWriteAsIntraday = IDPrice.Intraday

                    If OKToImport(oSet, IDPrice) Then
                        sThisTicker = IDPrice.Ticker
                        If (IDPrice.Close > 0) And (sThisTicker <> "") Then

                            'We check for end-of-ticker here
                            If sThisTicker <> sOldTicker Then
                                RaiseEvent Progress("Processing ticker " & sThisTicker & ", line " & CStr(iCnt) & " of " & CStr(iMax), iCnt, iMax)

                                If blWriteAsIntraday Then
                                    StoredTickerIDB = FetchOrCreatePriceData(colData, sThisTicker, True)
                                Else
                                    thisEODB = FetchOrCreatePriceData(colData, sThisTicker, False)
                                End If

                                sOldTicker = sThisTicker
                            End If

                            'First we accumulate the price structure
                            If blWriteAsIntraday Then
                                StoredTickerIDB.AddPriceToRam(IDPrice, oSet.ReplaceExisting)
                            Else
                                thisEODB.AddPriceToRam(IDPrice, oSet.ReplaceExisting)
                            End If


                        End If
                    End If
                End If
            Next

            rv = True
        End If

        Return rv
    End Function

    Private Function LineToPrice(ByVal ThisLine As String, ByVal HL As clsHeaderLoc) As clsPrice
        'Var HL is populated with whichever columns apply to the current feed.
        Dim IDPrice As New clsPrice
        Dim aParts() As String
        Dim sDate As String
        Dim sTime As String = ""

        aParts = Split(ThisLine, Separator)
        If HL.TickerCol < 0 Then IDPrice.Ticker = HL.Ticker

        ' A field that is not a number leaves the row with no close, so the row is dropped.
        On Error GoTo BadRow
        ' Fields past the mapped columns are ignored. Missing trailing fields keep the clsPrice
        ' defaults. Because this is an ElseIf chain, only the first matching column role is
        ' applied to each field.
        For i = 0 To UBound(aParts)
            If i = HL.OpenCol Then
                IDPrice.Open = CDbl(aParts(i))
            ElseIf i = HL.TickerCol Then
                ' The ticker is upper-cased so that differently-cased tickers land in the same
                ' collection entry.
                IDPrice.Ticker = UCase(Trim(aParts(i)))
            ElseIf i = HL.CloseCol Then
                IDPrice.Close = CDbl(aParts(i))
            ElseIf i = HL.LowCol Then
                IDPrice.Low = CDbl(aParts(i))
            ElseIf i = HL.HighCol Then
                IDPrice.High = CDbl(aParts(i))
            ElseIf i = HL.OICol Then
                IDPrice.OpenInt = CDbl(aParts(i))
            ElseIf i = HL.DateCol Then
                sDate = ConvertDate(aParts(i))
                ' RFCToDate only builds a date from an 8-character result.
                IDPrice.DateOfTrade = RFCToDate(sDate)
            ElseIf i = HL.VolumeCol Then
                IDPrice.Volume = CDbl(aParts(i))
            ElseIf i = HL.TimeCol Then
                sTime = Trim(aParts(i))
            End If
        Next

        ' A time of day ("09:30", or "0930") makes the row an intraday price.
        If sTime <> "" Then
            If InStr(sTime, ":") = 0 Then sTime = Format(Val(sTime), "00:00")
            IDPrice.DateOfTrade = IDPrice.DateOfTrade.Add(TimeSpan.Parse(sTime))
            IDPrice.Intraday = IDPrice.DateOfTrade.TimeOfDay.TotalMinutes > 0
        End If

        aParts = Nothing

        Return IDPrice
BadRow:
        cLog.AddAction("Skipped a row that could not be read: " & ThisLine)
        IDPrice.Close = 0
        Return IDPrice
    End Function

    Private Function OKToImport(ByVal oSet As clsImporterSettings, ByVal cPrice As clsPrice) As Boolean
        Dim RetVal As Boolean
        RetVal = True

        ' Make sure the ticker is in the acceptable length range.
        If cPrice.Ticker.Length < oSet.MinTickerLen Then RetVal = False
        If cPrice.Ticker.Length > oSet.MaxTickerLen Then RetVal = False
        ' A date that could not be read is the zero date, which falls before NoOlderThan.
        If cPrice.DateOfTrade < oSet.NoOlderThan Or cPrice.DateOfTrade > oSet.NoNewerThan Then RetVal = False
        If oSet.ExistingTickersOnly AndAlso Not cCo.TickerExists(cPrice.Ticker) Then RetVal = False

        Return RetVal
    End Function

    Private Function FetchOrCreatePriceData(ByRef colData As Collection, ByVal Ticker As String, ByVal Intraday As Boolean) As clsPriceDB
        Dim RetVal As clsPriceDB
        Dim Key As String = ""

        If Intraday Then
            ' The prefix lets intraday and end-of-day data for the same ticker sit side by side in
            ' one collection.
            Key = "*I*" & Ticker
        Else
            Key = "*E*" & Ticker
        End If

        If colData.Contains(Key) Then
            RetVal = colData.Item(Key)
        Else
            If Intraday Then
                RetVal = New clsIntradayDB
            Else
                RetVal = New clsEODDB
            End If

            colData.Add(RetVal, Key)
        End If

        ' The ticker is set on both found and newly created entries.
        RetVal.Ticker = Ticker


        Return RetVal
    End Function

End Class
