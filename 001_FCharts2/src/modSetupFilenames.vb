' Derives the program's data locations from the folder part of the database file path and stores
' each one in a field of FCVar. It then creates those folders when they are missing, has the EOD
' and intraday price stores set themselves up, and logs both price folders. Several paths are
' built from paths set earlier, so the assignments must keep their order and must all run before
' any folder is created.
Imports LibLorbeto.SJFile.clsFile
Imports LibLorbetoWin.Globals.modGlobals
Imports System.IO
Module modSetupFilenames

  Public Sub SetDatabasePaths(ByVal DBFile As String)

 ' When a step fails, the handler logs it and Resume Next carries on with the next statement, so
 ' one bad path or folder does not stop the rest of the setup; a failed assignment leaves that
 ' FCVar field unchanged.
 On Error GoTo Handler

    FCVar.DATAPATH = cFile.PathOnly(DBFile)
    FCVar.TEMP_DATA_PATH = _
              Path.Combine(FCVar.DATAPATH, "FC2Temp")
    FCVar.LAYOUT_PATH = _
              Path.Combine(FCVar.DATAPATH, "Layouts")
    FCVar.OUTPUT_PATH = _
             Path.Combine(FCVar.DATAPATH, "FC2Output")
    FCVar.SCAN_RESULTS_PATH = _
             Path.Combine(FCVar.DATAPATH, "Scan Results")
    ' Relies on SCAN_RESULTS_PATH being set just above; with DATAPATH C:\Data this gives
    ' C:\Data\Scan Results\Scan Results.csv.
    FCVar.SCAN_RESULT_FILE = _
               Path.Combine(FCVar.SCAN_RESULTS_PATH, "Scan Results.csv")
    FCVar.FORMULA_DB_FILE = _
            Path.Combine(FCVar.DATAPATH, "Formulae.xml")
    FCVar.UDI_DB_FILE = _
           Path.Combine(FCVar.DATAPATH, "UDI.xml")
    FCVar.NEW_TICKER_FOLDER = _
            Path.Combine(FCVar.DATAPATH, "New Tickers")
    ' Built inside NEW_TICKER_FOLDER, so that folder must be assigned first.
    FCVar.NEW_TICKER_FILE = _
           Path.Combine(FCVar.NEW_TICKER_FOLDER, "New Tickers @ .txt")
    FCVar.EOD_PRICE_PATH = _
            Path.Combine(FCVar.DATAPATH, "EOD")
    FCVar.INTRADAY_PRICE_PATH = _
            Path.Combine(FCVar.DATAPATH, "Intraday")
    ' Sits inside the temp folder, so TEMP_DATA_PATH must be assigned first; below, its folder is
    ' also created after the temp folder.
    FCVar.MSDATAPATH = Path.Combine(FCVar.TEMP_DATA_PATH, "MSData")
    FCVar.AUTOBACKUPFOLDER = Path.Combine(FCVar.DATAPATH, "Autobackups")

    'XML naming
    FCVar.XML_COMPANY_FILENAME = Path.Combine(FCVar.DATAPATH, "FC2Co.xml")
    FCVar.XML_SECTORS_FILENAME = Path.Combine(FCVar.DATAPATH, "FC2Sectors.xml")
    FCVar.WATCHLIST_FILE = Path.Combine(FCVar.DATAPATH, "Watchlists.xml")

    FCVar.NEWS_PATH_AND_FILE = Path.Combine(FCVar.DATAPATH, "xml")

    'Used by new formula parsers. Ancient formula parsers store their equations in 
    'the database
    FCVar.FORMULA_PATH = Path.Combine(FCVar.DATAPATH, "FC2Formula")

    'User Defined Indicators path
    FCVar.UDI_PATH = Path.Combine(FCVar.DATAPATH, "FC2UDI")

    ' Create new folders as required
    cFile.MkMissingDir(FCVar.FORMULA_PATH)
    cFile.MkMissingDir(FCVar.UDI_PATH)
    cFile.MkMissingDir(FCVar.EOD_PRICE_PATH)
    cFile.MkMissingDir(FCVar.INTRADAY_PRICE_PATH)
    cFile.MkMissingDir(FCVar.TEMP_DATA_PATH)
    cFile.MkMissingDir(FCVar.SCAN_RESULTS_PATH)
    cFile.MkMissingDir(FCVar.OUTPUT_PATH)
    cFile.MkMissingDir(FCVar.LAYOUT_PATH)
    cFile.MkMissingDir(FCVar.NEW_TICKER_FOLDER)
    cFile.MkMissingDir(FCVar.MSDATAPATH)
    cFile.MkMissingDir(FCVar.AUTOBACKUPFOLDER)

    Dim oP As clsPriceDB

    ' Runs only after both price folders have been created above; the single clsPriceDB variable
    ' holds each concrete store in turn.
    oP = New clsEODDB        ' Initialise EOD files and folder
    oP.SetupDB()

    oP = New clsIntradayDB   ' Initialise Intraday files and folder
    oP.SetupDB()

    oP = Nothing

    cLog.AddAction("EOD price folder set to: " & FCVar.EOD_PRICE_PATH)
    cLog.AddAction("Intraday price folder set to: " & _
                                FCVar.INTRADAY_PRICE_PATH)

exit_function:
   Exit Sub

Handler:
   cLog.AddAction(Err.Description, _
     System.Reflection.MethodBase.GetCurrentMethod)
  Resume Next
  
  End Sub
End Module
