' Draws each overlay selected in a clsOverlays collection on top of an already scaled chart.
' DrawOverlays builds one scratch options object that shares the main chart's record range. It
' draws all active UDIs first from the UDIDB lookup, then walks the overlay list and dispatches on
' OverlayType to a shared line plotter or a dedicated drawing class. All drawers share the
' caller's chart-variables object, so the loop compares the scratch fixed range with the main
' chart's and recalculates before the next overlay. Styling persists on the scratch object between
' overlays, so each plotting branch sets its own.
Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawOverlays

#Region "Class option parameters"

    Private cVar As clsChartVariables

    Private cHist As clsDrawHistogram
    ''' <summary>
    ''' Rebuilt at each DrawOverlays call around the shared cVar, so every branch that plots a plain
    ''' series uses this one plotter instance.
    ''' </summary>
    Private LC As clsDrawLinePlot

#End Region

    ''' <summary>
    ''' Keeps the caller's scale object. Every drawer created in DrawOverlays is handed this same
    ''' instance, so a Recalc made by one changes the scale seen by the others.
    ''' </summary>
    Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass

    End Sub

    ''' <summary>
    ''' The result starts True and no branch sets it False. Exceptions from drawers outside the UDI
    ''' loop are not caught here and reach the caller. chOpt supplies the record range, the fixed
    ''' range and the log-scale flag, and is not assigned in this method.
    ''' </summary>
    Public Function DrawOverlays(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef cOverlays As clsOverlays, chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean

        Dim doneAnything As Boolean

        cHist = New clsDrawHistogram(cVar)
        LC = New clsDrawLinePlot(cVar)
        DrawOverlays = True

        ' A separate options object keeps overlay settings such as isOverlay, the one-percent
        ' margins and per-overlay colours out of the main chart's options.
        Dim tChOpts As New clsChartOptions
        tChOpts.isOverlay = True
        tChOpts.SetFirstLast(chOpt.FirstRecord, chOpt.LastRecord)
        tChOpts.OnePercentMargins = True

        'Draw any UDI overlays first (they should be first on the list anyway)
        If cOverlays.AnyUDIActive Then
            Dim cUDI As New clsDrawUDI(cVar)
            'Plot each and every UDI in the overlays that has been selected
            For Each tKey As String In cOverlays.UDIKeys

                ' Reset before each UDI so a range changed while drawing one UDI does not carry
                ' over to the next.
                tChOpts.FixedHigh = chOpt.FixedHigh
                tChOpts.FixedLow = chOpt.FixedLow

                ' Each UDI is drawn in its own Try, so a failing one is logged and the rest still
                ' draw.
                Try

                    cUDI.DrawUdiChart(G, chBorders, tChOpts, UDIDB(tKey), PriceData)

                Catch Ex As Exception
                    cLog.AddAction(Ex, Reflection.MethodBase.GetCurrentMethod)

                End Try

            Next

            ' Puts the shared scale back to the main chart's range once all UDIs are drawn, since
            ' they were drawn through the same cVar.
            cVar.Recalc(chBorders, chOpt, G)

        End If

        ' UDIs above keep their own linear scale; the other overlays follow the chart's scale.
        tChOpts.isLogscale = chOpt.isLogscale

        For Each overlay As clsOverlaySettings In cOverlays

            ' Example: the main chart has FixedLow 10 and FixedHigh 20, and an ATR pass sets the
            ' scratch range to 0 and 0. On the next pass 0 <> 10 triggers Recalc from chOpt, and
            ' the scratch range is copied back to 10 and 20. The check runs only at the start of a
            ' pass, so it affects the overlay that follows a change.
            If tChOpts.FixedLow <> chOpt.FixedLow Or tChOpts.FixedHigh <> chOpt.FixedHigh Then
                'Adjust the chart scales if necessary
                cVar.Recalc(chBorders, chOpt, G)
                tChOpts.FixedHigh = chOpt.FixedHigh
                tChOpts.FixedLow = chOpt.FixedLow
            End If

            ' Types whose branch is empty or only assigns the result draw nothing and leave the
            ' scratch options unchanged.
            Select Case overlay.OverlayType

                Case eOverlays.GRIDLINESOVERLAY
                    'Nothing to draw

                Case eOverlays.ShowGainUsingClose

                Case eOverlays.ShowGainUsingTypical
                    'not yet used

                Case eOverlays.CBLOVERLAY
                    ' Each specialised drawer is created per pass around the shared cVar and
                    ' receives the scratch options and the full price data.
                    With New clsDrawCountbackLines(cVar)

                        .Draw(G, chBorders, tChOpts, PriceData)

                    End With

                Case eOverlays.DIVDATEOVERLAY

                Case eOverlays.COUNTBACKLINES

                Case eOverlays.INDICATOR12OVERLAY

                    ' The final argument is the only difference between this case and
                    ' INDICATOR34OVERLAY.
                    With New clsDrawEntryExit(cVar)
                        .Draw(G, chBorders, tChOpts, PriceData, False)

                    End With


                Case eOverlays.INDICATOR34OVERLAY

                    With New clsDrawEntryExit(cVar)
                        .Draw(G, chBorders, tChOpts, PriceData, True)
                    End With


                Case eOverlays.EMA1OVERLAY

                    ' Colour, style and thickness are set before every plot because the scratch
                    ' options otherwise keep whatever the previous overlay left.
                    tChOpts.LineColour = modLinesColours.EMA1Colour
                    tChOpts.LineStyle = modLinesColours.EMA1Style
                    tChOpts.LineThickness = modLinesColours.EMA1Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.EMA1)

                Case eOverlays.EMA2OVERLAY
                    tChOpts.LineColour = modLinesColours.EMA2Colour
                    tChOpts.LineStyle = modLinesColours.EMA2Style
                    tChOpts.LineThickness = modLinesColours.EMA2Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.EMA2)

                Case eOverlays.EMA3OVERLAY
                    tChOpts.LineColour = modLinesColours.EMA3Colour
                    tChOpts.LineStyle = modLinesColours.EMA3Style
                    tChOpts.LineThickness = modLinesColours.EMA3Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.EMA3)

                Case eOverlays.ATROverlay
                    ' The fixed range is cleared to 0 and 0 for this series instead of carrying
                    ' the price range. The check at the top of the loop restores the main range on
                    ' the following pass.
                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0
                    tChOpts.LineColour = modLinesColours.ATRColour
                    tChOpts.LineStyle = modLinesColours.ATRStyle
                    tChOpts.LineThickness = modLinesColours.ATRThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.ATR)

                Case eOverlays.ADOverlay
                    ' Same zeroed range as ATR, applied to the AD series.
                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0
                    tChOpts.LineColour = modLinesColours.ADxColour
                    tChOpts.LineStyle = modLinesColours.ADxStyle
                    tChOpts.LineThickness = modLinesColours.ADxThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.AD)

                ' Draws three lines in the order cBand, pBand, nBand, each with its own style.
                ' BAND2 and BAND3 repeat this with their own arrays but identical styling.
                Case eOverlays.BAND1OVERLAY

                    tChOpts.LineColour = modLinesColours.cBandColour
                    tChOpts.LineStyle = cBandStyle
                    tChOpts.LineThickness = cBandThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.cBand)

                    tChOpts.LineColour = modLinesColours.pBandColour
                    tChOpts.LineStyle = pBandStyle
                    tChOpts.LineThickness = pBandThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.pBand)

                    tChOpts.LineColour = modLinesColours.nBandColour
                    tChOpts.LineStyle = nBandStyle
                    tChOpts.LineThickness = nBandThickness

                    LC.Draw(G, chBorders, tChOpts, PriceData.nBand)

                Case eOverlays.BAND2OVERLAY

                    tChOpts.LineColour = modLinesColours.cBandColour
                    tChOpts.LineStyle = cBandStyle
                    tChOpts.LineThickness = cBandThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.cBand2)

                    tChOpts.LineColour = modLinesColours.pBandColour
                    tChOpts.LineStyle = pBandStyle
                    tChOpts.LineThickness = pBandThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.pBand2)

                    tChOpts.LineColour = modLinesColours.nBandColour
                    tChOpts.LineStyle = nBandStyle
                    tChOpts.LineThickness = nBandThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.nBand2)

                Case eOverlays.BAND3OVERLAY

                    tChOpts.LineColour = modLinesColours.cBandColour
                    tChOpts.LineStyle = cBandStyle
                    tChOpts.LineThickness = cBandThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.cBand3)

                    tChOpts.LineColour = modLinesColours.pBandColour
                    tChOpts.LineStyle = pBandStyle
                    tChOpts.LineThickness = pBandThickness

                    LC.Draw(G, chBorders, tChOpts, PriceData.pBand3)

                    tChOpts.LineColour = modLinesColours.nBandColour
                    tChOpts.LineStyle = nBandStyle
                    tChOpts.LineThickness = nBandThickness

                    LC.Draw(G, chBorders, tChOpts, PriceData.nBand3)

                ' The lower, middle and upper lines share the price scale, and each gets its own
                ' colour, style and thickness.
                Case eOverlays.BOLLOVERLAY
                    tChOpts.LineColour = modLinesColours.BollLowerColour
                    tChOpts.LineStyle = modLinesColours.BollLowerStyle
                    tChOpts.LineThickness = modLinesColours.BollLowerThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.BollLower)

                    tChOpts.LineColour = modLinesColours.BollMidColour
                    tChOpts.LineStyle = modLinesColours.BollMidStyle
                    tChOpts.LineThickness = modLinesColours.BollMidThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.BollMiddle)

                    tChOpts.LineColour = modLinesColours.BollUpperColour
                    tChOpts.LineStyle = modLinesColours.BollUpperStyle
                    tChOpts.LineThickness = modLinesColours.BollUpperThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.BollUpper)

                Case eOverlays.REDVSGREEN
                    'Draw a redvsgreen chart
                    tChOpts.DistinguishPosNeg = True
                    ' Up and down colours are supplied for the positive/negative split requested
                    ' above.
                    tChOpts.UpColour = cColours.modColours.GreenInk
                    tChOpts.DownColour = cColours.modColours.RedInk
                    tChOpts.LineStyle = modLinesColours.Solid
                    tChOpts.LineThickness = modLinesColours.DefaultThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.RedVsGreen)
                    ' Turned off again straight after, because tChOpts is reused and later line
                    ' overlays would otherwise inherit the flag.
                    tChOpts.DistinguishPosNeg = False

                Case eOverlays.SWINGOVERLAY
                    Dim cSwing As New clsDrawGannSwingOverlay(cVar)
                    cSwing.Draw(G, chBorders, tChOpts, PriceData)

                Case eOverlays.SAROVERLAY

                    Dim cSar As New clsDrawSAR(cVar)
                    ' Unlike the other dedicated drawers, this one receives only the SAR array
                    ' rather than the whole price data.
                    cSar.Draw(G, chBorders, tChOpts, PriceData.SarIndicator)

                Case eOverlays.SMA1OVERLAY

                    tChOpts.LineColour = modLinesColours.SMA1Colour
                    tChOpts.LineStyle = modLinesColours.SMA1Style
                    tChOpts.LineThickness = modLinesColours.SMA1Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.SMA1)

                Case eOverlays.SMA2OVERLAY

                    tChOpts.LineColour = modLinesColours.SMA2Colour
                    tChOpts.LineStyle = modLinesColours.SMA2Style
                    tChOpts.LineThickness = modLinesColours.SMA2Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.SMA2)

                Case eOverlays.SMA3OVERLAY

                    tChOpts.LineColour = modLinesColours.SMA3Colour
                    tChOpts.LineStyle = modLinesColours.SMA3Style
                    tChOpts.LineThickness = modLinesColours.SMA3Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.SMA3)

                Case eOverlays.WMA1OVERLAY

                    tChOpts.LineColour = modLinesColours.WMA1Colour
                    tChOpts.LineStyle = modLinesColours.WMA1Style
                    tChOpts.LineThickness = modLinesColours.WMA1Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.WMA1)

                Case eOverlays.WMA2OVERLAY

                    tChOpts.LineColour = modLinesColours.WMA2Colour
                    tChOpts.LineStyle = modLinesColours.WMA2Style
                    tChOpts.LineThickness = modLinesColours.WMA2Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.WMA2)

                Case eOverlays.WMA3OVERLAY

                    tChOpts.LineColour = modLinesColours.WMA3Colour
                    tChOpts.LineStyle = modLinesColours.WMA3Style
                    tChOpts.LineThickness = modLinesColours.WMA3Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.WMA3)

                Case eOverlays.PIVOTPOINTLINES
                    ' Nothing is drawn for this type; the assignment repeats the starting result.
                    DrawOverlays = True

                Case eOverlays.LSQROVERLAY

                    tChOpts.LineColour = modLinesColours.LSQRColour
                    tChOpts.LineStyle = modLinesColours.LSQRStyle
                    tChOpts.LineThickness = modLinesColours.LSQRThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.LSQR)

                Case eOverlays.MMAOVERLAY

                    With New clsDrawMMA(cVar)
                        .Draw(G, chBorders, tChOpts, PriceData)
                    End With

                Case eOverlays.MAGUESSOVERLAY
                    DrawOverlays = True

                Case eOverlays.OBVOVERLAY

                    ' clsDrawOBV overwrites the zeroed range with the high and low of its own
                    ' series and calls Recalc on cVar. The shared scale therefore differs from the
                    ' main chart until the next pass restores it. True draws the OBV line alone.
                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0
                    With New clsDrawOBV(cVar)
                        .Draw(G, chBorders, tChOpts, PriceData, True)
                    End With


                Case eOverlays.OBVWITHMA

                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0
                    With New clsDrawOBV(cVar)
                        ' False adds the moving-average and dashed trigger lines. The dashed style
                        ' stays on tChOpts, but every plain-series branch sets its own style.
                        .Draw(G, chBorders, tChOpts, PriceData, False)
                    End With

                Case eOverlays.RSIOVERLAY

                    ' RSI and its moving average are plotted on the same zeroed range, one after
                    ' the other.
                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0

                    tChOpts.LineColour = modLinesColours.RSIColour
                    tChOpts.LineStyle = modLinesColours.RSIStyle
                    tChOpts.LineThickness = modLinesColours.RSIThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.RSI)

                    tChOpts.LineColour = modLinesColours.MARSIColour
                    tChOpts.LineStyle = modLinesColours.MARSIStyle
                    tChOpts.LineThickness = modLinesColours.MARSIThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.MARSI)

                Case eOverlays.CCIOVERLAY

                    ' CCI and CCI2 share one zeroed range in the same way.
                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0

                    tChOpts.LineColour = modLinesColours.CCIColour
                    tChOpts.LineStyle = modLinesColours.CCIStyle
                    tChOpts.LineThickness = modLinesColours.CCIThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.CCI)
                    tChOpts.LineColour = modLinesColours.CCI2Colour
                    tChOpts.LineStyle = modLinesColours.CCI2Style
                    tChOpts.LineThickness = modLinesColours.CCI2Thickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.CCI2)

                Case eOverlays.AUTOSUPRESLINES
                    DrawOverlays = True

                Case eOverlays.TRANSOVERLAY
                    ' Transaction markers are drawn with whatever fixed range and scale the
                    ' current scratch options hold.
                    Dim cTrans As New clsDrawTransactionMarkers(cVar)
                    cTrans.Draw(G, chBorders, tChOpts, PriceData)

                Case eOverlays.SHOWUDIFORMULAE
                    DrawOverlays = True

                Case eOverlays.CVOLOVERLAY

                Case eOverlays.RVOLOVERLAY

                Case eOverlays.VolatilityOverlay
                    ' Volatility uses fixed styling rather than configurable settings: orange,
                    ' solid and default thickness, on a zeroed range.
                    tChOpts.FixedHigh = 0
                    tChOpts.FixedLow = 0
                    tChOpts.LineColour = cColours.modColours.OrangeInk
                    tChOpts.LineStyle = modLinesColours.Solid
                    tChOpts.LineThickness = modLinesColours.DefaultThickness
                    LC.Draw(G, chBorders, tChOpts, PriceData.Volatility)

            End Select

            doneAnything = True
        Next

    End Function

End Class
