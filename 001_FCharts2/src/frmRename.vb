' Renames a stock code across the company list, the end-of-day and intraday price stores, and a
' stored second-stock setting. It works either on one pair typed into two text boxes or on many
' pairs read from a comma-separated text file. Both paths go through RenameStock, which updates
' the company entry, merges each price store from the old code into the new one, and erases the
' old price file when that merge raised no error. It then records the rename in settings and
' raises ChangedTicker. Errors inside RenameStock are shown and mark the merge as failed, then
' execution resumes at the next statement, so later steps still run.
Imports LibLorbeto.SJFile

Imports LibLorbetoWin.cSubs
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin.clsProgress
Imports LibLorbeto
Imports System.Reflection
Public Class frmRename
    ''' <summary>
    ''' Raised once per rename, with both codes already trimmed and upper-cased.
    ''' </summary>
    Public Event ChangedTicker(ByVal OldTicker As String, ByVal NewTicker As String)

    ''' <summary>
    ''' Draws merge progress into picStatus for PriceDB_Progress.
    ''' </summary>
    Private WithEvents cProgress As New LibLorbetoWin.clsProgress

    Private Sub cmdRenameCo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenameCo.Click
        On Error GoTo Err_Renamed

        ' Codes are lower-cased so the equality check below ignores case: "ABC" and "abc" are
        ' rejected as the same code; RenameStock upper-cases them again.
        txtCode1.Text = LCase(Trim$(txtCode1.Text))
        txtCode2.Text = LCase(Trim$(txtCode2.Text))
        If txtCode1.Text = "" Then
            MsgBox("Please fill in the original code")
            Exit Sub
        End If
        If txtCode2.Text = "" Then
            MsgBox("Please fill in the new code")
            Exit Sub
        End If
        If txtCode1.Text = txtCode2.Text Then
            MsgBox("The two codes can't be the same")
            Exit Sub
        End If
        If MsgBox("This will rename '" & txtCode1.Text & "' price & company data to '" & txtCode2.Text & "'.  It will overwrite any existing company and prices with the same code, but will preserve prices with the same code and different dates.  Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        RenameStock(txtCode1.Text, txtCode2.Text)

        ' RenameStock already set this label, so this re-read shows the same value.
        lblLastRename.Text = "Last Rename: " & cSettings.sGet("LastRenamed", "None")
        lblStatus.Text = "Process complete"

        NormalMouse()
        Exit Sub
Err_Renamed:
        NormalMouse()
        modVar.cShowError.ShowErrObj(Err(), Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Private Sub cmdMultiRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiRename.Click
        On Error GoTo EH
        Dim myFilename As String
        Dim Path As String
        Dim Counter As Integer
        Dim tmp As String
        Dim OldTicker As String
        Dim NewTicker As String
        Dim Opened As Boolean

        ' Falls back to the data folder when no MULTI path has been saved.
        Path = cSettings.sGet("MULTIPATH", FCVar.DATAPATH)
        myFilename = cFileSel.AskForFilename("Choose your 'MULTI' file", Path, "*.TXT;*.CSV")
        If myFilename <> "" Then
            Counter = FreeFile()
            FileOpen(Counter, myFilename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Opened = True
            Do While Not EOF(Counter)
                tmp = LineInput(Counter)
                ' InStr returns the comma position, and any non-zero value counts as true; lines
                ' without a comma are skipped. For example "bhp , BHPX" gives OldTicker "BHP" and
                ' NewTicker "BHPX", while "ABC," gives an empty new code and is skipped.
                If InStr(tmp, ",") Then
                    OldTicker = UCase(Trim(Microsoft.VisualBasic.Left(tmp, InStr(tmp, ",") - 1)))
                    NewTicker = UCase(Trim(Mid(tmp, InStr(tmp, ",") + 1)))
                    If OldTicker <> NewTicker AndAlso NewTicker <> "" Then
                        RenameStock(OldTicker, NewTicker)
                    End If
                End If
            Loop
            FileClose(Counter)
        End If
        Exit Sub
EH:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        ' An error before the file is open, such as failing to open it, ends the sub once it has
        ' been logged.
        If Not Opened Then Exit Sub
        ' Once the file is open, the error is logged and the next statement runs, so one bad line
        ' doesn't stop the rest of the file.
        Resume Next
    End Sub

    Private Sub RenameStock(ByVal OldTicker As String, ByVal NewTicker As String)
        On Error GoTo Err_Renamed
        Dim MergeFailed As Boolean

        BusyMouse()
        picStatus.Visible = True
        lblStatus.Text = "Renaming " & OldTicker & " to " & NewTicker
        cDelay.DoEvents()
        OldTicker = UCase(Trim$(OldTicker))
        NewTicker = UCase(Trim$(NewTicker))

        ' If the old code exists, the company entry is renamed; if neither code exists, an empty
        ' entry is added for the new one; if only the new code exists, the company list is left as
        ' is.
        If FCVar.cCo.TickerExists(OldTicker) Then
            FCVar.cCo.ChangeTicker(OldTicker, NewTicker)
        ElseIf Not FCVar.cCo.TickerExists(NewTicker) Then
            FCVar.cCo.AddTicker(NewTicker)
        End If


        Dim EODDB As clsPriceDB = New clsEODDB()
        ' Only the end-of-day merge reports progress; the intraday store has no handler attached.
        AddHandler EODDB.Progress, AddressOf PriceDB_Progress
        ' Reset before each merge so a failure in one store does not stop the other store's old
        ' file from being erased.
        MergeFailed = False
        EODDB.MergeWithFile(OldTicker, NewTicker)
        If Not MergeFailed Then cFile.EraseFile(EODDB.PriceFileWithPath(OldTicker))

        Dim INTDB As clsPriceDB = New clsIntradayDB
        MergeFailed = False
        INTDB.MergeWithFile(OldTicker, NewTicker)
        If Not MergeFailed Then cFile.EraseFile(INTDB.PriceFileWithPath(OldTicker))

        If cText.StringsEqual(cSettings.sGet("SECONDSTOCKCODE", ""), OldTicker) Then
            cSettings.sSet("SECONDSTOCKCODE", NewTicker)
        End If

        ' Only the date part of the current time is stored.
        cSettings.sSet("LastRenamed", String.Concat(OldTicker, " to ", NewTicker, " on ", CStr(Now.Date)))
        lblLastRename.Text = "Last Rename: " & cSettings.sGet("LastRenamed", "None")
        RaiseEvent ChangedTicker(OldTicker, NewTicker)
        cDelay.DoEvents()
        NormalMouse()
        Exit Sub

' Resume Next returns to the statement after the failing one. After a failed merge that is the If
' Not MergeFailed check, so the old file is kept.
Err_Renamed:
        modVar.cShowError.ShowErrObj(Err(), Reflection.MethodBase.GetCurrentMethod, "index.htm")
        MergeFailed = True

        ' Re-enables the buttons and hides the status box before resuming.
        EnableControls()
        Resume Next

    End Sub

    Private Sub frmRename_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Limits both codes to 40 characters.
        txtCode1.MaxLength = 40
        txtCode2.MaxLength = 40

        lblLastRename.Text = "Last Rename: " & cSettings.sGet("LastRenamed", "None")
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form is hidden rather than closed, so the same instance can be shown again.
        Me.Hide()
        cDelay.DoEvents()
    End Sub


    Private Sub txtCode1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCode1.Click
        txtCode1.SelectAll()
    End Sub

    Private Sub txtCode2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCode2.Click
        txtCode2.SelectAll()
    End Sub

    Private Sub EnableControls()
        On Error GoTo ErrorHandler
        Dim ctl As Object

        ' ctl is Object, so Enabled is set late-bound without a cast; any control that errors is
        ' skipped by Resume Next.
        For Each ctl In Me.Controls
            If TypeOf ctl Is Button Then
                ctl.Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = True
            End If
        Next ctl

        picStatus.Visible = False
        lblStatus.Text = ""
        cDelay.DoEvents()
        Exit Sub

ErrorHandler:
        Resume Next

    End Sub

    Private Sub DisableControls()
        On Error GoTo ErrorHandler
        Dim ctl As Object

        For Each ctl In Me.Controls
            If TypeOf ctl Is Button Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = True
            End If
        Next ctl

        lblStatus.Text = ""
        cDelay.DoEvents()
        Exit Sub

' Logs each failure and carries on with the next control.
ErrorHandler:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub


    ''' <summary>
    ''' Signature matches the Progress event that RenameStock attaches with AddHandler; each call
    ''' shows the count and status text in picStatus.
    ''' </summary>
    Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        On Error GoTo ErrorHandler

        picStatus.Visible = True
        cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)
        Exit Sub

ErrorHandler:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
