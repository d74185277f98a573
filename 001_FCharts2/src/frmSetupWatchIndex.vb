' Manages which companies belong to watchlists and to the ten numbered indexes. Membership can be
' changed by running a parser formula over every company, by typing tickers, or by importing CSV
' or TXT files, and it can be exported back to CSV. Formula actions run through ScanCompanies,
' which loads each company's recent daily prices, tests the formula on the last record, changes
' membership and writes the company database when it is dirty. Started, Progress and Finished
' drive the status strip and the enabling of controls, both for local loops and for the rebuild
' object's events. The formula history is loaded from cSettings under WatchFormula keys when the
' form loads and saved again when the user closes it.
Option Explicit On

Imports System.IO
Imports LibLorbeto.SJFile.clsFile
Imports LibLorbetoWin.Globals.modGlobals
Imports System.Reflection
Imports LibLorbeto
Imports LibLorbetoWin
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmSetupWatchIndex

    ''' <summary>
    ''' Assigned only while RebuildIndexes runs, so that its Started, Progress and Finished events
    ''' reach this form's handlers during the rebuild.
    ''' </summary>
    Private WithEvents RIND As clsCustomIndexRebuild
    ''' <summary>
    ''' Set to False by DisableControls and back to True by EnableControls around long-running work.
    ''' </summary>
    Private AllowExit As Boolean
    ''' <summary>
    ''' The index combo holds "All" at position 0 and index titles at 1 to 10, so its SelectedIndex
    ''' is the index number itself and 0 means every index.
    ''' </summary>
    Private Sub cmdAddToIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddToIndex.Click

        ' Errors are logged and execution resumes at the statement after the one that failed, so
        ' the click never stops with an unhandled error.
        On Error GoTo L0

        ScanCompanies(cmbFormula.Text, "addto", "index", CStr(cmbIndexLists.SelectedIndex))
        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub cmdAddToWatchList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddToWatchList.Click

        On Error GoTo L0

        ' The watchlist combo holds clsWatchListItem objects, so the list's ID is passed rather
        ' than its position; ScanCompanies reads "0" as every list.
        ScanCompanies(cmbFormula.Text, "addto", "watch", CStr(cmbWatchlists.SelectedItem.ID))
        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Only the first combo entry that equals the typed text is removed, and only after the user
    ''' confirms. Declining leaves the loop without changes. The saved settings change only when
    ''' SaveWatchFormula rewrites its slots on exit.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        Dim i As Integer
        Dim s As String

        s = cmbFormula.Text

        For i = 0 To cmbFormula.Items.Count - 1
            If GetItemString(cmbFormula, i) = s Then
                If MsgBox("Delete this formula?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Exit For
                Else
                    cmbFormula.Items.RemoveAt(i)
                    If cmbFormula.Items.Count > 0 Then
                        ' Removing shifts the later items, so the method exits right away instead
                        ' of scanning on with stale positions, and selects the first remaining
                        ' formula.
                        cmbFormula.SelectedIndex = 0
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
            End If
        Next i

    End Sub
    Private Sub cmdEraseWithFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseWithFormula.Click

        On Error GoTo L0
        Dim i As Integer

        ' The dialog result is held in an Integer and compared with MsgBoxResult.Yes.
        i = MsgBox("This will erase ALL stocks and prices matching your formula.  Are you sure?", MsgBoxStyle.YesNo)
        If i <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Lets the closed dialog clear from the screen before the scan takes over the UI thread.
        cDelay.DoEvents()
        ScanCompanies(cmbFormula.Text, "delete")

        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Writes one "CODE,n" line for each index n from 1 to 10 that a company belongs to. For
    ''' example, a company BHP in indexes 2 and 5 gives "BHP,2" and "BHP,5". ImportIndexes reads
    ''' this same format back.
    ''' </summary>
    Private Sub ExportIndexes()

        On Error GoTo L0

        Dim cC As clsCompany
        Dim i As Integer
        Dim iCount As Integer = 0
        Dim sFilename As String
        Dim tsw As StreamWriter = Nothing

        ' An empty name means the save dialog was cancelled.
        sFilename = cFileSel.GetOutputFilename("SAVING Indexes", DATAPATH, "Indexes.csv", "*.CSV;*.TXT")
        If sFilename = "" Then Exit Sub

        Started()
        tsw = cFile.CreateOutputAsciiFile(sFilename)

        If Not tsw Is Nothing Then
            For Each cC In cCo
                ' The counter also advances for deleted companies, so the progress bar can reach
                ' cCo.Count even though deleted rows write nothing.
                iCount += 1
                If Not cC.Deleted Then
                    For i = 1 To 10
                        If cC.InIndex(i) Then
                            tsw.WriteLine(UCase(cC.StockCode) & "," & i)
                        End If
                    Next i
                    Progress("Exporting " & cC.Ticker, iCount, cCo.Count)
                End If
            Next
            tsw.Close()
            Finished(False)
            tssStatus.Text = "Indexes saved to " & sFilename
        Else
            MsgBox("Unable to create output file " & sFilename)
        End If

        Exit Sub

L0:
        ' Closes the writer on the error path so the output file handle is released.
        If Not tsw Is Nothing Then tsw.Close()
        NormalMouse()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")

    End Sub
    ''' <summary>
    ''' Writes one "CODE,ID" line for each watchlist a company is in, using WatchID positions 1 to
    ''' WatchCount. ImportWatchlists reads this same layout back.
    ''' </summary>
    Private Sub ExportWatchlists()

        On Error GoTo L0

        Dim sFilename As String

        Dim tsw As StreamWriter = Nothing
        Dim iCount As Integer = 0

        Dim cC As clsCompany
        Dim i As Integer

        sFilename = cFileSel.GetOutputFilename("SAVING Watchlists", DATAPATH, "Watchlists.csv", "*.CSV;*.TXT")
        If sFilename = "" Then Exit Sub

        Started()
        tsw = cFile.CreateOutputAsciiFile(sFilename)
        If Not tsw Is Nothing Then
            For Each cC In cCo
                iCount += 1
                If Not cC.Deleted Then
                    For i = 1 To cC.WatchCount
                        tsw.WriteLine(UCase(cC.StockCode) & "," & cC.WatchID(i))
                    Next i
                    Progress("Exporting " & cC.Ticker, iCount, cCo.Count)
                End If
            Next
            tsw.Close()
            Finished(False)
            tssStatus.Text = "Watchlists saved to " & sFilename
        Else
            MsgBox("Unable to create file " & sFilename)
        End If

        Exit Sub

L0:
        If Not tsw Is Nothing Then tsw.Close()
        NormalMouse()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")

    End Sub
    ''' <summary>
    ''' Reads pairs of ticker and index number with Input, so the line "BHP,3" sets InIndex(3) for
    ''' that ticker. With ClearFirst, all ten flags on every company are cleared before reading;
    ''' otherwise imported flags are added to the existing ones.
    ''' </summary>
    Private Sub ImportIndexes(ClearFirst As Boolean)
        On Error GoTo L0

        Dim iFile As Integer
        Dim i As Integer
        Dim T As String = ""
        Dim sFile As String

        Dim cC As New clsCompany

        sFile = cFileSel.GetFile(DATAPATH, "*.CSV;*.TXT")
        If sFile = "" Then Exit Sub


        If ClearFirst Then
            For Each cC In cCo
                For i = 1 To 10
                    cC.InIndex(i) = False
                Next i
            Next
        End If

        iFile = FreeFile()
        FileOpen(iFile, sFile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        If iFile <= 0 Then Exit Sub

        While Not EOF(iFile)
            ' Input reads one comma-delimited field per call, so two calls take the ticker and
            ' then the index number from the same line.
            Input(iFile, T)
            Input(iFile, i)

            cC = cCo.CompanyOrNothing(T)
            If cC Is Nothing Then
                cC = New clsCompany
            End If

            cC.InIndex(i) = True
        End While
        FileClose(iFile)
        MsgBox("Indexes imported")
        Exit Sub

L0:
        ' iFile stays 0 until FreeFile assigns it, so the file is closed only if a number was
        ' obtained.
        If iFile > 0 Then FileClose(iFile)
        NormalMouse()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")

    End Sub
    ''' <summary>
    ''' Adds typed tickers to the watchlist chosen in cmbWLReset, not the one chosen in
    ''' cmbWatchlists.
    ''' </summary>
    Private Sub cmdManualAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdManualAdd.Click

        Dim s As String
        Dim sCodes() As String
        Dim A As Integer
        Dim B As Integer
        Dim S1 As String

        ' Line breaks, commas, double quotes and apostrophes become spaces and repeated spaces
        ' collapse, leaving tickers separated by single spaces. For example "BHP", a line break,
        ' then "CBA, 'NAB'" becomes "BHP CBA NAB".
        s = Replace(txtTickers.Text, vbCrLf, " ")
        ' Line breaks, commas, double quotes and apostrophes are turned into spaces and repeated
        ' spaces are collapsed, leaving single-space separators. For example "BHP", a line break,
        ' then "CBA, 'NAB'" becomes "BHP CBA NAB".
        s = Replace(s, ",", " ")
        s = Replace(s, vbCr, " ")
        s = Replace(s, vbLf, " ")
        s = Replace(s, """", " ")
        s = Replace(s, "'", " ")
        s = Trim(s)
        s = cText.RemoveDblSpaces(s)

        A = CInt(cmbWLReset.SelectedItem.id)

        ' With no space left, the text is either one ticker or empty, and the length check skips
        ' the empty case.
        If InStr(s, " ") = 0 Then
            'theres only 1 ticker entered
            S1 = s
            If Len(S1) > 0 Then
                cCo.CompanyByCode(S1).AddToWatchByID(A)
            End If
        Else
            'they entered more than one ticker and wish to add them, loop though and do so.
            sCodes = Split(s, " ")
            If UBound(sCodes) > 0 Then
                For B = 0 To UBound(sCodes)
                    'new code to save company records
                    cCo.CompanyByCode(sCodes(B)).AddToWatchByID(A)
                Next B
            End If
        End If

    End Sub
    Private Sub cmdMoveIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveIndex.Click

        On Error GoTo L0

        ' When not Registered the click does nothing and shows no message.
        If Registered Then
            lblInstructions.Text = "Moving companies matching your formula to " & cmbIndexLists.Text
            ' The "moveto" action first clears membership in every index and then sets the chosen
            ' one, unless "All" (position 0) is chosen.
            ScanCompanies(cmbFormula.Text, "moveto", "index", CStr(cmbIndexLists.SelectedIndex))
            lblInstructions.Text = "Process Complete"
        End If

        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub cmdMoveWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveWatch.Click

        On Error GoTo L0

        If Registered Then
            lblInstructions.Text = "Moving companies matching your formula to " & cmbWatchlists.Text
            ScanCompanies(cmbFormula.Text, "moveto", "watch", CStr(cmbWatchlists.SelectedItem.ID))
            lblInstructions.Text = "Process Complete"
        End If

        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' The rebuild object raises Started, Progress and Finished while RebuildCustomIndexes runs,
    ''' and those events drive the status strip through this form's handlers.
    ''' </summary>
    Private Sub RebuildIndexes()
        On Error GoTo L0

        If Registered Then
            DisableControls()
            RIND = New clsCustomIndexRebuild

            RIND.RebuildCustomIndexes()

            ' Releasing the object detaches its events so later rebuilds start with a fresh
            ' instance.
            RIND = Nothing
            lblInstructions.Text = "Process complete"
            EnableControls()
        End If

        Exit Sub

L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        ' The error number is shown in the instructions label, and controls are re-enabled so the
        ' form stays usable after a failure.
        lblInstructions.Text = "Error " & CStr(Err.Number) & " - Process failed"
        EnableControls()
        Exit Sub

        Resume Next

    End Sub
    Private Sub cmdRemoveFromIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveFromIndex.Click
        On Error GoTo L0

        If Registered Then
            ScanCompanies(cmbFormula.Text, "removefrom", "index", CStr(cmbIndexLists.SelectedIndex))
        End If
        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub cmdRemoveFromWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveFromWatch.Click
        On Error GoTo L0

        If Registered Then
            ScanCompanies(cmbFormula.Text, "removefrom", "watch", CStr(cmbWatchlists.SelectedItem.ID))
        End If
        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' The combos are refilled after the title editor closes so that renamed index titles appear in
    ''' them.
    ''' </summary>
    Private Sub EditIndexes()
        If Registered Then
            Dim frm As New frmSetupIndexTitles
            frm.ShowDialog()
            FillCombos()
        End If

    End Sub
    Private Sub cmdResetWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetWatch.Click

        On Error GoTo L0
        Dim i As Integer
        Dim s As String

        ' A watchlist has to be chosen before the reset can run.
        If cmbWLReset.SelectedIndex = -1 Then
            MsgBox("Please select a watchlist")
            Exit Sub
        End If
        ' The first entry of cmbWLReset is treated as the All list. Choosing it clears ratings as
        ' well as every watch flag on all companies.
        If cmbWLReset.SelectedIndex = 0 Then
            'All selected - remove all watch flags from all companies
            i = MsgBox("This will move all companies back into the 'All' Watchlist.  Are you sure?", MsgBoxStyle.YesNo)
            If i = MsgBoxResult.Yes Then
                cCo.ResetAllRatings()
                cCo.ResetAllWatch()
            End If
        Else
            'remove particular list only
            s = cmbWLReset.Text
            ' For any other entry, only that list's ID is reset, after a Yes answer.
            i = CInt(MsgBox("This will remove all companies from the " & s & " watchlist.  Are you sure?", MsgBoxStyle.YesNo))
            If i = MsgBoxResult.Yes Then
                cCo.ResetWatchByID(CInt(cmbWLReset.SelectedItem.id))
            End If

        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' The combos are refilled only when the editor returns OK; any exception is logged, not shown.
    ''' </summary>
    Private Sub EditWatchlists()
        Try
            Dim f As New frmEditWatchlists
            If f.ShowDialog = DialogResult.OK Then
                FillCombos()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Applies one action to every company whose last daily record matches Formula. The action is
    ''' "delete", "addto", "moveto" or "removefrom", aimed at "watch" or "index". ItemNumber is the
    ''' watchlist's ID or the index combo's SelectedIndex as text, and "0" means every list or every
    ''' index.
    ''' </summary>
    Private Sub ScanCompanies(ByVal Formula As String _
        , ByVal Delete_MoveTo_AddTo_or_RemoveFrom As String _
        , Optional ByVal WatchOrIndex As String = "" _
        , Optional ByVal ItemNumber As String = "")

        On Error GoTo L0

        Dim s As String
        Dim iPos As Integer

        Dim j As Integer

        ' The formula is added to the combo's history first, so that any formula that has been run
        ' is kept and saved when the form exits.
        StoreWatchFormula()
        Started()

        Dim cEOD As New clsEODDB
        Dim cPD As New clsPriceData
        Dim P As New clsParser("ScanCompanies")
        Dim cC As clsCompany

        ' The formula is parsed once and then evaluated against each company's own price data.
        P.SetFormula(Formula)

        BusyMouse()
        For Each cC In cCo
            iPos += 1
            s = cC.StockCode
            Progress("Scanning: " & s, iPos, cCo.Count)
            ' Deleted companies and stock codes starting with "IDX" are not tested.
            If Not cC.Deleted And Not s.ToUpper.StartsWith("IDX") Then
                ' Loads one month of daily prices. Companies that load no records are skipped, so
                ' the formula is never evaluated on empty data.
                cPD.LoadPrices(s, eFrequency.pDAY, eSpan.OneMonth)
                If cPD.Numberloaded > 0 Then
                    ' Only the most recent record is tested, so a company matches on its latest
                    ' bar alone.
                    If P.Evaluate(cPD, cPD.AbsoluteLastRecord) = True Then
                        'matches

                        tssStatus2.Text = "Matched: " & cC.Title

                        If Delete_MoveTo_AddTo_or_RemoveFrom = "delete" Then
                            ' A rating of -1 marks the company for removal and its price database
                            ' is deleted now. The company records are removed after the loop by
                            ' DeleteAllWithNegRating, so cCo does not change while For Each is
                            ' walking it.
                            cC.Rating = -1
                            cEOD.DeleteDB(s)
                            tssStatus2.Text = "Deleted: " & cC.Title
                        ElseIf Delete_MoveTo_AddTo_or_RemoveFrom = "addto" Then
                            'leave me where I am, just add me to the relevent watch/index list
                            If WatchOrIndex = "watch" Then
                                If ItemNumber = "0" Then
                                    ' "0" adds the company to every watchlist whose ID is above
                                    ' zero; lists with ID 0 or less are skipped.
                                    For Each WL As clsWatchListItem In cWLs
                                        If WL.ID > 0 Then cC.AddToWatchByID(WL.ID)
                                    Next
                                Else
                                    ' Val turns text that is not numeric into 0, and CInt then
                                    ' converts the result to an ID.
                                    cC.AddToWatchByID(CInt(Val(ItemNumber)))
                                End If
                                tssStatus2.Text = "Added " & cC.Title & " to " & cmbWatchlists.Text
                            Else
                                If ItemNumber = "0" Then
                                    ' "All" sets all ten index flags on.
                                    For j = 1 To 10
                                        cC.InIndex(j) = True
                                    Next j
                                Else
                                    cC.InIndex(CInt(Val(ItemNumber))) = True
                                End If
                                tssStatus2.Text = "Added " & cC.Title & " to " & cmbIndexLists.Text
                            End If
                        ElseIf Delete_MoveTo_AddTo_or_RemoveFrom = "moveto" Then
                            If WatchOrIndex = "watch" Then
                                ' For a specific list, the company is removed from every list in
                                ' cWLs and then added to the target. For example, ItemNumber "3"
                                ' clears each list and then calls AddToWatchByID(3). "0" instead
                                ' adds the company to every list, including IDs of 0 or less.
                                For Each WL As clsWatchListItem In cWLs
                                    If ItemNumber = "0" Then
                                        cC.AddToWatchByID(WL.ID)
                                    Else
                                        cC.RemoveFromWatchByID(WL.ID)
                                    End If
                                Next
                                If Not ItemNumber = "0" Then
                                    cC.AddToWatchByID(CInt(Val(ItemNumber)))
                                End If
                                tssStatus2.Text = "Moved " & cC.Title & " to " & cmbWatchlists.Text
                            Else
                                ' For example, ItemNumber "4" turns flags 1 to 10 off and then
                                ' sets InIndex(4) on. "0" turns all ten on.
                                For j = 1 To 10
                                    If ItemNumber = "0" Then
                                        cC.InIndex(j) = True
                                    Else
                                        cC.InIndex(j) = False
                                    End If
                                Next j
                                If Not ItemNumber = "0" Then
                                    cC.InIndex(CInt(Val(ItemNumber))) = True
                                End If
                                tssStatus2.Text = "Moved " & cC.Title & " to " & cmbIndexLists.Text
                            End If
                        ElseIf Delete_MoveTo_AddTo_or_RemoveFrom = "removefrom" Then
                            If WatchOrIndex = "watch" Then
                                If ItemNumber = "0" Then
                                    ' Removing from "All" empties the company's watchlists in one
                                    ' call.
                                    cC.ClearWatchLists()
                                Else
                                    cC.RemoveFromWatchByID(CInt(Val(ItemNumber)))
                                End If
                                tssStatus2.Text = "Removed " & cC.Title & " from " & cmbWatchlists.Text
                            Else
                                If ItemNumber = "0" Then
                                    ' Removing from "All" turns all ten index flags off.
                                    For j = 1 To 10
                                        cC.InIndex(j) = False
                                    Next j
                                Else
                                    cC.InIndex(CInt(Val(ItemNumber))) = False
                                End If
                                tssStatus2.Text = "Removed " & cC.Title & " from " & cmbIndexLists.Text
                            End If
                        End If
                    End If
                End If
            End If
        Next

        If Delete_MoveTo_AddTo_or_RemoveFrom = "delete" Then
            ' Deferred removal of the companies marked with a rating of -1 during the scan.
            cCo.DeleteAllWithNegRating()
        End If

        ' The company file is rewritten only when a change has marked the collection dirty.
        If cCo.Dirty Then
            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        End If

        cPD.ClearAll()
        cPD = Nothing

        Finished(False)

        cEOD = Nothing
        NormalMouse()
        Exit Sub

L0:
        ' The error text is shown first, and the handling then depends on the error number.
        lblInstructions.Text = Err.Description
        If Err.Number = 438 Then
            'Invalid formula (probably due to a name change of an index or something)
            NormalMouse()
            cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
            EnableControls()
            cEOD = Nothing
        ElseIf Err.Number = 23000 Then
            ' Error 23000 resumes at the next statement, so the scan goes on with the same or the
            ' next company.
            Resume Next
        ElseIf Err.Number = 23500 Then
            ' Error 23500 shows its description and source in a plain message box and ends the
            ' scan after re-enabling controls.
            NormalMouse()
            MsgBox(Err.Description & " in " & Err.Source)
            EnableControls()
            cEOD = Nothing
        Else
            NormalMouse()
            cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
            EnableControls()
            cEOD = Nothing
        End If

    End Sub
    Private Sub EnableControls()
        'enables all controls when other processes complete
        On Error GoTo L0

        Dim myValue As Object

        ' Me.Controls lists only the form's direct children, so buttons and combo boxes inside
        ' containers are not reached by this loop.
        For Each myValue In Me.Controls
            If TypeOf myValue Is Button Then
                myValue.Enabled = True
            End If
            If TypeOf myValue Is ComboBox Then
                myValue.Enabled = True
            End If
        Next myValue

        AllowExit = True
        cDelay.DoEvents()

        Exit Sub

L0:
        ' Any error while enabling a control is ignored, and the loop moves on to the next
        ' control.
        Resume Next

    End Sub
    Private Sub DisableControls()
        'disables all controls whilst a process runs

        On Error GoTo L0

        Dim myValue As Object

        ' Buttons are disabled while a process runs; combo boxes are set enabled.
        AllowExit = False
        For Each myValue In Me.Controls
            If TypeOf myValue Is Button Then
                myValue.Enabled = False
            End If
            If TypeOf myValue Is ComboBox Then
                myValue.Enabled = True
            End If
        Next myValue

        lblInstructions.Text = ""
        ' Lets the disabled state paint before the long-running work starts.
        cDelay.DoEvents()
        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Rebuilds the watchlist, index and reset combos from cWLs and the index titles, and keeps
    ''' each combo's previous selection by position where one existed.
    ''' </summary>
    Private Sub FillCombos()

        On Error GoTo L0
        Dim i As Integer
        Dim x As Integer
        Dim j As Integer

        x = cmbWatchlists.SelectedIndex
        cmbWatchlists.Items.Clear()
        cmbWatchlists.DisplayMember = "Title"
        For Each L As clsWatchListItem In cWLs
            cmbWatchlists.Items.Add(L)
        Next
        ' Selecting position 0 first means the combo has a selection even when there was none
        ' before.
        cmbWatchlists.SelectedIndex = 0

        i = cmbIndexLists.SelectedIndex
        cmbIndexLists.Items.Clear()
        ' "All" goes at position 0 so that positions 1 to 10 match the index numbers used by
        ' InIndex.
        cmbIndexLists.Items.Add("All")
        For j = 1 To 10
            cmbIndexLists.Items.Add(IndexTitle(j))
        Next j
        cmbIndexLists.SelectedIndex = 0

        ' The old position is restored after the refill. If the list is now shorter, the
        ' assignment fails and the handler logs the error and continues.
        If x <> -1 Then cmbWatchlists.SelectedIndex = x
        If i <> -1 Then cmbIndexLists.SelectedIndex = i

        x = cmbWLReset.SelectedIndex
        cmbWLReset.Items.Clear()

        For Each wl As clsWatchListItem In cWLs
            cmbWLReset.Items.Add(wl)
        Next
        cmbWLReset.SelectedIndex = 0

        If x <> -1 Then cmbWLReset.SelectedIndex = x

        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Adds the current formula text to the history combo unless an identical entry is already
    ''' there, so repeated runs do not create duplicates.
    ''' </summary>
    Private Sub StoreWatchFormula()

        On Error GoTo L0

        Dim i As Integer
        Dim f As Boolean

        For i = 0 To cmbFormula.Items.Count - 1
            If GetItemString(cmbFormula, i) = cmbFormula.Text Then
                f = True
                Exit For
            End If
        Next i

        If Not f Then
            cmbFormula.Items.Add(cmbFormula.Text)
        End If

        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next


    End Sub
    ''' <summary>
    ''' The combos are filled before the Registered check, so the watchlist and reset combos are
    ''' populated in both modes.
    ''' </summary>
    Private Sub frmSetupWatchIndex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        FillCombos()

        If Registered Then
            ' Up to eleven saved formulas, WatchFormula0 to WatchFormula10, are loaded, and empty
            ' slots are skipped.
            For i = 0 To 10
                If cSettings.sGet("WatchFormula" & CStr(i), "") <> "" Then
                    cmbFormula.Items.Add(cSettings.sGet("WatchFormula" & CStr(i), ""))
                End If
            Next i

            ' Two sample formulas are offered when no history was saved.
            If cmbFormula.Items.Count = 0 Then
                cmbFormula.Items.Add("RecordCount < 15")
                cmbFormula.Items.Add("MAVol < 10000 and Close < .05")
            End If

            ' The active formula is restored from its own key, separate from the numbered history
            ' slots.
            cmbFormula.Text = cSettings.sGet("WatchFormula", "MAVol < 10000 and Close < .05")
        Else
            ' Unregistered users lose the scan tab, the move frame and the indexes menu, whose
            ' image is replaced.
            frameMoveIntoWatch.Visible = False
            TabControl1.TabPages.Remove(TabScan)
            IndexesToolStripMenuItem.Enabled = False
            IndexesToolStripMenuItem.Image = My.Resources.Pro
        End If

    End Sub
    Private Sub frmSetupWatchIndex_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel is read and written back unchanged, so closing is never prevented here.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Formulas are saved only for closes started by the user, not for other close reasons.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ExitForm()
        End If

        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' Hides the form after saving the formula history, and only Registered users have formulas
    ''' saved.
    ''' </summary>
    Private Sub ExitForm()

        If Registered Then
            StoreWatchFormula()
            SaveWatchFormula()
        End If

        Me.Hide()
        cDelay.DoEvents()

    End Sub
    ''' <summary>
    ''' Saves the active formula plus eleven history slots. Slots past the last item are written
    ''' empty so deleted formulas do not reload. For example, three items fill slots 0 to 2 and
    ''' empty slots 3 to 10. Items beyond the eleventh are not saved.
    ''' </summary>
    Private Sub SaveWatchFormula()

        On Error GoTo L0

        Dim i As Integer

        'Save Watch Formulae
        cSettings.sSet("WatchFormula", cmbFormula.Text)

        For i = 0 To 10
            If i < cmbFormula.Items.Count Then
                cSettings.sSet("WatchFormula" & CStr(i), GetItemString(cmbFormula, i))
            Else
                cSettings.sSet("WatchFormula" & CStr(i), "")
            End If
        Next i

        Exit Sub

L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Relays the rebuild's Finished event to the shared Finished handler, which re-enables
    ''' controls and resets the status strip.
    ''' </summary>
    Private Sub RIND_Finished(ByVal Cancelled As Boolean) Handles RIND.Finished
        Finished(Cancelled)
    End Sub
    Private Sub cmdClearBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearBox.Click
        txtTickers.Text = ""
    End Sub
    ''' <summary>
    ''' Reads "ticker,ID" lines. Lines with fewer than two fields are skipped. A watchlist ID not
    ''' yet in cWLs is created with the title "Watch n", where n is the ID. With ClearFirst, every
    ''' company's watchlists are emptied before reading.
    ''' </summary>
    Private Sub ImportWatchlists(ClearFirst As Boolean)

        On Error GoTo L0

        Dim cC As New clsCompany
        Dim sTicker As String
        Dim iWL As Integer
        Dim iFile As Integer
        Dim tA() As String
        Dim sFile As String
        Dim newList As Boolean

        Dim wl As clsWatchListItem

        sFile = cFileSel.AskForFilename("Choose a CSV or TXT file", DATAPATH, "*.CSV;*.TXT")
        If sFile = "" Then Exit Sub

        If ClearFirst Then
            For Each cC In cCo
                cC.ClearWatchLists()
            Next
        End If

        iFile = FreeFile()
        FileOpen(iFile, sFile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        While Not EOF(iFile)
            ' LineInput reads a whole line and Split breaks it at commas; only the first two
            ' fields are used.
            tA = Split(LineInput(iFile), ",")
            If UBound(tA) > 0 Then
                sTicker = Trim(tA(0))
                iWL = CInt(Val(tA(1)))
                If Not cWLs.Contains(CInt(iWL)) Then
                    newList = True
                    wl = New clsWatchListItem("Watch " & iWL, iWL)
                    cWLs.UpdateWL(wl)
                End If
            Else
                sTicker = ""
                iWL = 0
            End If

            If sTicker <> "" Then
                ' When consecutive lines share a ticker, the company already found is reused. This
                ' matches ExportWatchlists, which writes each company's lines together.
                If UCase(sTicker) <> UCase(cC.StockCode) Then
                    cC = cCo.CompanyOrNothing(sTicker)
                    If cC Is Nothing Then cC = New clsCompany
                End If
                'make watchlist flag = true for iWL
                cC.AddToWatchByID(iWL)

            End If
        End While
        FileClose(iFile)
        ' Companies are saved only if something changed, and watchlists only if a new list was
        ' created during the import.
        If cCo.Dirty Then
            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        End If

        If newList Then
            cWLs.SaveWatchlists()
        End If
        MsgBox("Watchlists imported")

        Exit Sub

L0:
        ' iFile stays 0 until FreeFile assigns it, so the file is closed only if it was opened.
        If iFile <> 0 Then
            FileClose(iFile)
        End If
        NormalMouse()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")

    End Sub
    Private Sub ImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem.Click
        ' Replaces all current watchlist membership with the file's contents.
        ImportWatchlists(True)
    End Sub
    Private Sub ImportPreservingCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPreservingCurrentToolStripMenuItem.Click
        ' Merges the file's watchlist membership into the current flags.
        ImportWatchlists(False)
    End Sub
    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ExportWatchlists()
    End Sub
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

        EditWatchlists()

    End Sub
    Private Sub EdiutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EdiutToolStripMenuItem.Click
        EditIndexes()
    End Sub
    Private Sub RebuildToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RebuildToolStripMenuItem.Click
        RebuildIndexes()
    End Sub
    Private Sub EditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem1.Click
        ' The combos are refilled only when the rename reports a change.
        If RenameRatings() Then
            FillCombos()
        End If
    End Sub
    Private Sub ExportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem1.Click

        ExportIndexes()

    End Sub
    Private Sub ImportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem1.Click
        ' Clears every index flag before importing from the file.
        ImportIndexes(True)
    End Sub
    Private Sub ImportPreserveCurrentValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPreserveCurrentValuesToolStripMenuItem.Click
        ' Keeps existing index flags and adds the ones from the file.
        ImportIndexes(False)
    End Sub
    ''' <summary>
    ''' Serves both the local loops and the rebuild object's Progress event. Maximum is left
    ''' unchanged when the total is 0. Exceptions from setting the bar, such as a value outside its
    ''' range, are swallowed so that the status text still updates.
    ''' </summary>
    Private Sub Progress(StatusString As String, CurrentCount As Integer, TotalCount As Integer) Handles RIND.Progress
        Try
            tssProgress.Minimum = 0
            If TotalCount > 0 Then
                tssProgress.Maximum = TotalCount
            End If
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try

        tssStatus.Text = StatusString

        ' Gives the UI a chance to repaint and respond during long loops.
        cDelay.RegularDoEvents()
    End Sub
    ''' <summary>
    ''' Ends a process for both local work and the rebuild: controls come back, the progress bar is
    ''' hidden and the second status panel is cleared.
    ''' </summary>
    Private Sub Finished(Cancelled As Boolean)
        EnableControls()
        tssProgress.Visible = False
        If Cancelled Then
            tssStatus.Text = "Cancelled"
        Else
            tssStatus.Text = "Finished"
        End If

        tssStatus2.Text = ""

    End Sub
    ''' <summary>
    ''' Starts a process by disabling buttons and showing the progress bar; Finished undoes both.
    ''' </summary>
    Private Sub Started()
        DisableControls()
        tssProgress.Visible = True
        tssStatus.Text = "Started"
    End Sub
    Private Sub RIND_Started() Handles RIND.Started
        Started()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ExitForm()
    End Sub
End Class
