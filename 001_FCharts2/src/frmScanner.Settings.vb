' Keeps the scanner form's options and its scan run together. SaveSettings writes the checked
' watch lists, limits and two flags to cSettings. Button handlers check or clear every watch list
' and refill the limit boxes. The BackgroundWorker's DoWork and RunWorkerCompleted each hand a
' call back to the form's thread with Invoke, so SortIntoWatchLists and ScanFinished run there in
' that order. Clicks on tree nodes become ChangeMainChart events.
Imports LibLorbetoWin.Globals

Partial Public Class frmScanner
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ChangeMainChartEventHandler(ByVal Ticker As String)

    Public Delegate Sub ClosedFormEventHandler(ByVal DidScan As Boolean)
    Public Delegate Sub FinishedScanEventHandler()
    Public Delegate Sub ShowListViewEventHandler()
    Public Delegate Sub ShowChartEventHandler(ByVal Ticker As String)


    ''' <summary>
    ''' Saves the checked watch lists, the three market-cap limits and the two check boxes. A
    ''' limit box that does not hold a number leaves its saved limit unchanged.
    ''' </summary>
    Private Sub SaveSettings()
        Dim lngCounter As Integer


        ' Clearing the set before the loop rebuilds it from the current check state alone.
        cSettings.DeleteASet("ScanWatchID")

        For lngCounter = 0 To ListWatch.Items.Count - 1
            If ListWatch.GetItemChecked(lngCounter) = True Then
                ' Casting to Object makes id late-bound, so it is resolved on each item at run
                ' time.
                cSettings.AddToSet("ScanWatchID", CType(ListWatch.Items.Item(lngCounter), Object).id)
            End If
        Next

        ' IsNumeric lets through text such as "1,500,000". CLng rounds fractions to even, so
        ' "800000.5" becomes 800000. A number outside the Long range raises an overflow.
        If IsNumeric(txtBigLimit.Text) Then cSettings.sSet("BIGCAPLIMIT", CLng(txtBigLimit.Text))
        If IsNumeric(txtMedLimit.Text) Then cSettings.sSet("MIDCAPLIMIT", CLng(txtMedLimit.Text))
        If IsNumeric(txtSmallLimit.Text) Then cSettings.sSet("SMLCAPLIMIT", CLng(txtSmallLimit.Text))

        ' Unlike SimplifiedRatings below, this stores the CheckState value rather than a Boolean.
        cSettings.sSet("SaveScannedInd", chkSaveIndicators.CheckState)

        If chkSimplifiedRatings.Checked Then
            'Simplified Ratings Checked
            cSettings.sSet("SimplifiedRatings", True)
        Else
            'Simplified Ratings Unchecked
            cSettings.sSet("SimplifiedRatings", False)
        End If

    End Sub

    Private Sub cmdSelectAllWatch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdSelectAllWatch.Click
        Dim lngCounter As Integer

        For lngCounter = 0 To ListWatch.Items.Count - 1
            ListWatch.SetItemChecked(lngCounter, True)
        Next
    End Sub

    Private Sub cmdDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaults.Click
        ' The integers are turned into text implicitly. They reach the saved settings only when
        ' SaveSettings reads them back.
        txtBigLimit.Text = 1500000
        txtMedLimit.Text = 800000
        txtSmallLimit.Text = 500000
    End Sub

    Private Sub cmdClearAllWatch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdClearAllWatch.Click
        Dim lngCounter As Integer

        For lngCounter = 0 To ListWatch.Items.Count - 1
            ListWatch.SetItemChecked(lngCounter, False)
        Next
    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddPair.Click
    End Sub

    Private Sub chkLastDayOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLastDayOnly.CheckedChanged
    End Sub

    ''' <summary>
    ''' The parameter order must match SortIntoWatchLists, because Invoke passes an object array by
    ''' position.
    ''' </summary>
    Public Delegate Sub DelegateSortIntoWatchLists(ByVal Intraday As Boolean, ByVal Freq As eFrequency, ByVal DateCutoff As Date, ByVal SaveIndicators As Boolean, ByVal LastDayOnly As Boolean, ByVal bShowGainUsingTypical As Boolean)
    Public Delegate Sub DelegateScanFinished()

    Private Sub BGW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW.DoWork
        'This event is supposed to use an argument but I can't get it to read the argument properly.
        'May be running into threading problems.
        Dim MyDelegate As New DelegateSortIntoWatchLists(AddressOf SortIntoWatchLists)
        ' The array order is Intraday, frequency, cutoff date, save-indicators flag, last-day-only
        ' flag, and False for bShowGainUsingTypical. Invoke blocks the worker thread until
        ' SortIntoWatchLists returns on the form's thread.
        Me.Invoke(MyDelegate, New Object() {Intraday, mvarFreq, mvarCutoffDate, mvarSaveIndicators, mvarLastDayOnly, False})
    End Sub

    Private Sub BGW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW.RunWorkerCompleted
        Dim MyDelegate As New DelegateScanFinished(AddressOf ScanFinished)
        ' ScanFinished runs on the form's thread once DoWork has returned.
        Me.Invoke(MyDelegate)
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal eventSender As Object, ByVal eventArgs As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim strKey As String
        ' Trace: the name "IDX_AW_MSFT" becomes "AW_MSFT". InStr is 1-based and finds "W_" at 2,
        ' so everything through the first underscore is cut, leaving "MSFT". Names containing
        ' "HEADING_" raise no event.
        strKey = Replace(eventArgs.Node.Name, "IDX_", "")
        If InStr(strKey, "W_") = 2 Then
            strKey = Mid(strKey, InStr(strKey, "_") + 1)
        End If
        If InStr(strKey, "HEADING_") = 0 Then
            RaiseEvent ChangeMainChart(strKey)
        End If
    End Sub
End Class
