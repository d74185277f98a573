' Handles the company details form's menu commands, ticker stepping, holdings display and
' watchlist checklist. The Prev and Next buttons call FindRecordInAll, which finds CurrentCode in
' a 1-based ticker collection and steps one place with wraparound. It then saves the open record,
' switches CurrentCode, reloads the form and recalculates. Work that the owning code must do is
' passed back by raising events such as ClosedForm, ShowTrans, ShowListView and EditWatchLists.
' Failures are logged through cLog rather than shown, except in the file import, which reports
' them as a minor error.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports FCharts2.modGlobalsWatchList
Imports LibLorbeto.SJFile
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

Partial Friend Class frmCompanyDetails
    Inherits System.Windows.Forms.Form

#Region "Data"
    ''' <summary>
    ''' Handler signatures for the notifications this form raises to its owner; only ShowTrans
    ''' carries data, the ticker whose transactions should be shown.
    ''' </summary>
    Public Delegate Sub ApplyChangesEventHandler()
    Public Delegate Sub ClosedFormEventHandler()
    Public Delegate Sub EditWatchListsEventHandler()
    Public Delegate Sub ShowListViewEventHandler()
    Public Delegate Sub ShowTransEventHandler(ByVal Ticker As String)

#End Region

#Region "Navigation"
    ''' <summary>
    ''' Works like FindRecordInAll but steps through cHeldTickers, so only tickers in the holdings
    ''' are visited.
    ''' </summary>
    Private Sub FindHolding(ByVal MoveNext As Boolean)

        '--------------------------------------------------------
        'finds current code in the held tickers, then inc or dec
        'to get to the following one and load it.
        'this version checks against the holdings
        '--------------------------------------------------------
        On Error GoTo style_errors

        Dim idx As Integer
        Dim CurIndex As Integer
        Dim NewCode As String
        Dim ok As Boolean

        ' Tickers are indexed from 1 and IndexOfTicker gives -1 when the code is absent; the exit
        ' needs both an absent code and at most one ticker.
        idx = cHeldTickers.IndexOfTicker(CurrentCode)
        If idx = -1 And cHeldTickers.TickerCount <= 1 Then
            Exit Sub
        End If

        'inc or dec one step
        NewCode = ""
        CurIndex = idx
        Do
            If MoveNext Then
                CurIndex = CurIndex + 1
                If CurIndex > cHeldTickers.TickerCount Or CurIndex < 1 Then
                    CurIndex = 1
                End If
            Else
                CurIndex = CurIndex - 1
                If CurIndex < 1 Then
                    CurIndex = cHeldTickers.TickerCount
                End If
            End If
            ' The first index that differs from the start ends the loop, so it normally runs once.
            ' If there is one ticker and it is the current one, the index wraps back to itself,
            ' the loop ends and ok stays False.
            If CurIndex <> idx Then
                NewCode = Trim(cHeldTickers(CurIndex))
                ok = True
                Exit Do
            End If
        Loop Until CurIndex = idx 'gone through all of them

        'change them over
        If ok Then
            ' SaveDetails runs before CurrentCode changes so pending edits are written to the
            ' company being left, not the one being loaded.
            cSubs.BusyMouse()
            SaveDetails()
            CurrentCode = NewCode
            CompanyRecordToForm()
            RecalcFields()
            cSubs.NormalMouse()
        End If

        Exit Sub
' Resume Next continues after the failing statement, so an error in SaveDetails is logged but the
' switch to the new ticker still goes ahead.
style_errors:
        'if a problem store it
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Steps to the neighbouring ticker in cAllTickers. With 3 tickers and the current at 3, moving
    ''' next gives 4, which wraps to 1. An absent code (-1) moves next to 0, then 1; moving back it
    ''' goes to -2, which wraps to the last ticker.
    ''' </summary>
    Private Sub FindRecordInAll(ByVal MoveNext As Boolean)

        '--------------------------------------------------------
        'finds current code in all tickers, then inc or dec
        'to get to the following one and load it.
        '--------------------------------------------------------
        On Error GoTo style_errors

        Dim idx As Integer
        Dim CurIndex As Integer
        Dim NewCode As String
        Dim ok As Boolean

        idx = cAllTickers.IndexOfTicker(CurrentCode)
        If idx = -1 And cAllTickers.TickerCount <= 1 Then
            Exit Sub
        End If

        'inc or dec one step
        NewCode = ""
        CurIndex = idx
        Do
            If MoveNext Then
                CurIndex = CurIndex + 1
                If CurIndex > cAllTickers.TickerCount Or CurIndex < 1 Then
                    CurIndex = 1
                End If
            Else
                CurIndex = CurIndex - 1
                If CurIndex < 1 Then
                    CurIndex = cAllTickers.TickerCount
                End If
            End If
            If CurIndex <> idx Then
                NewCode = Trim(cAllTickers(CurIndex))
                ok = True
                Exit Do
            End If
        Loop Until CurIndex = idx 'gone through all of them

        'change them over
        If ok Then
            cSubs.BusyMouse()
            SaveDetails()
            CurrentCode = NewCode
            CompanyRecordToForm()
            RecalcFields()
            cSubs.NormalMouse()
        End If

        Exit Sub
style_errors:
        'if a problem store it
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' The window layout is stored under "CompanyView" and the form is hidden rather than closed.
    ''' Pending messages are pumped so the hide takes effect before the owner is told through
    ''' ClosedForm.
    ''' </summary>
    Private Sub ExitForm()
        cProgramSettingsW.StoreWindowSettings("CompanyView", Me)
        Me.Hide()
        cDelay.DoEvents()
        RaiseEvent ClosedForm()
    End Sub
    Private Sub ShowHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHelpToolStripMenuItem.Click
        cHelp.ShowHelp("EditCo")
    End Sub

    Private Sub ImportFilesForSelectedCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImportFiles.Click


        Try
            Dim sFileName As String
            Dim sPath As String
            ' The last used import folder is remembered, falling back to DATAPATH when it no
            ' longer exists.
            sPath = cSettings.sGet("SINGLEIMPORTPATH", DATAPATH)
            If Not cFile.FolderExists(sPath) Then sPath = DATAPATH
            sFileName = cFileSel.AskForFilename("Choose a file to import", sPath, "*.TXT;*.ALL;*.CSV;*.FC;*.CSF")
            If sFileName <> "" Then
                NewImp = New clsImportPrices()
                If cFile.FileExists(sFileName) Then
                    ' The folder is remembered only when the chosen file exists, so a bad name
                    ' does not overwrite the saved path.
                    sPath = cFile.PathOnly(sFileName)
                    cSettings.sSet("SINGLEIMPORTPATH", sPath)
                    NewImp.SingleImport(sFileName)
                End If
            Else
                MsgBox("You must select a file to import.")
            End If

        Catch ex As Exception
            cLog.ShowMinorError(ex, MethodBase.GetCurrentMethod, False)
        End Try
    End Sub

    Private Sub ListViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmListView.Click
        ' The list view is only requested when Registered is set; otherwise the click does
        ' nothing.
        If Registered Then RaiseEvent ShowListView()
    End Sub

    Private Sub SectorListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSectorList.Click
        'sectors add/edit form
        Try
            If Registered Then
                ' The sectors editor is modal, and it is disposed once it returns.
                Dim frmX As frmSectors = New frmSectors()
                frmX.ShowDialog()
                frmX.Dispose()
            End If
        Catch ex As Exception
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

#Region "Watchlists"

    Private Sub ListWatch_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListWatch.SelectedIndexChanged

    End Sub

    Private Sub cmdEditWatchlists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditWatchlists.Click
        RaiseEvent EditWatchLists()
    End Sub
#End Region

#Region "Transctions and Holdings"

    Private Sub ExportTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExportTransactions.Click
        Try
            cTranImpExp.ExportTransactions(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub ImportTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImportTransactions.Click
        Try
            cTranImpExp.ImportTransactions()
            ' After an import, the owner is asked to show transactions for the current ticker so
            ' the imported rows can be seen.
            RaiseEvent ShowTrans(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub DisplayHoldingQty()
        Dim ThisCo As clsCompany

        Try
            'display holdings qty first/second field
            ThisCo = cCo.CompanyByCode(CurrentCode)
            ' The checkbox picks between the stored holding figures and the Auto ones. Total paid
            ' is rounded to 2 places, so 1234.567 shows as 1234.57.
            If Not chkAutoCopyToHoldings.Checked Then
                txtTotalHolding.Text = ThisCo.QtyHeld
                txtTotalPaid.Text = Math.Round(ThisCo.TotalPaid, 2)
            Else
                txtTotalHolding.Text = ThisCo.AutoQtyHeld
                txtTotalPaid.Text = Math.Round(ThisCo.AutoTotalPaid, 2)
            End If


        Catch ex As Exception
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Private Sub TransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTransactions.Click
        RaiseEvent ShowTrans(CurrentCode)
    End Sub
    ''' <summary>
    ''' Returns 0 for an empty ticker or on any error. A LastClose of 0 is taken as not yet loaded,
    ''' so the last price is read into the company and then read again; it can still be 0 if nothing
    ''' was found.
    ''' </summary>
    Private Function ReadLastClose(ByVal Ticker As String) As Double
        Try
            If Ticker = "" Then
                ReadLastClose = 0
            Else
                If cCo.CompanyByCode(Ticker).LastClose = 0 Then
                    ReadLastPriceIntoCompany(Ticker)
                End If
                ReadLastClose = cCo.CompanyByCode(Ticker).LastClose
            End If
        Catch ex As Exception
            ReadLastClose = 0
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try

    End Function

    Private Sub Frame3_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Frame3.Enter

    End Sub

#End Region

#Region "Auto Holdings"

    Private Sub _lblExDivDate_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExDivDate1.Click

    End Sub
#End Region

#Region "Fill Watchlists"
    ''' <summary>
    ''' An empty CurrentCode is logged and the list is left unchanged. Otherwise the list is rebuilt
    ''' with one entry per watchlist whose ID is above 0, ticked when the current company belongs to
    ''' it.
    ''' </summary>
    Public Sub FillWL()
        'Fill Listwatch with the watchlists sets the items listbox
        Dim i As clsWatchListItem
        Dim ThisCo As clsCompany

        If CurrentCode = "" Then
            cLog.AddAction("Currentcode is empty", MethodBase.GetCurrentMethod)
            Exit Sub
        End If

        Try
            ThisCo = cCo.CompanyByCode(CurrentCode)
            ListWatch.Items.Clear()
            For Each i In cWLs
                If i.ID > 0 Then
                    ListWatch.Items.Add(i, ThisCo.InWatchByID(i.ID))
                End If
            Next i
        Catch ex As Exception
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try
    End Sub
#End Region

#Region "Next and Prev Support"
    ''' <summary>
    ''' Prev and Next step through all tickers, not just held ones.
    ''' </summary>
    Private Sub cmdPrevTicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevTicker.Click
        FindRecordInAll(False)
    End Sub
    Private Sub cmdNextTicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextTicker.Click
        FindRecordInAll(True)
    End Sub
#End Region


End Class
