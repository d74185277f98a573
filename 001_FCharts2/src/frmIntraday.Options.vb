' Handles the option controls of the intraday form: choosing a feed shows that feed's settings
' panel, the EOD checkbox sets a shared flag, and two buttons backfill prices from a local
' Quotetracker server, for one ticker or for every ticker it lists. Both backfill handlers stop
' early while QTConnected is set. They pause a running collection timer, restore the buttons and
' cursor when done, and resume collection only if it had been running. ExitForm saves the
' settings, stops an active feed and hides the form. Most handlers log errors through cLog and
' carry on at the next statement.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    Public WithEvents cmbWL As System.Windows.Forms.ComboBox

    Private WithEvents QTImport As clsImportQT

    Private n As Single
    Private m_LastFiftyth, m_lastDisplay As Single

    Private Sub chkPad1MinCharts_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo L0
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub chkUpdateEOD_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUpdateEOD.CheckStateChanged
        On Error GoTo L0
        ' QTUpdateEOD follows the checkbox state, and ExitForm saves it to the settings store.
        If chkUpdateEOD.Checked Then
            QTUpdateEOD = True
        Else
            QTUpdateEOD = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmbFeed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFeed.SelectedIndexChanged
        On Error GoTo L0
        ' If no clsFeedItem is selected, this line raises an error. The error is logged and
        ' CurrentFeed keeps its old value, but the panels below are still hidden.
        CurrentFeed = CType(cmbFeed.SelectedItem, clsFeedItem).FeedIndex
        ' Every panel is hidden first, so at most one is visible afterwards. A feed index with no
        ' Case below, such as 0, leaves all panels hidden.
        FileFeedFrame.Visible = False
        QT.Visible = False
        MKT.Visible = False
        Netquote.Visible = False
        DDE.Visible = False
        Excel.Visible = False
        QCollect.Visible = False
        IB.Visible = False
        Select Case CurrentFeed
            Case 1
                QT.Visible = True
            Case 5
                QCollect.Visible = True
            Case 4
                DDE.Visible = True
            Case 6
                IB.Visible = True
            Case 3
                Excel.Visible = True
            Case 7
                FileFeedFrame.Visible = True
        End Select
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmbXLFiles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbXLFiles.SelectedIndexChanged
        FillXLSheetCombo()
    End Sub

    Private Sub ExitForm()
        On Error GoTo L0
        ' A nonzero CurrentFeed means a feed is active, so it is stopped through the Stop button's
        ' own click handler before the settings are saved.
        If CurrentFeed <> 0 Then
            cmdStop.PerformClick()
        End If
        cSettings.sSet("SubtractIntradayVol", SubtractIntradayVolume)
        ' The saved feed comes from the combo's selected item, not from CurrentFeed.
        cSettings.sSet("CurrentFeed", CType(cmbFeed.SelectedItem, clsFeedItem).FeedIndex)
        cSettings.sSet("QTUpdateEOD", QTUpdateEOD)
        Me.Hide()
        ' Lets queued window messages run so the hidden form is repainted before the files are
        ' cleaned up.
        cDelay.DoEvents()
        CleanUpQTFiles()
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdQTBackfillSingle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQTBackfillSingle.Click
        Dim bWasCollecting As Boolean
        On Error GoTo L0
        ReadSharedSettings()
        Dim lCount As Integer
        Dim sTicker As String = Trim(txtQTTicker.Text)
        If sTicker = "" Then
            MsgBox("Please enter a ticker", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' A backfill will not start while the form is already reading from Quotetracker.
        If QTConnected Then
            tssStatus.Text = "Already reading from Quotetracker"
            cDelay.DoEvents()
            Exit Sub
        End If
        ' Timed collection is paused for the length of the backfill. bWasCollecting records
        ' whether it was running, so only a collection that was paused here is resumed.
        If TimerCollect.Enabled Then
            bWasCollecting = True
            PauseCollect()
        End If
        ' GetOffset returns an OLE Automation serial date. For example, 45000.5 converts to noon
        ' on that day, and the backfill starts from there.
        Dim dStart As Date = Date.FromOADate(GetOffset())
        cSubs.BusyMouse()
        cmdQTBackfillSingle.Enabled = False
        ' QTBackfill returns how many prices it added, and that count is used for the status
        ' message.
        lCount = QTBackfill(dStart, sTicker)
        If lCount = 0 Then
            tssStatus.Text = "Backfill complete, no prices found"
        Else
            tssStatus.Text = "Backfill complete, " & CStr(lCount) & " prices added"
            cLog.AddDebug("Backfill complete, " & CStr(lCount) & " prices added")
        End If
        cDelay.DoEvents()
        cmdQTBackfillSingle.Enabled = True
        cSubs.NormalMouse()
        If bWasCollecting Then
            ResumeCollect(False)
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdQTBackfillAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQTBackfillAll.Click
        Dim lTotal As Integer
        Dim bWasCollecting As Boolean
        On Error GoTo L0
        ReadSharedSettings()
        If QTConnected Then
            tssStatus.Text = "Already reading from Quotetracker"
            cDelay.DoEvents()
            Exit Sub
        End If
        If TimerCollect.Enabled Then
            bWasCollecting = True
            PauseCollect()
        End If
        Dim i As Integer
        Dim sResult As String, sURL As String
        Dim lUpper As Integer
        Dim asTickers() As String
        Dim dStart As Date = Date.FromOADate(GetOffset())
        cSubs.BusyMouse()
        sURL = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?EnumSymbols"
        cLog.AddDebug("Reading ticker list for QT backfill")
        sResult = cQT.DownloadToString(sURL)
        ' The server's reply must begin with "OK". Any other reply counts as a failed connection,
        ' and a paused collection is resumed before leaving.
        If Not sResult.StartsWith("OK") Then
            tssStatus.Text = "Failed to connect to Quotetracker"
            cSubs.NormalMouse()
            cDelay.DoEvents()
            If bWasCollecting Then ResumeCollect(False)
            Exit Sub
        End If
        cmdQTBackfillAll.Enabled = False
        cmdQTBackfillSingle.Enabled = False
        ' Drops the status line. For example, "OK" & vbLf & "MSFT,IBM" becomes "MSFT,IBM". Split
        ' then gives two tickers, and UBound returns 1.
        sResult = Mid(sResult, InStr(sResult, vbLf) + 1)
        asTickers = Split(sResult, ",")
        lUpper = UBound(asTickers)
        cLog.AddDebug(CStr(lUpper) & " tickers")
        For i = 0 To lUpper
            ' Each ticker is backfilled from the same start date, and the counts of added prices
            ' are summed for the final status.
            lTotal += QTBackfill(dStart, asTickers(i))
        Next
        tssStatus.Text = "Backfill complete, " & CStr(lTotal) & " prices added"
        cLog.AddDebug("Backfill complete, " & CStr(lTotal) & " prices added")
        cDelay.DoEvents()
        cmdQTBackfillAll.Enabled = True
        cmdQTBackfillSingle.Enabled = True
        cSubs.NormalMouse()
        If bWasCollecting Then
            ResumeCollect(False)
        End If
        Exit Sub
L0:
        ' Error 23575 is treated as a user cancel. It shows the cancel status, enables the buttons,
        ' resumes a paused collection and ends the handler instead of resuming at the next statement.
        If Err.Number = 23575 Then
            tssStatus.Text = "Cancelled by user"
            cmdQTBackfillAll.Enabled = True
            cmdQTBackfillSingle.Enabled = True
            cSubs.NormalMouse()
            If bWasCollecting Then ResumeCollect(False)
        Else
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
            Resume Next
        End If
    End Sub

End Class
