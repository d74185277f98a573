' Imports company records from an FCharts 1.x binary Company2.dat file into the company collection
' and saves them as the XML company database. The Boolean overload of ConvertFC1Companies picks
' the file. The String overload clears cCo and writes the result. The private overload reads fixed
' 1178-byte records, builds a clsCompany for each one, and attaches notes, lines, transactions and
' a stop-loss formula taken from folders beside the prices folder. Stop-loss formulas come from a
' Stoploss.txt file cached in StopLossArray for the life of the instance, and news and watchlists
' are imported once all records are read.
Imports System.IO

Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsImportFC1Companies

  ''' <summary>
  ''' Lines of Stoploss.txt, each expected as "ticker,formula"; StopLossLoaded becomes True only
  ''' once the file has been found and read, so a missing file is looked for again on each lookup.
  ''' </summary>
  Private StopLossArray() As String
  Private StopLossLoaded As Boolean

#Region "Events"

  Public Event Progress(Status As String, CurrentCount As Integer, TotalCount As Integer)
  Public Event Started()
  Public Event Finished(Cancelled As Boolean)

#End Region

  ''' <summary>
  ''' Returns False without raising Started or Finished unless the chosen or remembered file is
  ''' named company2.dat (case-insensitive); Finished is always raised with False.
  ''' </summary>
  Public Function ConvertFC1Companies(OnlyAskIfPrevBlank As Boolean) As Boolean

    Dim InitDir As String
    Dim PrevFolder As String
    Dim Filename As String
    Dim DoGetFilename As Boolean

    InitDir = Path.Combine(Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts"), "Prices")
    PrevFolder = cProgramSettings.sGet("FCharts1PricesFolder", InitDir)
    Filename = ""

    ' With OnlyAskIfPrevBlank, the dialog is skipped only when the remembered folder exists, and
    ' Company2.dat is then assumed to be inside it.
    If OnlyAskIfPrevBlank Then
      If PrevFolder = "" Then
        DoGetFilename = True
      Else
        If cFile.FolderExists(PrevFolder) = False Then
          DoGetFilename = True
        Else
          Filename = Path.Combine(PrevFolder, "Company2.dat")
        End If
      End If
    Else
      DoGetFilename = True
    End If

    If DoGetFilename Then
      Filename = cFileSel.GetFileWithFilter(PrevFolder, "Company2.dat", "Select a company2.dat file",
                                            "*.dat", "FCharts 1.x Company file|Company2.dat")
    End If

    If cFile.FileOnly(Filename).ToLower = "company2.dat" Then
      cProgramSettings.sSet("FCharts1PricesFolder", cFile.PathOnly(Filename))
      RaiseEvent Started()
      ConvertFC1Companies = ConvertFC1Companies(Filename)
      RaiseEvent Finished(False)
    End If

  End Function

  ''' <summary>
  ''' True only when both the read and the database write succeed; cCo is emptied first, so a failed
  ''' read still leaves it cleared.
  ''' </summary>
  Public Function ConvertFC1Companies(CompanyFilename As String) As Boolean

    Dim RetVal As Boolean

    RetVal = False

    cCo.Clear()

    If ConvertFC1Companies(CompanyFilename, cCo) Then
      If CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME) Then
        RetVal = True
      End If
    End If

    ConvertFC1Companies = RetVal

  End Function

  ''' <summary>
  ''' Returns False if reading the company file throws; failures in the stop-loss, news and
  ''' watchlist steps are only logged and do not change the result.
  ''' </summary>
  Private Function ConvertFC1Companies(Filename As String, ByRef cC As clsCompanies) As Boolean

    Dim i As Integer
    Dim Cnt As Integer
    Dim Tot As Integer
    Dim NumRecs As Integer
    Dim FileNum As Integer
    Dim Deleted As Boolean
    Dim Ticker() As Byte = New Byte(0 To 19) {}
    Dim Sector() As Byte = New Byte(0 To 19) {}
    Dim Title() As Byte = New Byte(0 To 39) {}
    Dim Rating As Short
    Dim Held As Boolean
    Dim QtyHeld As Integer
    Dim TotalPaid As Double
    Dim StopLoss As Double
    Dim TargetSell As Double
    Dim TargetBuy As Double
    Dim BreakEven As Double
    Dim Watch(0 To 19) As Boolean
    Dim InIndex(0 To 19) As Boolean
    Dim Spare1 As Double
    Dim Spare2 As Double
    Dim Spare3 As Double
    Dim Spare4 As Double
    Dim Spare5 As Double
    Dim Spare6 As Double
    Dim SpareShorts(0 To 1) As Short
    Dim PE As Double
    Dim CapSize As Short
    Dim Yield As Double
    Dim Dividend As Double
    Dim ExDivDate As Date
    Dim Earnings As Double
    Dim IssuedShares As Double
    Dim NTA As Double
    Dim OptionsIssued As Double
    Dim OptionsExercise As Double
    Dim OptionsExpiry As Date
    Dim ROE As Double
    Dim EPSGrowth As Double
    Dim SpareShort As Short
    Dim LastNTA As Double
    Dim DebtEquity As Double
    Dim BreakEvenMultiplier As Double
    Dim Dividend2 As Double
    Dim ExDivDate2 As Date
    Dim CGVI As Double
    Dim Options As Byte
    Dim xData(0 To 383) As Byte
    Dim cImportTrans As clsImportFC1Trans
    Dim cImportLines As clsImportFC1Lines
    Dim cImportWatch As clsImportFC1Watch
    Dim Co As clsCompany
    Dim CopyTransToHolding As Boolean
    Dim DataFolder As String
    Dim FC1DataFolder As String
    Dim cImportNews As clsImportFC1News
    Dim Bourse As String

    cImportLines = New clsImportFC1Lines

    cImportTrans = New clsImportFC1Trans

    cImportNews = New clsImportFC1News

    cImportWatch = New clsImportFC1Watch

    ' When set, each company's TotalPaid and Held are recomputed from its imported transactions
    ' instead of kept from the record.
    If cSettings.sGet("AutoCopyTransToHolding", False) Then
      CopyTransToHolding = True
    Else
      CopyTransToHolding = False
    End If

    cLog.AddAction("Importing FC1 company data from " & Filename)

    Bourse = ""
    FileNum = FreeFile()
    DataFolder = cFile.PathOnly(Filename)
    ' we may have a multi-file setup (not sure how/why I did it) in which case we look for a folders
    'Of %Home%\Prices.AXY\, etc
    If DataFolder.ToLower.EndsWith("prices\") = True Then
      Bourse = ""
    ElseIf DataFolder.ToLower.Contains("prices.") Then
      ' For a folder such as ...\Prices.AXY\, the text after the 7 characters of "prices." is
      ' "AXY\", separators are dropped and the result is ".AXY", which then suffixes the Notes,
      ' Lines, Transactions and Prices folder names.
      Bourse = Mid(DataFolder, InStr(DataFolder, "prices.", CompareMethod.Text) + 7)
      Bourse = Replace(Bourse, System.IO.Path.DirectorySeparatorChar, "")
      Bourse = "." & Bourse
      cLog.AddAction("Bourse string = " & Bourse)
    End If

    ' The parent of the prices folder, under which the Notes, Lines and Transactions folders sit.
    FC1DataFolder = cFile.RemoveLastFolder(DataFolder)
    cLog.AddAction("FC1datafolder = " & FC1DataFolder)

    Try

      LoadStopLossFormula(DataFolder)

    Catch ex As Exception
      cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
    End Try

    Try

      FileOpen(FileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

      ' Integer division drops a trailing partial record, so a file of 2400 bytes gives 2 records.
      NumRecs = CInt(LOF(FileNum) \ 1178)

      cLog.AddAction("Importing " & NumRecs & "FC1 company records")

      For i = 1 To NumRecs

        ' Seek positions are 1-based: record 3 starts at byte (2 * 1178) + 1 = 2357.
        Seek(FileNum, CLng(((i - 1) * 1178) + 1))

        ' The reads must stay in this exact order and with these types and array sizes, because
        ' together they walk the fixed record layout field by field.
        FileGet(FileNum, Deleted)
        FileGet(FileNum, Ticker)
        FileGet(FileNum, Sector)
        FileGet(FileNum, Title)
        FileGet(FileNum, Rating)
        FileGet(FileNum, Held)
        FileGet(FileNum, QtyHeld)
        FileGet(FileNum, TotalPaid)
        FileGet(FileNum, StopLoss)
        FileGet(FileNum, TargetSell)
        FileGet(FileNum, TargetBuy)
        FileGet(FileNum, BreakEven)
        FileGet(FileNum, Watch)
        FileGet(FileNum, InIndex)
        FileGet(FileNum, Spare1)
        FileGet(FileNum, Spare2)
        FileGet(FileNum, Spare3)
        FileGet(FileNum, Spare4)
        FileGet(FileNum, Spare5)
        FileGet(FileNum, Spare6)
        FileGet(FileNum, SpareShorts)
        FileGet(FileNum, PE)
        FileGet(FileNum, CapSize)
        FileGet(FileNum, Yield)
        FileGet(FileNum, Dividend)
        FileGet(FileNum, ExDivDate)
        FileGet(FileNum, Earnings)
        FileGet(FileNum, IssuedShares)
        FileGet(FileNum, NTA)
        FileGet(FileNum, OptionsIssued)
        FileGet(FileNum, OptionsExercise)
        FileGet(FileNum, OptionsExpiry)
        FileGet(FileNum, ROE)
        FileGet(FileNum, EPSGrowth)
        FileGet(FileNum, SpareShort)
        FileGet(FileNum, LastNTA)
        FileGet(FileNum, DebtEquity)
        FileGet(FileNum, BreakEvenMultiplier)
        FileGet(FileNum, Dividend2)
        FileGet(FileNum, ExDivDate2)
        FileGet(FileNum, CGVI)
        FileGet(FileNum, Options)
        FileGet(FileNum, xData)

        Co = New clsCompany

        Co.Deleted = Deleted
        Co.Ticker = cHtml.ByteArrayToString(Ticker)
        Co.Sector = cHtml.ByteArrayToString(Sector)
        Co.Title = cHtml.ByteArrayToString(Title)
        Co.Rating = Rating
        Co.Held = Held
        Co.QtyHeld = QtyHeld
        Co.TotalPaid = Math.Round(TotalPaid, 3)
        Co.StopLoss = Math.Round(StopLoss, 3)
        Co.TargetSell = Math.Round(TargetSell, 3)
        Co.TargetBuy = Math.Round(TargetBuy, 3)
        Co.BreakEven = Math.Round(BreakEven, 3)

        ' Watch flags 0 to 19 become watch IDs 1 to 20, while InIndex keeps the same 0-based slot.
        For Cnt = 0 To 19
          If Watch(Cnt) Then
            Co.AddToWatchByID(Cnt + 1)
          End If
          If InIndex(Cnt) Then
            Co.InIndex(Cnt) = True
          End If
        Next

        Co.PE = Math.Round(PE, 3)
        Co.CapSize = Math.Round(CapSize, 3)
        Co.Yield = Math.Round(Yield, 3)
        Co.Dividend = Math.Round(Dividend, 3)
        Co.ExDivDate = ExDivDate
        Co.Earnings = Math.Round(Earnings, 3)
        Co.IssuedShares = IssuedShares
        Co.NTA = Math.Round(NTA, 3)
        Co.OptionsIssued = OptionsIssued
        Co.OptionsExercise = OptionsExercise
        Co.OptionsExpiry = OptionsExpiry
        Co.OptionsType = CStr(Options)
        Co.ROE = ROE
        Co.EPSGrowth = Math.Round(EPSGrowth, 2)
        Co.LastNTA = Math.Round(LastNTA, 3)
        Co.DebtEquity = Math.Round(DebtEquity, 3)
        Co.BreakEvenMultiplier = BreakEvenMultiplier
        Co.Dividend2 = Math.Round(Dividend2, 3)
        Co.ExDivDate2 = ExDivDate2
        Co.CGVI = Math.Round(CGVI, 3)
        ' DataFolder is passed only so the formula file can be loaded if it has not been loaded
        ' yet.
        Co.StopLossFormula = StopLossFormula(DataFolder, Co.Ticker)

        Co.Comments = LoadNote(Path.Combine(FC1DataFolder, "Notes" & Bourse), Co.Ticker)

        cLog.AddAction("Importing lines files for " & Co.Ticker)
        cImportLines.LoadLines(Path.Combine(FC1DataFolder, "Lines" & Bourse), Co)

        ' cImportTrans is reused for every company, so it is reloaded with this ticker's
        ' transactions before they are copied in.
        Co.ClearTransactions()
        cLog.AddAction("Importing transactions for " & Co.Ticker)
        cImportTrans.LoadTransactionsWithTicker(Path.Combine(FC1DataFolder, "Transactions" & Bourse), Co.Ticker)

        ' TotalPaid is reused as an accumulator; the record's own value was already stored above.
        ' For 100 shares still held at 2.50 with 20 of costs, it adds (2.50 * 100) + 20 = 270.
        TotalPaid = 0
        Tot = 0

        For Each Tx As clsTran In cImportTrans
          Co.AddTrans(Tx, True)
          If Tx.QtyStillHeld > 0 Then
            Tot += Tx.QtyStillHeld
            TotalPaid += ((Tx.Ea * Tx.QtyStillHeld) + Tx.Costs)
          End If
        Next

        If Co.TranCount > 0 Then
          cLog.AddAction("Imported " & Co.TranCount & " transactions for " & Co.Ticker)
        End If

        cC.Add(Co)

        ' A company with no shares still held ends up with Held False and TotalPaid 0.
        If CopyTransToHolding Then
          Co.TotalPaid = TotalPaid
          Co.Held = (Tot <> 0)
        End If

        RaiseEvent Progress("Importing " & Co.Ticker, i, NumRecs)

      Next

      FileClose(FileNum)

      ' News and watchlists are imported after the company file is closed, each in its own Try, so
      ' a failure in one is reported but the import still returns True.
      Try
        cLog.AddAction("Importing news records")
        cImportNews.ImportNews(Path.Combine(FC1DataFolder, "Prices" & Bourse))
      Catch ex As Exception
        cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
      End Try

      Try
        cLog.AddAction("Importing watchlists")
        cImportWatch.ImportFC1Watch(FC1DataFolder)
      Catch ex As Exception
        cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
      End Try

      ConvertFC1Companies = True

    Catch ex As Exception

      ConvertFC1Companies = False
      ' The file is closed here as well, because an exception skips the close after the loop.
      FileClose(FileNum)
      cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)

    End Try

  End Function

  ''' <summary>
  ''' Reads Stoploss.txt from the prices folder and splits it on line breaks; if the file is
  ''' missing, StopLossArray stays as it was and errors are only logged.
  ''' </summary>
  Private Function LoadStopLossFormula(CompanyPath As String) As Boolean

    Dim sFile As String
    Dim stext As String

    sFile = Path.Combine(CompanyPath, "Stoploss.txt")

    stext = ""

    Try

      FreeFile()

      If cFile.FileExists(sFile) Then
        cFile.LoadTextFile(sFile, stext, False)
        StopLossArray = Split(stext, vbNewLine)
        StopLossLoaded = True
      End If

    Catch ex As Exception
      cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
    End Try


  End Function

  ''' <summary>
  ''' Starts from the STOPLOSSFORMULA setting (default "Close - (atr * 2)") and replaces it with the
  ''' formula from the first line whose ticker matches, ignoring case.
  ''' </summary>
  Private Function StopLossFormula(CompanyPath As String, Ticker As String) As String

    StopLossFormula = cSettings.sGet("STOPLOSSFORMULA", "Close - (atr * 2)")

    Dim xx As String
    Dim tt As String
    Dim ss As String
    Dim v() As String

    xx = ""
    tt = ""
    ss = ""

    If Not StopLossLoaded Then
      LoadStopLossFormula(CompanyPath)
    End If

    If StopLossArray IsNot Nothing Then
      For Each xx In StopLossArray
        If xx.Contains(",") Then
          Try
            ' A limit of 2 splits only at the first comma, so a line like "ABC,Close - max(1,2)"
            ' keeps "Close - max(1,2)" whole as the formula.
            v = Split(xx, ",", 2)
            tt = v(0)
            ss = v(1)
            If Ticker.ToLower = tt.ToLower Then
              StopLossFormula = ss
              Exit For
            End If
          Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
          End Try
        End If
      Next
    End If

    Return StopLossFormula

  End Function

  ''' <summary>
  ''' Returns "" when the note file cannot be read; a note that is only "0" or "-" after trailing
  ''' junk is removed is also treated as empty.
  ''' </summary>
  Private Function LoadNote(NotesPath As String, StockCode As String) As String

    Dim tstring As String
    Dim Filename As String

    tstring = ""

    LoadNote = ""

    Try
      Filename = BuildNotesFilename(NotesPath, StockCode)
      cFile.LoadTextFile(Filename, tstring, False)
      tstring = cText.EatJunkFromEndF(tstring)
      If tstring = "0" Then
        tstring = ""
      End If
      If tstring = "-" Then
        tstring = ""
      End If
      LoadNote = tstring
    Catch ex As Exception
      cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
    End Try

  End Function

  ''' <summary>
  ''' The ticker is passed through FCSubs.CleanStockCode before it is used as the note file name.
  ''' </summary>
  Private Function BuildNotesFilename(NotesPath As String, StockCode As String) As String

    StockCode = FCSubs.CleanStockCode(StockCode)
    BuildNotesFilename = Path.Combine(NotesPath, StockCode & ".txt")

  End Function

End Class
