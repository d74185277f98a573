Option Strict Off
Option Explicit On

Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports LibLorbeto
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals
Imports LibLorbetoControls
Imports LibLorbetoWin.VBUpgrade
Imports LibLorbetoWin
Partial Public Class frmChart
    Inherits Form

    Private Sub Chart_DisplayRelevantWatchlists(ChartIndex As Integer)

        On Error GoTo L0

        With cCharts(ChartIndex)

            picStatus.ForeColor = BlackInk

            If PriceData.Ticker = "" Then Exit Sub

            Dim counter As Integer
            Dim sb As New StringBuilder
            Dim s As String = ""

            For counter = 1 To CurrentCompany.WatchCount

                Dim index As Integer = CurrentCompany.WatchID(counter)

                sb.Append(" " & cWLs.WLByID(index).Title)
                sb.Append(" (" & index & "),")

            Next

            s = sb.ToString
            ' The text ends with a comma only when at least one watchlist was appended. That gives
            ' blue for one or more lists and dark red for none. An empty ticker exits early and
            ' leaves the colour black.
            If s.EndsWith(",") Then
                picStatus.ForeColor = BlueInk
                s = s.Substring(0, s.Length - 1)
            Else
                picStatus.ForeColor = DarkRedInk
                s = "None"
            End If
            picStatus.Text = s

        End With

        Exit Sub

' Resume Next logs the error and carries on with the statement after the failing one.
L0:     cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub mnuAddSmallChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddChart.Click
        IncreaseChartCount()
    End Sub

    Private Sub mnuRemoveSmallChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemoveChart.Click
        DecreaseChartCount(ActiveChart)
    End Sub

    Private Sub ScrollBarMoved()

        On Error GoTo L0
        Dim charto As Integer
        Dim pc As Integer
        Dim xPos As Single
        Dim difference As Single

        ' Scrolling only applies when zoomed; otherwise the pictures stay where they are.
        If mvarZoomed Then

            pc = HScroll1.Value  ' between  0 and 100
            ' Every chart is shifted by the same amount, worked out from chart 0's widths, so all
            ' panels scroll together. For example, a picture 1500 wide in a 1000-wide panel with
            ' the bar at 40 gives 500 * 0.4 = 200, so Left becomes -200.
            difference = cCharts(0).PB.Width - cCharts(0).Pnl.Width
            difference = Math.Abs(difference)
            xPos = difference * (pc / 100) ' between 0 and difference
            For charto = 0 To ChartCount - 1
                cCharts(charto).PB.Left = -xPos
            Next charto

        End If

        Exit Sub

L0:     cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub ctxMain_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxMain.Opening

        ' Adding is blocked at the maximum, and removing is blocked when only one chart is left.
        If ChartCount = MaxCharts() Then mnuAddChart.Enabled = False Else mnuAddChart.Enabled = True
        If ChartCount = 1 Then mnuRemoveChart.Enabled = False Else mnuRemoveChart.Enabled = True

        ' Price entries are offered only for daily and one-minute data.
        If PriceData.Frequency = eFrequency.pDAY Or PriceData.Frequency = eFrequency.pONEMIN Then
            mnuPrices.Enabled = True
        Else
            mnuPrices.Enabled = False
        End If

        TickOverlaysInRCMenus()
        TickOptionsInRCMenus()

    End Sub

    Private Sub TickOverlaysInRCMenus()

        Try

            'Main chart overlays
            mnuLogScale.Checked = cCh.ChartSettings.LogScale
            mnuTargetBuyLine.Checked = cCh.ChartSettings.ShowTargetBuyLine
            mnuTargetSellLine.Checked = cCh.ChartSettings.ShowTargetSellLine
            mnuPaidLine.Checked = cCh.ChartSettings.ShowPaidLine
            mnuBreakevenLine.Checked = cCh.ChartSettings.ShowBreakevenLine
            mnuStopLossLine.Checked = cCh.ChartSettings.ShowStopLossLine

            mnuTrendLines.Checked = cCh.ChartSettings.ShowTrendlines

            'Overlays
            With cCh.ChartSettings.Overlays

                'Price overlays
                mnuTradingBands1.Checked = (.IsActive(125))
                mnuTradingBands2.Checked = (.IsActive(126))
                mnuTradingBands3.Checked = (.IsActive(127))
                mnuShowVolume.Checked = .IsActive(20)
                mnuRSIOverlay.Checked = .IsActive(134)
                mnuGridLinesOverlay.Checked = .IsActive(3)
                ' Without a saved setting, bold price details count as off.
                tsmSetFloatWinBold.Checked = cSettings.sGet("BoldPriceDetails", False)

                ' When not registered, the entries below are left as they were, neither ticked nor
                ' cleared.
                If FCVar.Registered = True Then

                    If cCh.ChartSettings.OffsetEMA = True Then
                        mnuOffsetEMA.Checked = True
                    Else
                        mnuOffsetEMA.Checked = False
                    End If

                    ' Option Strict Off lets the offset amount act as a Boolean here. Zero
                    ' disables the toggle with a prompt to define an offset, and any other value,
                    ' negative ones included, enables it.
                    If cCh.ChartSettings.EMAOffsetAmt Then
                        mnuOffsetEMA.Text = "Plot EMA offset by " & cCh.ChartSettings.EMAOffsetAmt & " period(s)"
                        mnuOffsetEMA.Enabled = True
                    Else
                        mnuOffsetEMA.Text = "Define offset first"
                        mnuOffsetEMA.Enabled = False
                    End If

                    If cCh.ChartSettings.OffsetSMA = True Then
                        mnuOffsetSMA.Checked = True
                    Else
                        mnuOffsetSMA.Checked = False
                    End If

                    If cCh.ChartSettings.SMAOffsetAmt Then
                        mnuOffsetSMA.Text = "Plot SMA offset by " & cCh.ChartSettings.SMAOffsetAmt & " period(s)"
                        mnuOffsetSMA.Enabled = True
                    Else
                        mnuOffsetSMA.Text = "Define offset first"
                        mnuOffsetSMA.Enabled = False
                    End If

                    mnuShowMAVolume.Checked = .IsActive(21)
                    mnuShowColourVolume.Checked = .IsActive(22)
                    mnuPivot.Checked = .IsActive(159)

                    NewsToolStripMenuItem.Checked = .IsActive(155)
                    TransactionsToolStripMenuItem.Checked = .IsActive(154)

                    mnuShowCountbackLines.Checked = .IsActive(43)
                    mnuCBL.Checked = .IsActive(41)

                    mnuSupResLines.Checked = .IsActive(158)

                    'Other Overlays
                    mnuOBVOverlay.Checked = .IsActive(114)
                    mnuOBVwithMA.Checked = .IsActive(117)
                    mnuLSQROverlay.Checked = .IsActive(118)
                    mnuParabolicSAR.Checked = .IsActive(115)
                    mnuMainHilo.Checked = .IsActive(108)

                    mnuMainBollinger.Checked = .IsActive(109)
                    mnuEstimateEMA.Checked = .IsActive(167)
                    mnuCompareWithSector.Checked = .IsActive(113)

                    mnuCompareTo.Checked = .IsActive(111)
                    mnuMMA.Checked = .IsActive(112)

                    mnuSwingChart.Checked = .IsActive(110)

                    'Main chart overlays
                    mnuAccDistOverlay.Checked = .IsActive(147)
                    mnuDarvasOverlay.Checked = .IsActive(148)
                    mnuATROverlay.Checked = .IsActive(143)

                    mnuVolatility.Checked = .IsActive(180)

                    mnuShowGainUsingClose.Checked = .IsActive(30)
                    mnuShowGainUsingTypical.Checked = .IsActive(31)

                    mnuExDivDate.Checked = .IsActive(42)

                End If

            End With

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub TickOptionsInRCMenus()

        ' The entry reads as ticked when lines are not hidden, the inverse of the stored flag.
        mnuShowPaidLines.Checked = Not cCh.ChartSettings.HideAllLines
        mnuShowShortOrLong.Checked = cCh.ChartSettings.ShowShortProfit

    End Sub

    Private Sub mnuLineChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLineChart.Click
        ChangeChart(sender, eChartTypes.LineType)
    End Sub

    Private Sub mnuCandles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCandles.Click
        ChangeChart(sender, eChartTypes.CandleType)
    End Sub

    Private Sub mnuHollowCandles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHollowCandles.Click
        ChangeChart(sender, eChartTypes.HollowCandleType)
    End Sub

    Private Sub mnuOHLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOHLC.Click
        ChangeChart(sender, eChartTypes.OHLCType)
    End Sub

    Private Sub mnuHLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHLC.Click
        ChangeChart(sender, eChartTypes.HLCType)
    End Sub

    Private Sub mnuHeikinAshi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHeikinAshi.Click
        If FCVar.Registered Then
            ChangeChart(sender, eChartTypes.HeikinAshiType)
        End If
    End Sub

    Private Sub mnuPFInt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPFInt.Click
        If FCVar.Registered Then
            ChangeChart(sender, eChartTypes.PFType)
        End If
    End Sub

    Private Sub mnuGannSwing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGannSwing.Click
        ChangeChart(sender, eChartTypes.GANNType)
    End Sub

    Private Sub mnuPercentR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPercentR.Click
        ChangeChart(sender, eChartTypes.PercentRType)
    End Sub

    Private Sub mnuPercentRReversed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPercentRReversed.Click
        ChangeChart(sender, eChartTypes.PercentRRevType)
    End Sub

    ''' <summary>
    ''' The sender must convert to ToolStripMenuItem. That conversion happens at the call, outside
    ''' this Try.
    ''' </summary>
    Private Sub ChangeChart(ByRef Sender As ToolStripMenuItem, ByVal NewChartType As eChartTypes)

        Try

            ' Choosing the style that is already active does nothing, so the ticks and the drawing
            ' are left as they are.
            If cCh.ChartSettings.ChartType <> NewChartType Then

                cCh.ChartSettings.ChartType = NewChartType
                ' A user-defined chart takes its ID from the Tag of the menu item that was
                ' clicked.
                If NewChartType = eChartTypes.UDI Then cCh.ChartSettings.UDIID = CStr(Sender.Tag)

                ' All style entries are cleared before the sender is ticked, so only one style
                ' shows as checked.
                UntickAllMainChartEntries()
                UntickAllSmallChartEntries()

                Sender.Checked = True

                cCh.Redraw("")

            End If

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub Chart_SplitterMoved()

        RedrawCharts(False)

    End Sub

    Private Sub mnuWatchLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWatchLists.Click

    End Sub

    Private Sub mnuWatchLists_DropDownOpening(sender As Object, e As EventArgs) Handles mnuWatchLists.DropDownOpening
        ' Both submenus are rebuilt on every opening, so they show the current watchlists.
        FillAddToWatchMenu()
        FillMoveToWatchMenu()
    End Sub

    Private Sub DateAxisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DateAxisToolStripMenuItem.Click
        ' Axis toggles redraw every chart, while the other menu toggles redraw only the active
        ' chart.
        cCh.Toggle(eOverlays.DATEAXIS)
        RedrawAllCharts(CurrentCode)
    End Sub

    Private Sub DrawPriceAxisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawPriceAxisToolStripMenuItem.Click

        Try

            With cCh.ChartSettings.Overlays
                ' This flips overlay 1 on or off and then redraws all charts.
                If .IsActive(1) Then
                    .DeactivateOverlay(1)
                Else
                    .ActivateOverlay(1, True)
                End If

                RedrawAllCharts(CurrentCode)

            End With

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuSpecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOtherOverlays.Click

    End Sub

    Private Sub mnuSpecial_DropDownOpening(sender As Object, e As EventArgs) Handles mnuOtherOverlays.DropDownOpening

        Try

            With cCh.ChartSettings.Overlays
                mnu1and2Indicators.Checked = (.IsActive(10))
                ' The 3-and-4 entry is refreshed only when registered; otherwise it keeps its
                ' earlier state.
                If FCVar.Registered Then mnu3and4indicators.Checked = (.IsActive(50))

            End With

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuMainChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainChart.Click

    End Sub

    Private Sub mnuMainChart_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMainChart.DropDownOpening

        Try
            ' Only the OHLC and candle entries are re-synced here. The other style entries keep
            ' the tick that ChangeChart set.
            If cCh.ChartSettings.ChartType = eChartTypes.OHLCType Then
                mnuOHLC.Checked = True
            Else
                mnuOHLC.Checked = False
            End If

            If cCh.ChartSettings.ChartType = eChartTypes.CandleType Then
                mnuCandles.Checked = True
            Else
                mnuCandles.Checked = False
            End If

            mnuBlackAndWhite.Checked = cCh.ChartSettings.BlackPriceBars
            UseBWCandlesToolStripMenuItem.Checked = cCh.ChartSettings.BWCandles
            mnuCandleCenter.Checked = cCh.ChartSettings.CandleCenterLine
            mnuThickPriceBars.Checked = cCh.ChartSettings.ThickPriceBars

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub UseBWCandlesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseBWCandlesToolStripMenuItem.Click
        SetBWCandles()
    End Sub

    Private Sub mnuMainWMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainWMA1.Click, mnuMainWMA2.Click, mnuMainWMA3.Click
        If FCVar.Registered = True Then
            Try
                ' Tags 1 to 3 pick the WMA line. Any other numeric tag toggles nothing but still
                ' redraws. A non-numeric tag throws and is logged.
                Select Case CInt(sender.tag) '<---latebound, watch out
                    Case 1
                        cCh.Toggle(eOverlays.WMA1OVERLAY)
                    Case 2
                        cCh.Toggle(eOverlays.WMA2OVERLAY)
                    Case 3
                        cCh.Toggle(eOverlays.WMA3OVERLAY)
                End Select
                cCh.Redraw("")
            Catch ex As Exception
                cLog.AddAction(ex, MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub

    Private Sub mnuMainAllWMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainAllWMA.Click
        If FCVar.Registered = True Then
            Try

                With cCh.ChartSettings.Overlays
                    ' All three on turns all three off. Any partial set turns all three on.
                    If .IsActive(eOverlays.WMA1OVERLAY) And .IsActive(eOverlays.WMA2OVERLAY) And .IsActive(eOverlays.WMA3OVERLAY) Then
                        .DeactivateOverlay(eOverlays.WMA1OVERLAY)
                        .DeactivateOverlay(eOverlays.WMA2OVERLAY)
                        .DeactivateOverlay(eOverlays.WMA3OVERLAY)
                    Else
                        .ActivateOverlay(eOverlays.WMA1OVERLAY, True)
                        .ActivateOverlay(eOverlays.WMA2OVERLAY, True)
                        .ActivateOverlay(eOverlays.WMA3OVERLAY, True)
                    End If
                    cCh.Redraw("")
                End With

            Catch ex As Exception
                cLog.AddAction(ex, MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub

    Private Sub mnuMovingAvg_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMovingAvg.DropDownOpening

        Try

            With cCh.ChartSettings.Overlays

                mnuMainEMA1.Checked = (.IsActive(eOverlays.EMA1OVERLAY))
                mnuMainEMA2.Checked = (.IsActive(eOverlays.EMA2OVERLAY))
                mnuMainEMA3.Checked = (.IsActive(eOverlays.EMA3OVERLAY))

                mnuMainSMA1.Checked = (.IsActive(eOverlays.SMA1OVERLAY))
                mnuMainSMA2.Checked = (.IsActive(eOverlays.SMA2OVERLAY))
                mnuMainSMA3.Checked = (.IsActive(eOverlays.SMA3OVERLAY))

                mnuMainWMA1.Checked = (.IsActive(eOverlays.WMA1OVERLAY))
                mnuMainWMA2.Checked = (.IsActive(eOverlays.WMA2OVERLAY))
                mnuMainWMA3.Checked = (.IsActive(eOverlays.WMA3OVERLAY))

                ' Labels show the stored period, or the default given here when none has been
                ' saved.
                mnuMainEMA1.Text = "EMA1" & " (" & cSettings.sGet("EMA1Period", 8) & " Period EMA)"
                mnuMainEMA2.Text = "EMA2" & " (" & cSettings.sGet("EMA2Period", 13) & " Period EMA)"
                mnuMainEMA3.Text = "EMA3" & " (" & cSettings.sGet("EMA3Period", 21) & " Period EMA)"

                mnuMainSMA1.Text = "SMA1" & " (" & cSettings.sGet("SMA1Period", 9) & " Period SMA)"
                mnuMainSMA2.Text = "SMA2" & " (" & cSettings.sGet("SMA2Period", 14) & " Period SMA)"
                mnuMainSMA3.Text = "SMA3" & " (" & cSettings.sGet("SMA3Period", 26) & " Period SMA)"

                mnuMainWMA1.Text = "WMA1" & " (" & cSettings.sGet("WMA1Period", 7) & " Period WMA)"
                mnuMainWMA2.Text = "WMA2" & " (" & cSettings.sGet("WMA2Period", 16) & " Period WMA)"
                mnuMainWMA3.Text = "WMA3" & " (" & cSettings.sGet("WMA3Period", 29) & " Period WMA)"

            End With

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try


    End Sub

    Private Sub mnuIndicators_DropDownOpening(sender As Object, e As EventArgs) Handles mnuIndicatorCharts.DropDownOpening

        ' With no saved setting, multi-colour MACD counts as on.
        If cSettings.sGet("MACDMultiColour", True) Then
            mnuMACDColour.Checked = True
        Else
            mnuMACDColour.Checked = False
        End If

    End Sub

    Private Sub ViewCompanyDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewCompanyDataToolStripMenuItem.Click
        RaiseEvent ShowCompany(CurrentCode)
    End Sub

    Private Sub DisplayActiveChartWindows()

        'do this after loading chart data
        PanelCharts.SuspendLayout()

        Try

            Dim counter As Integer
            ' This local shadows the form-level cCh, so laying out the panels never changes which
            ' chart the menu handlers act on.
            Dim cCh As clsChart

            ' Docking and z-order decide this layout. WinForms docks sibling controls from the
            ' back of the z-order to the front. The BringToFront calls further down therefore set
            ' the stacking order. Chart 0's panel is brought to the front last, so its Fill takes
            ' whatever space the bottom-docked controls leave.
            For counter = 0 To MaxCharts() - 1

                cCh = cCharts(counter)

                ' Charts beyond ChartCount are only hidden, not removed, so they can be shown
                ' again when the count rises.
                If counter >= ChartCount Then

                    cCh.Spl.Visible = False
                    cCh.Pnl.Visible = False

                Else

                    cCh.Pnl.Parent = PanelCharts
                    cCh.Spl.Parent = PanelCharts

                    If counter = 0 Then cCh.Pnl.Dock = DockStyle.Fill Else cCh.Pnl.Dock = DockStyle.Bottom
                    cCh.Spl.Dock = DockStyle.Bottom
                    cCh.Pnl.Visible = True
                    cCh.PB.Visible = True

                    If WindowState <> FormWindowState.Minimized Then
                        ' Each panel's height is the form height times a stored share, which
                        ' defaults to an equal split. For example, 3 charts on a 900-pixel form
                        ' with no saved share gives 900 * 1/3 = 300.
                        cCharts(counter).PB.Height = Me.Height * cSettings.sGet("Chart" & counter & "Percentage", 1 / ChartCount)
                    End If

                    ' Heights are never set below 200 pixels, even when the stored share is very
                    ' small.
                    If cCh.PB.Height < 200 Then cCh.PB.Height = 200
                    cCh.PB.Dock = DockStyle.Fill

                End If

            Next counter

            TableLayoutControls.Dock = DockStyle.Bottom

            TableLayout1And2.Dock = DockStyle.Bottom

            TableLayout3And4.Dock = DockStyle.Bottom

            TableLayoutStatusbar.Dock = DockStyle.Bottom

            PanelPickDates.Dock = DockStyle.Bottom

            PanelDrawing.Dock = DockStyle.Bottom

            TableLayoutHolding.Dock = DockStyle.Bottom

            TableLayoutFixedScale.Dock = DockStyle.Bottom

            HScroll1.Dock = DockStyle.Bottom

            TableLayouts.Dock = DockStyle.Bottom

            ' Runs from the lowest chart up to chart 1, so higher-numbered charts sit further back
            ' in the z-order.
            For counter = ChartCount - 1 To 1 Step -1
                cCharts(counter).Spl.Visible = True
                cCharts(counter).Spl.BringToFront()
                cCharts(counter).Pnl.BringToFront()
            Next counter

            ' The last chart gets no splitter. This needs ChartCount of at least 1; with 0 the
            ' index is -1, the call throws, and the error is only logged.
            cCharts(ChartCount - 1).Spl.Visible = False

            cCharts(0).Spl.BringToFront()
            cCharts(0).Spl.Visible = True

            PanelPickDates.BringToFront()
            TableLayoutFixedScale.BringToFront()
            PanelDrawing.BringToFront()
            TableLayoutHolding.BringToFront()

            TableLayout3And4.BringToFront()
            TableLayout1And2.BringToFront()
            TableLayoutStatusbar.BringToFront()
            TableLayoutControls.BringToFront()
            TableLayouts.BringToFront()

            HScroll1.BringToFront()
            cCharts(0).Pnl.BringToFront()

            If ChartCount = 1 Then cCharts(0).Spl.Visible = False
            PanelCharts.Visible = True

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

        ' Kept outside the Try so layout always resumes, even after a logged exception.
        PanelCharts.ResumeLayout()

    End Sub

    Private Sub SetToActive(ChartIndex As Integer)

        ' cCh, the chart all menu handlers act on, is reassigned only when the active index
        ' actually changes.
        If ActiveChart <> ChartIndex Then
            ActiveChart = ChartIndex
            cCh = cCharts(ActiveChart)
        End If

    End Sub

    Private Sub HScroll1_Scroll(sender As Object, e As ScrollEventArgs) Handles HScroll1.Scroll
        ScrollBarMoved()
    End Sub

    Private Sub HScroll1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles HScroll1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mnuDefineEMAOffset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefineEMAOffset.Click

        'Define an offset for EMA

        Try

            Dim i As Integer
            ' A cancelled or empty box changes nothing. Val reads the leading number and gives 0
            ' for non-numeric text.
            ' CInt then rounds to the nearest integer, with halves going to the even one: "2.6"
            ' becomes 3 and "2.5" becomes 2. A value too large for Integer throws, and the
            ' exception is logged with nothing changed.
            Dim reply As String = InputBox("Enter EMA offset:", , cCh.ChartSettings.EMAOffsetAmt)
            If reply = "" Then Exit Sub
            i = CInt(Val(reply))
            cCh.ChartSettings.EMAOffsetAmt = i
            ' Defining an offset also turns offset plotting on, even when the new amount is 0.
            If cCh.ChartSettings.OffsetEMA = False Then cCh.ChartSettings.OffsetEMA = True
            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuDefineSMAOffset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefineSMAOffset.Click

        'Define an offset for SMA

        Try

            Dim i As Integer
            ' Same parsing as the EMA offset: blank input changes nothing, non-numeric gives 0, and fractions
            ' round to the nearest integer.
            Dim reply As String = InputBox("Enter SMA offset:", , cCh.ChartSettings.SMAOffsetAmt)
            If reply = "" Then Exit Sub
            i = CInt(Val(reply))
            cCh.ChartSettings.SMAOffsetAmt = i
            If cCh.ChartSettings.OffsetSMA = False Then cCh.ChartSettings.OffsetSMA = True
            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuOffsetEMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOffsetEMA.Click

        ' plot the EMA offset towards current day

        Try

            ' This toggles without checking the amount. The menu entry is only enabled while the
            ' amount is non-zero.
            cCh.ChartSettings.OffsetEMA = Not cCh.ChartSettings.OffsetEMA
            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuOffsetSMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOffsetSMA.Click

        ' plot the SMA offset towards current day

        Try

            cCh.ChartSettings.OffsetSMA = Not cCh.ChartSettings.OffsetSMA
            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuLogScale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLogScale.Click
        cCh.ChartSettings.LogScale = Not cCh.ChartSettings.LogScale
        cCh.Redraw("")
    End Sub

    Private Sub mnuPaidLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaidLine.Click
        cCh.ChartSettings.ShowPaidLine = Not cCh.ChartSettings.ShowPaidLine
        cCh.Redraw("")
    End Sub

    Private Sub mnuBreakEvenLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBreakevenLine.Click
        cCh.ChartSettings.ShowBreakevenLine = Not cCh.ChartSettings.ShowBreakevenLine
        cCh.Redraw("")
    End Sub

    Private Sub mnuTargetSellLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetSellLine.Click
        cCh.ChartSettings.ShowTargetSellLine = Not cCh.ChartSettings.ShowTargetSellLine
        cCh.Redraw("")

    End Sub

    Private Sub mnuStopLossLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStopLossLine.Click
        cCh.ChartSettings.ShowStopLossLine = Not cCh.ChartSettings.ShowStopLossLine
        cCh.Redraw("")
    End Sub

    Private Sub mnuTargetBuyLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetBuyLine.Click
        cCh.ChartSettings.ShowTargetBuyLine = Not cCh.ChartSettings.ShowTargetBuyLine
        cCh.Redraw("")
    End Sub

    Private Sub mnuSaveFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveFormula.Click
        On Error GoTo L0
        Exit Sub
L0:     cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub mnuSaveFormulaAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveFormulaAs.Click
        FormulaSaveAs()
    End Sub

    Private Sub FormulaSaveAs()
        On Error GoTo L0
        Exit Sub
L0:     cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub mnuBuildFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildFormula.Click

        On Error GoTo L0

        ' The editor opens on the box's formula under the name saved for that box. OK stores it
        ' as the box's formula (FormulaText<n>), which the boxes are refilled from. If a step
        ' fails, Resume Next logs the error and the following lines run anyway.
        Dim NewFormulaText As String = FormulaEditor(txtFormula(LabelIndex).Text, cSettings.sGet("FormulaName" & LabelIndex, ""), LabelIndex)

        ' The formula boxes are refilled only when the editor returned a formula.
        If NewFormulaText <> "" Then
            FillFormulaBoxes()
            DrawAllCharts()
        End If

        Exit Sub

L0:     cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub mnuChooseFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChooseFormula.Click
        FormulaPicker()
        FillFormulaBoxes()
        DrawAllCharts()
    End Sub

    ''' <summary>
    ''' The menu acts on the formula box whose label (or box) it was opened from.
    ''' </summary>
    Private Sub ctxFormulaMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxFormulaMenu.Opening
        LabelIndex = Math.Max(Array.IndexOf(lblFormula, ctxFormulaMenu.SourceControl), Array.IndexOf(txtFormula, ctxFormulaMenu.SourceControl))
        If LabelIndex < 0 Then LabelIndex = 0
    End Sub

End Class
