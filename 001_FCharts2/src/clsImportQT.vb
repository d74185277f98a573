' Imports comma-separated quote rows, one per CRLF-terminated line, into per-ticker price files.
' Each row updates or creates an intraday bar in clsIntradayDB, keyed by the trade date plus the
' offset-shifted time. When UpdateEOD is set, the row also updates a daily bar in clsEODDB. Each
' DB holds one ticker's file at a time: it saves the previous file when the ticker changes and the
' last one after the loop. If StoreData is set, the raw text is then appended to a backup file.
' Failures go to an On Error handler, which logs strThisTask as the step in progress.
Imports LibLorbetoWin.Globals

Friend Class clsImportQT

    Public Event Progress(ByVal ProgressString As String)

    Public Sub ImportQTPrices(ByVal QTData As String,
                              ByVal Offset As Single,
                              ByVal UpdateEOD As Boolean,
                              ByVal StoreData As Boolean)

        Dim lngCrLf As Integer
        Dim strData As String
        Dim strTicker As String
        Dim strLastPriceStock As String = ""
        Dim strLastVolStock As String = ""
        Dim strDate As String
        Dim strTime As String
        Dim datDateTime As Date
        Dim datDate As Date
        Dim dblLast As Double
        Dim dblVolume As Double
        Dim dblHigh As Double
        Dim dblLow As Double
        Dim dblLastVol As Double
        Dim dblOpen As Double
        Dim datTimeOfTrade As Date
        Dim datDateOfTrade As Date
        Dim lngStartPosn As Integer
        Dim strThisData() As String
        Dim Price As clsPrice
        Dim ExistingPrice As clsPrice
        Dim DB As clsIntradayDB
        Dim EODDB As clsEODDB
        Dim lngStoreFile As Integer
        Dim lngTermLen As Integer
        Dim strThisTask As String
        Dim booFinished As Boolean
        Dim lngPriceCounter As Integer


        ' Each stage below sets strThisTask before it runs, so the handler's log names the step
        ' that failed.
        On Error GoTo TrapErrors

        lngStartPosn = 1

        DB = New clsIntradayDB
        EODDB = New clsEODDB
        Price = New clsPrice

        ' lngCrLf holds the 1-based position of the first CrLf, so text with no CrLf at all is
        ' logged and ignored, even a single complete row.
        lngCrLf = InStr(QTData, vbCrLf)
        If lngCrLf = 0 Then
            cLog.AddDebug("No QT Data", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Sub
        End If

        lngTermLen = Len(QTData)
        cLog.AddAction("QT Data: " & lngTermLen & " bytes")

        ' Each pass reads from lngStartPosn up to, but not including, the CrLf at lngCrLf. The end
        ' of the loop then moves past that two-character terminator and looks for the next one.
        Do While True
            ' This counts every segment read, including rows later skipped as too small, so the
            ' final log reports lines read rather than bars written.
            lngPriceCounter += 1
            ' After the last CrLf, lngCrLf is set to the text length and the rest of the text is
            ' taken whole. Text that ends in CrLf therefore leaves an empty final segment, which
            ' is logged as too small.
            If lngCrLf = lngTermLen Then
                strData = Mid$(QTData, lngStartPosn)
            Else
                strData = Mid$(QTData, lngStartPosn, lngCrLf - lngStartPosn)
            End If

            strThisData = Split(strData, ",")

            ' A row must split into at least 20 fields (indices 0 to 19) to be used. Shorter rows
            ' are only logged.
            If UBound(strThisData) < 19 Then
                cLog.AddDebug("Rowofdata too small: " & strData, System.Reflection.MethodBase.GetCurrentMethod)

            Else
                strTicker = strThisData(0)
                ' An over-long ticker first has its spaces removed and is cut to 40 characters
                ' only if it is still too long.
                If Len(strTicker) > 40 Then
                    strTicker = Replace(strTicker, " ", "")
                    If Len(strTicker) > 40 Then
                        strTicker = Left(strTicker, 40)
                    End If
                End If


                RaiseEvent Progress("Checking " & strTicker)

                strThisTask = "Date"
                strDate = strThisData(1)

                strThisTask = "Time"
                'format of 13:30:00 - HH:NN:SS - TimeValue can handle that
                strTime = strThisData(2)
                strThisTask = "Lastprice"
                ' Assigning a field to a Double converts it implicitly, so a non-numeric field
                ' raises error 13. The handler reports that as bad data and leaves the sub.
                dblLast = strThisData(3)
                strThisTask = "Vol"


                'Volume
                dblVolume = strThisData(8)
                strThisTask = "Dayhigh"
                dblHigh = strThisData(9)
                strThisTask = "Daylow"
                dblLow = strThisData(10)
                strThisTask = "LastVol"
                dblLastVol = strThisData(13)
                strThisTask = "Open"
                dblOpen = strThisData(16)

                strThisTask = "Setting time of trade"
                datTimeOfTrade = TimeValue(strTime)

                ' OADate whole units are days, so Offset is a fraction of a day. Example: 13:30 is
                ' 0.5625, and an Offset of 0.25 gives 0.8125, which is 19:30.
                datDateTime = Date.FromOADate(datTimeOfTrade.ToOADate + Offset)

                strThisTask = "Setting date of trade"

                ' The date is read by position: characters 1-2 are the month, 4-5 the day and the
                ' last four the year. The separators are ignored, but the field must keep that
                ' fixed width.
                datDateOfTrade = DateSerial(Val(Right(strDate, 4)), Val(Left(strDate, 2)), Val(Mid(strDate, 4, 2)))
                ' Adding the shifted time to the date can roll into the next day. Example: 22:00
                ' (0.9167) plus an Offset of 0.125 gives 1.0417, which is 01:00 the following day.
                datDate = Date.FromOADate(datDateOfTrade.ToOADate + datDateTime.ToOADate)


                ' DateOfTrade is the lookup key below, so quotes with the same key update one bar
                ' instead of adding another. Each row gets its own price, as the store keeps it.
                Price = New clsPrice
                Price.DateOfTrade = cDateSubs.RemoveSeconds(datDate)

                ' A ticker's file is loaded once while its rows arrive together. If tickers are
                ' interleaved, every switch saves one file and reloads another.
                If strTicker <> strLastPriceStock Then
                    If strLastPriceStock <> "" Then
                        DB.SavePriceFile()
                    End If
                    DB.LoadPriceFile(strTicker)
                    strLastPriceStock = strTicker
                End If
                strThisTask = "Loading existing price (if)"
                ' This lookup result is only used when ContainsDate confirms a bar already exists
                ' for the key.
                ExistingPrice = DB(Price.DateOfTrade)
                If DB.ContainsDate(Price.DateOfTrade) Then
                    strThisTask = "Altering existing price"
                    ' An existing bar keeps its open from the first quote. Its range is widened by
                    ' the last price, and close becomes that price.
                    If dblLast < ExistingPrice.Low Then
                        ExistingPrice.Low = dblLast
                    End If
                    If dblLast > ExistingPrice.High Then
                        ExistingPrice.High = dblLast
                    End If
                    ExistingPrice.Close = dblLast
                    ' Volume is replaced by the row's value, not added to the bar's previous
                    ' volume.
                    ExistingPrice.Volume = dblVolume
                    ExistingPrice.Intraday = True

                    strThisTask = "Saving updated intraday price for " & strTicker
                    DB.AddPriceToRam(ExistingPrice, True)
                Else
                    strThisTask = "Creating new price"
                    Price.Ticker = strTicker
                    ' A new bar starts with open, high, low and close all equal to the last price.
                    Price.Open = dblLast
                    Price.Close = dblLast
                    Price.Low = dblLast
                    Price.High = dblLast
                    Price.Volume = dblVolume
                    Price.Intraday = True

                    strThisTask = "Saving new Intraday price for " & strTicker
                    DB.AddPriceToRam(Price, True)
                End If

                If UpdateEOD = True Then
                    strThisTask = "Updating EOD"
                    ' The daily file has its own ticker tracker, so intraday and daily files
                    ' switch independently.
                    If strTicker <> strLastVolStock Then
                        If strLastVolStock <> "" Then
                            EODDB.SavePriceFile()
                        End If
                        EODDB.LoadPriceFile(strTicker)
                        strLastVolStock = strTicker
                    End If

                    ' A zero open, low or high is treated as missing and replaced by the last
                    ' price.
                    If dblOpen = 0 Then
                        dblOpen = dblLast
                    End If
                    If dblLow = 0 Then
                        dblLow = dblLast
                    End If
                    If dblHigh = 0 Then
                        dblHigh = dblLast
                    End If

                    strThisTask = "Setting date of trade"
                    ' Fix drops the time fraction, so the daily key is midnight of the
                    ' offset-shifted date.
                    datDate = Date.FromOADate(Fix(datDate.ToOADate))

                    ExistingPrice = EODDB(datDate)


                    If EODDB.ContainsDate(datDate) Then
                        strThisTask = "Altering existing price"
                        ' On an existing daily bar, open is overwritten with the row's open, high
                        ' and low are only widened, and close and volume are replaced.
                        ExistingPrice.Open = dblOpen
                        If dblLow < ExistingPrice.Low Then
                            ExistingPrice.Low = dblLow
                        End If
                        If dblHigh > ExistingPrice.High Then
                            ExistingPrice.High = dblHigh
                        End If
                        ExistingPrice.Close = dblLast
                        ExistingPrice.Volume = dblVolume
                        ExistingPrice.Intraday = False

                        strThisTask = "Saving updated EOD price for " & strTicker
                        EODDB.AddPriceToRam(ExistingPrice, True)
                    Else
                        strThisTask = "Creating new price"
                        Price = New clsPrice
                        Price.DateOfTrade = datDate
                        Price.Ticker = strTicker
                        Price.Open = dblOpen
                        Price.Close = dblLast
                        Price.Low = dblLow
                        Price.High = dblHigh
                        Price.Volume = dblVolume
                        Price.Intraday = False

                        strThisTask = "Saving new EOD price for " & strTicker
                        EODDB.AddPriceToRam(Price, True)
                    End If

                End If
            End If

            If booFinished Then
                Exit Do
            End If

            ' Skip the two characters of CrLf to start the next row.
            lngStartPosn = lngCrLf + 2
            lngCrLf = InStr(lngCrLf + 1, QTData, vbCrLf)

            ' With no further CrLf, the next pass reads to the end of the text and then the loop
            ' stops.
            If lngCrLf = 0 Then
                lngCrLf = Len(QTData)
                booFinished = True
            End If
        Loop


        ' Earlier tickers were saved when the ticker changed; these calls save the ticker still
        ' held in memory.
        DB.SavePriceFile()
        If UpdateEOD Then
            EODDB.SavePriceFile()
        End If

        cLog.AddAction("QT Data: Saved " & lngPriceCounter & " lines of data")


        If StoreData = True Then
            cLog.AddAction("QT Data: Saving to backup file")
            strThisTask = "Storing data file"


            ' The whole raw block is appended, and PrintLine adds a line end after it.
            lngStoreFile = FreeFile()
            FileOpen(lngStoreFile, QT_BACKUP_FILE, OpenMode.Append)
            PrintLine(lngStoreFile, QTData)

            FileClose(lngStoreFile)
        End If

        EODDB = Nothing
        DB = Nothing

        Exit Sub

' Errors 3022 and any unlisted error resume at the statement after the failure. Errors 52, 75 and
' 13 fall through to cleanup and leave without saving the current ticker's in-memory changes.
TrapErrors:
        cLog.AddDebug(Err.Description & " doing: " & strThisTask, System.Reflection.MethodBase.GetCurrentMethod)
        Select Case Err.Number
            Case 3022
                Resume Next
            Case 52
                cLog.AddAction("Error 52", System.Reflection.MethodBase.GetCurrentMethod)
            Case 75
                cLog.AddAction("File busy in ImportQTPrices")
            Case 13
                MsgBox("Bad data received, unable to import")
                cLog.AddAction("QT: Bad data received.")
            Case Else
                cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
                Resume Next
        End Select
        Price = Nothing
        EODDB = Nothing
        DB = Nothing

        ' lngStoreFile is nonzero only once FreeFile has run in the backup step, so the close is
        ' attempted only then.
        If lngStoreFile Then
            FileClose(lngStoreFile)
        End If

        RaiseEvent Progress("Error " & CStr(Err.Number) & " in " & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub


End Class
