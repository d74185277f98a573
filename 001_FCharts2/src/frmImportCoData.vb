' Imports tickers, company titles, sectors, fundamentals and Comsec trade exports into the shared
' company collection. Each import button creates an importer object and attaches its Progress,
' Started and Finished events to this form's handlers. It then runs the import and detaches the
' handlers once the call returns. StartedImport disables the controls and FinishedImport enables
' them again, raising ForceRefresh when the import was not cancelled. The Comsec import is handled
' in this form: it parses the file first, then removes matching old trades and adds the new ones.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals
Imports System.Collections.Generic

Public Class frmImportCoData

    ''' <summary>
    ''' Raised with True whenever company data may have changed, so listeners reload their views.
    ''' </summary>
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)
    Public Event CloseForm()

    ''' <summary>
    ''' Closing is always cancelled; the form only raises CloseForm, leaving the listener to decide
    ''' whether to hide or dispose it. The divide-dividends choice is saved only for registered
    ''' copies.
    ''' </summary>
    Private Sub frmImportCoData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If FCVar.Registered Then
            cSettings.sSet("DivideDividends", chkDivideDivs.Checked)
        End If
        RaiseEvent CloseForm()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' When unregistered, the sector button is hidden and the saved checkbox state is never loaded,
    ''' so the checkbox keeps its designer value.
    ''' </summary>
    Private Sub frmImportCompanyData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not FCVar.Registered Then
            cmdImportSectors.Visible = False
            Return
        End If
        chkDivideDivs.Checked = cSettings.sGet("DivideDividends", False)
    End Sub

    ''' <summary>
    ''' Line breaks and quotes become spaces, runs of spaces collapse to one, then spaces become
    ''' commas. For example, "BHP  'CBA'" becomes "BHP CBA" and then "BHP,CBA", adding two companies
    ''' whose code and name are both the ticker. The counter i counts only tickers not already
    ''' present.
    ''' </summary>
    Private Sub cmdAddMultiple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddMultiple.Click
        Dim s As String
        Dim Codes() As String
        Dim i As Integer

        s = Replace(txtTickers.Text, vbCrLf, " ")
        s = Replace(s, vbCr, " ")
        s = Replace(s, vbLf, " ")
        s = Replace(s, """", " ")
        s = Replace(s, "'", " ")
        ' A single pass over three spaces leaves two, so the replace repeats until no double space
        ' remains.
        Do While InStr(s, "  ") > 0
            s = Replace(s, "  ", " ")
        Loop
        s = Trim(s)
        s = Replace(s, " ", ",")
        If InStr(s, ",") = 0 Then
            If Len(s) > 0 Then
                If Not FCVar.cCo.TickerExists(s) Then
                    FCVar.cCo.AddNewCompany(s, s)
                    i = i + 1
                End If
            End If
        Else
            Codes = Split(s, ",")
            If UBound(Codes) > 0 Then
                Dim x As Integer = UBound(Codes)
                For j As Integer = 0 To x
                    ' Commas typed directly into the box can produce empty entries, as in "A,,B",
                    ' so zero-length codes are skipped.
                    If Len(Codes(j)) > 0 AndAlso Not FCVar.cCo.TickerExists(Codes(j)) Then
                        FCVar.cCo.AddNewCompany(Codes(j), Codes(j))
                        i = i + 1
                    End If
                Next j
            End If
        End If

        If i > 0 Then
            MsgBox("Added " & i & " records")
        Else
            MsgBox("No tickers added. None supplied, or they were already present.")
        End If
    End Sub

    ''' <summary>
    ''' The checkbox value is handed to the importer. This handler does not disable controls itself
    ''' and relies on the importer's Started and Finished events for that.
    ''' </summary>
    Private Sub cmdImportCompanyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportCoData.Click
        On Error GoTo l0
        Dim bDivideDividends As Boolean
        If chkDivideDivs.Checked Then bDivideDividends = True Else bDivideDividends = False
        Dim c As New clsImportFundamentals

        AddHandler c.Progress, AddressOf Progress
        AddHandler c.Started, AddressOf StartedImport
        AddHandler c.Finished, AddressOf FinishedImport
        c.ImportCompanyData(bDivideDividends)
        RemoveHandler c.Progress, AddressOf Progress
        RemoveHandler c.Started, AddressOf StartedImport
        RemoveHandler c.Finished, AddressOf FinishedImport

        Return
l0:
        ' Errors are logged with the method and execution resumes at the next statement, so a
        ' failure inside the import still reaches the handler removal.
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdImportTickers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportTickers.Click
        On Error GoTo l0

        ' Unlike the other imports, this one disables controls itself. Afterwards it re-enables
        ' them and raises ForceRefresh, whether or not Finished was raised.
        DisableControls()
        Dim c As New clsImportTickers

        AddHandler c.Progress, AddressOf Progress
        AddHandler c.Started, AddressOf StartedImport
        AddHandler c.Finished, AddressOf FinishedImport
        c.ImportTickers()
        RemoveHandler c.Progress, AddressOf Progress
        RemoveHandler c.Started, AddressOf StartedImport
        RemoveHandler c.Finished, AddressOf FinishedImport
        c = Nothing
        EnableControls()
        RaiseEvent ForceRefresh(True)

        Return
l0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdImportTitles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportTitles.Click
        On Error GoTo l0
        Dim sFilter As String
        Dim s As String
        ' The dialog starts in the saved SYMBOLPATH folder, falling back to the data path when
        ' that folder no longer exists; the chosen folder is not saved back.
        sFilter = cSettings.sGet("SYMBOLPATH", FCVar.DATAPATH)
        If Not cFile.FolderExists(sFilter) Then
            sFilter = FCVar.DATAPATH
        End If
        s = cFileSel.AskForFilename("Please locate a SYM/CSV file or NAMELIST.TXT", sFilter, _
            "*.SYM;*.CSV;NAMELIST.TXT")
        ' An empty filename ends the handler before the busy cursor is set, so no cursor reset is
        ' needed.
        If s = "" Then Exit Sub
        Call cSubs.BusyMouse()

        ' Only a file named ASXListedCompanies.csv goes to the ASX importer; any other SYM, CSV or
        ' NAMELIST.TXT file goes to the title importer.
        If cText.StringsEqual(cFile.FileOnly(s), "ASXListedCompanies.csv") Then
            Dim c As New clsImportASXCompanyFile
            AddHandler c.Progress, AddressOf Progress
            AddHandler c.Started, AddressOf StartedImport
            AddHandler c.Finished, AddressOf FinishedImport
            c.ImportASXListedCompanies(s)
            RemoveHandler c.Progress, AddressOf Progress
            RemoveHandler c.Started, AddressOf StartedImport
            RemoveHandler c.Finished, AddressOf FinishedImport
        Else
            Dim c As New clsImportCompanyTitles
            AddHandler c.Progress, AddressOf Progress
            AddHandler c.Started, AddressOf StartedImport
            AddHandler c.Finished, AddressOf FinishedImport
            c.ImportCompanyTitles(s)
            RemoveHandler c.Progress, AddressOf Progress
            RemoveHandler c.Started, AddressOf StartedImport
            RemoveHandler c.Finished, AddressOf FinishedImport
            c = Nothing
        End If

        Call cSubs.NormalMouse()

        Return
l0:
        ' Error 32755 restores the cursor and exits. Errors 76 and 52 reset the folder to the data
        ' path and continue. Every other error, 3421 included, resumes at the next statement
        ' without logging.
        If Err.Number = 32755 Then
            Call cSubs.NormalMouse()
            Exit Sub
        End If
        If Err.Number = 3421 Then Resume Next
        If Err.Number = 76 Or Err.Number = 52 Then
            sFilter = FCVar.DATAPATH
            Resume Next
        End If
        Resume Next
    End Sub

    Private Sub cmdImportSectors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportSectors.Click

        On Error GoTo l0

        Dim sFilter As String
        Dim s As String
        sFilter = cSettings.sGet("SECTORPATH", FCVar.DATAPATH)
        If Not cFile.FolderExists(sFilter) Then
            sFilter = FCVar.DATAPATH
        End If
        s = cFileSel.AskForFilename("File must consist of SECTORCODE, STOCKCODE on sequential rows.", sFilter, _
            "*.CSV;*.TXT")
        If s = "" Then Exit Sub

        Dim c As New clsImportSectors

        AddHandler c.Progress, AddressOf Progress
        AddHandler c.Started, AddressOf StartedImport
        AddHandler c.Finished, AddressOf FinishedImport
        c.ImportSectors(s)
        RemoveHandler c.Progress, AddressOf Progress
        RemoveHandler c.Started, AddressOf StartedImport
        RemoveHandler c.Finished, AddressOf FinishedImport
        c = Nothing

        Return
l0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Setting Maximum and Value can throw when CurrentCount lies outside 0 to TotalCount; the
    ''' exception is swallowed so the status text still updates. RegularDoEvents lets the form
    ''' repaint during a long import.
    ''' </summary>
    Private Sub Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception
        End Try
        tssStatus.Text = StatusString
        cDelay.RegularDoEvents()
    End Sub
    ''' <summary>
    ''' Both outcomes hide the progress bar and re-enable controls, but only a completed import
    ''' raises ForceRefresh.
    ''' </summary>
    Private Sub FinishedImport(ByVal Cancelled As Boolean)
        tssProgress.Visible = False
        If Cancelled Then
            tssStatus.Text = "Import Cancelled"
        Else
            tssStatus.Text = "Import Complete"
            RaiseEvent ForceRefresh(True)
        End If
        EnableControls()
    End Sub

    Private Sub StartedImport()
        DisableControls()
        tssProgress.Visible = True
        tssStatus.Text = ""
    End Sub

    ''' <summary>
    ''' No error handler is active here, so a date or number field that does not convert from text
    ''' throws out of this handler. No refresh event is raised after the import.
    ''' </summary>
    Private Sub cmdImportComsec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportComsec.Click

        Dim f As String = ""
        Dim t As String = ""
        Dim d As String = cSettings.sGet("IMPORTCOMSEC", FCVar.DATAPATH)
        If Not cFile.FolderExists(d) Then d = FCVar.DATAPATH
        f = cFileSel.AskForFilename("Choose a comsec transaction export file", d, "*.CSV")
        If f = "" Then Exit Sub

        ' The folder is remembered before the file is checked, so it is kept even when the file is
        ' rejected.
        cSettings.sSet("IMPORTCOMSEC", cFile.PathOnly(f))
        cFile.LoadTextFile(f, t, False)

        If Not (t.Contains("Contract Notes")) Then
            MsgBox("That file does not contain the words 'Confirmation Contract Notes Summary'. This import only works with Comsec contract notes export files.")
            Exit Sub
        End If

        ' Splitting on CR alone leaves each line's LF at the front of its first field, which the
        ' Trim on the contract number removes.
        Dim aLines() As String = t.Split(ControlChars.Cr)
        Dim aVals() As String
        Dim cCompany As clsCompany
        Dim tTran As clsTran
        ' Trades are removed and added only after all lines are read, so deletions only match
        ' entries that existed before this import.
        Dim lAdd As New List(Of KeyValuePair(Of clsCompany, clsTran))

        Dim sote As String
        Dim dotd As Date
        Dim stc As String
        Dim tc As String
        Dim qt As Integer
        Dim bp As Double
        Dim con As Double
        Dim sent As Double
        Dim ssd As Date
        Dim ss As String
        Dim bor As Boolean

        For i As Integer = 0 To aLines.Length - 1
            bor = False
            ' Header and title rows are recognised by their text and skipped.
            If aLines(i).Contains("Contract Number") Then bor = True
            If aLines(i).Contains("Contract Notes") Then bor = True
            If Not bor Then
                aVals = aLines(i).Split(",")
                ' Rows with fewer than ten fields, such as a blank trailing row, are dropped
                ' without logging.
                If aVals.Length >= 10 Then
                    sote = aVals(0).Trim
                    dotd = aVals(1)
                    stc = aVals(2).Trim
                    tc = aVals(3).Trim
                    qt = aVals(4)
                    bp = aVals(5)
                    con = aVals(6)
                    sent = aVals(7)
                    ssd = aVals(8).Trim
                    ss = aVals(9).Trim

                    ' Only rows whose ticker is known and whose status is Confirmed are queued. A
                    ' buy sets QtyStillHeld to the full quantity, while a sell leaves it unset.
                    ' Any other B/S code is logged and skipped.
                    If FCVar.cCo.TickerUsed(tc) Then
                        cCompany = FCVar.cCo.CompanyByCode(tc)
                        If ss = "Confirmed" Then
                            tTran = New clsTran
                            tTran.Ea = bp
                            tTran.Qty = qt
                            tTran.TranDate = dotd
                            tTran.Brokerage = con
                            If stc = "B" Then
                                tTran.TranType = eTranTypes.eBuy
                                tTran.QtyStillHeld = qt
                            ElseIf stc = "S" Then
                                tTran.TranType = eTranTypes.eSell
                            Else
                                cLog.AddAction("Transaction type is not 'B' or 'S' - skipping")
                                cLog.AddAction("Ignored: " & aLines(i))
                                Continue For
                            End If
                            tTran.Desc = "Contract Number " & sote
                            lAdd.Add(New KeyValuePair(Of clsCompany, clsTran)(cCompany, tTran))
                            FCVar.cCo.Dirty = True
                        Else
                            cLog.AddAction("Transaction line status is not 'Confirmed' - skipping")
                            cLog.AddAction("Ignored: " & aLines(i))
                        End If
                    Else
                        cLog.AddAction("Unknown ticker code - skipping")
                        cLog.AddAction("Ignored: " & aLines(i))
                    End If
                End If

                'Contract Number,Trade Date,B/S,Code,Qty,Price,Brokerage,Other,Settlement Due,Status
            End If
        Next
        ' First pass: for each queued trade, the company is asked to delete an existing trade with
        ' the same date, quantity and type; a False result is only logged. For example,
        ' re-importing a buy of 100 on a date already held targets that old buy, so re-running an
        ' export need not duplicate it.
        For Each kv As KeyValuePair(Of clsCompany, clsTran) In lAdd
            If Not kv.Key.DeleteTranByDateQty(kv.Value.TranDate, kv.Value.Qty, kv.Value.TranType, True) Then
                cLog.AddAction("Added new transaction - couldn't find matching old tran to delete")
                cLog.AddAction("Added: " & kv.Key.Ticker & " " & kv.Value.Desc)
            End If
        Next
        ' Adding happens only after every delete, so a trade added from this file cannot be
        ' matched and removed by a later row's delete.
        For Each kv As KeyValuePair(Of clsCompany, clsTran) In lAdd
            kv.Key.AddTrans(kv.Value, False)
        Next
    End Sub

    ''' <summary>
    ''' Only direct children of the form are visited, so controls inside containers are not changed.
    ''' Enabled is set late-bound through Object. Errors are skipped silently, and the form is
    ''' brought to the front once the controls are re-enabled.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo l0
        Dim c As Object
        For Each c In Me.Controls
            If TypeOf c Is Button Then c.Enabled = True
            If TypeOf c Is ComboBox Then c.Enabled = True
            If TypeOf c Is Label Then c.Enabled = True
            If TypeOf c Is PictureBox Then c.Enabled = True
            If TypeOf c Is CheckBox Then c.Enabled = True
            If TypeOf c Is TextBox Then c.Enabled = True
        Next
        cDelay.DoEvents()
        Me.BringToFront()
        Return
l0:
        Resume Next
    End Sub

    ''' <summary>
    ''' Mirrors EnableControls for the same control types, except that errors are logged before
    ''' resuming.
    ''' </summary>
    Private Sub DisableControls()
        On Error GoTo l0
        Dim c As Object
        For Each c In Me.Controls
            If TypeOf c Is Button Then c.Enabled = False
            If TypeOf c Is ComboBox Then c.Enabled = False
            If TypeOf c Is Label Then c.Enabled = False
            If TypeOf c Is PictureBox Then c.Enabled = False
            If TypeOf c Is CheckBox Then c.Enabled = False
            If TypeOf c Is TextBox Then c.Enabled = False
        Next
        cDelay.DoEvents()
        Return
l0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
