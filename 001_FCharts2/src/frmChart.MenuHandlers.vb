' Menu and mouse handlers for the chart form, most of which change an overlay, flag or chart type
' on the chart in cCh (or on cCharts(0) or cCharts(ActiveChart)) and then redraw it. Other
' handlers add, delete or erase stored prices through the price database classes. After a data
' change they reload PriceData through RedrawAllCharts, which either redraws every chart or shows
' a no-prices message. RedrawCharts(Boolean) picks between a full redraw, which pushes the
' formulae into PriceData first, and a lighter RepaintCharts. Settings are always changed before
' the redraw that shows them. MovingStatus and xOffset hold the drag state for the status strip
' across the three picStatus mouse events.
Option Explicit On
Imports LibLorbeto.Globals
Imports LibLorbetoControls.Globals
Imports LibLorbetoWin.Globals
Imports LibLorbeto
Imports LibLorbetoWin
Partial Public Class frmChart
    Inherits System.Windows.Forms.Form

#Region " Menu Handlers "
    ''' <summary>
    ''' Unlike most handlers here, this acts on the chart indexed by ActiveChart rather than on cCh.
    ''' </summary>
    Private Sub mnuQuickSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuickSelect.Click
        cCharts(ActiveChart).ShowOverlaySelector()
    End Sub
    Private Sub mnu1and2Indicators_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu1and2Indicators.Click

        ' Always toggles on the first chart, whichever chart is active; turning the overlay off
        ' skips the price refresh and only redraws.
        cCharts(0).Toggle(eOverlays.INDICATOR12OVERLAY)
        '  We need to recalc the formulae
        If cCharts(0).ChartSettings.Overlays.IsActive(eOverlays.INDICATOR12OVERLAY) Then
            PriceData.ForceRefresh()
        End If

        cCharts(0).Redraw()
    End Sub

    Private Sub mnuEstimateEMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstimateEMA.Click

        ' No price refresh is needed here, so the toggle is followed only by a redraw of cCh.
        cCh.Toggle(eOverlays.MAGUESSOVERLAY)
        cCh.Redraw()
    End Sub

    Private Sub mnu3and4Indicators_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu3and4indicators.Click
        ' When FCVar.Registered is False the click does nothing and shows no message.
        If FCVar.Registered Then
            cCharts(0).Toggle(eOverlays.INDICATOR34OVERLAY)
            ' A forced refresh happens only when the (3) and (4) indicators overlay is now active.
            If cCharts(0).ChartSettings.Overlays.IsActive(eOverlays.INDICATOR34OVERLAY) Then
                PriceData.ForceRefresh()
            End If
            cCharts(0).Redraw()
        End If
    End Sub

    Private Sub mnuAddPrice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddPrice.Click
        Try
            ' With no current ticker the menu item does nothing.
            If CurrentCode <> "" Then

                Dim vDetail As New frmViewEdit
                Dim LastPrice As Double = 0

                ' Record 0 is not used as a default, so when AbsoluteLastRecord is 0 or less every
                ' default price stays 0.
                If PriceData.AbsoluteLastRecord > 0 Then LastPrice = PriceData.Close(PriceData.AbsoluteLastRecord) ' default values are last close


                ' The same last close fills the first four price arguments and today's date is
                ' passed with no time part; DetailsAltered is read only after DisplayPrice
                ' returns.
                vDetail.DisplayPrice(LastPrice, LastPrice, LastPrice, LastPrice, 0, 0, Now.Date, PriceData.Intraday, CurrentCode)
                ' Prices are reloaded and the charts redrawn only if the editor reports a change.
                If vDetail.DetailsAltered Then
                    RefreshAndDraw()
                End If
            End If
        Catch ex As Exception
            ' Failures are logged with the calling method rather than shown to the user.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuMainAllSMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainAllSMA.Click
        Try
            With cCh.ChartSettings.Overlays
                ' And evaluates all three checks, and only the all-on case switches them off; any
                ' mix, such as only SMA1 on, switches all three on.
                If .IsActive(eOverlays.SMA1OVERLAY) And .IsActive(eOverlays.SMA2OVERLAY) And .IsActive(eOverlays.SMA3OVERLAY) Then
                    .DeactivateOverlay(eOverlays.SMA1OVERLAY)
                    .DeactivateOverlay(eOverlays.SMA2OVERLAY)
                    .DeactivateOverlay(eOverlays.SMA3OVERLAY)
                Else
                    .ActivateOverlay(eOverlays.SMA1OVERLAY)
                    .ActivateOverlay(eOverlays.SMA2OVERLAY)
                    .ActivateOverlay(eOverlays.SMA3OVERLAY)
                End If
                cCh.Redraw()
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuEMAALLOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEMAALLOverlay.Click
        Try
            With cCh.ChartSettings
                ' Same all-or-nothing rule as the SMA handler: with EMA1 and EMA3 on but EMA2 off,
                ' one click turns EMA2 on and the next turns all three off.
                If .Overlays.IsActive(eOverlays.EMA1OVERLAY) And .Overlays.IsActive(eOverlays.EMA2OVERLAY) And .Overlays.IsActive(eOverlays.EMA3OVERLAY) Then
                    .Overlays.DeactivateOverlay(eOverlays.EMA1OVERLAY)
                    .Overlays.DeactivateOverlay(eOverlays.EMA2OVERLAY)
                    .Overlays.DeactivateOverlay(eOverlays.EMA3OVERLAY)
                Else
                    .Overlays.ActivateOverlay(eOverlays.EMA1OVERLAY)
                    .Overlays.ActivateOverlay(eOverlays.EMA2OVERLAY)
                    .Overlays.ActivateOverlay(eOverlays.EMA3OVERLAY)
                End If

            End With

            cCh.Redraw()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuGridLinesOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGridLinesOverlay.Click
        Try
            ' Grid lines go through the full RedrawCharts(String) path, so every chart is redrawn
            ' for the current code, not just cCh.
            cCh.Toggle(eOverlays.GRIDLINESOVERLAY)
            RedrawCharts(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' There is no Handles clause, so this runs only when attached with AddHandler.
    ''' </summary>
    Private Sub mnuShowUDIFormulae_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            cCh.Toggle(eOverlays.SHOWUDIFORMULAE)
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuUserDefMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub mnuViewPrice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewPrice.Click
        ViewEditPrice()
    End Sub

    Private Sub mnuRemoveFromWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemoveFromWatch.Click
        RemovefromWatch(WLP.WatchID)
    End Sub
    Private Sub mnuRemoveFromAllWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemoveFromAllWatch.Click
        RemovefromAllWatch()
    End Sub

    Private Sub mnuFlipChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFlipChart.Click
        If FCVar.Registered Then
            ' The flip acts on the chart indexed by ActiveChart, and only when registered.
            DoFlipChart(ActiveChart)
        End If
    End Sub
    ''' <summary>
    ''' Reloads prices for a ticker using the span and frequency PriceData already holds, so the
    ''' view settings survive the reload. An empty StockCode does nothing.
    ''' </summary>
    Private Sub RedrawAllCharts(ByVal StockCode As String)

        Dim x As Integer

        If StockCode <> "" Then
            Try

                '  Get the Span and Frequency
                Dim Sp As eSpan = PriceData.Span
                Dim Fh As eFrequency = PriceData.Frequency

                '  Load the prices
                PriceData.LoadPrices(StockCode, Fh, Sp)
                ' Only with at least one record in the span are the charts redrawn and the ticker
                ' stored as the layout's last viewed ticker.
                If PriceData.NumRecordsInSpan > 0 Then
                    RedrawCharts(CurrentCode)
                    cLayouts(LayoutID).LastTickerViewed = CurrentCode

                Else
                    If PriceData.Intraday Then

                        ' The font is bold only around the ChartMessage call, so the heading is
                        ' drawn bold and the hint that follows is printed in the regular font.
                        cCharts(0).PB.BackColor = SystemColors.Window
                        cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Bold)
                        ChartMessage("There are no Intraday prices for ticker '" & PriceData.Ticker & "'")
                        cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Regular)
                        ' The hint sits 15 pixels below the middle; with a height of 401, 200.5 +
                        ' 15 = 215.5, which CInt rounds to 216.
                        PrintOnChart("For Daily prices, select 'End-of-day charts' from the drop-down list in the top-right corner of your screen.", True, 0, CInt(cCharts(0).PB.Height / 2 + 15))

                    Else

                        cCharts(0).PB.BackColor = SystemColors.Window
                        cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Bold)
                        ChartMessage("There are no End Of Day prices for ticker '" & PriceData.Ticker & "'")
                        cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Regular)

                    End If
                    ' Charts other than the first are wiped; with ChartCount of 1 the loop does
                    ' not run.
                    For x = 1 To ChartCount - 1
                        cCharts(x).Wipe()
                    Next
                    ' ClearAll comes after the messages because they read PriceData.Ticker.
                    PriceData.ClearAll()

                End If

                ' The watch list is refreshed whether or not prices were found.
                RefreshWL()

            Catch ex As Exception
                ' Inside Catch, Err is set from the exception; error number 23500 is shown to the
                ' user as is, and any other error is only logged.
                If Err.Number = 23500 Then
                    MsgBox(Err.Description)
                Else
                    cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                End If
            End Try
        End If

    End Sub

    Private Sub mnuMainRawData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainRawData.Click
        On Error GoTo L0

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub mnuMACD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMACD.Click
        ' Chart type handlers assign a value rather than toggle, so clicking the same item again
        ' keeps that type.
        cCh.ChartSettings.ChartType = eChartTypes.MACDType
        cCh.Redraw()
    End Sub
    Private Sub mnuCoppock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCoppock.Click
        cCh.ChartSettings.ChartType = eChartTypes.COPPOCKTYPE
        cCh.Redraw()
    End Sub

    Private Sub ctxAddToIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim mnuIndex As Integer

        ' The menu item's Tag is read late-bound and converted to Integer; a Tag that cannot
        ' convert raises an error here.
        mnuIndex = eventSender.tag
        ' This only ever sets the flag to True; nothing here clears it.
        CurrentCompany.InIndex(mnuIndex) = True

    End Sub
    Private Sub mnuZMACD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZMACD.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.ZCMACDType
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Handles all three EMA items; the Tag picks the overlay, and a Tag outside 1 to 3 toggles
    ''' nothing but still redraws.
    ''' </summary>
    Private Sub mnuMainEMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainEMA1.Click, mnuMainEMA2.Click, mnuMainEMA3.Click
        Dim EMA As Integer

        EMA = eventSender.tag
        On Error GoTo L0

        Select Case EMA
            Case 1
                cCh.Toggle(eOverlays.EMA1OVERLAY)
            Case 2
                cCh.Toggle(eOverlays.EMA2OVERLAY)
            Case 3
                cCh.Toggle(eOverlays.EMA3OVERLAY)
        End Select
        cCh.Redraw()

        Exit Sub

L0:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        ' Resume Next continues at the statement after the failing one, so a failed toggle is
        ' logged and the chart is still redrawn.
        Resume Next


    End Sub
    ''' <summary>
    ''' Same Tag-driven scheme as the EMA handler, for the three SMA overlays.
    ''' </summary>
    Private Sub mnuMainSMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainSMA1.Click, mnuMainSMA2.Click, mnuMainSMA3.Click
        Dim SMA As Integer

        SMA = eventSender.tag

        On Error GoTo L0

        Select Case SMA
            Case 1
                cCh.Toggle(eOverlays.SMA1OVERLAY)
            Case 2
                cCh.Toggle(eOverlays.SMA2OVERLAY)
            Case 3
                cCh.Toggle(eOverlays.SMA3OVERLAY)
        End Select
        cCh.Redraw()
        Exit Sub

L0:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub mnuTrendLines_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTrendLines.Click
        cCh.ChartSettings.ShowTrendlines = Not cCh.ChartSettings.ShowTrendlines
        cCh.Redraw()
    End Sub
    Private Sub mnuPivot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPivot.Click
        ToggleIndicator(eOverlays.PIVOTPOINTLINES, True)
    End Sub

    Private Sub mnuNewsAndEvents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewsToolStripMenuItem.Click
        cCh.Toggle(eOverlays.NEWSOVERLAY)
        cCh.Redraw()
    End Sub

    Private Sub mnuExDivDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExDivDate.Click
        If FCVar.Registered Then
            cCh.Toggle(eOverlays.DIVDATEOVERLAY)
            cCh.Redraw()
        End If
    End Sub

    Private Sub mnuMainPlain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainPlain.Click
        Try
            ' Every overlay on cCh is cleared in one call, then the chart is redrawn.
            cCh.ChartSettings.Overlays.ClearAllOverlays(False)
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuMomentum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMomentum.Click
        cCh.ChartSettings.ChartType = eChartTypes.MOMType
        cCh.Redraw()
    End Sub
    Private Sub mnuBullBear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBullBear.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.BullBearType
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuRSI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRSI.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.RSIType
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuVolume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVolume.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.VolType
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuRemovePriceBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemovePriceBar.Click
        RemovePriceBar()
    End Sub

    Private Sub RemovePriceBar()
        Dim Msg As Integer
        On Error GoTo L0
        '  Only EOD Daily and Intraday prices can be deleted
        If PriceData.Frequency <> eFrequency.pDAY And PriceData.Frequency <> eFrequency.pONEMIN Then
            MsgBox("You can only delete One Minute or Daily price bars. Other frequencies are derived from those by the program.")
            Exit Sub
        End If
        ' The bar is the record under the pointer on the active chart; values outside 0 to
        ' AbsoluteLastRecord make the command do nothing.
        Dim Rec As Integer = cCharts(ActiveChart).PointedToRecord
        If Rec >= 0 And Rec <= PriceData.AbsoluteLastRecord Then

            If PriceData.Intraday Then
                ' Intraday bars are confirmed by time alone, daily bars by date.
                Msg = MsgBox("This will delete the price with a time of " & Format(PriceData.DateOfTrade(Rec), "HH:mm") & " from the database. Are you sure?", MsgBoxStyle.OkCancel)
            Else
                Msg = MsgBox("This will delete the price dated " & Format(PriceData.DateOfTrade(Rec), "dd/MMM/yyyy") & " from the database. Are you sure?", MsgBoxStyle.OkCancel)
            End If
            If Msg = vbOK Then
                Dim pDB As clsPriceDB
                ' The store matches the loaded data: the intraday database for intraday prices,
                ' otherwise the end-of-day database, both used through clsPriceDB.
                If PriceData.Intraday Then pDB = New clsIntradayDB Else pDB = New clsEODDB
                BusyMouse()
                ' The bar is found by ticker and its exact trade date and time; a failed delete
                ' shows a message, but the refresh and redraw below still run.
                If Not pDB.DeletePriceOn(PriceData.Ticker, PriceData.DateOfTrade(Rec)) Then
                    MsgBox("Error deleting price")
                End If
                pDB = Nothing
                NormalMouse()
                ' ForceRefresh comes before RedrawAllCharts so the reload reads the store again
                ' and the deleted bar no longer appears.
                PriceData.ForceRefresh()
                RedrawAllCharts(CurrentCode)
            End If
        End If
        Exit Sub
L0:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        ' Resume Next means an error in the delete still reaches NormalMouse, so the busy cursor
        ' is restored.
        Resume Next

    End Sub

    Private Sub picStatus_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStatus.MouseDown
        ' A drag starts only on the left button; xOffset records where in picStatus the strip was
        ' grabbed.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If MovingStatus = False Then
                xOffset = eventArgs.X
                MovingStatus = True
            End If
        End If
    End Sub
    Private Sub picStatus_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStatus.MouseMove
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If MovingStatus Then
                ' Moves happen only while a left-button drag is in progress; other moves are
                ' ignored.
                PlaceStatus(eventArgs.X)
            End If
        End If

    End Sub
    Private Sub picStatus_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStatus.MouseUp
        On Error GoTo L0

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If MovingStatus Then
                ' The flag is cleared before the last placement, so no stray move after release
                ' can shift the strip.
                MovingStatus = False
                PlaceStatus(eventArgs.X)
            End If
        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub PlaceStatus(ByVal X As Single)
        Dim newStatusLeft As Single
        On Error GoTo L0
        ' The grabbed point stays under the pointer, kept between the two edges below.
        newStatusLeft = picStatus.Left + X - xOffset
        If newStatusLeft > 0 Then newStatusLeft = 0
        ' This clamp is applied last, so it wins when the bounds cross. With picTickDetails 300
        ' wide and picStatus 600 wide the range is -300 to 0, but a 200-wide strip gets Left 100.
        If newStatusLeft < picTickDetails.Width - picStatus.Width Then newStatusLeft = picTickDetails.Width - picStatus.Width
        picStatus.Left = newStatusLeft
        Exit Sub
L0:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub mnuRSIVOL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRSIVOL.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.RSIVOLTYPE
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuShowVolume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowVolume.Click
        Try
            With cCh.ChartSettings
                ' Only VOLOVERLAY is toggled here; COLOURVOLUMEBARS is left as it is.
                If .Overlays.IsActive(eOverlays.VOLOVERLAY) Then
                    .Overlays.DeactivateOverlay(eOverlays.VOLOVERLAY)
                Else
                    .Overlays.ActivateOverlay(eOverlays.VOLOVERLAY)
                End If
            End With
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuShowMAVolume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowMAVolume.Click
        Try
            With cCh.ChartSettings.Overlays
                ' With either volume display on, only the secondary EMA flips. With neither on,
                ' the click turns on the secondary EMA and COLOURVOLUMEBARS together but leaves
                ' VOLOVERLAY off.
                If .IsActive(eOverlays.VOLOVERLAY) Or .IsActive(eOverlays.COLOURVOLUMEBARS) Then
                    If .IsActive(eOverlays.VOLSECONDARYEMAOVERLAY) Then
                        .DeactivateOverlay(eOverlays.VOLSECONDARYEMAOVERLAY)
                    Else
                        .ActivateOverlay(eOverlays.VOLSECONDARYEMAOVERLAY)
                    End If
                Else
                    .ActivateOverlay(eOverlays.VOLSECONDARYEMAOVERLAY)
                    .ActivateOverlay(eOverlays.COLOURVOLUMEBARS)
                End If
            End With
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuColourVolumeBars_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowColourVolume.Click
        Try
            With cCh.ChartSettings.Overlays
                ' The state of COLOURVOLUMEBARS alone decides the branch. If VOLOVERLAY is on and
                ' colour is off, a click turns colour on, and the next click turns both off.
                If .IsActive(eOverlays.COLOURVOLUMEBARS) Then
                    .DeactivateOverlay(eOverlays.COLOURVOLUMEBARS)
                    .DeactivateOverlay(eOverlays.VOLOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.COLOURVOLUMEBARS)
                    .ActivateOverlay(eOverlays.VOLOVERLAY)
                End If
                cCh.Redraw()
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuAccDistOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAccDistOverlay.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.ADVANCEDECLINEOVERLAY) Then
                    .DeactivateOverlay(eOverlays.ADVANCEDECLINEOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.ADVANCEDECLINEOVERLAY, False)
                End If
                cCh.Redraw()
            End With

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Private Sub mnuDarvasOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDarvasOverlay.Click
        cCh.Toggle(eOverlays.DarvasOverlay)
        cCh.Redraw()
    End Sub

    Private Sub mnuATROverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuATROverlay.Click
        cCh.Toggle(eOverlays.ATROverlay)
        cCh.Redraw()
    End Sub

    Private Sub mnuShowCountbackLines_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowCountbackLines.Click
        ' Both countback handlers do nothing unless registered; errors in the toggle or redraw are
        ' only logged.
        If FCVar.Registered Then
            Try
                cCh.Toggle(eOverlays.COUNTBACKLINES)
                cCh.Redraw()
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub
    Private Sub mnuCBL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCBL.Click
        If FCVar.Registered Then
            Try
                cCh.Toggle(eOverlays.CBLOVERLAY)
                cCh.Redraw()
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub
    Private Sub mnuSupResLines_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSupResLines.Click
        Try
            cCh.Toggle(eOverlays.AUTOSUPRESLINES)
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuShowAllLines_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowPaidLines.Click

        ' The flag is flipped on cCh alone and only that chart is redrawn.
        cCh.ChartSettings.HideAllLines = Not cCh.ChartSettings.HideAllLines

        cCh.Redraw()

    End Sub
    Private Sub mnuErasePriceData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErasePriceData.Click

        ' Only a No answer stops here; a Yes goes on to delete.
        If MsgBox("Delete all prices for " & CurrentCode & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Try
            ' The loaded prices are cleared and a refresh is forced before both the intraday and
            ' the end-of-day stores for the ticker are deleted.
            PriceData.ClearAll()
            ForceRefreshAll()
            Dim idb As New clsIntradayDB
            Dim edb As New clsEODDB

            idb.DeleteDB(CurrentCode)
            edb.DeleteDB(CurrentCode)
            ' When both deletes succeed, the reload finds no records and takes the no-prices
            ' branch: a message on the first chart, the others wiped.
            RedrawAllCharts(CurrentCode)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuShowShortOrLong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowShortOrLong.Click

        cCh.ChartSettings.ShowShortProfit = Not cCh.ChartSettings.ShowShortProfit
        cCh.Redraw()

    End Sub

    Private Sub mnuShowGainUsingClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowGainUsingClose.Click

        Try
            With cCh.ChartSettings.Overlays
                ' The close and typical gain overlays exclude each other: turning one on turns the
                ' other off. Turning one off redraws only cCh, while turning one on repaints all
                ' charts.
                If .IsActive(eOverlays.SHOWGAINUSINGCLOSE) Then
                    .DeactivateOverlay(eOverlays.SHOWGAINUSINGCLOSE)
                    cCh.Redraw()
                Else
                    .ActivateOverlay(eOverlays.SHOWGAINUSINGCLOSE)
                    .DeactivateOverlay(eOverlays.SHOWGAINUSINGTYPICAL)
                    RedrawCharts(False)
                End If
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Private Sub mnuShowGainUsingTypical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowGainUsingTypical.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.SHOWGAINUSINGTYPICAL) Then
                    .DeactivateOverlay(eOverlays.SHOWGAINUSINGTYPICAL)
                    cCh.Redraw()
                Else
                    .ActivateOverlay(eOverlays.SHOWGAINUSINGTYPICAL)
                    .DeactivateOverlay(eOverlays.SHOWGAINUSINGCLOSE)
                    RedrawCharts(False)
                End If
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' UpdateCodeboxColours runs on both paths. True takes the full redraw for CurrentCode, and
    ''' False only repaints through RepaintCharts.
    ''' </summary>
    Public Sub RedrawCharts(ByVal ForceRecalc As Boolean)
        Try
            UpdateCodeboxColours()
            If ForceRecalc Then
                RedrawCharts(CurrentCode)
            Else
                RepaintCharts()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Each SuspendLayout is paired with a ResumeLayout, including in Catch, so a failure does not
    ''' leave the form's layout suspended.
    ''' </summary>
    Public Sub RedrawCharts(ByVal StockCode As String)
        Try
            Me.SuspendLayout()
            ' Formulae are pushed into PriceData before any chart redraws so every chart draws
            ' with the current formulae.
            FormulaeToPricedata()
            If CurrentCode <> StockCode Then
                ' StockCode is stored in mvarCurrentCodeHidden only when it differs from
                ' CurrentCode.
                mvarCurrentCodeHidden = StockCode
            End If
            For x As Integer = 0 To ChartCount - 1
                cCharts(x).Redraw(StockCode)
            Next
            ' Resetting the strip to Left 0 and twice the width of picTickDetails sets
            ' PlaceStatus's drag range to -picTickDetails.Width through 0.
            picStatus.Left = 0
            picStatus.Width = picTickDetails.Width * 2
            Me.ResumeLayout()
            UpdateWindowTitle()
            DisplayHoldings()
        Catch ex As Exception
            Me.ResumeLayout()
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' A lighter redraw than RedrawCharts(String). It does not push formulae, reset the status
    ''' strip or update the title. With no current code it only updates toolbar visibility, and
    ''' layout is still resumed.
    ''' </summary>
    Private Sub RepaintCharts()
        Me.SuspendLayout()
        UpdateToolbarVisibility()
        If CurrentCode <> "" Then
            Try
                Dim x As Integer
                For x = 0 To ChartCount - 1
                    cCharts(x).Redraw(CurrentCode)
                Next
                DisplayHoldings()
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
        Me.ResumeLayout()
    End Sub

End Class
