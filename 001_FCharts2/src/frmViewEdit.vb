' Shows one price bar (open, high, low, close, volume, trade date and an optional intraday time)
' in a modal dialog, where the user can edit it, delete it or cancel. A caller passes the values
' to DisplayPrice, which copies them into cPrice, fills the controls and blocks in ShowDialog
' until OK, Delete, Cancel or the close box hides the form. OK copies the controls back into
' cPrice through FormToPrice and writes it out; Delete removes the stored price by ticker and
' moment. The intraday check box decides whether the intraday or end-of-day database is used.
' Afterwards the caller reads DetailsAltered to learn whether anything changed.
Imports Microsoft.VisualBasic.Compatibility
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmViewEdit
    ''' <summary>
    ''' The bar being edited; DisplayPrice overwrites it on each call, and it also carries the
    ''' ticker, which has no control on the form.
    ''' </summary>
    Private cPrice As New clsPrice
    ''' <summary>
    ''' Read by the caller once ShowDialog returns; edits to any text box or to the date or time set
    ''' it to True.
    ''' </summary>
    Public DetailsAltered As Boolean
    Private Sub chkIntraday_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIntraday.CheckStateChanged
        ' This also picks the database used by OK and Delete, so switching it moves the price
        ' between the intraday and end-of-day stores.
        If chkIntraday.Checked = True Then
            FrameTime.Visible = True
        Else
            FrameTime.Visible = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DetailsAltered = False
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub cmdCopyClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyClose.Click
        txtHigh.Text = txtClose.Text
        txtLow.Text = txtClose.Text
        txtOpen.Text = txtClose.Text
        ' Set explicitly because TextChanged does not fire for a field that already held the close
        ' value.
        DetailsAltered = True
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error GoTo L0
        Dim Result As Short
        Dim TradeTime As String

        If chkIntraday.Checked = False Then
            ' TradeTime is a String, so the date round-trips through text and CDate turns it back
            ' into a Date when the delete call is made.
            TradeTime = DateValue(lblDate.Text)
        Else
            ' Adds the day serial to the time's day fraction; for example, a time of 12:30 adds
            ' 0.5208 of a day to the whole-day number, giving the exact stored moment.
            TradeTime = Date.FromOADate(DateValue(lblDate.Text).ToOADate + TimeValue(lblTime.Text).ToOADate)
        End If
        Result = MsgBox("This will delete this price from the database.  Are you sure?", MsgBoxStyle.OkCancel)
        If Result = MsgBoxResult.Cancel Then Exit Sub
        Dim DBase As clsPriceDB
        If chkIntraday.Checked Then
            DBase = New clsIntradayDB
        Else
            DBase = New clsEODDB
        End If


        cSubs.BusyMouse()
        DBase.DeletePriceFromDisk(cPrice.Ticker, CDate(TradeTime))
        DBase = Nothing
        cSubs.NormalMouse()
        ' Hiding the form ends the ShowDialog call in DisplayPrice, so control returns to the
        ' caller.
        Me.Hide()
        cDelay.DoEvents()
        DetailsAltered = True
        Exit Sub
L0:
        ' The error is logged and the dialog stays open, so the caller is not told of a
        ' deletion.
        cLog.AddAction((Err.Description), System.Reflection.MethodBase.GetCurrentMethod())
        cSubs.NormalMouse()
        Exit Sub
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        cHelp.ShowHelp()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error GoTo L0
        Dim DBase As clsPriceDB

        ' Val returns 0 for empty or non-numeric text as well, so a blank or unreadable close is
        ' also rejected and the dialog stays open.
        If Val(txtClose.Text) = 0 Then
            EntryError(txtClose, "Close price can't be 0")
            Exit Sub
        End If
        ' If nothing was changed, OK only hides the dialog and nothing is written.
        If DetailsAltered = True Then
            If chkIntraday.Checked = True Then
                DBase = New clsIntradayDB
            Else
                DBase = New clsEODDB
            End If

            FormToPrice()
            DBase.AddPriceToDisk(cPrice, True)
            DBase = Nothing
        End If
        Me.Hide()
        cDelay.DoEvents()

        Exit Sub
L0:
        cLog.AddAction((Err.Description), System.Reflection.MethodBase.GetCurrentMethod())
        Exit Sub
    End Sub

    Public Sub DisplayPrice(ByVal Open As Double, ByVal High As Double, ByVal Low As Double, ByVal Close As Double, ByVal Volume As Long, ByVal OI As Double, ByVal DateofTrade As Date, ByVal Intraday As Boolean, ByVal Ticker As String)

        cPrice.Open = Open
        cPrice.Close = Close
        cPrice.High = High
        cPrice.Low = Low
        cPrice.Volume = Volume
        cPrice.OpenInt = OI
        cPrice.DateOfTrade = DateofTrade
        cPrice.Ticker = Ticker
        cPrice.Intraday = Intraday
        FillDetails()
        ' Must come after FillDetails, because filling the text boxes fires their TextChanged
        ' handlers, which set the flag to True.
        DetailsAltered = False
        ShowDialog()
    End Sub
    Private Sub FillDetails()
        On Error GoTo L0

        'If there's no price available lblDate.text = todays date
        If cPrice.DateOfTrade = Date.FromOADate(0) Then
            lblDate.Text = Now.Date()
        Else
            lblDate.Text = cPrice.DateOfTrade.Date()
        End If
        txtOpen.Text = MyRound(cPrice.Open)
        txtLow.Text = MyRound(cPrice.Low)
        txtHigh.Text = MyRound(cPrice.High)
        txtClose.Text = MyRound(cPrice.Close)
        ' A bar counts as intraday when its flag is set or its time is not midnight; a bar with
        ' the flag off but a time of 09:30 still shows the time frame.
        If cPrice.Intraday Or Hour(cPrice.DateOfTrade) <> 0 Or Minute(cPrice.DateOfTrade) <> 0 Then
            chkIntraday.Checked = True
            FrameTime.Visible = True
            lblTime.Text = Format(cPrice.TimeOfTrade, "HH:mm")
        Else
            chkIntraday.Checked = False
            FrameTime.Visible = False
        End If
        txtVolume.Text = cPrice.Volume
        Exit Sub
L0:
        cLog.AddAction((Err.Description), System.Reflection.MethodBase.GetCurrentMethod())
        ' Resume Next carries on with the following statement, so one failing field does not stop
        ' the rest from being filled.
        Resume Next
    End Sub

    Private Sub ClearPriceFields()
        ' Zeroes only the stored values; the text boxes keep their contents, and FormToPrice later
        ' replaces these fields from the boxes.
        With cPrice
            .Open = 0
            .Close = 0
            .High = 0
            .Low = 0
            .Volume = 0
        End With
    End Sub
    Private Sub FormToPrice()
        'Move the form entries to the price being displayed
        On Error GoTo L0

        ' Val reads up to the first non-numeric character and gives 0 for empty text, so malformed
        ' entries are stored as 0 or as their numeric prefix rather than raising an error.
        cPrice.Open = Val(txtOpen.Text)
        cPrice.Close = Val(txtClose.Text)
        cPrice.High = Val(txtHigh.Text)
        cPrice.Low = Val(txtLow.Text)
        cPrice.Volume = Val(txtVolume.Text)
        If chkIntraday.Checked Then
            cPrice.DateOfTrade = Date.FromOADate(DateValue(lblDate.Text).ToOADate + TimeValue(lblTime.Text).ToOADate)
        Else
            cPrice.DateOfTrade = DateValue(lblDate.Text)
        End If
        ' Set on every save from this form before the price goes to AddPriceToDisk.
        cPrice.ForceReplaceEarlier = True
        Exit Sub
L0:
        cLog.AddAction((Err.Description), System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub EntryError(ByVal Text1 As TextBox, ByVal ErrorMessage As String)

        HighlightField(Text1)
        MsgBox(ErrorMessage, MsgBoxStyle.OkOnly)
    End Sub

    Private Sub HighlightField(ByRef Text1 As TextBox)
        ' Selecting all the text means typing replaces the whole value; the Enter handlers below
        ' use this for each field.
        Text1.SelectAll()
    End Sub
    Private Sub frmPriceDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmPriceDetails_FormClosing(ByVal eventSender As Object, ByVal eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closing with the window's close box counts as Cancel, so the caller sees no change. Mono
        ' also raises this after OK or Delete has hidden the dialog; that close keeps the change.
        If eventArgs.CloseReason = CloseReason.UserClosing AndAlso Me.Visible Then
            DetailsAltered = False
        End If
        eventArgs.Cancel = eventArgs.Cancel
    End Sub

    Private Sub txtClose_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClose.TextChanged
        DetailsAltered = True
    End Sub

    Private Sub txtClose_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtClose.Enter
        HighlightField(txtClose)
    End Sub

    Private Sub txtHigh_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHigh.TextChanged
        DetailsAltered = True
    End Sub

    Private Sub txtHigh_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtHigh.Enter
        HighlightField(txtHigh)
    End Sub

    Private Sub txtLow_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLow.TextChanged
        DetailsAltered = True
    End Sub

    Private Sub txtLow_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLow.Enter
        HighlightField(txtLow)
    End Sub

    Private Sub txtOpen_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOpen.TextChanged
        DetailsAltered = True
    End Sub

    Private Sub txtOpen_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtOpen.Enter
        HighlightField(txtOpen)
    End Sub
    Private Sub txtVolume_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVolume.TextChanged
        DetailsAltered = True
    End Sub

    Private Sub txtVolume_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtVolume.Enter
        HighlightField(txtVolume)
    End Sub
    Private Sub lblDate_Click(sender As Object, e As EventArgs) Handles lblDate.Click
        Dim NewDate As Date

        Try
            NewDate = cGetDate.GetDate("Enter date", DateValue(lblDate.Text))
            ' A result whose whole-day serial is 0 is ignored, so the date and stored values stay
            ' as they were.
            If CLng(NewDate.ToOADate) <> 0 Then
                lblDate.Text = NewDate.Date
                DetailsAltered = True
                ' A new date no longer matches the loaded bar, so its stored values are zeroed.
                ClearPriceFields()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub lblTime_Click(sender As Object, e As EventArgs) Handles lblTime.Click
        Dim NewTime As Date

        Try
            NewTime = cGetTime.GetTime(TimeValue(lblTime.Text), False, "Enter time")
            ' A result of exactly 00:00 is ignored, so this picker cannot set a bar to midnight.
            If NewTime.Hour <> 0 Or NewTime.Minute <> 0 Then
                lblTime.Text = Format(NewTime, "HH:mm")
                DetailsAltered = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

End Class
