' Scales stored end-of-day prices by 100 in either direction, for all companies or for one ticker,
' up to and including a chosen date. The two buttons pass a factor to AdjustPrices. AdjustPrices
' reads the cutoff from lblMulDivDate, which lblMulDivDate_Click sets, and asks for confirmation.
' For each non-deleted company it loads the price file through clsEODDB, scales open, high, low
' and close, and writes each price back. Progress events from the database and the company loop
' both drive the same status-strip bar.
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin.cSubs

Public Class frmCentsToDollars


    Private Sub cmdHelpSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cHelp.ShowHelp("Settings")
    End Sub

    Private Sub cmdDivideBy100_Click(sender As Object, e As EventArgs) Handles cmdDivideBy100.Click

        AdjustPrices(0.01)

    End Sub

    Private Sub cmdMultiplyBy100_Click(sender As Object, e As EventArgs) Handles cmdMultiplyBy100.Click

        AdjustPrices(100.0#)

    End Sub


    ''' <summary>
    ''' Alteration multiplies each price field; the prompt treats any value above 1 as multiplying
    ''' and anything else as dividing, so 0.01 turns a close of 1250 into 12.5.
    ''' </summary>
    Private Sub AdjustPrices(ByVal Alteration As Double)

        On Error GoTo ErrHandler

        Dim answer As Integer

        Dim ctr As Integer

        Dim d As Date
        Dim p As clsPrice

        ctr = 0

        ' The ticker is normalised here because the filter below trims and upper-cases StockCode
        ' the same way, so case and stray spaces never block a match.
        txtConvTicker.Text = Trim(UCase(txtConvTicker.Text))

        Dim ThisTicker = optOneTicker.Checked

        ' Without a valid date in the label, the method returns before prompting or changing
        ' anything.
        If Not IsDate(lblMulDivDate.Text) Then Exit Sub
        d = DateValue(lblMulDivDate.Text)

        If ThisTicker = False Then
            If Alteration > 1 Then
                answer = MsgBox("This will multiply all prices on or before " & d.Date & " by 100." & "  Are you sure?", MsgBoxStyle.OkCancel)
            Else
                answer = MsgBox("This will divide all prices on or before " & d.Date & " by 100." & "  Are you sure?", MsgBoxStyle.OkCancel)
            End If
        Else
            If Alteration > 1 Then
                answer = MsgBox("This will multiply all prices for '" & txtConvTicker.Text & "' on or before " & d.Date & " by 100." & "  Are you sure?", MsgBoxStyle.OkCancel)
            Else
                answer = MsgBox("This will divide all prices for '" & txtConvTicker.Text & "' on or before " & d.Date & " by 100." & "  Are you sure?", MsgBoxStyle.OkCancel)
            End If
        End If

        Dim PDB As New clsEODDB

        ' Progress raised while a price file loads updates the status text and bar through
        ' PriceDB_Progress.
        AddHandler PDB.Progress, AddressOf PriceDB_Progress

        If answer = MsgBoxResult.Ok Then

            DisableControls()
            BusyMouse()

            tssProgress.Minimum = 1
            ' ctr advances for every company, including deleted or skipped ones, so the bar
            ' reaches Maximum on the last iteration.
            tssProgress.Maximum = cCo.Count

            For Each comp As clsCompany In cCo
                If comp.Deleted = False Then
                    If ThisTicker = False Or (ThisTicker = True And Trim(UCase(comp.StockCode)) = txtConvTicker.Text) Then
                        PDB.LoadPriceFile(comp.StockCode)
                        For Each p In PDB
                            If p.DateOfTrade <= d Then
                                p.Close = p.Close * Alteration
                                p.High = p.High * Alteration
                                p.Low = p.Low * Alteration
                                p.Open = p.Open * Alteration
                            End If
                            ' Every loaded price is written back, including those after the
                            ' cutoff, which are saved unchanged.
                            PDB.AddPriceToDisk(p, True)
                            tssStatus.Text = "Converted " & comp.Ticker

                        Next
                    End If
                End If
                ctr += 1
                tssProgress.Maximum = cCo.Count
                tssProgress.Value = ctr
            Next

            NormalMouse()
            EnableControls()

        End If

Exit Sub

ErrHandler:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())

        ' Resume Next logs the error and continues at the following statement, so one failure does
        ' not abort the remaining companies.
        Resume Next

    End Sub

    Private Sub cmdMultiplyBy100_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles cmdMultiplyBy100.HelpRequested

    End Sub

    Private Sub lblMulDivDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblMulDivDate.Click

        On Error GoTo ErrHandler

        Dim d As Date

        If IsDate(lblMulDivDate.Text) Then d = DateValue(lblMulDivDate.Text) Else d = Date.Today
        d = cGetDate.GetDate("Enter date", d)

        ' A returned date whose OLE Automation value rounds to zero leaves the label unchanged.
        If CLng(d.ToOADate) <> 0 Then
            lblMulDivDate.Text = cDateSubs.ShortFormatDate(d)
        End If

Exit Sub

ErrHandler:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())

        Resume Next

    End Sub
    ''' <summary>
    ''' Paired with DisableControls around a conversion; the progress bar is visible only while work
    ''' runs.
    ''' </summary>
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

    Private Sub PriceDB_Progress(StatusString As String, CurrentCount As Integer, TotalCount As Integer)

        tssStatus.Text = StatusString

        ' Setting Value outside the Minimum–Maximum range throws; the empty catch swallows this so
        ' unexpected counts cannot interrupt a conversion.
        Try
            tssProgress.Minimum = 1
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmCentsToDollars_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
