' Sizes a share position for one ticker from capital, percentage risk, brokerage and a default
' parcel, deriving number to buy, order value, stop loss, break-even, actual loss, profit and
' reward:risk. The inputs come from settings and the ticker's saved sizer fields, and are written
' back to both when the form closes. Every helper reads and writes the form's text boxes and
' labels directly, parsing them with cMath.fCur, so later helpers in a cascade see what earlier
' ones wrote and the call order in each handler matters. SuppressChange is raised around each
' cascade so that text written by helpers does not re-enter the change handlers.
Imports LibLorbeto.cColours
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class frmPositionSizer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Ticker set by SetTicker; every method looks up its company record with CompanyByCode on this
    ''' value.
    ''' </summary>
    Private CurrentTicker As String
    ''' <summary>
    ''' Re-entrancy guard: true while a cascade runs, so TextChanged events raised by helper writes
    ''' return without recalculating.
    ''' </summary>
    Private SuppressChange As Boolean
    ''' <summary>
    ''' Load does nothing, so this call is what fills the form for a ticker.
    ''' </summary>
    Public Sub SetTicker(ByVal NewTicker As String)
        CurrentTicker = NewTicker
        Call CompanyRecordToForm()
    End Sub
    Private Sub frmPositionSizer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '2.0.5
        Call SaveDetails()
    End Sub
    Private Sub frmPositionSizer_Load(ByVal Sender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' SuppressChange is not raised here, so each text box assignment below fires its own
    ''' TextChanged cascade; the explicit calls at the end then refresh loss and profit from the
    ''' final values.
    ''' </summary>
    Private Sub CompanyRecordToForm()
        Dim tCo As clsCompany
        tCo = FCVar.cCo.CompanyByCode(CurrentTicker)

        ' The second argument of sGet is the value used when the setting is absent; these defaults
        ' match cmdDefaults_Click.
        txtCapital.Text = MyRound(Globals.cSettings.sGet("Sizer_TotalCapital", 100000))
        txtPercentageRisk.Text = MyRound(Globals.cSettings.sGet("Sizer_StopPercent", 2.0F))
        txtBrokerage.Text = MyRound(Globals.cSettings.sGet("Brokerage", 19.95F))
        txtDefaultParcel.Text = MyRound(Globals.cSettings.sGet("PositionSize", 10000))

        txtNumberToBuy.Text = tCo.SizerPositionSize

        ' Run before the company values are loaded so lblPercentLossValue (max loss) is ready for
        ' any cascade they trigger.
        Call UpdateBasics()

        txtTargetBuyValue.Text = tCo.SizerTargetBuy
        txtStopLossValue.Text = tCo.SizerStopLoss
        txtPositionValue.Text = tCo.SizerPositionValue

        Call UpdateActualLoss()
        Call UpdateProfit()
    End Sub
    Private Sub cmdCalcNumberToBuy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcNumberToBuy.Click
        Call CalcNumberToBuy()
    End Sub
    ''' <summary>
    ''' Switching brokerage-in-loss mode changes the number-to-buy formula, so number, order value,
    ''' loss, break-even, reward:risk and profit are all rebuilt in dependency order.
    ''' </summary>
    Private Sub chkIncBrkInLoss_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIncBrkInLoss.CheckStateChanged
        If SuppressChange Then Exit Sub
        SuppressChange = True
        Call CalcNumberToBuy()
        Call CalcPositionValue()
        Call UpdateActualLoss()
        Call CalcBreakEven()
        Call UpdateRiskReward()
        Call UpdateProfit()
        SuppressChange = False
    End Sub
    ''' <summary>
    ''' Builds a tab-separated text summary of the current figures and replaces the clipboard
    ''' contents with it.
    ''' </summary>
    Private Sub ToClipboard()
        On Error GoTo L0
        Dim tCo As clsCompany
        Dim s As String
        tCo = FCVar.cCo.CompanyByCode(CurrentTicker)

        My.Computer.Clipboard.Clear()
        s = vbCrLf
        s = s & vbCrLf
        s = s & "Position Sizer calculated from FCharts Pro at " & Format(Now, "HH:mm") & " on " & cDateSubs.ShortFormatDate(Now) & vbCrLf
        s = s & vbCrLf

        s = s & "Ticker: " & CurrentTicker & vbTab & tCo.Title & vbCrLf
        s = s & vbCrLf
        s = s & "Capital: " & vbTab & txtCapital.Text & vbCrLf
        s = s & "Risk %: " & vbTab & txtPercentageRisk.Text & vbCrLf
        s = s & "Max Loss: " & vbTab & lblPercentLossValue.Text & vbCrLf
        s = s & vbCrLf

        s = s & "Target buy price: " & vbTab & txtTargetBuyValue.Text & vbCrLf
        s = s & "No. to buy: " & vbTab & txtNumberToBuy.Text & vbCrLf
        s = s & "Order Value: " & vbTab & txtPositionValue.Text & vbCrLf
        s = s & "Target sell price: " & vbTab & txtTargetSell.Text & vbCrLf
        s = s & "Stop loss price: " & vbTab & txtStopLossValue.Text & vbCrLf
        ' The break-even is not held in a control's text, so it is read back from the tooltip that
        ' CalcBreakEven sets on the buy price box.
        s = s & "Breakeven: " & vbTab & ToolTip1.GetToolTip(txtTargetBuyValue) & vbCrLf
        s = s & "Actual Loss: " & vbTab & lblActualLoss.Text & vbCrLf
        s = s & vbCrLf

        s = s & "Reward per share: " & vbTab & lblRewardPerShare.Text & vbCrLf
        s = s & "Risk per share: " & vbTab & lblRiskPerShare.Text & vbCrLf
        s = s & "Reward:Risk: " & vbTab & lblRiskReward.Text & vbCrLf

        My.Computer.Clipboard.SetText(s)
        Exit Sub
' Resume Next logs the error and continues at the next statement, so a failing line is skipped and
' the rest of the summary is still built and set.
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Seeds a fresh plan from the last close: buy price and target sell come from the company, the
    ''' order value from the default parcel.
    ''' </summary>
    Private Sub cmdUseClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseClose.Click
        On Error GoTo L0
        Dim tCo As clsCompany
        tCo = FCVar.cCo.CompanyByCode(CurrentTicker)

        ' A zero close is treated as not yet loaded and fetched into the company record before it
        ' is read.
        If tCo.LastClose = 0.0 Then
            Call ReadLastPriceIntoCompany(CurrentTicker)
        End If

        txtTargetBuyValue.Text = tCo.LastClose
        txtTargetSell.Text = tCo.TargetSell

        txtPositionValue.Text = txtDefaultParcel.Text


        ' Number and stop are zeroed under suppression so CalcNumberToBuy takes its zero-stop
        ' branch, sizing by order value and then deriving a stop.
        SuppressChange = True
        txtNumberToBuy.Text = "0"
        txtStopLossValue.Text = "0.00"
        Call CalcNumberToBuy()

        Call CalcBreakEven()
        Call UpdateRiskReward()
        Call UpdateProfit()
        Call UpdateActualLoss()

        SuppressChange = False
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' With no stop, sizes by order value, e.g. 10000 / 2.50 = 4000 shares, then derives the stop.
    ''' With a stop, sizes by max loss over risk per share, e.g. 2000 / (2.50 - 2.20) = 6666.67,
    ''' rounded to 6667.
    ''' </summary>
    Private Sub CalcNumberToBuy()
        On Error GoTo L0
        If Globals.cMath.fCur(txtStopLossValue.Text) = 0.0 Then
            txtNumberToBuy.Text = Math.Round(Globals.cMath.fCur(txtPositionValue.Text) / Globals.cMath.fCur(txtTargetBuyValue.Text), 0)
            Call CalcStopLoss()
            Exit Sub
        End If
        ' Guards the division: equal buy and stop, or a zero buy price, leaves the number at 0.
        If Globals.cMath.fCur(txtTargetBuyValue.Text) - Globals.cMath.fCur(txtStopLossValue.Text) <> 0.0 And Globals.cMath.fCur(txtStopLossValue.Text) <> 0.0 And Globals.cMath.fCur(txtTargetBuyValue.Text) <> 0.0 Then
            If chkIncBrkInLoss.Checked = False Then
                '2.0.5 corrected position size if incl brokerage in loss
                txtNumberToBuy.Text = Math.Round(Globals.cMath.fCur(lblPercentLossValue.Text) / (Globals.cMath.fCur(txtTargetBuyValue.Text) - Globals.cMath.fCur(txtStopLossValue.Text)), 0)
            Else
                ' This branch reserves two brokerages (buy and sell) from the loss budget, e.g.
                ' (2000 - 39.90) / 0.30 = 6533.67, rounded to 6534.
                txtNumberToBuy.Text = Math.Round((Globals.cMath.fCur(lblPercentLossValue.Text) - Globals.cMath.fCur(txtBrokerage.Text) * 2) / (Globals.cMath.fCur(txtTargetBuyValue.Text) - Globals.cMath.fCur(txtStopLossValue.Text)), 0)
            End If
        Else
            txtNumberToBuy.Text = 0
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Per-share reward and risk both include the round-trip brokerage spread over the shares, so
    ''' fees lower the reward and raise the risk.
    ''' </summary>
    Private Sub UpdateRiskReward()
        On Error GoTo L0
        Dim BCosts As Double        'The brokerage costs for each parcel, applies to both buy and sell
        ' Any missing input blanks all three outputs rather than dividing by zero.
        If Globals.cMath.fCur(txtTargetBuyValue.Text) = 0.0 Or Globals.cMath.fCur(txtTargetSell.Text) = 0.0 Or Globals.cMath.fCur(txtStopLossValue.Text) = 0.0 Or Globals.cMath.fCur(txtNumberToBuy.Text) = 0.0 Then
            lblRewardPerShare.Text = "0.00"
            lblRiskPerShare.Text = "0.00"
            lblRiskReward.Text = "0.00%"
            Exit Sub
        End If
        ' Example: 19.95 * 2 / 6667 = about 0.006 per share.
        BCosts = (Globals.cMath.fCur(txtBrokerage.Text) / Globals.cMath.fCur(txtNumberToBuy.Text)) * 2
        ' Example: buy 2.50, sell 3.10, stop 2.20 gives reward 3.10 - 2.50 - 0.006 = 0.59.
        lblRewardPerShare.Text = Math.Round(Globals.cMath.fCur(txtTargetSell.Text) - Globals.cMath.fCur(txtTargetBuyValue.Text) - BCosts, 2)
        ' Continuing: risk is 2.50 - 2.20 + 0.006 = 0.31, and the ratio shows as 0.59 / 0.31 =
        ' 1.9, i.e. "1.9:1".
        lblRiskPerShare.Text = Math.Round(Globals.cMath.fCur(txtTargetBuyValue.Text) - Globals.cMath.fCur(txtStopLossValue.Text) + BCosts, 2)
        ' A zero on either side after rounding shows "NA" instead of a ratio.
        If Globals.cMath.fCur(lblRewardPerShare.Text) = 0.0 Or Globals.cMath.fCur(lblRiskPerShare.Text) = 0.0 Then
            lblRiskReward.Text = "NA"
        Else
            lblRiskReward.Text = Math.Round(CDbl(lblRewardPerShare.Text) / CDbl(lblRiskPerShare.Text), 1) & ":1"
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Order value is price times shares plus one brokerage, e.g. 2.50 * 4000 = 10000 + 19.95 =
    ''' 10019.95. A zero or negative product gets no fee added.
    ''' </summary>
    Private Sub CalcPositionValue()
        On Error GoTo L0
        txtPositionValue.Text = MyRound(Globals.cMath.fCur(txtTargetBuyValue.Text) * Globals.cMath.fCur(txtNumberToBuy.Text))
        If Globals.cMath.fCur(txtPositionValue.Text) > 0 Then
            txtPositionValue.Text = Globals.cMath.fCur(txtPositionValue.Text) + Globals.cMath.fCur(txtBrokerage.Text)
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Sets lblCostEa to the per-share cost including one brokerage, and sets tooltips with the
    ''' round-trip break-even and the profit at the target sell price.
    ''' </summary>
    Private Sub CalcBreakEven()
        'The theoretical breakeven point if this move was traded
        On Error GoTo L0
        Dim BreakEvenPQ As Double     'The Breakeven cost per portfolio quantity
        Dim BreakEvenPSS As Double    'The break even price assuming sold for current stoploss price
        If Globals.cMath.fCur(txtNumberToBuy.Text) = 0.0 Then
            BreakEvenPQ = 0
            BreakEvenPSS = 0
        Else
            ' Round-trip break-even, e.g. 2.50 + 39.90 / 4000 = 2.509975, shown as "2.51".
            BreakEvenPQ = Globals.cMath.fCur(txtTargetBuyValue.Text) + ((Globals.cMath.fCur(txtBrokerage.Text) * 2) / CDbl(txtNumberToBuy.Text))
            ' One-way cost per share, e.g. 2.50 + 19.95 / 4000 = about 2.505.
            BreakEvenPSS = Globals.cMath.fCur(txtTargetBuyValue.Text) + Globals.cMath.fCur(CStr(CDbl(txtBrokerage.Text) / CDbl(txtNumberToBuy.Text)))
        End If

        lblCostEa.Text = FormatNumber(BreakEvenPSS, 2)

        ToolTip1.SetToolTip(txtTargetBuyValue, "Breakeven: " & Format(BreakEvenPQ, "0.00"))

        Dim IfSold As Double
        Dim IfBought As Double
        Dim FeeIf As Double
        Dim ProfitPercentage As Double
        IfSold = Globals.cMath.fCur(txtTargetSell.Text) * Globals.cMath.fCur(txtNumberToBuy.Text)
        IfBought = Globals.cMath.fCur(txtTargetBuyValue.Text) * Globals.cMath.fCur(txtNumberToBuy.Text)
        FeeIf = Globals.cMath.fCur(txtBrokerage.Text)

        ' Skipped when both the bought value and the fee are zero, since the divisor would be 0;
        ' the percentage then stays 0.
        If IfBought > 0.0 Or FeeIf > 0.0 Then
            ' Example: sold 12400, bought 10000, fee 19.95 gives (12380.05 / 10019.95) * 100 - 100
            ' = about 23.6%.
            ProfitPercentage = MyRound(((IfSold - FeeIf) / (IfBought + FeeIf)) * 100.0)
            ProfitPercentage = ProfitPercentage - 100
        End If

        ' Profit subtracts brokerage on both sides, e.g. 12400 - 10000 - 39.90 = 2360.10.
        ToolTip1.SetToolTip(txtTargetSell, "Profit at this value: " & MyRound(IfSold - IfBought - (FeeIf * 2)) & " (" & ProfitPercentage & "%)")

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Works backwards from the order value: the fee is removed to get the share cost, the max loss
    ''' is subtracted, and the rest is spread over the shares to give the stop price.
    ''' </summary>
    Private Sub CalcStopLoss()
        On Error GoTo L0
        'Adjusts the number bought by walking down the stoploss
        If Globals.cMath.fCur(txtNumberToBuy.Text) <> 0.0 Then
            ' Example: (10019.95 - 19.95 - 2000) / 4000 = 2.00.
            If chkIncBrkInLoss.Checked = False Then
                '2.0.6 corrected to relate to position size + brokerage since this is now different
                txtStopLossValue.Text = MyRound((Globals.cMath.fCur(txtPositionValue.Text) - Globals.cMath.fCur(txtBrokerage.Text) - Globals.cMath.fCur(lblPercentLossValue.Text)) / Globals.cMath.fCur(txtNumberToBuy.Text))
            Else
                ' Adding back two brokerages raises the stop so fees come out of the loss budget,
                ' e.g. (8000 + 39.90) / 4000 = about 2.01.
                txtStopLossValue.Text = MyRound((Globals.cMath.fCur(txtPositionValue.Text) - Globals.cMath.fCur(txtBrokerage.Text) - Globals.cMath.fCur(lblPercentLossValue.Text) + Globals.cMath.fCur(txtBrokerage.Text) * 2) / Globals.cMath.fCur(txtNumberToBuy.Text))
            End If
            ' A negative stop means the max loss exceeds the share cost; the stop then falls back
            ' to the cost per share, which is the buy price.
            If Globals.cMath.fCur(txtStopLossValue.Text) < 0 Then
                txtStopLossValue.Text = MyRound((Globals.cMath.fCur(txtPositionValue.Text) - Globals.cMath.fCur(txtBrokerage.Text)) / Globals.cMath.fCur(txtNumberToBuy.Text))
            End If
        Else
            txtStopLossValue.Text = "0"
        End If
        ' Profit and actual loss depend on the new stop and number, so they are refreshed here for
        ' every caller.
        Call UpdateProfit()
        Call UpdateActualLoss()

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' A risk outside 1 to 50 percent is flagged in red and leaves the previous max loss in place.
    ''' Otherwise, e.g., 100000 * 2 / 100 gives a max loss of 2000, which the stop and number
    ''' helpers read.
    ''' </summary>
    Private Sub UpdateBasics()
        On Error GoTo L0
        If Globals.cMath.fCur(txtPercentageRisk.Text) < 1.0 Or Globals.cMath.fCur(txtPercentageRisk.Text) > 50.0 Then
            txtPercentageRisk.ForeColor = RedInk
        Else
            txtPercentageRisk.ForeColor = BlackInk
            lblPercentLossValue.Text = MyRound(Globals.cMath.fCur(txtCapital.Text) * (Globals.cMath.fCur(txtPercentageRisk.Text) / 100))
            lblPercentLossLabel.Text = Globals.cMath.fCur(txtPercentageRisk.Text) & "% loss:"
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Loss if the stop is hit, plus both brokerages whatever the checkbox says, e.g. (2.50 - 2.00)
    ''' * 4000 + 39.90 = 2039.90.
    ''' </summary>
    Private Sub UpdateActualLoss()
        On Error GoTo L0
        If Globals.cMath.fCur(txtNumberToBuy.Text) <> 0.0 Then
            lblActualLoss.Text = MyRound((Globals.cMath.fCur(txtTargetBuyValue.Text) - Globals.cMath.fCur(txtStopLossValue.Text)) * Globals.cMath.fCur(txtNumberToBuy.Text))
            lblActualLoss.Text = CDbl(lblActualLoss.Text) + (Globals.cMath.fCur(txtBrokerage.Text) * 2)
        Else
            lblActualLoss.Text = "0.00"
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Gross gain at the target sell price less both brokerages, e.g. (3.10 - 2.50) * 4000 - 39.90
    ''' = 2360.10.
    ''' </summary>
    Private Sub UpdateProfit()
        On Error GoTo L0
        'Portfolio value changes are deducted from profit
        If Globals.cMath.fCur(txtNumberToBuy.Text) <> 0.0 Then
            lblNetProfit.Text = CDbl(MyRound((Globals.cMath.fCur(txtTargetSell.Text) - Globals.cMath.fCur(txtTargetBuyValue.Text)) * Globals.cMath.fCur(txtNumberToBuy.Text))) - (Globals.cMath.fCur(txtBrokerage.Text) * 2)
        Else
            lblNetProfit.Text = "0.00"
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub txtBrokerage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.TextChanged
        If SuppressChange Then Exit Sub
        On Error GoTo L0
        If SuppressChange = False Then
            SuppressChange = True

            ' Brokerage feeds every formula, so the full chain reruns, with number first because
            ' value and stop depend on it.
            Call CalcNumberToBuy()
            Call CalcPositionValue()
            Call CalcStopLoss()
            Call CalcBreakEven()
            Call UpdateRiskReward()
            Call UpdateProfit()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' Also handles txtDefaultParcel; both change max loss or sizing, so the chain starts from
    ''' UpdateBasics.
    ''' </summary>
    Private Sub txtCapital_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCapital.TextChanged, txtDefaultParcel.TextChanged
        On Error GoTo L0
        If SuppressChange = False Then
            SuppressChange = True
            Call UpdateBasics()
            Call CalcNumberToBuy()
            ' With zero capital the order value is not recomputed, so the existing value drives
            ' CalcStopLoss.
            If Globals.cMath.fCur(txtCapital.Text) <> 0.0 Then
                Call CalcPositionValue()
            End If
            Call CalcStopLoss()
            Call CalcBreakEven()
            Call UpdateRiskReward()
            Call UpdateProfit()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' A new risk percentage changes max loss first, and every other figure follows from it.
    ''' </summary>
    Private Sub txtPercentageRisk_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPercentageRisk.TextChanged
        On Error GoTo L0
        If SuppressChange = False Then
            SuppressChange = True
            Call UpdateBasics()
            Call CalcNumberToBuy()
            Call CalcPositionValue()
            Call CalcStopLoss()
            Call CalcBreakEven()
            Call UpdateRiskReward()
            Call UpdateProfit()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    ''' <summary>
    ''' A typed share count is kept as entered: CalcNumberToBuy is not called, and order value and
    ''' stop are derived from it.
    ''' </summary>
    Private Sub txtNumberToBuy_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumberToBuy.TextChanged
        If SuppressChange Then Exit Sub
        On Error GoTo L0
        If SuppressChange = False Then
            SuppressChange = True
            Call UpdateBasics()
            Call CalcPositionValue()
            Call CalcStopLoss()
            Call CalcBreakEven()
            Call UpdateRiskReward()
            Call UpdateProfit()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Derives the share count from a typed order value net of one brokerage, e.g. (10019.95 -
    ''' 19.95) / 2.50 = 4000, clamped at 0.
    ''' </summary>
    Private Sub txtPositionValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'May delete this
        On Error GoTo L0
        If SuppressChange Then Exit Sub
        If SuppressChange = False Then
            SuppressChange = True
            Call UpdateBasics()
            'Update the numbers button based on this
            txtNumberToBuy.Text = Math.Round((Globals.cMath.fCur(txtPositionValue.Text) - Globals.cMath.fCur(txtBrokerage.Text)) / Globals.cMath.fCur(txtTargetBuyValue.Text), 0)
            If Globals.cMath.fCur(txtNumberToBuy.Text) < 0.0 Then
                txtNumberToBuy.Text = 0
            End If
            Call CalcStopLoss()
            Call UpdateRiskReward()
            Call CalcBreakEven()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' A typed stop is kept as entered: neither CalcStopLoss nor CalcNumberToBuy runs, so the share
    ''' count stays and only value, loss and ratios follow.
    ''' </summary>
    Private Sub txtStopLossValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStopLossValue.TextChanged
        On Error GoTo L0
        If SuppressChange = False Then
            SuppressChange = True
            Call UpdateBasics()
            Call CalcPositionValue()
            Call UpdateActualLoss()
            Call CalcBreakEven()
            Call UpdateRiskReward()
            Call UpdateProfit()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' A new buy price keeps the share count and rebuilds order value, stop and the results from
    ''' it.
    ''' </summary>
    Private Sub txtTargetBuyvalue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetBuyValue.TextChanged
        On Error GoTo L0
        If SuppressChange = False Then
            SuppressChange = True
            Call UpdateBasics()
            Call CalcPositionValue()
            Call CalcStopLoss()
            Call CalcBreakEven()
            Call UpdateRiskReward()
            Call UpdateProfit()
            SuppressChange = False
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' The two helpers here write only labels and tooltips, so no guard is raised and no other
    ''' handler can be triggered.
    ''' </summary>
    Private Sub txtTargetSell_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetSell.TextChanged
        If SuppressChange Then Exit Sub
        If SuppressChange = False Then
            Call CalcBreakEven()
            Call UpdateRiskReward()
        End If
    End Sub
    ''' <summary>
    ''' Runs on FormClosing. Numbers are stored as parsed values, not text, and the ticker's sizer
    ''' fields receive what the form showed last.
    ''' </summary>
    Private Sub SaveDetails()
        Dim tCo As clsCompany
        tCo = FCVar.cCo.CompanyByCode(CurrentTicker)

        Globals.cSettings.sSet("Sizer_TotalCapital", Globals.cMath.fCur(txtCapital.Text))
        Globals.cSettings.sSet("Sizer_StopPercent", cMath.fCur(txtPercentageRisk.Text))
        Globals.cSettings.sSet("Brokerage", Globals.cMath.fCur(txtBrokerage.Text))
        Globals.cSettings.sSet("PositionSize", Globals.cMath.fCur(txtDefaultParcel.Text))

        tCo.SizerStopLoss = Globals.cMath.fCur(txtStopLossValue.Text)
        tCo.SizerTargetBuy = Globals.cMath.fCur(txtTargetBuyValue.Text)
        tCo.SizerPositionValue = Globals.cMath.fCur(txtPositionValue.Text)
        tCo.SizerPositionSize = Globals.cMath.fCur(txtNumberToBuy.Text)

    End Sub

    ''' <summary>
    ''' SuppressChange is not raised, so each assignment fires its text box's recalculation cascade
    ''' before the final UpdateBasics.
    ''' </summary>
    Private Sub cmdDefaults_Click(sender As Object, e As EventArgs) Handles cmdDefaults.Click
        'Reset them to the defaults
        txtCapital.Text = 100000
        txtPercentageRisk.Text = 2.0F
        txtBrokerage.Text = 19.95F
        txtDefaultParcel.Text = 10000
        Call UpdateBasics()
    End Sub

    ''' <summary>
    ''' Recomputes the order value from the current price and share count only; dependent figures
    ''' are left as they were.
    ''' </summary>
    Private Sub cmdCalcOrderValue_Click(sender As Object, e As EventArgs) Handles cmdCalcOrderValue.Click
        Call CalcPositionValue()
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Call ToClipboard()
    End Sub
End Class
