' Imports daily prices from a Bodhi database folder into the program's end-of-day store. It also
' copies fundamentals from the folder's catalogue file into existing company objects, and lets the
' user apply or reverse capital-change events on stored price history. The folder comes from the
' manual path box or from a registry subkey that RetrieveKeys lists in List1. Price import walks
' each *.BOT file and passes its ticker to ImportBodhi. Event handling lists *.BOE records in
' List2 through FillEventList, and ApplyEventFile rescales prices and records each applied event
' in a per-ticker file under BODHI_EVENTS, so EventExists can mark it with an asterisk.
Imports System.IO
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmImportBodhi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True while Load sets the split/consolidation check box, so the box's change handler does not
    ''' rebuild the event list during start-up.
    ''' </summary>
    Private SuppressChange As Boolean
    ''' <summary>
    ''' Folder last passed to FillEventList; RefillEventList reuses it after events are applied or
    ''' reversed, and it stays empty until a database is chosen in List1.
    ''' </summary>
    Private CurrentFillPath As String

    ''' <summary>
    ''' Key under HKEY_CURRENT_USER whose two levels of subkeys name the databases; the default
    ''' value of each inner subkey holds that database's folder.
    ''' </summary>
    Private Const BODHI_KEY As String = "Databases\BodhiOne"
    ''' <summary>
    ''' Reason codes found in the Reason byte of an event record; EventDesc turns them into text,
    ''' and FillEventList tests bSplit and bConsol when the split/consolidation filter is on.
    ''' </summary>
    Private Const bRightIssueSameStock As Integer = 1
    Private Const bRightIssueDifferentStock As Integer = 2
    Private Const bNonRenounceIssueSameStock As Integer = 3
    Private Const bNonRenounceIssueDifferentStock As Integer = 4
    Private Const bSplit As Integer = 5
    Private Const bConsol As Integer = 6
    Private Const bStockSubdivNoValue As Integer = 7
    Private Const bWriteUpCapital As Integer = 8
    Private Const bWriteOffCapital As Integer = 9
    Private Const bReturnOfCapital As Integer = 10
    Private Const bScripIssueSameStock As Integer = 11
    Private Const bScripIssueDiffStock As Integer = 12
    Private Const bNonRenounceScripIssueSameStock As Integer = 13
    Private Const bNonRenounceScripIssueDiffStock As Integer = 14
    Private Const bRescindedCapitalchange As Integer = 15
    Private Const bComplexCapitalChange As Integer = 16
    Private Const bCashDividend As Integer = 17
    Private Const bDividendSameStock As Integer = 18
    Private Const bUnspecifiedCapitalChange As Integer = 19
    Private Const bStockDividendDifferentStock As Integer = 20
    Private Const bDistribution As Integer = 68
    Private Const bStructural As Integer = 83
    ''' <summary>
    ''' Folder under DATAPATH, set in Load, that holds one evt&lt;ticker&gt;.dat file of applied
    ''' events per ticker.
    ''' </summary>
    Private BODHI_EVENTS As String

    ''' <summary>
    ''' Record layout of the fundamentals catalogue read by cmdImportFund_Click. Field order and
    ''' sizes fix the record length given to FileOpen, so resizing or moving any field shifts every
    ''' later field. Each text field is a length byte followed by a byte array, and VBFixedArray(n)
    ''' declares n+1 bytes, indices 0 to n.
    ''' </summary>
    Private Structure BodhiFundType
        Dim bStatus As Byte
        Dim bSymLen As Byte
        <VBFixedArray(8)> Dim bSymbol() As Byte
        Dim bPeriod As Byte
        Dim tTrades As DetailsType
        Dim tEvents As DetailsType
        Dim tQuotes As DetailsType
        Dim tIssues As DetailsType
        Dim bFamilyLen As Byte
        <VBFixedArray(32)> Dim bFamily() As Byte
        Dim bTypeLen As Byte
        <VBFixedArray(24)> Dim bType24() As Byte
        Dim bCalledLen As Byte
        <VBFixedArray(16)> Dim bCalled() As Byte
        Dim bGender As Byte
        Dim bClass As Byte
        Dim sClosed As Single
        Dim dIssued As Double
        Dim iDunno As Short
        <VBFixedArray(2)> Dim bRegion() As Byte
        <VBFixedArray(3)> Dim bSource() As Byte
        <VBFixedArray(2)> Dim bDollar() As Byte
        <VBFixedArray(8)> Dim bSector() As Byte
        Dim bCustom As Integer
        Dim bMarket As Byte
        Dim dIncome As Double
        Dim sEarned As Single
        Dim dAssets As Double
        Dim dProfit As Double
        Dim dEquity As Double
        Dim dLiable As Double
        Dim sDividend As Single
        Dim sReturn As Single

        ''' <summary>
        ''' Sizes the fixed arrays to match their attributes; without this the arrays of a new
        ''' instance are Nothing.
        ''' </summary>
        Public Sub Initialize()
            ReDim bSymbol(8) : ReDim bFamily(32) : ReDim bType24(24) : ReDim bCalled(16) : ReDim bRegion(2) : ReDim bSource(3) : ReDim bDollar(2) : ReDim bSector(8)
        End Sub
    End Structure

    ''' <summary>
    ''' One daily price record of a *.BOT file; DateOfTrade is an OLE Automation date read back with
    ''' Date.FromOADate, and Len of this structure is the random-access record length.
    ''' </summary>
    Private Structure BodhiType
        Dim DateOfTrade As Double
        Dim Open As Single
        Dim High As Single
        Dim Low As Single
        Dim Close As Single
        Dim Gross As Double
        Dim Volume As Double
        Dim OpenInt As Double
    End Structure

    ''' <summary>
    ''' Count plus first and last OLE dates for one kind of data; embedded four times in the fund
    ''' record, so its size counts toward that record's length.
    ''' </summary>
    Private Structure DetailsType
        Dim lCount As Integer
        Dim dFirstDate As Double
        Dim dLastDate As Double
    End Structure

    ''' <summary>
    ''' One capital-change record as held in Bodhi *.BOE files and written unchanged into the local
    ''' evt files. Taken is the OLE date of the event and Reason holds one of the b* codes. Factor
    ''' multiplies prices before that date, so a split that EventDesc shows as 2 for 1 is stored as
    ''' 0.5.
    ''' </summary>
    Private Structure BodhiEventType
        Dim Taken As Double
        Dim Factor As Single 'Or percent if a dividend
        <VBFixedArray(243)> Dim Detail() As Byte
        Dim Reason As Byte
        ''' <summary>
        ''' Allocates Detail to the attribute's size; RemoveEvent and EventExists call it on each
        ''' array element before FileGet fills it.
        ''' </summary>
        Public Sub Initialize()
            ReDim Detail(243)
        End Sub
    End Structure

    'Set this form variable when shutting down
    Public ShutDown As Boolean
    ''' <summary>
    ''' Inclusive ticker-length limits read from settings; cmdImport_Click and FillEventList skip
    ''' tickers outside them, so with limits 1 and 3 the ticker ABCD is ignored.
    ''' </summary>
    Private MaxCodeLen As Integer
    Private MinCodeLen As Integer
    Private DoNotOverwritePrices As Boolean
    ''' <summary>
    ''' Read in Load; when True, ImportBodhi leaves out any ticker not already in the company list
    ''' instead of adding it.
    ''' </summary>
    Private DoNotAddNewCompanies As Boolean
    ''' <summary>
    ''' Set by the Stop button and tested by the import loop after each file; the loop clears it
    ''' before leaving so the next run is not cut short.
    ''' </summary>
    Private StopImport As Boolean

    ''' <summary>
    ''' The date label acts as the date picker, so it is only enabled while filtering by date is on.
    ''' </summary>
    Private Sub chkAfterDate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAfterDate.CheckStateChanged
        On Error GoTo L0
        If chkAfterDate.Checked Then
            lblDate.Enabled = True
        Else
            lblDate.Enabled = False
        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' The ticker box only matters when importing a single ticker, so it is enabled only then.
    ''' </summary>
    Private Sub chkOnlyThisTicker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOnlyThisTicker.CheckStateChanged
        On Error GoTo L0
        If chkOnlyThisTicker.Checked Then
            txtTicker.Enabled = True
        Else
            txtTicker.Enabled = False
        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Rebuilding re-reads every *.BOE file of the current folder so the new filter takes effect at
    ''' once.
    ''' </summary>
    Private Sub chkSplitConsolOnly_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSplitConsolOnly.CheckStateChanged
        If SuppressChange Then Exit Sub
        RefillEventList()
    End Sub

    ''' <summary>
    ''' RefillEventList clears and rebuilds List2 to refresh the asterisk markers, so the selected
    ''' index is saved first and restored afterwards.
    ''' </summary>
    Private Sub cmdApplyEvents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApplyEvents.Click
        On Error GoTo L0
        Dim lPos As Integer
        lPos = List2.SelectedIndex

        ApplySelectedEvent()
        RefillEventList()
        List2.SelectedIndex = lPos

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        CloseForm()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        cHelp.ShowHelp("Importing")
    End Sub

    ''' <summary>
    ''' Imports prices for each *.BOT file in the chosen folder, or only the one matching the ticker
    ''' box, keeping records dated on or after the chosen date. It then runs the database clean-up
    ''' calls and shows again the controls hidden during the run.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click
        On Error GoTo L0
        Dim iCount As Integer
        Dim i As Integer
        Dim BodhiPath As String = ""
        Dim cFiles As clsCollection(Of String)
        Dim FirstDate As Date
        Dim Q As String
        Dim sStockCode As String
        Dim Logic As Boolean

        cFiles = New clsCollection(Of String)

        ' The manual path box takes priority; otherwise the folder is the default value of the
        ' registry subkey selected in List1, and an empty result stops the import below.
        If txtBodhiPath.Text <> "" Then
            BodhiPath = cFile.RemoveSlashFromEnd(txtBodhiPath.Text)
        Else
            If List1.SelectedIndex <> -1 Then
                cLog.AddAction("Reading BODHI registry keys", System.Reflection.MethodBase.GetCurrentMethod)
                BodhiPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & BODHI_KEY & "\" & List1.Text, "", "")
            End If
        End If

        If BodhiPath = "" Then
            Q = "Error! Cannot find any Bodhi databases.  Please check your Bodhi freeway settings."
            MsgBox(Q)
            SaveLog(Q, True)
            Exit Sub
        End If

        If Not cFile.FolderExists(BodhiPath) Then
            Q = "Error!  Cannot find any data.  Please check your Bodhi Freeway settings"
            MsgBox(Q)
            SaveLog(Q, True)
            Exit Sub
        End If

        If chkAfterDate.Checked Then
            FirstDate = DateValue(lblDate.Text)
        Else
            ' With no date filter FirstDate is OLE date zero (30 Dec 1899), so every record passes
            ' the on-or-after test in ImportBodhi.
            FirstDate = Date.FromOADate(0)
        End If
        ' Hidden so the date cannot be changed mid-run; both the normal path and the error handler
        ' show them again.
        chkAfterDate.Visible = False
        lblDate.Visible = False

        lblStatus.Visible = True
        cmdStop.Enabled = True
        cSubs.BusyBGmouse()

        cLog.AddAction("Getting import files", System.Reflection.MethodBase.GetCurrentMethod)
        ' Collects the matching file names into cFiles, which the loop below reads from index 1 to
        ' Count.
        cFile.FillFiles(BodhiPath, "*.BOT", cFiles)

        iCount = cFiles.Count

        If iCount = 0 Then
            Q = "Cannot find any input files in " & BodhiPath
            MsgBox(Q)
            SaveLog(Q, True)
        Else
            ' ClearLogFirst is True here, so each run starts a fresh log file rather than
            ' appending to the last one.
            SaveLog("Starting import - " & lblDate.Text & " (" & iCount & " files)", True)
            For i = 1 To iCount
                If Trim(cFiles(i)) <> "" Then
                    cLog.AddAction("Working on " & cFiles(i))
                    ' The ticker is the text before the first space, so BHP D.BOT gives BHP;
                    ' ImportBodhi rebuilds the file name by appending " D.BOT" to it.
                    sStockCode = Microsoft.VisualBasic.Left(cFiles(i), InStr(cFiles(i), " ") - 1)
                    ' The single-ticker path ignores the length limits, and Logic records that a
                    ' match was found so the closing message can confirm it.
                    If chkOnlyThisTicker.Checked Then
                        If cText.StringsEqual(sStockCode, txtTicker.Text) Then
                            cLog.AddAction("Importing " & cFiles(i), System.Reflection.MethodBase.GetCurrentMethod)
                            ImportBodhi(BodhiPath, FirstDate, sStockCode)
                            Logic = True
                        End If
                    Else
                        ' In a full import, tickers outside MinCodeLen..MaxCodeLen are skipped
                        ' without any message.
                        If Len(sStockCode) >= MinCodeLen And Len(sStockCode) <= MaxCodeLen Then
                            cLog.AddAction("Importing " & cFiles(i), System.Reflection.MethodBase.GetCurrentMethod)
                            ImportBodhi(BodhiPath, FirstDate, sStockCode)
                        End If
                    End If
                End If
                ' Tested once per file, so a stop request takes effect between files, never
                ' part-way through one.
                If StopImport Then
                    StopImport = False
                    Exit For
                End If
            Next i
            cLog.AddAction("Finished Import", System.Reflection.MethodBase.GetCurrentMethod)
            lblStatus.Text = "Done"
            cFiles.Clear()
            cDelay.DoEvents()
        End If

        'Now clean up any messy data
        ClearExcluded()
        KeepRequiredOnly()

        cSubs.NormalMouse()
        If chkLog.Checked Then
            MsgBox("Log saved to " & Path.Combine(FCVar.DATAPATH, "bodhi.txt"))
        End If
        If Logic Then MsgBox("Imported data for " & txtTicker.Text)
        chkAfterDate.Visible = True
        lblDate.Visible = True
        lblStatus.Visible = False

        Exit Sub
L0:
        chkAfterDate.Visible = True
        lblDate.Visible = True
        lblStatus.Visible = False

        ' Err.Number zero means no error is pending, so only the controls are restored and nothing
        ' is reported.
        If Err.Number = 0 Then Exit Sub
        cShowError.ShowErrObj(Err, "Error " & Err.Number & " (" & Err.Description & ")" & cLog.GetLatest, System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' Reads every catalogue record and, for tickers already in FCVar.cCo, sets the title; when the
    ''' market byte is E it also overwrites earnings, NTA, PE, issued shares, dividend and
    ''' debt/equity. Records for unknown tickers are skipped, never added.
    ''' </summary>
    Private Sub cmdImportFund_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImportFund.Click
        On Error GoTo L0
        Dim f As Integer
        Dim gBodhiData As BodhiFundType
        Dim Q As String
        Dim BodhiPath As String
        Dim i As Integer
        Dim c As Integer
        Dim sTick As String
        Dim cC As clsCompany
        Dim LastClose As Double
        Dim iResp As Integer

        SaveLog("Fundamentals Import", True)


        If txtBodhiPath.Text <> "" Then
            BodhiPath = cFile.RemoveSlashFromEnd(txtBodhiPath.Text)
        Else
            cLog.AddAction("Reading Registry Key", System.Reflection.MethodBase.GetCurrentMethod)
            SaveLog(cLog.GetLatest)
            BodhiPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & BODHI_KEY & "\" & List1.Text, "", "")
        End If

        If BodhiPath = "" Then
            Q = "Error! Cannot find any Bodhi databases.  Please check your Bodhi freeway settings."
            MsgBox(Q)
            SaveLog(Q)
            Exit Sub
        End If

        If Not cFile.FileExists(Path.Combine(BodhiPath, "catalog.bos")) Then
            Q = "Error!" & vbNewLine & "Cannot find the fundamental data file (" & Path.Combine(BodhiPath, "CATALOG.BOS") & ")" & vbNewLine & "Please check your Bodhi Freeway settings"
            MsgBox(Q)
            SaveLog(Q)
            Exit Sub
        End If

        ' Asks first because existing company values are overwritten and cannot be restored from
        ' here.
        iResp = MsgBox("This will import selected fundamental data from Bodhi2.  Are you sure?", vbYesNo)
        If iResp = vbNo Then
            Exit Sub
        End If

        cSubs.BusyMouse()
        f = FreeFile()
        cLog.AddAction("Opening " & Path.Combine(BodhiPath, "catalog.bos"), System.Reflection.MethodBase.GetCurrentMethod)
        SaveLog(cLog.GetLatest)
        ' Random mode with record length equal to the structure size; FileGet without a record
        ' number then reads the next record on each pass until EOF.
        FileOpen(f, Path.Combine(BodhiPath, "catalog.bos"), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Len(gBodhiData))
        Do Until EOF(f)
            i = i + 1
            FileGet(f, gBodhiData)
            sTick = ""
            ' Characters are read from index 1 up to the length byte, so bSymLen 3 reads
            ' bSymbol(1) to bSymbol(3) and index 0 is never used.
            For c = 1 To gBodhiData.bSymLen
                sTick = sTick & Chr(gBodhiData.bSymbol(c))
            Next c
            If sTick <> "" Then
                cC = FCVar.cCo.CompanyOrNothing(sTick)
                If cC Is Nothing Then Continue Do
                ' PE is worked out from LastClose, so a company with no close loaded gets one from
                ' its stored prices first; if it is still 0 the PE comes out as 0.
                If cC.LastClose = 0 Then
                    ReadLastPriceIntoCompany(cC.Ticker)
                End If
                LastClose = cC.LastClose

                sTick = ""
                For c = 1 To gBodhiData.bCalledLen
                    sTick = sTick & Chr(gBodhiData.bCalled(c))
                Next c
                If sTick <> "" Then cC.Title = sTick

                sTick = "" 'dummy
                For c = 1 To gBodhiData.bFamilyLen
                    sTick = sTick & Chr(gBodhiData.bFamily(c))
                Next c

                ' Only records whose market byte is E update the figures below; other records
                ' change only the title.
                If Chr(gBodhiData.bMarket) = "E" Then
                    cC.Earnings = MyRound(gBodhiData.sEarned)
                    cC.NTA = 0
                    ' Each divisor is rounded to two places before the zero test, so a value such
                    ' as 0.004 counts as zero and yields 0 rather than a huge ratio. Example:
                    ' assets of 500,000,000 over 250,000,000 issued shares gives NTA 2.
                    If Math.Round(gBodhiData.dIssued, 2) <> 0 Then
                        cC.NTA = gBodhiData.dAssets / gBodhiData.dIssued
                    Else
                        cC.NTA = 0
                    End If
                    If cC.Earnings = 0 Then
                        cC.PE = 0
                    Else
                        ' Example: last close 12.60 over earnings 0.84 gives a PE of 15.
                        cC.PE = MyRound(LastClose / cC.Earnings)
                    End If
                    cC.IssuedShares = gBodhiData.dIssued
                    cC.Dividend = MyRound(gBodhiData.sDividend)
                    If Math.Round(gBodhiData.dEquity, 2) <> 0 Then
                        ' Example: liabilities of 300 over equity of 600 gives a debt/equity ratio
                        ' of 0.5.
                        cC.DebtEquity = MyRound(gBodhiData.dLiable / gBodhiData.dEquity)
                    Else
                        cC.DebtEquity = 0
                    End If
                End If

            End If
        Loop

        FileClose(f)

        cSubs.NormalMouse()
        MsgBox("Bodhi2 Fundamentals import complete")

        Exit Sub
L0:
        ' Error 6 is overflow; Resume Next skips only the failing statement, so that one field
        ' keeps its old value and the loop carries on. Any other error closes the file and is
        ' reported.
        If Err.Number = 6 Then Resume Next
        FileClose(f)
        cShowError.ShowErrObj(Err, "Error " & Err.Number & " (" & Err.Description & ") " & cLog.GetLatest, System.Reflection.MethodBase.GetCurrentMethod)

    End Sub

    ''' <summary>
    ''' A cancelled picker returns empty text, which leaves the current path unchanged.
    ''' </summary>
    Private Sub cmdPickPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickPath.Click
        Dim sPath As String
        sPath = txtBodhiPath.Text
        sPath = cFileSel.GetPath(sPath, "Select the path to your bodhi data", True)
        If sPath <> "" Then txtBodhiPath.Text = sPath
    End Sub

    Private Sub cmdReverseEvent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReverseEvent.Click
        On Error GoTo L0
        Dim lPos As Integer
        lPos = List2.SelectedIndex

        ReverseSelectedEvent()
        RefillEventList()
        List2.SelectedIndex = lPos

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Only raises a flag; the running import acts on it once the current file is finished.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        cmdStop.Enabled = False
        StopImport = True
    End Sub

    ''' <summary>
    ''' Loads limits and options from settings, fills the version list with SuppressChange set,
    ''' makes sure the event folder exists, and lists the registered databases.
    ''' </summary>
    Private Sub frmImportBodhi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        MaxCodeLen = cSettings.sGet("MaxCodeLen", 40)
        MinCodeLen = cSettings.sGet("MinCodeLen", 1)
        DoNotOverwritePrices = cSettings.sGet("DoNotOverwritePrices", False)

        SuppressChange = True
        chkSplitConsolOnly.CheckState = cSettings.sGet("BF_ShowSplitConsolOnly", 1)
        cmbBodhiVersion.Items.Add("Version 2")
        cmbBodhiVersion.Items.Add("Version 3")
        cmbBodhiVersion.SelectedIndex = cSettings.sGet("BodhiVersion", 0)
        SuppressChange = False

        BODHI_EVENTS = Path.Combine(FCVar.DATAPATH, "BODHIEVT")
        ' SaveEvent, RemoveEvent and EventExists all open files in this folder, so it has to exist
        ' before any event is applied.
        cFile.MkMissingDir(BODHI_EVENTS)

        RetrieveKeys()

        ' Falls back to today's date when no earlier date was saved.
        lblDate.Text = CStr(cSettings.sGet("BodhiDate", Now.Date))
        txtBodhiPath.Text = cSettings.sGet("BodhiManualPath", "")

        lblTellThem1.Text = "Only importing ticker lengths " & MinCodeLen & " to " & MaxCodeLen

        DoNotAddNewCompanies = cSettings.sGet("DoNotAddNewCompanies", False)
        If DoNotAddNewCompanies Then
            lblTellThem2.Text = "New tickers will NOT be added"
        Else
            lblTellThem2.Text = "New tickers will be added to the database"
        End If

        cSubs.NormalMouse()
        cDelay.DoEvents()

        If List1.Items.Count = 0 Then
            cLog.AddAction("No BODHI databases found")
        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Fills List1 with outer\inner pairs from the two levels of subkeys under BODHI_KEY; each pair
    ''' is later appended to the key path to read a database folder from its default value.
    ''' </summary>
    Private Sub RetrieveKeys()
        'Retrieve the available databases - apparently we can't work this out
        'ourselves because the BODHI program uses its own method to generate the
        'names (encryption algorithm)
        On Error GoTo L0
        Dim i As Integer
        Dim i2 As Integer
        Dim Q As Object
        Dim vSubKeyNames As Object
        List1.Items.Clear()

        vSubKeyNames = My.Computer.Registry.CurrentUser.OpenSubKey(BODHI_KEY).GetSubKeyNames()

        ' 8200 is vbArray plus vbString, meaning a string array; any other result ends quietly
        ' with an empty list.
        If VarType(vSubKeyNames) <> 8200 Then
            Exit Sub
        End If
        For i = 0 To UBound(vSubKeyNames)
            Q = My.Computer.Registry.CurrentUser.OpenSubKey("Databases\BodhiOne\" & vSubKeyNames(i)).GetSubKeyNames()
            For i2 = 0 To UBound(Q)
                List1.Items.Add(vSubKeyNames(i) & "\" & Q(i2))
            Next i2
        Next i

        Exit Sub
L0:
        ' Error 9 is subscript out of range and ends quietly; any other error is raised again to
        ' the caller, where Load's handler logs it and carries on.
        If Err.Number = 9 Then
            'Probably bad Bodhi key in the registry
            Exit Sub
        End If
        Err.Raise(Err.Number, "RetrieveKeys", Err.Description)
    End Sub

    ''' <summary>
    ''' Adds the ticker when it is new and adding is allowed, reads its D.BOT file, keeps records
    ''' dated on or after FirstDate, and writes each one through AddPriceToDisk while logging it.
    ''' </summary>
    Private Sub ImportBodhi(ByVal BodhiDBPath As String, ByVal FirstDate As Date, ByVal StockCode As String)
        On Error GoTo L0

        Dim Exists As Boolean
        Dim f As Integer
        Dim Cls As New clsEODDB
        Dim bPr(200) As BodhiType
        Dim Prices As Integer
        Dim i As Integer
        Dim gBodhiData As BodhiType
        Dim Cnt As Integer
        Dim cPrice As New clsPrice
        Dim BadInput As Boolean

        Exists = FCVar.cCo.TickerExists(StockCode)

        If Not Exists Then
            If Not DoNotAddNewCompanies Then
                FCVar.cCo.AddTicker(StockCode)
                lblStatus.Text = "Added company: " & StockCode
                cDelay.DoEvents()
                Exists = True
            End If
        End If
        If Exists Then
            f = FreeFile()
            FileOpen(f, Path.Combine(BodhiDBPath, StockCode & " D.BOT"), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Len(gBodhiData))
            ' Record count is file length divided by record length with integer division, so a
            ' file of ten whole records plus a partial one yields 10.
            Prices = LOF(f) \ Len(gBodhiData)
            If Prices = 0 Then
                FileClose(f)
                Exit Sub
            End If

            ' bPr starts with 201 slots and is only resized once the file has 200 or more records;
            ' 1,500 records gives bounds 0 to 1499. ReDim drops contents, but nothing has been
            ' stored yet.
            If Prices >= UBound(bPr) Then ReDim bPr(0 To Prices - 1)

            Cnt = 0
            For i = 0 To Prices - 1
                FileGet(f, gBodhiData)
                ' Kept records are packed from index 0 and Cnt counts them, so the write loop sees
                ' only records that passed the date test.
                If Date.FromOADate(gBodhiData.DateOfTrade) >= FirstDate Then
                    bPr(Cnt) = gBodhiData
                    Cnt = Cnt + 1
                End If
            Next i
            FileClose(f)

            For i = 0 To Cnt - 1
                ' BadInput is reset for each record; the error handler sets it on overflow, and
                ' the remaining Not BadInput steps are then skipped, so that record is logged as
                ' bad instead of being written.
                BadInput = False
                gBodhiData = bPr(i)
                cPrice.DateOfTrade = Date.FromOADate(gBodhiData.DateOfTrade).Date
                If Not BadInput Then cPrice.Open = MyRound(gBodhiData.Open)
                If Not BadInput Then cPrice.Close = MyRound(gBodhiData.Close)
                If Not BadInput Then cPrice.High = MyRound(gBodhiData.High)
                If Not BadInput Then cPrice.Low = MyRound(gBodhiData.Low)
                ' Volume is stored rounded to whole units.
                If Not BadInput Then cPrice.Volume = System.Math.Round(gBodhiData.Volume, 0)
                If Not BadInput Then cPrice.Ticker = StockCode

                If Not BadInput Then
                    Cls.AddPriceToDisk(cPrice, True)
                    SaveLog(StockCode & "," & cPrice.DateOfTrade & "," & cPrice.Open & "," & cPrice.Close & "," & cPrice.High & "," & cPrice.Low & "," & cPrice.Volume)
                Else
                    SaveLog(StockCode & " price " & i & " is bad, cannot import it.")
                End If
            Next i

            If Cnt > 0 Then
                'assume the points are fine
                lblStatus.Text = "Added " & Cnt & " price records for: " & StockCode
                cDelay.DoEvents()
                SaveLog("Added " & Cnt & " of " & Prices & " price records to " & StockCode)
            End If
        End If

        Exit Sub

L0:
        ' Error 5 is logged and the next statement runs; error 6 marks the current record bad;
        ' anything else closes the file if one was opened, reports the error and ends this ticker.
        If Err.Number = 5 Then
            lblStatus.Text = "Error 5 (See Log.txt)"
            cDelay.DoEvents()
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
            Resume Next
        Else
            If Err.Number = 6 Then
                BadInput = True
                Resume Next
            End If
            If f Then FileClose(f)
            cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Only a close started by the user saves settings and hides the form; other close reasons skip
    ''' CloseForm. Cancel is written back unchanged, so the close itself goes ahead.
    ''' </summary>
    Private Sub frmImportBodhi_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason
        If UnloadMode = CloseReason.UserClosing Then
            CloseForm()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDate.Click
        On Error GoTo L0
        Dim NewDate As Date
        NewDate = cGetDate.GetDate("Enter earliest date", Now)
        ' A picker result of OLE date zero is taken as no date chosen and leaves the label as it
        ' was.
        If CLng(NewDate.ToOADate) <> 0 Then lblDate.Text = cDateSubs.ShortFormatDate(NewDate)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes to bodhi.txt in DATAPATH only while Log is ticked; ClearLogFirst overwrites the file
    ''' instead of appending to it.
    ''' </summary>
    Private Sub SaveLog(ByVal Message As String, Optional ByVal ClearLogFirst As Boolean = False)
        On Error GoTo L0
        If Not chkLog.Checked Then Exit Sub
        Dim FileName As String
        FileName = Path.Combine(FCVar.DATAPATH, "bodhi.txt")
        If ClearLogFirst Then
            cFile.WriteTextFile(FileName, Message, False)
        Else
            cFile.AppendToTextFile(FileName, Message, False)
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Each value is read back in Load under the same key. If the label text does not parse as a
    ''' date, the handler logs it and the remaining settings are still saved.
    ''' </summary>
    Private Sub SaveFormSettings()
        On Error GoTo L0
        cSettings.sSet("BodhiDate", DateValue(lblDate.Text))
        cSettings.sSet("BF_ShowSplitConsolOnly", chkSplitConsolOnly.CheckState)
        cSettings.sSet("BodhiVersion", cmbBodhiVersion.SelectedIndex)
        cSettings.sSet("BodhiManualPath", txtBodhiPath.Text)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Saves settings, sets the public ShutDown flag for the code that owns the form, and hides the
    ''' form rather than closing it.
    ''' </summary>
    Private Sub CloseForm()
        SaveFormSettings()
        ShutDown = True
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    ''' <summary>
    ''' Scales one price by the event factor: prices are multiplied and volume divided. Example:
    ''' with factor 0.5 a close of 10 becomes 5 and volume 1,000 becomes 2,000. A reversal passes
    ''' factor 2, which restores the earlier values.
    ''' </summary>
    Private Sub ApplyEvent(ByRef bEvent As BodhiEventType, ByRef cPrice As clsPrice)
        On Error GoTo L0
        Dim EventText As String
        'Obviously if this is a dividend, we will have to pass the prior close
        cPrice.Close = cPrice.Close * bEvent.Factor
        cPrice.Open = cPrice.Open * bEvent.Factor
        cPrice.High = cPrice.High * bEvent.Factor
        cPrice.Low = cPrice.Low * bEvent.Factor
        cPrice.Volume = cPrice.Volume / bEvent.Factor
        EventText = EventDesc(bEvent)
        SaveLog(cPrice.Ticker & " " & cDateSubs.ShortFormatDate(cPrice.DateOfTrade) & " " & EventText)
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Looks up the folder of the chosen database and rebuilds the event list from its *.BOE files.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        On Error GoTo L0
        Dim StrPath As String

        StrPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & BODHI_KEY & "\" & List1.Text, "", "")
        FillEventList(StrPath)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Lists events with a factor other than 1 from each *.BOE file whose ticker length is within
    ''' the limits. Each item carries date, ticker, applied marker, description and the 1-based
    ''' record number that ApplyEventFile reads back.
    ''' </summary>
    Private Sub FillEventList(ByVal DataPath As String)
        On Error GoTo L0
        Dim F As String
        Dim File As String
        Dim f2 As Integer
        Dim i As Integer
        Dim Cnt As Integer
        Dim Fact As String
        Dim sDone As String
        Dim bEvent As BodhiEventType

        CurrentFillPath = DataPath
        List2.Items.Clear()
        ' Dir returns one bare file name per call; the argument-less Dir() at the end of the loop
        ' continues the same search.
        F = Dir(Path.Combine(DataPath, "*.BOE"))
        Do While F <> ""
            File = Mid(F, InStrRev(F, "\") + 1)
            ' Drops the six-character " D.BOE" ending, so BHP D.BOE gives BHP.
            File = Microsoft.VisualBasic.Left(F, Len(F) - 6)
            If Len(File) >= MinCodeLen And Len(File) <= MaxCodeLen Then
                f2 = FreeFile()
                ' Opening with the event record length lets FileGet read record i directly,
                ' counting from 1.
                FileOpen(f2, Path.Combine(DataPath, F), OpenMode.Random, , , Len(bEvent))
                Cnt = LOF(f2) \ Len(bEvent)
                For i = 1 To Cnt
                    FileGet(f2, bEvent, i)
                    ' A factor of 1 would leave prices unchanged, so such events are not listed.
                    If bEvent.Factor <> 1 Then
                        If (chkSplitConsolOnly.Checked = False) Or (bEvent.Reason = bConsol) Or (bEvent.Reason = bSplit) Then
                            ' EventDesc returns empty text for reason codes it does not know, and
                            ' such events are left out of the list.
                            Fact = EventDesc(bEvent)
                            ' Marked "* " when the local evt file already holds a record with the
                            ' same factor, reason and date.
                            If EventExists(File, bEvent) Then
                                sDone = "* "
                            Else
                                sDone = "  "
                            End If
                            ' List2 is sorted, so the leading "yyyy/MM/dd" text orders items by
                            ' event date. The run of tabs pushes the record number out of the
                            ' visible columns.
                            If Fact <> "" Then List2.Items.Add(Format(Date.FromOADate(bEvent.Taken), "yyyy/MM/dd") & vbTab & File & vbTab & sDone & Fact & vbTab & vbTab & vbTab & vbTab & vbTab & i)
                        End If
                    End If
                Next i
                FileClose(f2)
            End If
            F = Dir()
        Loop

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ApplySelectedEvent()
        ApplyEventFile(False)
    End Sub

    Private Sub ReverseSelectedEvent()
        ApplyEventFile(True)
    End Sub

    ''' <summary>
    ''' Reads the event record behind each selected item, rescales every stored price before the
    ''' event date, and then records the event as applied or removes it from the applied file.
    ''' </summary>
    Private Sub ApplyEventFile(ByVal Reversal As Boolean)
        On Error GoTo L0
        Dim EventPath As String
        Dim Filename As String
        Dim sItem As String
        Dim f As Integer
        Dim i As Integer
        Dim Ind As Integer
        Dim a As Integer
        Dim z As Integer

        If List2.SelectedItems.Count = 0 Then
            MsgBox("Please select one or more items from the list.")
            Exit Sub
        End If

        Dim bEvent As BodhiEventType
        Dim cPrice As clsPrice
        Dim sTicker As String
        Dim Cls2 As clsEODDB

        cSubs.BusyMouse()
        ' The folder comes from the List1 selection at the time of the click, not from
        ' CurrentFillPath.
        EventPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & BODHI_KEY & "\" & List1.Text, "", "")

        Cls2 = New clsEODDB

        For i = 0 To List2.Items.Count - 1
            If List2.GetSelected(i) Then
                ' For an item such as 2005/03/14, tab, BHP, tab, "* Split 2 for 1", tabs, 7: the
                ' text after the first tab starts with the ticker BHP, and the text after the last
                ' tab gives record number 7.
                sItem = VB6.GetItemString(List2, i)
                a = InStr(sItem, vbTab)
                Filename = Mid(sItem, a + 1)
                z = InStr(Filename, vbTab)
                sTicker = Microsoft.VisualBasic.Left(Filename, z - 1)
                Ind = InStrRev(Filename, vbTab)
                Ind = Val(Mid(Filename, Ind + 1))
                f = FreeFile()
                ' The file name is rebuilt from the ticker; if that file is missing, the item is
                ' skipped without any message.
                Filename = Path.Combine(EventPath, sTicker & " D.BOE")
                If cFile.FileExists(Filename) Then
                    FileOpen(f, Filename, OpenMode.Random, , , Len(bEvent))
                    FileGet(f, bEvent, Ind)
                    FileClose(f)

                    'We've got the factor, now apply it to the stock
                    Cls2.LoadPriceFile(sTicker)
                    If Reversal Then
                        ' Reversal uses the reciprocal, so 0.5 becomes 2 and undoes an earlier
                        ' apply, apart from floating-point rounding.
                        bEvent.Factor = 1 / bEvent.Factor
                    End If

                    For Each cPrice In Cls2
                        ' Only prices strictly before the event date change; prices from that date
                        ' on are already in post-event terms.
                        If cPrice.DateOfTrade < Date.FromOADate(bEvent.Taken) Then
                            ApplyEvent(bEvent, cPrice)
                            Cls2.AddPriceToDisk(cPrice, True)
                        End If
                    Next cPrice

                    ' RemoveEvent matches on reason and date only, so the inverted factor does not
                    ' stop the removal; on apply the original factor is stored, which is what
                    ' EventExists compares.
                    If Reversal Then
                        RemoveEvent(sTicker, bEvent)
                    Else
                        SaveEvent(sTicker, bEvent)
                    End If
                End If
            End If
        Next i

        Cls2 = Nothing

        cSubs.NormalMouse()
        If Reversal Then
            MsgBox("Event(s) reversed")
        Else
            MsgBox("Event(s) applied")
        End If

        Exit Sub
L0:
        ' Any error stops processing of the remaining items and is reported, so the closing
        ' message box is not shown.
        cShowError.ShowErrObj(Err, Err.Number & " - " & Err.Description & " in ApplyEventFile", System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' Removes any entry with the same reason and date first so the event is stored only once, then
    ''' appends; a file holding 3 records gets this one as record 4.
    ''' </summary>
    Private Sub SaveEvent(ByVal Ticker As String, ByRef bEvent As BodhiEventType)
        On Error GoTo L0
        Dim f As Integer
        Dim Filename As String
        Dim NextPush As Integer

        RemoveEvent(Ticker, bEvent)

        Filename = Path.Combine(BODHI_EVENTS, "evt" & Ticker & ".dat")
        f = FreeFile()
        FileOpen(f, Filename, OpenMode.Random, , , Len(bEvent))
        NextPush = LOF(f) \ Len(bEvent)
        FilePut(f, bEvent, NextPush + 1)
        FileClose(f)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Reads every stored event into memory, erases the file, and rewrites those whose reason and
    ''' date differ from bEvent. For a missing file, opening in Random mode creates it, Cnt is 0 and
    ''' the array is empty, and DeleteIfEmpty removes the empty file left behind.
    ''' </summary>
    Private Sub RemoveEvent(ByVal Ticker As String, ByRef bEvent As BodhiEventType)
        On Error GoTo L0
        Dim f As Integer
        Dim Filename As String
        Dim Cnt As Integer
        Dim i As Integer

        Filename = Path.Combine(BODHI_EVENTS, "evt" & Ticker & ".dat")
        f = FreeFile()
        FileOpen(f, Filename, OpenMode.Random, , , Len(bEvent))
        Cnt = LOF(f) \ Len(bEvent)
        Dim bEvents(Cnt - 1) As BodhiEventType
        For i = 0 To Cnt - 1
            bEvents(i).Initialize()
            FileGet(f, bEvents(i), i + 1)
        Next i
        FileClose(f)

        cFile.EraseFile(Filename)
        FileOpen(f, Filename, OpenMode.Random, , , Len(bEvent))
        For i = 0 To Cnt - 1
            If Not (bEvents(i).Reason = bEvent.Reason And bEvents(i).Taken = bEvent.Taken) Then
                ' FilePut without a record number writes one record after another from the start
                ' of the file, so the kept records are packed with no gaps.
                FilePut(f, bEvents(i))
            End If
        Next i
        FileClose(f)
        bEvents = Nothing

        DeleteIfEmpty(Filename)

        Exit Sub
L0:
        If f Then FileClose(f)
    End Sub

    ''' <summary>
    ''' True only when a stored record matches factor, reason and date exactly. Opening creates the
    ''' file when it is missing, so DeleteIfEmpty removes any empty file left over; any error
    ''' returns False.
    ''' </summary>
    Private Function EventExists(ByVal Ticker As String, ByRef bEvent As BodhiEventType) As Boolean
        On Error GoTo L0
        Dim f As Integer
        Dim Filename As String
        Dim Cnt As Integer
        Dim i As Integer

        Filename = Path.Combine(BODHI_EVENTS, "evt" & Ticker & ".dat")
        f = FreeFile()
        FileOpen(f, Filename, OpenMode.Random, , , Len(bEvent))
        Cnt = LOF(f) \ Len(bEvent)
        Dim bEvents(Cnt - 1) As BodhiEventType
        EventExists = False
        For i = 0 To Cnt - 1
            bEvents(i).Initialize()
            FileGet(f, bEvents(i), i + 1)
            ' Exact equality works because SaveEvent writes the record exactly as it was read from
            ' the *.BOE file, so the Single factor and Double date compare bit for bit.
            If bEvents(i).Factor = bEvent.Factor And bEvents(i).Reason = bEvent.Reason And bEvents(i).Taken = bEvent.Taken Then
                EventExists = True
                Exit For
            End If
        Next i
        FileClose(f)
        bEvents = Nothing

        DeleteIfEmpty(Filename)

        Exit Function
L0:
        If f Then FileClose(f)
        Exit Function

    End Function

    ''' <summary>
    ''' Does nothing until a database has been chosen and CurrentFillPath set.
    ''' </summary>
    Private Sub RefillEventList()
        On Error GoTo L0
        If CurrentFillPath <> "" Then FillEventList(CurrentFillPath)
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' When the file is missing, FileLen raises an error, which is logged before execution carries
    ''' on.
    ''' </summary>
    Private Sub DeleteIfEmpty(ByVal Filename As String)
        On Error GoTo L0
        If FileLen(Filename) = 0 Then cFile.EraseFile(Filename)
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Turns an event record into list and log text. A split shows the reciprocal, so factor 0.5
    ''' gives "Split 2 for 1"; a consolidation shows the factor, so 5 gives "Consolidation 1 for 5".
    ''' The other codes append the rounded factor, and unknown codes return empty text.
    ''' </summary>
    Private Function EventDesc(ByRef bEvent As BodhiEventType) As String
        On Error GoTo L0

        Dim EventText As String = ""
        Select Case bEvent.Reason
            Case bConsol
                EventText = "Consolidation 1 for "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bSplit
                EventText = "Split "
                EventText = EventText & MyRound(1 / bEvent.Factor) & " for 1"
            Case bRightIssueSameStock
                EventText = "Rights Issue Same Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bRightIssueDifferentStock
                EventText = "Rights Issue Different Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bNonRenounceIssueSameStock
                EventText = "Non Renounceable Issue Same Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bNonRenounceIssueDifferentStock
                EventText = "Non Renounceable Issue Different Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bStockSubdivNoValue
                EventText = "Stock Subdivision No Value "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bWriteUpCapital
                EventText = "Write-Up of capital "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bWriteOffCapital
                EventText = "Write-Off of capital "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bReturnOfCapital
                EventText = "Return of capital "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bScripIssueSameStock
                EventText = "Scrip Issue Same Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bScripIssueDiffStock
                EventText = "Scrip Issue Different Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bNonRenounceScripIssueSameStock
                EventText = "Non Renounceable Scrip Issue Same Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bNonRenounceScripIssueDiffStock
                EventText = "Non Renounceable Scrip Issue Different Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bRescindedCapitalchange
                EventText = "Rescinded Capital Change "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bComplexCapitalChange
                EventText = "Complex Capital Change "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bCashDividend
                EventText = "Cash Dividend "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bDividendSameStock
                EventText = "Dividend Same Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bUnspecifiedCapitalChange
                EventText = "Unspecified Capital Change "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bStockDividendDifferentStock
                EventText = "Stock Dividend Different Stock "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bDistribution
                EventText = "Distribution "
                EventText = EventText & MyRound(bEvent.Factor)
            Case bStructural
                EventText = "Structural "
                EventText = EventText & MyRound(bEvent.Factor)
        End Select

        EventDesc = EventText
        Exit Function
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

End Class
