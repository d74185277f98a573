' Writes stored price data out as comma-separated text and reports each company through the
' Progress event; errors are logged through cLog rather than thrown. ExportToEod and
' ExportToIntraday write one file per stock into OUTPUT_PATH and then open that folder.
' CreateEodFile writes one file holding every selected stock's price for a single date, and
' ExportIntradayToEod condenses today's intraday prices into one daily row per stock. Each method
' walks the shared company collection cCo, skips deleted companies and loads each stock's prices
' into a price store before writing. ExportToEod and CreateEodFile format their rows through
' ExportPrice.
Imports System.Text
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Public Class clsExportPrices

    ''' <summary>
    ''' CurrentCount is the running number of non-deleted companies seen, and TotalCount is
    ''' cCo.Count, which also counts deleted ones; a run that completes ends with a 1-of-1 event
    ''' carrying a summary.
    ''' </summary>
    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

''' <summary>
''' Writes one text file per selected stock, with no header or time column. Any error is logged and
''' execution resumes at the next statement, so one failing stock does not stop the run.
''' </summary>
Public Sub ExportToEod(ByVal LastDayOnly As Boolean, ByVal StartDate As Date, _
    ByVal IncludeTickerCol As Boolean, ByVal LimitToWatchID As Integer, Optional ByVal Ticker As String = "")

    Dim c As clsCompany
    Dim i As Integer
    Dim sStockCode As String
    Dim OutputFile As String
    Dim Outfile As System.IO.StreamWriter
    Dim NumOfPrices As Integer
    Dim cPrice As New clsPrice
    Dim p As Integer
    Dim lIncludeTicker As Boolean
    Dim cEOD As clsEODDB
    Dim TotalCos As Integer

On Error GoTo ErrHandler
    
    cEOD = New clsEODDB

    cSubs.BusyMouse()
    TotalCos = cCo.Count
    For Each c In cCo
        If c.Deleted = False Then

            i += 1

            lIncludeTicker = False
            ' A LimitToWatchID of zero or less selects every company; otherwise only members of
            ' that watchlist are selected.
            If LimitToWatchID <= 0 Then
                lIncludeTicker = True
            ElseIf c.InWatchByID(LimitToWatchID) = True Then
                lIncludeTicker = True
            End If

            ' A non-empty Ticker overrides the watchlist test: with LimitToWatchID 3 and Ticker
            ' ABC, ABC is exported even if it is outside watchlist 3, and every other company is
            ' skipped.
            If Ticker <> "" Then
                If c.Ticker = Ticker Then
                    lIncludeTicker = True
                Else
                    lIncludeTicker = False
                End If
            End If

            If lIncludeTicker = True Then
                sStockCode = c.StockCode
                ' The file name uses the cleaned code, while LoadPriceFile below still receives
                ' the raw c.StockCode.
                sStockCode = CleanStockCode(sStockCode)
                OutputFile = IO.Path.Combine(OUTPUT_PATH, sStockCode & ".txt")

                Outfile = cFile.CreateOutputAsciiFile(OutputFile)
                If Not Outfile Is Nothing Then
                    cEOD.LoadPriceFile(c.StockCode)

                    For Each cPrice In cEOD
                        ' Prices dated before StartDate are skipped but do not end the loop, so
                        ' any order of prices works. LastDayOnly keeps the latest price alone.
                        If cPrice.DateOfTrade >= StartDate And (Not LastDayOnly Or cPrice Is cEOD.LatestPrice) Then
                            ExportPrice(cPrice, Outfile, IncludeTickerCol, False)
                        End If
                    Next

                    Outfile.Close()
                End If

                ' A stock with no loaded prices has its file deleted and is reported with a blank
                ' status rather than as exported.
                If cEOD.Count = 0 Then
                    lIncludeTicker = False
                    cFile.EraseFile(OutputFile)
                End If
            End If

            If lIncludeTicker = True Then
                RaiseEvent Progress("Exported " & c.Title, i, TotalCos)
            Else
                RaiseEvent Progress("", i, TotalCos)
            End If
        End If
    Next

    cSubs.NormalMouse()

    RaiseEvent Progress("Exported to folder 'Output'", 1, 1)

    cFile.RunFile(OUTPUT_PATH)

    Exit Sub

ErrHandler:
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
    Resume Next

End Sub

''' <summary>
''' Writes one CSV with a header row and, for each selected stock, its first price dated on
''' FileDate. The file is named FileDate as yyyyMMdd plus .csv inside OutputPath. With Intraday,
''' prices come from the intraday store, the name gets an I_ prefix and a time column is added.
''' </summary>
Public Sub CreateEodFile _
   (ByVal OutputPath As String, _
    ByVal FileDate As Date, _
    ByVal Intraday As Boolean, _
    ByVal InWatchID As Integer)

    Dim c As clsCompany
    Dim lHasRecord As Boolean
    Dim sStockCode As String
    Dim sOutputFile As String
    Dim Outfile As System.IO.StreamWriter
    Dim cEOD As clsPriceDB
    Dim lAllRecords As Boolean
    Dim TotalCos As Integer
    Dim i As Integer

    On Error GoTo ErrHandler

    ' Both stores are assignable to clsPriceDB, so the loop below works the same for either.
    If Intraday = True Then
        cEOD = New clsIntradayDB
    Else
        cEOD = New clsEODDB
    End If

    If InWatchID <= 0 Then
        lAllRecords = True
    Else
        lAllRecords = False
    End If

    cSubs.BusyMouse()

    If Intraday = True Then
        sOutputFile = IO.Path.Combine(OutputPath, "I_" & Format(FileDate, "yyyyMMdd") & ".csv")
    Else
        sOutputFile = IO.Path.Combine(OutputPath, Format(FileDate, "yyyyMMdd") & ".csv")
    End If

    Outfile = cFile.CreateOutputAsciiFile(sOutputFile)

    If Outfile Is Nothing Then Exit Sub

    If Intraday = True Then
        Outfile.WriteLine("<TICKER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>")
    Else
        Outfile.WriteLine("<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>")
    End If

    ' Stays True until some stock writes a row, so a file holding only the header is deleted at
    ' the end.
    Dim Empty As Boolean = True

    TotalCos = cCo.Count
    For Each c In cCo
        If c.Deleted = False Then

            lHasRecord = False
            i += 1

            sStockCode = c.StockCode
            sStockCode = CleanStockCode(sStockCode)

            If (lAllRecords = True) Or c.InWatchByID(InWatchID) = True Then
                cEOD.LoadPriceFile(c.StockCode)
                For Each cPrice As clsPrice In cEOD
                    ' Prices enumerate oldest first, so the scan stops at the first price dated
                    ' after FileDate. Only the first matching price per stock is written.
                    If cPrice.DateOfTrade.Date = FileDate.Date Then
                        ' The ticker column is always written here; the time column is written
                        ' only for intraday data.
                        ExportPrice(cPrice, Outfile, True, Intraday)
                        lHasRecord = True
                        Exit For
                    ElseIf cPrice.DateOfTrade.Date > FileDate.Date Then
                        Exit For
                    End If
                Next

                If lHasRecord = True Then
                    RaiseEvent Progress("Exported " & c.Title, i, TotalCos)
                    Empty = False
                Else
                    ' Selected stocks with no price on FileDate are reported as passed; unselected
                    ' stocks raise no event.
                    RaiseEvent Progress("Passed " & c.Title, i, TotalCos)
                End If
            End If
        End If
    Next

    Outfile.Close()
    cSubs.NormalMouse()

    If Empty = True Then
        cFile.EraseFile(sOutputFile)
        RaiseEvent Progress("No records exported", 1, 1)
    Else
        RaiseEvent Progress("Exported to " & sOutputFile, 1, 1)
    End If

    Exit Sub

ErrHandler:
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
    Resume Next

End Sub

''' <summary>
''' Appends one row: optional ticker, the date as yyyyMMdd, optional HH:mm time, then open, high,
''' low, close and volume. An empty format string gives each number its default text. Errors are
''' logged, not raised, so the caller's loop carries on.
''' </summary>
Private Sub ExportPrice(ByVal cPrice As clsPrice, ByRef Outfile As System.IO.StreamWriter, _
                        ByVal IncludeTickerCol As Boolean, ByVal Intraday As Boolean)

    Try
        ' A price whose Close is zero produces no row at all.
        If cPrice.Close = 0 Then Exit Sub

        If IncludeTickerCol = True Then
            Outfile.Write(cPrice.Ticker & "" & ",")
        End If

        Outfile.Write(Format(cPrice.DateOfTrade, "yyyyMMdd") & ",")

        If Intraday = True Then
            Outfile.Write(Format(cPrice.TimeOfTrade, "HH:mm") & ",")
        End If

        Outfile.Write(Format(cPrice.Open, "") & ",")
        Outfile.Write(Format(cPrice.High, "") & ",")
        Outfile.Write(Format(cPrice.Low, "") & ",")
        Outfile.Write(Format(cPrice.Close, "") & ",")
        Outfile.WriteLine(Format(cPrice.Volume, ""))
    Catch ex As Exception
        cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
    End Try

End Sub

Public Sub ExportToIntraday(ByVal LastPriceOnly As Boolean, ByVal StartDate As Date, _
                            ByVal LimitToWatchID As Integer)

    Dim cIntra As clsIntradayDB
    Dim StockCode As String
    Dim IncludeTicker As Boolean
    Dim cPrice As clsPrice
    Dim OutputFile As String
    Dim i As Integer
    Dim p As Integer
    Dim TotalCos As Integer
    Dim c As clsCompany
    Dim sb As StringBuilder

    cSubs.BusyMouse()

    Try
        cIntra = New clsIntradayDB

        cSubs.BusyMouse()
        sb = New System.Text.StringBuilder
        TotalCos = cCo.Count

        RaiseEvent Progress("Exporting Intraday", 0, 0)

        For Each c In cCo
            If c.Deleted = False Then
                i += 1

                IncludeTicker = False
                If LimitToWatchID <= 0 Then
                    IncludeTicker = True
                ElseIf c.InWatchByID(LimitToWatchID) = True Then
                    IncludeTicker = True
                End If

                If IncludeTicker = False Then
                    RaiseEvent Progress("", i, TotalCos)
                    ' Jumping to NextCo skips loading, saving and the Exported event for this
                    ' company.
                    GoTo NextCo
                End If

                ' The upper-cased, trimmed Ticker is used both to load the prices and as the row's
                ' ticker, whereas the other exports load by StockCode.
                StockCode = UCase(Trim(c.Ticker))
                OutputFile = IO.Path.Combine(OUTPUT_PATH, "I_" & Trim(CleanStockCode(StockCode)) & ".txt")

                ' The builder is shared across companies, so it is cleared and given its header
                ' again for each one.
                sb.Clear()
                sb.AppendLine("<TICKER>,<PER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>,<OPEN_INT>")

                cIntra.LoadPriceFile(StockCode)

                ' Walks from the newest price down to the oldest. With LastPriceOnly, only the
                ' first qualifying price reached this way is written.
                For p = cIntra.Count - 1 To 0 Step -1

                    cPrice = cIntra.PriceByIndex(p)

                    ' Zero-close prices and prices before StartDate jump to NextPrice. As a
                    ' result, LastPriceOnly keeps the newest price that is on or after StartDate
                    ' and has a nonzero close.
                    If cPrice.Close = 0 Then GoTo NextPrice

                    If cPrice.DateOfTrade < StartDate Then GoTo NextPrice

                    sb.Append(StockCode & ",")
                    sb.Append("I,")
                    sb.Append(Format(cPrice.DateOfTrade, "yyyyMMdd") & ",")
                    sb.Append(Format(cPrice.TimeOfTrade, "HH:mm") & ",")
                    sb.Append(Format(cPrice.Open, "") & ",")
                    sb.Append(Format(cPrice.High, "") & ",")
                    sb.Append(Format(cPrice.Low, "") & ",")
                    sb.Append(Format(cPrice.Close, "") & ",")
                    sb.Append(Format(cPrice.Volume, "") & ",")
                    sb.AppendLine(Format(cPrice.OpenInt, ""))

                    If LastPriceOnly = True Then Exit For
NextPrice:
                Next

                ' The file is saved even when no price qualified, leaving only the header row.
                cFile.SaveTextFile(OutputFile, sb.ToString, False)

                RaiseEvent Progress("Exported " & c.Title.Trim, i, TotalCos)
NextCo:
            End If
        Next

        RaiseEvent Progress("Export complete", 1, 1)

        cFile.RunFile(OUTPUT_PATH)

    Catch ex As Exception
        cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
    End Try

    cSubs.NormalMouse()

End Sub

''' <summary>
''' Builds one daily row per stock from intraday prices dated today. The rows go, with no header, to
''' a .txt file named by today's date in OutputPath. Close and Volume come from the latest price
''' only; Open, High and Low are gathered over all of today's prices.
''' </summary>
Public Sub ExportIntradayToEod(ByVal OutputPath As String)

    Dim cCompany As clsCompany
    Dim cLastPrice As clsPrice
    Dim cEOD As clsPrice
    Dim sOutputFile As String
    Dim Infile As clsIntradayDB
    Dim Outfile As System.IO.StreamWriter
    Dim Empty As Boolean = True
    Dim LastIndex As Integer
    Dim Count As Integer
    Dim TotalCos As Integer

    Try
        Infile = New clsIntradayDB

        cSubs.BusyMouse()

        sOutputFile = IO.Path.Combine(OutputPath, Format(Now, "yyyyMMdd") & ".txt")
        Outfile = cFile.CreateOutputAsciiFile(sOutputFile)

        If Not Outfile Is Nothing Then
            TotalCos = cCo.Count

            For Each cCompany In cCo
                If cCompany.Deleted = False Then
                    Count += 1
                    Infile.LoadPriceFile(cCompany.StockCode)

                    If Infile.Count >= 1 Then
                        cLastPrice = Infile.LatestPrice
                        ' Stocks whose latest price is from another day write nothing and raise no
                        ' progress event.
                        If cLastPrice.DateOfTrade.Date = Now.Date Then
                            Empty = False
                            cEOD = New clsPrice
                            ' High and Low start at zero; the loop raises High to the largest
                            ' value, and the Low = 0 test lets the first price seen set Low.
                            cEOD.Low = 0
                            cEOD.High = 0
                            cEOD.Open = cLastPrice.Open
                            cEOD.Close = cLastPrice.Close
                            cEOD.Volume = cLastPrice.Volume

                            ' Example: today's prices at indexes 0 and 1 have open/high/low
                            ' 10/12/9 and 11/13/10, with close 12 and volume 500 at index 1. Index
                            ' 1 gives high 13, low 10 and open 11; index 0 gives low 9 and open
                            ' 10; LastIndex then reaches -1 and the loop exits, so the row is
                            ' 10,13,9,12,500.
                            LastIndex = Infile.Count - 1
                            ' Walks back through today's prices. Open is overwritten each step, so
                            ' it ends as the open of the earliest price dated today. The walk
                            ' stops after index 0 or at the first price from another day.
                            Do Until cLastPrice.DateOfTrade.Date <> Now.Date
                                If LastIndex < 0 Then Exit Do

                                cLastPrice = Infile.PriceByIndex(LastIndex)

                                If cLastPrice.DateOfTrade.Date = Now.Date Then
                                    If cLastPrice.High > cEOD.High Then cEOD.High = cLastPrice.High
                                    If cLastPrice.Low < cEOD.Low Or cEOD.Low = 0 Then cEOD.Low = cLastPrice.Low
                                    cEOD.Open = cLastPrice.Open
                                    LastIndex -= 1
                                End If
                            Loop

                            Outfile.Write(cCompany.Ticker & ",")
                            Outfile.Write(Format(Now, "yyyyMMdd") & ",")
                            Outfile.Write(Format(cEOD.Open, "") & ",")
                            Outfile.Write(Format(cEOD.High, "") & ",")
                            Outfile.Write(Format(cEOD.Low, "") & ",")
                            Outfile.Write(Format(cEOD.Close, "") & ",")
                            Outfile.WriteLine(Format(cEOD.Volume, ""))

                            RaiseEvent Progress("Exported " & cCompany.Title, Count, TotalCos)
                        End If
                    Else
                        RaiseEvent Progress("", Count, TotalCos)
                    End If
                End If
            Next

            Outfile.Close()
        End If

        cEOD = Nothing
        cLastPrice = Nothing

        cSubs.NormalMouse()

        If Empty = True Then
            ' This message also appears when the output file could not be created, since Empty
            ' then stays True.
            RaiseEvent Progress("No intraday prices found with today's date", 1, 1)
        Else
            RaiseEvent Progress("Exported to " & cFile.FileExPath(sOutputFile), 1, 1)
        End If

    Catch ex As Exception
        cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
    End Try

End Sub


End Class
