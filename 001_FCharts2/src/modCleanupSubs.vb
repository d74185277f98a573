' Bulk maintenance routines for the in-memory company collection FCVar.cCo and the per-ticker
' price databases. The list-driven routines read tickers from autoexclude.txt or autoinclude.txt
' in the data folder, and they do nothing when that file is absent. The erase routines change
' every company in memory and then write the whole collection back to the company XML file. Price
' erasure deletes each company's intraday and end-of-day databases and then clears orphaned price
' data. ReadLastPriceIntoCompany copies the newest end-of-day close and date into companies and
' only marks the collection dirty.
Option Explicit On

Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.cSubs

Public Module modCleanupSubs

    Public Sub ClearExcluded()
        On Error GoTo ClearExcludedError
        Dim sFname As String
        Dim cList As clsCodeList

        sFname = IO.Path.Combine(FCVar.DATAPATH, "autoexclude.txt")
        If cFile.FileExists(sFname) Then
            cLog.AddAction("Running Auto-Exclude")
            BusyMouse()
            cList = New clsCodeList
            cList.LoadList(sFname)
            cList.DeleteAllInList()
            cList = Nothing
            NormalMouse()
        End If

        Exit Sub

ClearExcludedError:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Public Sub KeepRequiredOnly()
        On Error GoTo KeepRequiredOnly_Error

        Dim sFname As String
        Dim cList As clsCodeList

        sFname = IO.Path.Combine(FCVar.DATAPATH, "autoinclude.txt")
        If cFile.FileExists(sFname) Then
            cLog.AddAction("Deleting all tickers not in " & sFname)
            BusyMouse()
            cList = New clsCodeList
            cList.LoadList(sFname)
            cList.KeepAllInList()
            NormalMouse()
        End If

        Exit Sub

KeepRequiredOnly_Error:

        ' This handler restores the normal cursor because BusyMouse may already have run, and it
        ' returns without resuming.
        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        NormalMouse()

    End Sub

    Public Sub EraseAllTrans()
        Dim cCompany As clsCompany

        For Each cCompany In FCVar.cCo
            cCompany.colTrans.Clear()
            ' Holdings are recalculated as of today so they reflect the now-empty transaction list
            ' before the collection is saved.
            cCompany.RecalcHoldings(Now.Date)
        Next

        FCVar.CoDB.WriteDatabase(FCVar.cCo, FCVar.XML_COMPANY_FILENAME)

    End Sub

    Public Sub EraseAllCompanies()
        Dim cCompany As clsCompany

        For Each cCompany In FCVar.cCo
            ' Companies are flagged as deleted rather than removed, and the write below saves that
            ' flag.
            cCompany.Deleted = True
        Next

        FCVar.CoDB.WriteDatabase(FCVar.cCo, FCVar.XML_COMPANY_FILENAME)

    End Sub

    '==================================================================
    '- Function: EraseAllPrices
    ' Purpose:    Erase all price databases
    '==================================================================
    Public Sub EraseAllPrices()
        Dim cIntraday As New clsIntradayDB
        Dim cEoD As New clsEODDB

        Dim cCo As clsCompany
        Dim cPC As clsPriceCleanup

        For Each cCo In FCVar.cCo
            cIntraday.DeleteDB(cCo.StockCode)
            cEoD.DeleteDB(cCo.StockCode)
        Next

        cPC = New clsPriceCleanup
        ' Runs after the per-company deletes so that prices left for codes outside the collection
        ' are also cleared.
        cPC.WipeOrphanPrices()

    End Sub

    '==================================================================
    '- Function: EraseCompanyAndPrices
    ' Purpose:    Erase company from company database and remove its price databases
    '==================================================================
    Sub EraseCompanyAndPrices(ByVal StockCode As String)
        On Error GoTo EraseCompanyAndPrices_Error
        Dim cIntraday As New clsIntradayDB
        Dim cEoD As New clsEODDB

        ' A blank or whitespace-only code returns at once, and the code is normalised so that the
        ' company delete and the database deletes use the same form.
        If Trim(StockCode) = "" Then Exit Sub
        StockCode = CleanStockCode(StockCode)

        FCVar.cCo.DeleteNow(StockCode)

        cIntraday.DeleteDB(StockCode)
        cEoD.DeleteDB(StockCode)

        Exit Sub

EraseCompanyAndPrices_Error:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    Public Sub ReadLastPriceIntoCompany(Optional ByVal Ticker As String = "")
        Dim cPrice As clsPrice
        Dim cCo As clsCompany
        Dim cEodDb As clsEODDB

        cEodDb = New clsEODDB

        ' An empty ticker means every company, and a ticker not in the collection changes nothing.
        If Ticker <> "" Then
            cCo = FCVar.cCo(Ticker)
            If Not cCo Is Nothing Then
                cPrice = cEodDb.LatestPrice(Ticker)
                cCo.LastClose = cPrice.Close
                cCo.LastDate = cPrice.DateOfTrade
                FCVar.cCo.Dirty = True
            End If
        Else
            For Each cCo In FCVar.cCo
                cPrice = cEodDb.LatestPrice(cCo.StockCode)
                cCo.LastClose = cPrice.Close
                cCo.LastDate = cPrice.DateOfTrade
            Next
            FCVar.cCo.Dirty = True
        End If

    End Sub

End Module
