' Runs bulk maintenance over the global company list cCo and its price databases: it deletes
' prices in a time range, on a date or before a date, erases price files whose ticker is unknown
' or deleted, and removes companies with no prices. Each operation raises Started, then Progress
' per company or file, then Finished, so one listener can drive a progress display. Several
' methods log an error and resume at the next statement, so one failing company does not stop the
' loop. Reindex runs a clsReindex instance on a background thread and relays its progress.
Option Strict Off
Option Explicit On
Imports System.Collections.ObjectModel
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Friend Class clsPriceCleanup
    Public Event Started()
    Public Event Finished()
    Public Event Cancelled() ' Not used - but leave just in case
    Public Event Progress(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)
    ''' <summary>
    ''' Declared WithEvents so that the Progress events of this instance reach cReindex_Progress and
    ''' are passed on as this class's Progress.
    ''' </summary>
    Dim WithEvents cReindex As New clsReindex

    Public Sub DeleteBetweenTimes(ByVal StartTime As Date, ByVal EndTime As Date)
        On Error GoTo Error_Handler
        Dim cIDB As New clsIntradayDB
        Dim CurrentCount As Integer
        Dim Number As Integer

        Number = cCo.Count
        RaiseEvent Started()

        For Each cc As clsCompany In cCo
            CurrentCount = CurrentCount + 1
            RaiseEvent Progress("Cleaning " & cc.StockCode, CurrentCount, Number)
            cIDB.DeleteBetweenTimes(cc.StockCode, StartTime, EndTime)
            cDelay.RegularDoEvents()
        Next
        RaiseEvent Finished()

        Exit Sub
Error_Handler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        ' Resume Next continues after the failing statement, so a failed delete for one company
        ' still moves on to the next company.
        Resume Next
    End Sub
    Public Sub DeleteBDBOrphans(ByVal DataPath As String)
        On Error GoTo Error_Handler

        Dim sFile As String
        Dim Files As New clsCollection(Of String)
        Dim sCode As String
        Dim CurrentCount As Integer
        Dim Number As Integer

        RaiseEvent Started()

        cFile.FillFiles(DataPath, "*.fcp", Files)
        Number = Files.Count()
        For Each sFile In Files
            CurrentCount = CurrentCount + 1
            ' The collected names are joined with DataPath here because EraseFile needs the full
            ' path.
            sFile = System.IO.Path.Combine(DataPath, sFile)
            ' Replace removes every "Data_" occurrence from the bare file name, so a name of
            ' "Data_ABC" yields the ticker "ABC".
            sCode = Replace(cFile.FileOnly(cFile.FileWithoutExt(sFile)), "Data_", "")
            ' OrElse short-circuits, so cCo(sCode) is only indexed once the ticker is known to
            ' exist.
            If Not cCo.TickerExists(sCode) OrElse cCo(sCode).Deleted Then
                cFile.EraseFile(sFile)
                ' Progress is raised only for erased files, so CurrentCount can jump between
                ' reports.
                RaiseEvent Progress("Clearing " & sCode, CurrentCount, Number)
            End If
        Next

        RaiseEvent Finished()

        Exit Sub
' There is no Resume here, so one error ends the scan and Finished is not raised.
Error_Handler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    End Sub
    Public Sub DelCompWithoutPrices()
        On Error GoTo Error_Handler
        Dim cIDB As New clsIntradayDB
        Dim cEOD As New clsEODDB

        Dim CurrentCount As Integer
        Dim sKey As String
        Dim Number As Integer

        ' Choosing Cancel skips the deletion, but the Dirty check and Finished below still run.
        If MsgBox("This will erase ALL companies without any EOD or Intraday prices.  Are you sure?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

            RaiseEvent Started()

            Number = cCo.Count
            For Each cc As clsCompany In cCo
                CurrentCount = CurrentCount + 1
                sKey = cc.Ticker
                cEOD.LoadPriceFile(sKey)
                ' The intraday file is loaded only when EOD has no prices. A company is marked
                ' deleted only when both counts are zero.
                If cEOD.Count = 0 Then
                    cIDB.LoadPriceFile(sKey)
                    If cIDB.Count = 0 Then
                        cc.Deleted = True
                        RaiseEvent Progress(sKey, CurrentCount, Number)
                    End If
                End If
            Next
            cCo.DeleteAllWithNegRating()
        End If

        ' This runs whether or not the user confirmed, so any earlier unsaved change to cCo is
        ' also written.
        If cCo.Dirty Then
            RaiseEvent Progress("Writing database", 1, 1)
            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        End If

        RaiseEvent Finished()

        Exit Sub
Error_Handler:
        ' Finished is raised before the error is shown, so listeners can close their progress
        ' display.
        RaiseEvent Finished()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Public Sub WipeOrphanPrices()
        On Error GoTo Error_Handler
        Dim cBDB As New clsEODDB
        Dim cBDBI As New clsIntradayDB
        Dim StartFolder, DataPath As String

        Dim NumCount, CurrentCount As Integer

        ' Loop through starting sub folders
        RaiseEvent Started()

        ' Folders are walked from "0", with NextLetter giving each next folder until it returns
        ' "". Each DeleteBDBOrphans call raises its own Started and Finished inside this outer
        ' pair.
        StartFolder = "0"
        Do Until StartFolder = ""
            DataPath = cBDB.BuildPath(StartFolder)
            DeleteBDBOrphans(DataPath)

            DataPath = cBDBI.BuildPath(StartFolder)
            DeleteBDBOrphans(DataPath)

            StartFolder = cBDB.NextLetter(StartFolder)
        Loop

        RaiseEvent Finished()
        Exit Sub
Error_Handler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Returns True unless an error occurs. The handler then sets False but resumes, so later
    ''' companies are still processed.
    ''' </summary>
    Public Function DeletePricesOn(sDate As Date, ByVal Intraday As Boolean) As Boolean
        On Error GoTo Error_Handler
        Dim c As clsCompany
        Dim sKey As String
        Dim coll As New Collection
        Dim X As New Collection

        Dim currentCount As Integer
        Dim Number As Integer

        Dim BDB As clsPriceDB

        If Intraday Then
            BDB = New clsIntradayDB
        Else
            BDB = New clsEODDB
        End If

        cSubs.BusyMouse()
        RaiseEvent Started()
        DeletePricesOn = True

        Number = cCo.Count
        ' Do loop
        For Each c In cCo
            ' Don't do any deleted companies
            If c.Deleted = False Then
                sKey = c.Ticker.Trim()
                currentCount = currentCount + 1
                RaiseEvent Progress("Cleaning data from " & sKey, currentCount, Number)
                ' Delete price for date
                If BDB.DeletePriceOn(sKey, sDate) Then
                    ' If the company needs to be optimzed, add it the collection to be optimized
                    coll.Add(sKey)
                End If
            End If
        Next c
        cSubs.NormalMouse()

        BDB = Nothing

        RaiseEvent Finished()

        Exit Function
Error_Handler:
        DeletePricesOn = False

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Function

    Public Sub DeletePricesBefore(ByVal Killdate As String, ByVal Intraday As Boolean)
        On Error GoTo Error_Handler
        Dim ckil As Date
        Dim c As clsCompany
        Dim sKey As String
        Dim CurrentCount As Integer
        Dim BDB As clsPriceDB

        If Intraday Then
            BDB = New clsIntradayDB
        Else
            BDB = New clsEODDB
        End If

        ' DateValue parses the string using the current culture. If it fails, the handler resumes
        ' and ckil keeps the default Date value.
        ckil = DateValue(Killdate)
        Dim Number As Integer = cCo.Count

        RaiseEvent Started()

        ' CurrentCount counts deleted companies too, so progress reaches Number even though those
        ' companies are skipped.
        For Each c In cCo
            CurrentCount = CurrentCount + 1
            If Not c.Deleted Then
                sKey = Trim(c.Ticker)
                RaiseEvent Progress("Checking " & sKey, CurrentCount, Number)
                BDB.DeletePricesBefore(sKey, ckil)
            End If
        Next c

        RaiseEvent Finished()

        Exit Sub
Error_Handler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
    Public Sub Reindex()

        Dim BG As New System.ComponentModel.BackgroundWorker
        AddHandler BG.DoWork, AddressOf BGRun_DoWork
        AddHandler BG.RunWorkerCompleted, AddressOf BGRun_RunWorkerCompleted

        BG.WorkerReportsProgress = True
        ' RunWorkerAsync returns at once, so Reindex returns before the work is done.
        BG.RunWorkerAsync()    ' Start BGRun_DoWork on another thread
    End Sub

    ''' <summary>
    ''' Raised on the worker thread while cReindex runs, so handlers of Progress must not touch UI
    ''' controls directly.
    ''' </summary>
    Private Sub cReindex_Progress(ProgressString As String, CurrentCount As Integer, TotalCount As Integer) Handles cReindex.Progress
        RaiseEvent Progress(ProgressString, CurrentCount, TotalCount)
    End Sub

    Private Sub BGRun_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Started is raised on the worker thread, not on the caller's thread.
        RaiseEvent Started()
        cReindex.Reindex("")
    End Sub

    ''' <summary>
    ''' Finished is raised whether DoWork ended normally or with an exception, since e.Error is not
    ''' inspected.
    ''' </summary>
    Private Sub BGRun_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        RaiseEvent Finished()
    End Sub
End Class
