' Lets the user check and apply a share split to one ticker's stored prices. The test path loads
' end-of-day prices, finds the close on the split date and the next later close, and shows their
' ratio. The split path rescales intraday and then end-of-day prices dated on or before the split
' date. It writes every loaded record back, can also update transactions through cCo, and saves a
' LastSplit setting that the status strip shows. Both paths send loading progress to
' PriceDB_Progress, and the split path keeps the form's controls disabled until it finishes or
' fails.
Imports LibLorbetoWin.cSubs
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmSplits

    Private Sub cmdHelpSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelpSplit.Click
        cHelp.ShowHelp("Settings")
    End Sub

    ''' <summary>
    ''' Shows the price ratio across the split date so the user can see the split proportion before
    ''' applying it; it changes no data.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest.Click, Button1.Click
        Dim Ticker As String
        Dim PriceDB As New clsEODDB
        Dim Price1 As clsPrice
        Dim Price2 As clsPrice
        Dim Price1Close, Price2Close As Decimal
        Dim i, NumDays As Integer

        Ticker = Trim(UCase(Me.txtSplitCode.Text))
        If Ticker = "" Then
            MsgBox("Please supply a ticker code")
            Exit Sub
        End If

        AddHandler PriceDB.Progress, AddressOf PriceDB_Progress

        PriceDB.LoadPriceFile(Ticker)

        If PriceDB.Count = 0 Then
            MsgBox("No price data for ticker '" & Ticker & "'")
            Exit Sub
        End If

        ' The date indexer yields Nothing when no record exists for that day, which the check
        ' below relies on.
        Price1 = PriceDB(DateValue(Me.lblSplitDate.Text))
        If Price1 Is Nothing Then
            MsgBox("There is no price record for the given date.")
            Exit Sub
        End If

        ' A split date on the last stored bar has no later price to compare with.
        If Price1.DateOfTrade = PriceDB.LatestPrice.DateOfTrade Then
            MsgBox("Given date is the last in the price file. Nothing to compare to.")
            Exit Sub
        End If

        Price1Close = Price1.Close

        ' Bounds the forward search by the span from the split date to now, converted to whole
        ' days; a split date 10 days ago checks up to 10 following days.
        NumDays = Now.Subtract(Price1.DateOfTrade).TotalDays
        Price2 = Nothing
        For i = 1 To NumDays
            ' Checking existence first skips days with no record, such as non-trading days, so the
            ' first later bar found is used.
            If PriceDB.PriceExistsInRam(Price1.DateOfTrade.AddDays(i)) Then
                Price2 = PriceDB(Price1.DateOfTrade.AddDays(i))
                Price2Close = Price2.Close
                Exit For
            End If
        Next

        If Price2 Is Nothing Or Price1Close = 0 Or Price2Close = 0 Then
            MsgBox("Can't find a more recent price than " & Me.lblSplitDate.Text & ". Cannot check ratio.")
            Exit Sub
        End If

        Dim Ratio As Double

        ' Example: closes of 100 and then 50 give Ratio 2, reported as "1 to 2"; closes of 25 and
        ' then 100 give 0.25, reported as "4 to 1".
        Ratio = Price1Close / Price2Close

        If Ratio < 1 Then
            MsgBox("Ratio of split date to next most recent price: " & CStr(1 / Ratio) & " to 1")
        Else
            MsgBox("Ratio of split date to next most recent price: 1 to " & CStr(Ratio))
        End If

    End Sub

    Private Sub frmSetupSplits_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.txtSplitCode.MaxLength = 40

        Me.lblMulDivDate.Text = cDateSubs.ShortFormatDate(Now)
        ' The chart's Stock Split fills the date of the pointed bar before the form loads.
        If Me.lblSplitDate.Text = "" Then Me.lblSplitDate.Text = cDateSubs.ShortFormatDate(Now)
        Me.tssLastSplit.Text = "Last Split: " & cSettings.sGet("LastSplit", "None")

    End Sub

    Private Sub cmdSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSplit.Click
        ' An invalid date text makes DateValue raise, which lands in PROC_ERR below.
        On Error GoTo PROC_ERR

        Dim SplitDate As Date
        Dim PreQty, AfterQty As Double
        Dim Ticker As String
        Dim RetVal As String

        SplitDate = DateValue(Me.lblSplitDate.Text)
        PreQty = Val(Me.txtPreQty.Text)
        AfterQty = Val(Me.txtAfterQty.Text)
        Ticker = UCase(Trim(Me.txtSplitCode.Text))

        If SplitDate = #12:00:00 AM# Or PreQty <= 0 Or AfterQty <= 0 Or Trim(Ticker) = "" Then
            MsgBox("All quantities must be over 0, the code must have something in it and the date must be valid")
            Exit Sub
        End If

        RetVal = MsgBox("This will alter all prices for " & Ticker & ", converting " & PreQty & " share(s) on or before " & _
                        cDateSubs.ShortFormatDate(SplitDate) & " into " & AfterQty & " share(s) after. Are you sure you want to do this?", vbOKCancel)

        ' MsgBox returns a MsgBoxResult, converted here to compare with vbOK.
        If CInt(RetVal) <> vbOK Then Exit Sub

        Dim IntraDB As New clsIntradayDB
        Dim EODDB As New clsEODDB

        AddHandler IntraDB.Progress, AddressOf PriceDB_Progress
        AddHandler EODDB.Progress, AddressOf PriceDB_Progress

        BusyMouse()
        DisableControls()

        ' OrElse skips the end-of-day split when the intraday split fails, so the end-of-day
        ' prices stay unaltered.
        If Not SplitPrices(IntraDB, PreQty, AfterQty, Ticker, SplitDate) OrElse _
           Not SplitPrices(EODDB, PreQty, AfterQty, Ticker, SplitDate) Then
            NormalMouse()
            EnableControls()
            MsgBox("The prices for " & Ticker & " could not all be updated. The split was not recorded.")
            Exit Sub
        End If


        NormalMouse()

        ' Transactions are updated only after both price sets were rewritten, and only if the user
        ' agrees.
        If CInt(MsgBox("Do you also want to update all transactions on or before " & cDateSubs.ShortFormatDate(SplitDate), vbYesNo)) = vbYes Then

            cCo.UpdateForSplit(Ticker, PreQty, AfterQty, SplitDate)

        End If

        EnableControls()

        ' Recorded only on the success path, so the status strip names the last split that
        ' completed.
        cSettings.sSet("LastSplit", Ticker & " on " & cDateSubs.ShortFormatDate(Now))
        Me.tssLastSplit.Text = "Last Split: " & cSettings.sGet("LastSplit", "None")


        Exit Sub

PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        ' The error is logged and shown, and the split is not recorded.
        NormalMouse()
        EnableControls()
        MsgBox("The split could not be completed: " & Err.Description)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True only when the whole load-and-rewrite loop finishes. After an exception the
    ''' result is never assigned, so it keeps the Boolean default of False, and records written
    ''' before the failure stay written.
    ''' </summary>
    Private Function SplitPrices(ByRef PriceDB As clsPriceDB, ByVal PreQty As Double, ByVal AfterQty As Double, _
                                  ByVal Ticker As String, ByVal SplitDate As Date) As Boolean

        Dim Price As clsPrice

        Try

            PriceDB.LoadPriceFile(Ticker)

            For Each Price In PriceDB

                ' Bars on the split date itself count as pre-split, matching the "on or before"
                ' wording shown to the user.
                If Price.DateOfTrade <= SplitDate Then

                    Price.Ticker = Ticker
                    ' Prices are scaled by PreQty/AfterQty and volume by the inverse. With 1 to 2,
                    ' a close of 10 becomes 5 and a volume of 1000 becomes 2000.
                    Price.Close = Price.Close * PreQty / AfterQty
                    Price.High = Price.High * PreQty / AfterQty
                    Price.Low = Price.Low * PreQty / AfterQty
                    Price.Open = Price.Open * PreQty / AfterQty
                    Price.Volume = Price.Volume / PreQty * AfterQty

                End If

                ' Every loaded record is written back, whether it was adjusted or not.
                PriceDB.AddPriceToDisk(Price, True)

            Next


            SplitPrices = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    Private Sub lblSplitDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSplitDate.Click
        On Error GoTo PROC_ERR

        Dim GetDate As clsGetDate

        GetDate = New clsGetDate

        Dim thedate = GetDate.GetDate("Enter split date", DateValue(Me.lblSplitDate.Text))

        ' An OLE Automation date of 0 from GetDate is treated as no choice, leaving the label
        ' unchanged.
        If CLng(thedate.ToOADate) <> 0& Then _
            Me.lblSplitDate.Text = cDateSubs.ShortFormatDate(thedate)

        Exit Sub

PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        ' Resume Next continues after the failing statement, so a bad date only skips that step.
        Resume Next
    End Sub
    ''' <summary>
    ''' Shows the conversion ticker box only when the one-ticker option is chosen.
    ''' </summary>
    Private Sub Setup100To1(ByVal ShowIt As Boolean)

        Me.txtConvTicker.Visible = ShowIt

    End Sub

    Private Sub optAllTickers_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAllTickers.CheckedChanged
        ' CheckedChanged fires for both the newly checked and the unchecked button, so only the
        ' checked one acts.
        If eventSender.Checked Then
            Call Setup100To1(False)
        End If
    End Sub

    Private Sub optOneTicker_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOneTicker.CheckedChanged
        If eventSender.Checked Then
            Call Setup100To1(True)
        End If
    End Sub

    Private Sub EnableControls()
        cControls.EnableControls(Me)
        tssStatus.Text = ""
        tssProgress.Visible = False
    End Sub

    Private Sub DisableControls()
        cControls.DisableControls(Me)
        tssStatus.Text = ""
        tssProgress.Visible = True
    End Sub

    Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

        tssStatus.Text = StatusString

        Try

            ' Out-of-range counts, such as a CurrentCount of 0 below the minimum of 1, raise an
            ' error that is swallowed, so the bar keeps its last valid state.
            tssProgress.Minimum = 1
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount

        Catch ex As Exception

        End Try

    End Sub

    Private Sub _FrameSettings_3_Paint(sender As Object, e As PaintEventArgs) Handles _FrameSettings_3.Paint

    End Sub
End Class
