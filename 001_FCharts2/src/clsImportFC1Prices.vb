' Imports price history from a folder of binary files with fixed-size records into the program's
' own end-of-day and intraday price stores. ConvertFC1Prices resolves the folder, asking the user
' when needed and saving the choice, then hands it to ImportAllPriceData. ImportAllPriceData walks
' every file below it and raises Started, then one Progress per imported file, then Finished. It
' passes each candidate file to ImportPriceFile. ImportPriceFile decodes the records and saves
' them under the file's name as ticker, then refreshes the company's last price when that ticker
' is in use.
Option Strict On
Option Explicit On
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsImportFC1Prices

    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Started()
    Public Event Finished(ByVal Cancelled As Boolean)

    Public Function ConvertFC1Prices(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean

        Dim Retval As Boolean = False
        Dim Force As Boolean
        Dim FC1ImportDefault As String = IO.Path.Combine(IO.Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts"), "Prices")
        Dim FC1ImportPath As String = cProgramSettings.sGet("FCharts1PricesFolder", FC1ImportDefault)
        Dim Path As String = ""

        ' With OnlyAskIfPrevBlank, the saved or default folder is used without asking when it
        ' exists. An empty setting, a missing folder or OnlyAskIfPrevBlank False opens the folder
        ' picker starting at that path.
        If OnlyAskIfPrevBlank = True Then
            If FC1ImportPath = "" Then
                Force = True
            Else
                If cFile.FolderExists(FC1ImportPath) = False Then
                    Force = True
                Else
                    Path = FC1ImportPath
                End If
            End If
        Else
            Force = True
        End If

        If Force = True Then
            Path = cFileSel.GetPath(FC1ImportPath, "Please locate the Prices folder containing your FCharts 1.x data", True)
        End If

        ' An empty Path means the picker was cancelled, so nothing is saved or imported and False
        ' is returned.
        If Path <> "" Then
            'Save this new path into persistence
            cProgramSettings.sSet("FCharts1PricesFolder", cFile.PathOnly(Path))
            ImportAllPriceData(Path)
            Retval = True
        End If

        Return Retval

    End Function

    Public Function ImportAllPriceData(ByVal PricePath As String) As Boolean

        Dim Cnt As Integer
        Dim PriceFile As String
        Dim Ticker As String
        Dim Files As clsCollection(Of String)

        RaiseEvent Started()

        Files = New clsCollection(Of String)
        cFile.FillFilesRecursed(PricePath, "*.*", Files)

        ' Now import all of the price files 
        For Each PriceFile In Files

            ' Cnt counts every file found, imported or not, so the Progress count reaches
            ' Files.Count even though skipped files raise no event.
            Cnt += 1
            PriceFile = PricePath & PriceFile

            ' We only want to deal with files without an extension or .idy files
            If cFile.ExtOnly(PriceFile) = "" Or cFile.ExtOnly(PriceFile).ToLower = "idy" Then
                Ticker = cFile.FileWithoutExt(cFile.FileOnly(PriceFile))
                ImportPriceFile(Ticker, PriceFile)
                RaiseEvent Progress("Importing " & cFile.FileOnly(PriceFile), Cnt, Files.Count)
            End If
        Next PriceFile

        'Assume all went well
        ImportAllPriceData = True
        ' Finished always reports not cancelled and the result is True, whatever ImportPriceFile
        ' returned for each file.
        RaiseEvent Finished(False)

    End Function

    Private Function ImportPriceFile(ByVal Ticker As String,
                                     ByVal Filename As String) As Boolean

        Dim Retval As Boolean
        Dim ImportNo As Integer
        Dim Index As Integer
        Dim IsIntraday As Boolean
        Dim DB As clsPriceDB

        ImportNo = FreeFile()
        If cFile.ExtOnly(Filename).ToLower = "idy" Then IsIntraday = True

        If IsIntraday = True Then
            DB = New clsIntradayDB
        Else
            DB = New clsEODDB
        End If

        Try

            FileOpen(ImportNo, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            ' Each record is 60 bytes: an 8-byte Date, four 8-byte Int64 prices, an 8-byte Double,
            ' a 2-byte Boolean, another 8-byte Double and a 2-byte Boolean. A trailing partial
            ' record is ignored, so a 130-byte file gives 2 records.
            Dim DataNumber As Integer = CInt(LOF(ImportNo) \ 60)
            For Index = 1 To DataNumber

                Dim Price As New clsPrice

                ' Seek positions are 1-based, so record 3 starts at byte 121; seeking before each
                ' record keeps reads aligned to the 60-byte boundary.
                Seek(ImportNo, ((Index - 1) * 60) + 1)

                Dim TempDateOfTrade As Date
                Dim TempOpen As Int64
                Dim TempClose As Int64
                Dim TempLow As Int64
                Dim TempHigh As Int64
                Dim TempVolume As Double
                Dim TempReserved As Boolean
                Dim TempOpenInt As Double
                Dim TempDeleted As Boolean

                FileGet(ImportNo, TempDateOfTrade)
                FileGet(ImportNo, TempOpen)
                FileGet(ImportNo, TempClose)
                FileGet(ImportNo, TempLow)
                FileGet(ImportNo, TempHigh)
                FileGet(ImportNo, TempVolume)
                FileGet(ImportNo, TempReserved)
                FileGet(ImportNo, TempOpenInt)
                FileGet(ImportNo, TempDeleted)

                Price.DateOfTrade = TempDateOfTrade
                ' Prices are stored as OLE Automation Currency, scaled by 10000, so a stored
                ' 123400 becomes 12.34.
                Price.Open = CDbl(Decimal.FromOACurrency(TempOpen))
                Price.Close = CDbl(Decimal.FromOACurrency(TempClose))
                Price.Low = CDbl(Decimal.FromOACurrency(TempLow))
                Price.High = CDbl(Decimal.FromOACurrency(TempHigh))
                Price.Volume = TempVolume
                Price.Intraday = IsIntraday
                Price.OpenInt = TempOpenInt
                Price.Deleted = TempDeleted
                Price.Ticker = Ticker
                DB.AddPriceToRam(Price, True)

            Next

            FileClose(ImportNo)

            ' A file with no records saves nothing but still returns True.
            If DB.Count > 0 Then
                DB.SavePriceFile(Ticker)

                'Load prices into Company object if share is in portfolio
                If cCo.TickerUsed(Ticker) = True Then
                    ReadLastPriceIntoCompany(Ticker)
                End If

            End If
            Retval = True

        Catch ex As Exception
            ' Closing here too stops a read error from leaving the file number open; the function
            ' then returns False.
            FileClose(ImportNo)
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return Retval

    End Function


End Class
