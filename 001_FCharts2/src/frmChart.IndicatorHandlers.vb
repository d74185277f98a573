'===============================================================================
' The definitions for the main window subclass etc.
'===============================================================================

#Region "Options and Imports"


Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility


Imports LibLorbeto
Imports LibLorbetoWin

Imports LibLorbetoWin.Globals.modGlobals

#End Region


Partial Public Class frmChart
#Disable Warning BC42105
#Disable Warning BC42106
    Inherits System.Windows.Forms.Form
#Enable Warning BC42105
#Enable Warning BC42106
#Region "Event Declarations, Ticker, Price Data, dockable child windows"
    ' ********************************************************************************
    '
    ' TICKER
    '
    ' ********************************************************************************

    '==============================================================================
    ' List of chart windows on this form
    '==============================================================================


    ' ********************************************************************************
    ' 
    ' MainPriceData CLASS
    '
    ' ********************************************************************************


    ' ********************************************************************************
    '
    ' DEFINITION OF GENERAL SETTINGS CONTROLS
    '
    ' ********************************************************************************

#End Region

#Region "Right Click Menu - Indicators/Watchlists"


    ''' <summary>
    ''' Turns off all four watch-list actions together, so none of them can be chosen while the form
    ''' keeps them disabled; unlike EnableWatchMenus it leaves the watch-list submenu items alone.
    ''' </summary>
    Private Sub DisableWatchMenus()
        mnuAddToWatch.Enabled = False
        mnuMoveToWatch.Enabled = False
        mnuRemoveFromAllWatch.Enabled = False
        mnuRemoveFromWatch.Enabled = False
    End Sub

    ''' <summary>
    ''' Turns the four watch-list actions back on, then passes the watch-list submenu's items to
    ''' MarkProMenuItems, so that marking happens after the items are enabled again.
    ''' </summary>
    Private Sub EnableWatchMenus()
        mnuAddToWatch.Enabled = True
        mnuMoveToWatch.Enabled = True
        mnuRemoveFromAllWatch.Enabled = True
        mnuRemoveFromWatch.Enabled = True
        MarkProMenuItems(mnuWatchLists.DropDownItems)
    End Sub

    ''' <summary>
    ''' Rebuilds the "add to watch list" submenu from scratch, with one item per entry in cWLs in
    ''' their enumeration order. Clearing first stops items from piling up when the menu is filled
    ''' again. Each item's Tag holds the watch list's ID, which is how the shared
    ''' ctxAddToWatch_Click handler tells which list was picked. An empty cWLs leaves the submenu
    ''' with no items.
    ''' </summary>
    Private Sub FillAddToWatchMenu()
        Dim mnuWL As ToolStripMenuItem
        mnuAddToWatch.DropDownItems.Clear()
        For Each cWL As clsWatchListItem In cWLs
            mnuWL = New ToolStripMenuItem
            mnuWL.Tag = cWL.ID
            mnuWL.Text = cWL.Title
            mnuAddToWatch.DropDownItems.Add(mnuWL)
            AddHandler mnuWL.Click, AddressOf ctxAddToWatch_Click
        Next
    End Sub

    ''' <summary>
    ''' Works the same way as FillAddToWatchMenu but for the "move to watch list" submenu. Each
    ''' rebuilt item carries the list ID in Tag and is wired to ctxMoveToWatch_Click.
    ''' </summary>
    Private Sub FillMoveToWatchMenu()
        Dim mnuWL As ToolStripMenuItem
        mnuMoveToWatch.DropDownItems.Clear()
        For Each cWL As clsWatchListItem In cWLs
            mnuWL = New ToolStripMenuItem
            mnuWL.Tag = cWL.ID
            mnuWL.Text = cWL.Title
            mnuMoveToWatch.DropDownItems.Add(mnuWL)
            AddHandler mnuWL.Click, AddressOf ctxMoveToWatch_Click
        Next
    End Sub

    ''' <summary>
    ''' Relabels the existing "add to index" items rather than creating them. Each item's Tag must
    ''' convert to an integer index that IndexTitle accepts. For example, an item tagged 2 becomes
    ''' "Add to " followed by IndexTitle(2). An exception on any item is logged, and the items after
    ''' it keep their old text.
    ''' </summary>
    Private Sub FillIndexMenu()
        Dim mnuI As ToolStripMenuItem
        Try
            For Each mnuI In mnuAddToIndex.DropDownItems
                mnuI.Text = "Add to " & IndexTitle(CInt(mnuI.Tag))
            Next mnuI
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


#End Region


#Region "Chart menu - Definitions and Click Subs"

    ''' <summary>
    ''' Switches the RSI overlay on or off. Overlays are switched one at a time, so other active
    ''' overlays stay on the chart. Redraw("") is needed after changing the settings, because the
    ''' change only shows once the chart is redrawn.
    ''' </summary>
    Private Sub mnuRSIOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRSIOverlay.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.RSIOVERLAY) Then
                    .DeactivateOverlay(eOverlays.RSIOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.RSIOVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user view and edit the sector code of the current company. Nothing happens when no
    ''' ticker is loaded. The prompt is pre-filled with the current sector. An empty answer, whether
    ''' cancelled or cleared, leaves the stored sector unchanged, so this dialog cannot blank a
    ''' sector.
    ''' </summary>
    Private Sub mnuDefineSector_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefineSector.Click
        Dim Cur As String
        Dim Sect As String

        Try
            If PriceData.Ticker = "" Then Exit Sub
            Cur = CurrentCompany.Sector
            Sect = GetInput("Please enter the sector code for this stock", Cur, 40, True)
            If Sect <> "" Then CurrentCompany.Sector = Sect
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Chart-type handlers like this one set the single ChartType value, replacing whichever
    ''' indicator chart was shown before. Overlays, in contrast, are switched individually and can
    ''' be active at the same time.
    ''' </summary>
    Private Sub mnuMoneyFlow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMoneyFlow.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.CMFOType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuMoneyFlowIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMoneyFlowIndex.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.MFIType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuCHO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCHO.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.CHOType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuCCI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCCI.Click
        Try


            With cCh.ChartSettings
                .ChartType = eChartTypes.CCIType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuAccDist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAccDist.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.ADType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Switches the OBV overlay on or off. This is the same overlay that mnuOBVwithMA_Click
    ''' switches on together with its moving average.
    ''' </summary>
    Private Sub mnuOBVOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOBVOverlay.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.OBVOVERLAY) Then
                    .DeactivateOverlay(eOverlays.OBVOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.OBVOVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuLSQROverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLSQROverlay.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.LSQROVERLAY) Then
                    .DeactivateOverlay(eOverlays.LSQROVERLAY)
                Else
                    .ActivateOverlay(eOverlays.LSQROVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuSwingChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSwingChart.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.SWINGOVERLAY) Then
                    .DeactivateOverlay(eOverlays.SWINGOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.SWINGOVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Switching on OBVWITHMA also switches on the plain OBV overlay first, with its second
    ''' argument False, before adding OBVWITHMA with True. Switching off removes only OBVWITHMA, so
    ''' the plain OBV overlay stays active afterwards.
    ''' </summary>
    Private Sub mnuOBVwithMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOBVwithMA.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.OBVWITHMA) Then
                    .DeactivateOverlay(eOverlays.OBVWITHMA)
                Else
                    .ActivateOverlay(eOverlays.OBVOVERLAY, False)
                    .ActivateOverlay(eOverlays.OBVWITHMA, True)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Switches the parabolic SAR overlay on or off, then redraws.
    ''' </summary>
    Private Sub mnuParabolicSar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuParabolicSAR.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.SAROVERLAY) Then
                    .DeactivateOverlay(eOverlays.SAROVERLAY)
                Else
                    .ActivateOverlay(eOverlays.SAROVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Serves all three trading-band menu items. Each item's Tag (1, 2 or 3) picks BAND1OVERLAY,
    ''' BAND2OVERLAY or BAND3OVERLAY. For example, clicking the item tagged 2 switches BAND2OVERLAY
    ''' on or off without touching the other two bands.
    ''' </summary>
    Private Sub mnuTradingBands_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTradingBands3.Click, mnuTradingBands2.Click, mnuTradingBands1.Click
        Dim MenuIndex As Integer = CInt(eventSender.tag)
        Dim Ov As Integer

        Try
            With cCh.ChartSettings.Overlays
                Select Case MenuIndex
                    Case 1
                        Ov = eOverlays.BAND1OVERLAY
                    Case 2
                        Ov = eOverlays.BAND2OVERLAY
                    Case 3
                        Ov = eOverlays.BAND3OVERLAY
                End Select

                If .IsActive(Ov) Then
                    .DeactivateOverlay(Ov)
                Else
                    .ActivateOverlay(Ov, False)
                End If

                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuDMI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDMI.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.DMIType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    Private Sub mnuFI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFI.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.FIType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuATR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuATR.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.ATRType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuVolatilityChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVolatilityChart.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.VolatilityType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' This handler and the Hilo and MMA handlers below call Redraw after the With block instead of
    ''' inside it. The effect is the same: one redraw after the switch.
    ''' </summary>
    Private Sub mnuMainBollinger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainBollinger.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.BOLLOVERLAY) Then
                    .DeactivateOverlay(eOverlays.BOLLOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.BOLLOVERLAY, False)
                End If
            End With
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuCandlestickMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCandleStickMA.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.CandleShadowType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuMainHilo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainHilo.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.HILOOVERLAY) Then
                    .DeactivateOverlay(eOverlays.HILOOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.HILOOVERLAY, False)
                End If
            End With
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Comparing with the sector needs a sector code. If the company has none, the user is asked
    ''' for one, and it is stored on the company before use. If the user gives no code, nothing is
    ''' switched and no redraw happens.
    ''' </summary>
    Private Sub mnuCompareWithSector_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompareWithSector.Click
        Dim Sector As String
        Dim InputValue As String

        Try
            With cCh.ChartSettings.Overlays
                Sector = CurrentCompany.Sector
                If Sector = "" Then
                    InputValue = GetInput("Sector not specified for this stock.  Please enter the sector code", "", 40, True)
                    If InputValue <> "" Then
                        CurrentCompany.Sector = InputValue
                        Sector = CurrentCompany.Sector
                    End If
                End If
                ' The sector and second-stock comparisons are kept mutually exclusive. Switching
                ' the sector overlay on first switches the second-stock overlay off, and
                ' mnuCompareTo_Click does the reverse.
                If Sector <> "" Then
                    If .IsActive(eOverlays.SECTOROVERLAY) Then
                        .DeactivateOverlay(eOverlays.SECTOROVERLAY)
                    Else
                        .DeactivateOverlay(eOverlays.SECONDSTOCKOVERLAY)
                        .ActivateOverlay(eOverlays.SECTOROVERLAY, False)
                    End If
                    cCh.Redraw("")
                End If
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Only does anything when Registered is true. Switching off needs no input. Switching on asks
    ''' for a stock code, pre-filled with SecondStockCode. The code is stored in upper case on the
    ''' layout, so "abc" is stored as "ABC". An empty answer leaves both comparison overlays as they
    ''' were, but the chart is still redrawn.
    ''' </summary>
    Private Sub mnuCompareTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompareTo.Click
        Dim InputValue As String

        If Registered Then
            Try
                With cCh.ChartSettings.Overlays
                    If .IsActive(eOverlays.SECONDSTOCKOVERLAY) Then
                        .DeactivateOverlay(eOverlays.SECONDSTOCKOVERLAY)
                    Else
                        InputValue = GetInput("Enter the second stock code", SecondStockCode, 40, True)
                        If InputValue <> "" Then
                            .DeactivateOverlay(eOverlays.SECTOROVERLAY)
                            .ActivateOverlay(eOverlays.SECONDSTOCKOVERLAY, False)
                            mvarLayout.SecondStockCode = InputValue.ToUpper
                        End If
                    End If
                End With
                cCh.Redraw("")
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If

    End Sub

    Private Sub mnu3WayMom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu3WayMom.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.MOM3WayType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuStochastics_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStochastics.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.STOType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuslowSto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSlowSto.Click

        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.SlowSTOType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuMMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMMA.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.MMAOVERLAY) Then
                    .DeactivateOverlay(eOverlays.MMAOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.MMAOVERLAY, False)
                End If
            End With
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Shows OBV as the indicator chart type. This is separate from the OBV overlay switched by
    ''' mnuOBVOverlay_Click.
    ''' </summary>
    Private Sub mnuOBV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOBV.Click
        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.OBVType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuDTChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDTChart.Click
        Try
            With cCh.ChartSettings
                .ChartType = eChartTypes.DTType
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

#Region "Testing routines"

    Private Sub DoFlipChart(ByRef ChartIdx As Integer)

    End Sub

#End Region

#Region "Black and white settings, announcements"

    ''' <summary>
    ''' The black-and-white menu item controls price bars only, through SetBWBars. SetBWCandles is a
    ''' separate toggle.
    ''' </summary>
    Private Sub mnuBlackAndWhite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBlackAndWhite.Click
        SetBWBars()
    End Sub

    ''' <summary>
    ''' Flips the candle centre-line flag on the chart settings and redraws. The new value is not
    ''' written to cSettings.
    ''' </summary>
    Private Sub mnuCandleCenter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCandleCenter.Click
        Try


            cCh.ChartSettings.CandleCenterLine = Not cCh.ChartSettings.CandleCenterLine
            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' Flips thick price bars and redraws. Unlike the other handlers, this one has no error trap,
    ''' and the choice is not saved to cSettings.
    ''' </summary>
    Private Sub mnuThickPriceBars_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuThickPriceBars.Click
        cCh.ChartSettings.ThickPriceBars = Not cCh.ChartSettings.ThickPriceBars
        cCh.Redraw("")
    End Sub

    ''' <summary>
    ''' Clears the check mark on every main-chart menu entry. The loop variable is Object because
    ''' the drop-down can also hold separators and other non-menu items, which the TypeOf test
    ''' skips. Setting .checked is late-bound, which works because Option Strict is Off.
    ''' </summary>
    Private Sub UntickAllMainChartEntries()
        Try
            For Each mnu As Object In mnuMainChart.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    mnu.checked = False
                End If
            Next mnu
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same for the indicator-chart submenu. Entries that are not ToolStripMenuItem are
    ''' left alone.
    ''' </summary>
    Private Sub UntickAllSmallChartEntries()
        Try
            For Each mnu As Object In mnuIndicatorCharts.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    mnu.checked = False
                End If
            Next mnu
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Flips black-and-white candles on the chart settings and redraws. Unlike SetBWBars, this
    ''' choice is not stored in cSettings.
    ''' </summary>
    Private Sub SetBWCandles()
        cCh.ChartSettings.BWCandles = Not cCh.ChartSettings.BWCandles
        cCh.Redraw("")
    End Sub

    ''' <summary>
    ''' Flips black price bars. The new value is saved under "BlackPriceBars" before the redraw.
    ''' </summary>
    Private Sub SetBWBars()
        cCh.ChartSettings.BlackPriceBars = Not cCh.ChartSettings.BlackPriceBars
        ' The bar drawing reads the choice from the settings.
        cSettings.sSet("BlackPriceBars", cCh.ChartSettings.BlackPriceBars)
        cCh.Redraw("")
    End Sub


    ''' <summary>
    ''' Opens an announcements page built from the "AnnounceURL" template, with every "@@@" replaced
    ''' by the current stock code. For example, the template "ann?code=@@@" with code "XYZ" becomes
    ''' "ann?code=XYZ". An empty template shows instructions and opens nothing. Errors are logged,
    ''' and execution resumes at the next statement.
    ''' </summary>
    Private Sub mnuAnnouncements_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAnnouncements.Click
        Dim ann As String

        On Error GoTo err_Renamed

        ann = cSettings.sGet("AnnounceURL", "")
        If ann = "" Then
            MsgBox("Please put a suitable URL in the company announcements box on the settings screen (The easiest way is to visit your favourite announcements site and copy the URL, replacing the stock code with @@@)")
            Exit Sub
        End If
        cWWW.WebSiteVisit(Replace(ann, "@@@", PriceData.StockCode))
        Exit Sub
err_Renamed:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Uses the "FundamentalsURL" template. "@@@" is replaced by the full stock code first, then
    ''' "#" by its first character. For example, "f/#/@@@" with code "XYZ" becomes "f/X/XYZ". Unlike
    ''' the announcements handler, it goes ahead with an empty template.
    ''' </summary>
    Private Sub mnuFundamentals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFundamentals.Click
        Dim ann As String

        On Error GoTo err_Renamed

        ann = cSettings.sGet("FundamentalsURL", "")
        cWWW.WebSiteVisit(Replace(Replace(ann, "@@@", PriceData.StockCode), "#", PriceData.StockCode.Substring(0, 1)))
        Exit Sub
err_Renamed:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Passes the current code to whoever handles the QuickQuote event. The form itself does
    ''' nothing more with it.
    ''' </summary>
    Private Sub mnuQuickQuote_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuickQuote.Click
        RaiseEvent QuickQuote(CurrentCode)
    End Sub


#End Region

#Region "Formula settings"

    ''' <summary>
    ''' Saves the four formula text boxes to settings keys "FormulaText0" to "FormulaText3" and
    ''' pushes them to PriceData. It then reloads the boxes from settings through FillFormulaBoxes,
    ''' which pushes them to PriceData a second time. The boxes therefore end up showing exactly
    ''' what was stored.
    ''' </summary>
    Private Sub StoreNewFormula()
        For cnt As Integer = 0 To 3
            cSettings.sSet("FormulaText" & cnt, txtFormula(cnt).Text)
        Next cnt
        FormulaeToPricedata()
        FillFormulaBoxes()
    End Sub

    ''' <summary>
    ''' Loads the four stored formulas into the text boxes, resets each label's tooltip, and then
    ''' copies the boxes into PriceData. A missing setting loads as an empty formula. Errors are
    ''' logged, and the loop carries on with the next statement.
    ''' </summary>
    Public Sub FillFormulaBoxes()


        Dim sFormula As String

        On Error GoTo err_Renamed

        For cnt As Integer = 0 To 3
            sFormula = cSettings.sGet("FormulaText" & cnt, "")
            txtFormula(cnt).Text = sFormula
            ToolTip1.SetToolTip(lblFormula(cnt), "Right-click to open formula builder.  Left-click for options.")
        Next cnt
        FormulaeToPricedata()
        Exit Sub
err_Renamed:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Text box slots 0 to 3 are numbered 1 to 4 in PriceData. For example, txtFormula(2) becomes
    ''' formula 3. The text is passed as typed, including empty strings.
    ''' </summary>
    Public Sub FormulaeToPricedata()
        For cnt As Integer = 0 To 3
            Dim sFormula As String = txtFormula(cnt).Text
            PriceData.SetFormula(cnt + 1, sFormula)
        Next
    End Sub

    Private Sub ResetFormulaLabelColours()
        On Error GoTo err_Renamed
        Exit Sub
err_Renamed:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub txtFormula_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
    End Sub

#End Region

    ''' <summary>
    ''' Permanently erases the current stock after a Yes/No confirmation. 6 is the value MsgBox
    ''' returns for Yes. Nothing happens when no stock is current.
    ''' </summary>
    Private Sub DeleteThisStock()
        Dim Selection As Integer
        Dim NewTicker As String

        On Error GoTo err_Renamed

        If CurrentCode = "" Then Exit Sub
        Selection = MsgBox("This will erase all prices, transactions and history for '" & CurrentCode & "'. Are you sure?", MsgBoxStyle.YesNo)
        If Selection = 6 Then
            ' The next ticker is looked up before the erase, while the current code is still in
            ' the watch list. The filter is then rebuilt from WLP. ChangeTicker is raised, and all
            ' charts are redrawn on the new ticker, so the form never stays on the deleted stock.
            NewTicker = WL.NextTicker(CurrentCode)
            EraseCompanyAndPrices(CurrentCode)
            WL.CreateFilter(WLP)
            RaiseEvent ChangeTicker(NewTicker)
            DrawAllCharts(NewTicker)
        End If
        Exit Sub
' Only error numbers 3021 and 23000 resume at the statement after the failing one. Any other error
' is logged and ends the sub.
err_Renamed:
        Select Case Err.Number
            Case 3021
                Resume Next
            Case 23000
                Resume Next
            Case Else
                cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        End Select

    End Sub

End Class
