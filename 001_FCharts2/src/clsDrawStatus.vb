' Writes a status line for one price record into a PictureBox: the record number, the date and
' optional time, open, high, low, close, volume and range, then values chosen by the chart type
' and by the overlays switched on. UpdateChartDetails wraps the PictureBox in a clsPicBox and
' prints a run of label/value segments through three private helpers. PicPrintBold prints black
' bold labels, one PicPrint overload prints a value in a given colour, and the other uses whatever
' colour is already on the wrapper. PicPrintBold resets the colour to black, so a value's colour
' must be set after its label is printed. Point-and-figure, Renko and Gann charts get no status
' text, and errors are logged rather than raised, so a failure part way leaves the segments
' already printed.
Imports LibLorbeto.cColours.modColours
Imports LibLorbetoWin.Globals.modGlobals

''' <summary>
''' This class handles drawing the dynamic status text that appears at the top of the screen.
''' It is expected that most new chart types will not change any part of this, as it is generic
''' data.
''' </summary>
Public Class clsDrawStatus

    ''' <summary>
    ''' Updates the information to the status text on the chart
    ''' </summary>
    Public Sub UpdateChartDetails( _
    ByRef StatusPic As PictureBox, _
    ByVal ChartSettings As clsChartSettings, _
    ByVal ChartNum As Integer, _
    ByVal PriceData As clsPriceData, _
    ByVal RecNum As Integer)

        ' An out-of-range record number leaves the status untouched: nothing is drawn and nothing
        ' is logged. Valid records run from 0 to PriceData.AbsoluteLastRecord inclusive, so RecNum
        ' equal to that last index is still accepted.
        If RecNum < 0 OrElse RecNum > PriceData.AbsoluteLastRecord Then
            Exit Sub
        End If

        ' Everything below runs inside one Try, so an exception from any data accessor stops the
        ' rest of the line being printed. The segments already drawn stay on the picture box, and
        ' the error goes to cLog.
        Try

            ' EDS holds the overlay switches tested with IsActive and the keys of the user-defined
            ' indicators. It is read once here and used by every overlay block in the price-chart
            ' branch.
            Dim EDS As clsOverlays = ChartSettings.Overlays
            ' These three chart types get no status line at all. The check comes before the
            ' clsPicBox wrapper is created, so their picture box is not written to by this method.
            If ChartSettings.ChartType = eChartTypes.PFType _
            Or ChartSettings.ChartType = eChartTypes.GANNType _
            Or ChartSettings.ChartType = eChartTypes.RenkoType Then
                Exit Sub
            End If

            'Create the status title
            Dim picTickDetails As New LibLorbetoWin.clsPicBox(StatusPic)

            'Data inc ticker, open, high, low, close, volume
            picTickDetails.CurrentY = 2 ' allow 2pixels at top and bottom
            ' StatusText is reused for every segment: each label or value is assigned and printed
            ' straight away, so the order of the calls below is the order in which the segments
            ' are printed.
            Dim StatusText As String

            ' The record index is printed in brackets in blue, so RecNum 250 prints "(250) ".
            StatusText = "(" & RecNum & ") "
            PicPrint(picTickDetails, StatusText, BlueInk)

            ' The custom date pattern gives the abbreviated day name, a two-digit day, the
            ' abbreviated month and a two-digit year, with hyphens between the last three.
            StatusText = Format(PriceData.DateOfTrade(RecNum), "ddd dd-MMM-yy")
            PicPrint(picTickDetails, StatusText, BlackInk)

            ' The time of trade is added only for intraday data, in the string form that
            ' TimeOfTrade returns.
            If PriceData.Intraday Then
                StatusText = " (" & PriceData.TimeOfTrade(RecNum).ToString & ") "
                PicPrint(picTickDetails, StatusText, BlackInk)
            End If

            StatusText = " O:"
            PicPrintBold(picTickDetails, StatusText)
            ' Colour rule for each of O, H, L and C: dark green, or dark red when the value is
            ' lower than the same field of the previous record. Equal values stay green. The
            ' comparison runs only when RecNum is above 1, so records 0 and 1 always print green.
            Dim DefaultColour As System.Drawing.Color = DarkGreenInk
            If RecNum > 1 AndAlso PriceData.Open(RecNum) < PriceData.Open(RecNum - 1) Then
                DefaultColour = DarkRedInk
            End If
            ' MyRound turns the number into display text, and the same helper formats most of the
            ' decimal values printed below.
            StatusText = MyRound(PriceData.Open(RecNum))
            PicPrint(picTickDetails, StatusText, DefaultColour)

            StatusText = " H:"
            PicPrintBold(picTickDetails, StatusText)
            ' DefaultColour is set back to green before each field, so a red result from the
            ' previous field does not carry over.
            DefaultColour = DarkGreenInk
            If RecNum > 1 AndAlso PriceData.High(RecNum) < PriceData.High(RecNum - 1) Then
                DefaultColour = DarkRedInk
            End If
            StatusText = MyRound(PriceData.High(RecNum))
            PicPrint(picTickDetails, StatusText, DefaultColour)

            StatusText = " L:"
            PicPrintBold(picTickDetails, StatusText)
            DefaultColour = DarkGreenInk
            If RecNum > 1 AndAlso PriceData.Low(RecNum) < PriceData.Low(RecNum - 1) Then
                DefaultColour = DarkRedInk
            End If
            StatusText = MyRound(PriceData.Low(RecNum))
            PicPrint(picTickDetails, StatusText, DefaultColour)

            StatusText = " C:"
            PicPrintBold(picTickDetails, StatusText)
            DefaultColour = DarkGreenInk
            ' The colour chosen for the close stays in DefaultColour and is used again for volume
            ' and range. For example, a close of 9.8 after 10.1 prints C, V and R all in dark red.
            If RecNum > 1 AndAlso PriceData.Close(RecNum) < PriceData.Close(RecNum - 1) Then
                DefaultColour = DarkRedInk
            End If
            StatusText = MyRound(PriceData.Close(RecNum))
            PicPrint(picTickDetails, StatusText, DefaultColour)

            ' DivideVolume comes from the saved settings and defaults to False when absent. When
            ' it is on, the branches treat the stored volume as thousands: 2500 prints "2.50m",
            ' 250 prints "250k", and values of 9 or less are multiplied back by 1000, so 4 prints
            ' "4000" with no suffix.
            Dim DivideVolume As Boolean = cSettings.sGet("DivideVolume", False)
            StatusText = " V:"
            PicPrintBold(picTickDetails, StatusText)
            If DivideVolume Then
                If PriceData.Volume(RecNum) >= 1000 Then
                    StatusText = Format(PriceData.Volume(RecNum) / 1000, "0.00") & "m"
                    PicPrint(picTickDetails, StatusText, DefaultColour)
                ElseIf PriceData.Volume(RecNum) > 9 Then
                    StatusText = Format(PriceData.Volume(RecNum), "0") & "k"
                    PicPrint(picTickDetails, StatusText, DefaultColour)
                Else
                    ' Assigning the product to a String relies on implicit conversion, which gives
                    ' plain digits with no grouping or suffix.
                    StatusText = 1000 * PriceData.Volume(RecNum)
                    PicPrint(picTickDetails, StatusText, DefaultColour)
                End If
            Else
                ' Without division, volume is shown with thousands grouping. The "0,000" pattern
                ' also pads with zeros, so 1234567 prints "1,234,567" and 5 prints "0,005".
                StatusText = Format(PriceData.Volume(RecNum), "0,000")
                PicPrint(picTickDetails, StatusText, DefaultColour)
            End If

            'Range
            If Registered Then
                ' The range is High minus Low of the same record, passed through MyRound and drawn
                ' in the close-comparison colour. It needs Registered and a chart type that
                ' IsPriceChart accepts.
                If IsPriceChart(ChartSettings.ChartType) Then
                    StatusText = " R:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.High(RecNum) - PriceData.Low(RecNum))
                    PicPrint(picTickDetails, StatusText, DefaultColour)
                End If
            End If

            ' After the shared fields, the chart type chooses the rest of the line. Price-style
            ' charts show the change and the enabled overlays, and each indicator chart type shows
            ' its own series for this record.
            Select Case ChartSettings.ChartType
                Case eChartTypes.OHLCType, eChartTypes.LineType, eChartTypes.HLCType, eChartTypes.HeikinAshiType, eChartTypes.CandleType, eChartTypes.HollowCandleType

                    ' The change against the previous close is skipped for records 0 and 1,
                    ' matching the RecNum > 1 guard used for the colours.
                    If RecNum > 1 Then
                        ' cMath.Percentage receives the current close first and the previous close
                        ' second. Only the zero test and the sign of its result decide what is
                        ' printed and in which colour.
                        Dim zPercent As Double = cMath.Percentage(PriceData.Close(RecNum), PriceData.Close(RecNum - 1))
                        ' A zero percentage prints the bold word Unch. in place of the numbers and
                        ' colour.
                        If zPercent <> 0 Then
                            StatusText = "  Ch:"
                            PicPrintBold(picTickDetails, StatusText)
                            ' A negative change uses RedInk rather than the DarkRedInk used for O,
                            ' H, L and C. Zero never reaches this test, so a positive change is
                            ' dark green.
                            If zPercent < 0 Then
                                DefaultColour = RedInk
                            Else
                                DefaultColour = DarkGreenInk
                            End If
                            ' The absolute difference is the raw close-to-close difference through
                            ' MyRound, printed before the percentage and in the same colour.
                            StatusText = MyRound(PriceData.Close(RecNum) - PriceData.Close(RecNum - 1))
                            PicPrint(picTickDetails, StatusText, DefaultColour)
                            ' The % format multiplies by 100, so a returned 0.025 shows as
                            ' "(2.50%)".
                            StatusText = "  (" & Format(zPercent, "0.00%") & ")"
                            PicPrint(picTickDetails, StatusText, DefaultColour)
                            ' Leaves the wrapper black once the coloured change segments are
                            ' printed.
                            picTickDetails.ForeColor = BlackInk
                        Else
                            StatusText = "  Unch."
                            PicPrintBold(picTickDetails, StatusText)

                        End If
                    End If

                    ' ATR and TR for the same record appear only for registered use with overlay
                    ' 143 active. Each is printed in its own line colour through the
                    ' three-argument PicPrint.
                    If Registered Then
                        'ATR
                        If EDS.IsActive(143) Then
                            StatusText = " ATR:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.ATR(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.ATRColour)
                            StatusText = " TR:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.TR(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.TRColour)
                        End If
                    End If

                    'EMAs
                    If EDS.IsActive(101) Then
                        ' Each moving-average block prints only when its overlay id is active. Ids
                        ' 101 to 103 give EMA1 to EMA3 and ids 160 to 162 give SMA1 to SMA3, and
                        ' any number of them can appear together in that order.
                        StatusText = " EMA1:"
                        PicPrintBold(picTickDetails, StatusText)
                        StatusText = MyRound(PriceData.EMA1(RecNum))
                        PicPrint(picTickDetails, StatusText, modLinesColours.EMA1Colour)
                        picTickDetails.ForeColor = BlackInk
                    End If
                    If EDS.IsActive(102) Then
                        StatusText = " EMA2:"
                        PicPrintBold(picTickDetails, StatusText)
                        StatusText = MyRound(PriceData.EMA2(RecNum))
                        PicPrint(picTickDetails, StatusText, modLinesColours.EMA2Colour)
                        picTickDetails.ForeColor = BlackInk
                    End If
                    If EDS.IsActive(103) Then
                        StatusText = " EMA3:"
                        PicPrintBold(picTickDetails, StatusText)
                        StatusText = MyRound(PriceData.EMA3(RecNum))
                        PicPrint(picTickDetails, StatusText, modLinesColours.EMA3Colour)
                        picTickDetails.ForeColor = BlackInk
                    End If

                    'SMAs
                    If EDS.IsActive(160) Then
                        StatusText = " SMA1:"
                        PicPrintBold(picTickDetails, StatusText)
                        StatusText = MyRound(PriceData.SMA1(RecNum))
                        PicPrint(picTickDetails, StatusText, modLinesColours.SMA1Colour)
                        picTickDetails.ForeColor = BlackInk
                    End If
                    If EDS.IsActive(161) Then
                        StatusText = " SMA2:"
                        PicPrintBold(picTickDetails, StatusText)
                        ' For SMA2 and SMA3 the colour is set on the wrapper after the bold label,
                        ' because PicPrintBold forces black. Setting it before the label would
                        ' leave the value black.
                        picTickDetails.ForeColor = SMA2Colour
                        StatusText = MyRound(PriceData.SMA2(RecNum))
                        PicPrint(picTickDetails, StatusText)
                        picTickDetails.ForeColor = BlackInk
                    End If
                    If EDS.IsActive(162) Then
                        StatusText = " SMA3:"
                        PicPrintBold(picTickDetails, StatusText)
                        picTickDetails.ForeColor = SMA3Colour
                        StatusText = MyRound(PriceData.SMA3(RecNum))
                        PicPrint(picTickDetails, StatusText)
                        picTickDetails.ForeColor = BlackInk
                    End If

                    'PP
                    If Registered Then
                        ' S1, S2, R1 and R2 all print from the one overlay switch. Each colour is
                        ' set between its label and its value, following the same ordering rule as
                        ' SMA2.
                        If EDS.IsActive(159) Then
                            StatusText = " S1:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = Supp1Colour
                            StatusText = MyRound(PriceData.Supp1(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                            StatusText = " S2:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = Supp2Colour
                            StatusText = MyRound(PriceData.Supp2(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk

                            StatusText = " R1:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = Res1Colour
                            StatusText = MyRound(PriceData.Res1(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                            StatusText = " R2:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = Res2Colour
                            StatusText = MyRound(PriceData.Res2(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                        End If
                    End If

                    ' AnyUDIActive gates the whole loop, so no user-defined indicator text appears
                    ' when it is false, whatever UDIKeys holds.
                    If EDS.AnyUDIActive Then
                        ' Prints one label/value pair per key in EDS.UDIKeys, in the order the
                        ' collection yields them. The key selects both the UDIDB entry that
                        ' supplies the label ID and the colour, and the series read through
                        ' PriceData.UDI for this record.
                        For Each UV As String In EDS.UDIKeys
                            Dim UDIData As clsUDI = UDIDB(UV)
                            StatusText = UDIData.ID & ": "
                            PicPrintBold(picTickDetails, StatusText)
                            ' The colour goes on after the bold ID label so the value takes the
                            ' indicator's own line colour.
                            picTickDetails.ForeColor = UDIData.LineColour
                            StatusText = MyRound(PriceData.UDI(UV, RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                        Next
                    End If

                    If Registered Then

                        ' Gann text appears only on bars flagged as turns. A turn in an up swing
                        ' shows the Gann low, a turn in a down swing shows the Gann high, and a
                        ' turn in neither shows only the words Gann Turn.
                        If EDS.IsActive(110) Then
                            If PriceData.GannTurn(RecNum) Then
                                StatusText = " Gann Turn "
                                PicPrintBold(picTickDetails, StatusText)
                                If PriceData.GannInUpSwing(RecNum) Then
                                    StatusText = " Gann Low: "
                                    PicPrintBold(picTickDetails, StatusText)
                                    ' GannLow is converted straight to text without MyRound. It
                                    ' prints in black because PicPrintBold has just reset the
                                    ' colour; the same holds for GannHigh below.
                                    StatusText = PriceData.GannLow(RecNum)
                                    PicPrint(picTickDetails, StatusText)
                                ElseIf PriceData.GannInDownSwing(RecNum) Then
                                    StatusText = " Gann High: "
                                    PicPrintBold(picTickDetails, StatusText)
                                    StatusText = PriceData.GannHigh(RecNum)
                                    PicPrint(picTickDetails, StatusText)
                                End If
                            End If
                        End If

                        ' HighMA and LowMA share overlay 108 and always print as a pair, each
                        ' value in its own colour set after its label.
                        If EDS.IsActive(108) Then
                            StatusText = " HighMA:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = HighMAColour
                            StatusText = MyRound(PriceData.HighMA(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                            StatusText = " LowMA:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = LowMAColour
                            StatusText = MyRound(PriceData.LowMA(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                        End If

                        ' This is the RSI overlay on price charts; RSIType charts print RSI again
                        ' in their own branch, together with MARSI.
                        If EDS.IsActive(134) Then
                            StatusText = " RSI:"
                            PicPrintBold(picTickDetails, StatusText)
                            picTickDetails.ForeColor = RSIColour
                            StatusText = MyRound(PriceData.RSI(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            picTickDetails.ForeColor = BlackInk
                        End If

                        'Boll
                        If EDS.IsActive(109) Then
                            ' The three Bollinger values print lower, middle and upper, each in
                            ' the colour passed to the three-argument PicPrint.
                            StatusText = " BollLower:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.BollLower(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.BollLowerColour)
                            StatusText = " BollMiddle:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.BollMiddle(RecNum))
                            PicPrint(picTickDetails, StatusText, BollMidColour)
                            StatusText = " BollUpper:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.BollUpper(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.BollUpperColour)
                        End If

                        'CVOL
                        If EDS.IsActive(164) Then
                            ' CVOL and its moving average print together when overlay 164 is
                            ' active.
                            StatusText = " CVOL:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.CVOL(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.CVOLColour)
                            StatusText = " CVOLMA:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.CVOLMA(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.CVOLMAColour)
                        End If
                        ' The CCI overlay prints both CCI series, the same pair that the CCIType
                        ' branch shows.
                        If EDS.IsActive(169) Then
                            StatusText = " CCI:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.CCI(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.CCIColour)
                            StatusText = " CCI2:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.CCI2(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.CCI2Colour)
                        End If

                        If EDS.IsActive(115) Then
                            StatusText = " SAR:"
                            PicPrintBold(picTickDetails, StatusText)
                            ' SAR prints with LONG or SHORT in the matching colour. If the record
                            ' is in neither state, the label is printed with no value after it.
                            If PriceData.InLong(RecNum) Then
                                StatusText = MyRound(PriceData.SAR(RecNum)) & " (LONG) "
                                PicPrint(picTickDetails, StatusText, SARInLongColour)
                            ElseIf PriceData.InShort(RecNum) Then
                                StatusText = MyRound(PriceData.SAR(RecNum)) & " (SHORT) "
                                PicPrint(picTickDetails, StatusText, SARInShortColour)
                            End If
                        End If

                        If EDS.IsActive(165) Then
                            StatusText = " RVOL:"
                            PicPrintBold(picTickDetails, StatusText)
                            ' The RVOL values use the two-argument PicPrint, so they take the
                            ' black left by the preceding bold label.
                            StatusText = MyRound(PriceData.Rvol(RecNum))
                            PicPrint(picTickDetails, StatusText)
                            StatusText = " RVOLMA:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.RvolMA(RecNum))
                            PicPrint(picTickDetails, StatusText)
                        End If

                        If EDS.IsActive(114) Then
                            StatusText = " OBV:"
                            PicPrintBold(picTickDetails, StatusText)
                            ' OBV is formatted with grouping and a literal m appended. The value
                            ' is not divided first, so 1234 prints "1,234m".
                            StatusText = Format(PriceData.OBV(RecNum), "0,000") & "m"
                            PicPrint(picTickDetails, StatusText, modLinesColours.OBVColour)
                        End If
                        If EDS.IsActive(117) Then
                            StatusText = " MAOBV:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = Format(PriceData.MAOBV(RecNum), "0,000") & "m"
                            PicPrint(picTickDetails, StatusText, modLinesColours.OBVMAColour)
                        End If
                        ' LSQR prints the least-squares series value for this record when overlay
                        ' 118 is active.
                        If EDS.IsActive(118) Then
                            StatusText = " LSQR:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.LSQR(RecNum))
                            PicPrint(picTickDetails, StatusText, modLinesColours.LSQRColour)
                        End If

                        If EDS.IsActive(21) Then
                            StatusText = " MAVOL:"
                            PicPrintBold(picTickDetails, StatusText)
                            ' MAVol() returns the whole series and (RecNum) indexes it. PercentR
                            ' and PercentRR below use the same pattern.
                            StatusText = Format(PriceData.MAVol()(RecNum), "0,000")
                            PicPrint(picTickDetails, StatusText, modLinesColours.MAVolColour)
                        End If

                        ' CBL prints in black, because no colour is set after its bold label.
                        If EDS.IsActive(41) Then
                            StatusText = " CBL:"
                            PicPrintBold(picTickDetails, StatusText)
                            StatusText = MyRound(PriceData.CBL(RecNum))
                            PicPrint(picTickDetails, StatusText)
                        End If

                        If EDS.IsActive(113) Then
                            ' Sector comparison: the company found for the ticker supplies a
                            ' sector name, and LoadSecondDB is asked for that sector's data on
                            ' every call. The default indexed PriceData(sector) then gives its
                            ' close, read at the same RecNum as the main data. Any exception here
                            ' ends the update through the outer Catch.
                            Dim C As clsCompany = cCo.CompanyByCode(PriceData.Ticker)
                            PriceData.LoadSecondDB(C.Sector)
                            ' The segment reads "  [", then the sector name, then " Close:" and
                            ' the rounded sector close, then "]", all in the compare-to colour.
                            StatusText = "  [" & C.Sector & " Close:" & MyRound(PriceData(C.Sector).Close(RecNum)) & "]"
                            PicPrint(picTickDetails, StatusText, modLinesColours.CompareToColour)
                            picTickDetails.ForeColor = BlackInk
                        End If

                        If EDS.IsActive(125) Then
                        End If

                        If EDS.IsActive(126) Then
                        End If
                        If EDS.IsActive(127) Then
                        End If
                    End If

                ' Volume charts print the raw volume with grouping whatever DivideVolume says, so
                ' the same bar can show a divided V field earlier on the line and an undivided VOL
                ' field here.
                Case eChartTypes.VolType

                    StatusText = " VOL:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = Format(PriceData.Volume(RecNum), "0,000")
                    PicPrint(picTickDetails, StatusText)

                    ' The volume moving average is indexed the same way as in the MAVOL overlay
                    ' above.
                    StatusText = " MAVOL:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = Format(PriceData.MAVol()(RecNum), "0,000")
                    PicPrint(picTickDetails, StatusText, modLinesColours.MAVolColour)

                ' Momentum charts show only the first momentum series; MOM3WayType shows all
                ' three.
                Case eChartTypes.MOMType

                    StatusText = " MOM1:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.Mom1(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MOM1Colour)

                ' Both MACD chart types share the same three values: line, signal and histogram,
                ' each in its own colour.
                Case eChartTypes.MACDType, eChartTypes.ZCMACDType

                    StatusText = " MACDLine:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MACDLine(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MACDLineColour)

                    StatusText = " MACDSignal:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MACDSignal(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MACDSignalColour)

                    StatusText = " MAHist:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MACDHist(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MACDHistColour)

                ' RSIVOL and its moving average print in black, because no colour is passed or set
                ' after their labels.
                Case eChartTypes.RSIVOLTYPE

                    StatusText = "  RSIVOL:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.RSIVOL(RecNum))
                    PicPrint(picTickDetails, StatusText)

                    StatusText = "  MARSIVOL:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MARSIVOL(RecNum))
                    PicPrint(picTickDetails, StatusText)

                ' Coppock charts show the running sum and the final Coppock value, both in black.
                Case eChartTypes.COPPOCKTYPE

                    StatusText = "  COPPOCKSUM:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.CoppockSum(RecNum))
                    PicPrint(picTickDetails, StatusText)

                    StatusText = "  COPPOCK:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.Coppock(RecNum))
                    PicPrint(picTickDetails, StatusText)

                ' Bull and bear power for the record print side by side in black.
                Case eChartTypes.BullBearType

                    StatusText = " BULL:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.BullPower(RecNum))
                    PicPrint(picTickDetails, StatusText)

                    StatusText = "  BEAR:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.BearPower(RecNum))
                    PicPrint(picTickDetails, StatusText)

                    'MoneyFlow
                Case eChartTypes.MFIType
                    ' MFI prints in black after its bold label.
                    StatusText = " MFI:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MFI(RecNum))
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.OBVType

                    StatusText = " OBV:"
                    PicPrintBold(picTickDetails, StatusText)
                    ' OBV charts also add the trigger series; all three use the grouped format
                    ' with a literal m.
                    StatusText = Format(PriceData.OBV(RecNum), "0,000") & "m"
                    PicPrint(picTickDetails, StatusText, modLinesColours.OBVColour)
                    StatusText = " MAOBV:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = Format(PriceData.MAOBV(RecNum), "0,000") & "m"
                    PicPrint(picTickDetails, StatusText, modLinesColours.OBVMAColour)
                    StatusText = " OBVTrigger:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = Format(PriceData.OBVTrigger(RecNum), "0,000") & "m"
                    PicPrint(picTickDetails, StatusText, modLinesColours.OBVTriggerColour)

                ' DT3 and DT7 print in black.
                Case eChartTypes.DTType

                    StatusText = " DT3:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.DT3(RecNum))
                    PicPrint(picTickDetails, StatusText)
                    StatusText = " DT7:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.DT7(RecNum))
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.STOType

                    ' The fast stochastic pair %K and %D use the same two colours as the slow pair
                    ' below.
                    StatusText = " %K:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.PercentK(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.PercentKColour)
                    StatusText = " %D:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.PercentD(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.PercentDColour)

                Case eChartTypes.SlowSTOType

                    ' The slow stochastic reads the Slow series but reuses the %K and %D colours.
                    StatusText = " Slow%K:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.PercentKSlow(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.PercentKColour)
                    StatusText = " Slow%D:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.PercentDSlow(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.PercentDColour)

                Case eChartTypes.CandleShadowType

                    ' MATS and MABS come from the top and bottom shadow moving averages and print
                    ' in black.
                    StatusText = " MATS:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MATopShadow(RecNum))
                    PicPrint(picTickDetails, StatusText)
                    StatusText = " MABS:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MABottomShadow(RecNum))
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.PercentRType

                    ' Williams-style %R and its reversed form each read a series returned by a
                    ' call, indexed by RecNum.
                    StatusText = " %R:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.PercentR()(RecNum))
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.PercentRRevType

                    StatusText = " %RR:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.PercentRR()(RecNum))
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.CMFOType

                    ' CMFO and CMFO2 print in black.
                    StatusText = " CMFO:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.CMFO(RecNum))
                    PicPrint(picTickDetails, StatusText)
                    StatusText = " CMFO2:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.CMFO2(RecNum))
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.CHOType
                    ' CHO prints in black.
                    StatusText = " CHO:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.CHO(RecNum))
                    PicPrint(picTickDetails, StatusText)
                Case eChartTypes.CCIType
                    ' Same two values and colours as the CCI overlay on price charts.
                    StatusText = " CCI:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.CCI(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.CCIColour)
                    StatusText = " CCI2:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.CCI2(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.CCI2Colour)

                Case eChartTypes.ADType

                    StatusText = " AD:"
                    PicPrintBold(picTickDetails, StatusText)
                    ' "0.000m" keeps three decimals and adds m as literal text, so 1.5 prints
                    ' "1.500m".
                    StatusText = Format(PriceData.AD(RecNum), "0.000m")
                    PicPrint(picTickDetails, StatusText)

                Case eChartTypes.ATRType

                    ' ATRType charts show ATR alone, without the TR value that the price-chart
                    ' overlay adds.
                    StatusText = " ATR:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.ATR(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.ATRColour)

                Case eChartTypes.VolatilityType
                    StatusText = " Volatility:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.Volatility(RecNum))
                    ' Volatility is drawn in a fixed ink rather than a per-line colour setting.
                    PicPrint(picTickDetails, StatusText, OrangeInk)

                Case eChartTypes.MOM3WayType

                    ' All three momentum series print in order, each in its own colour.
                    StatusText = " MOM1:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.Mom1(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MOM1Colour)
                    StatusText = " MOM2:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.Mom2(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MOM2Colour)
                    StatusText = " MOM3:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.Mom3(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MOM3Colour)

                Case eChartTypes.DMIType

                    StatusText = " +DI:"
                    PicPrintBold(picTickDetails, StatusText)
                    ' +DI and -DI come from the pDISum and mDISum series, printed before ADX.
                    StatusText = MyRound(PriceData.pDISum(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.PDIColour)
                    StatusText = " -DI:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.mDISum(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MDIColour)
                    StatusText = " ADx:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.ADX(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.ADxColour)

                Case eChartTypes.FIType

                    ' The force index prints with its two moving averages, FIMA1 then FIMA2.
                    StatusText = " FI:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.FI(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.FiColour)

                    StatusText = " FIMA1:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.FIMA1(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.Fima1Colour)

                    'Fima
                    StatusText = " FIMA2:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.FIMA2(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.Fima2Colour)


                Case eChartTypes.RSIType

                    ' RSI charts print the RSI and its moving average, with extra spacing before
                    ' MARSI.
                    StatusText = " RSI:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.RSI(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.RSIColour)

                    StatusText = "   MARSI:"
                    PicPrintBold(picTickDetails, StatusText)
                    StatusText = MyRound(PriceData.MARSI(RecNum))
                    PicPrint(picTickDetails, StatusText, modLinesColours.MARSIColour)

                Case eChartTypes.GANNType
                ' Any chart type not listed adds nothing after the shared fields.
                Case Else

            End Select

            ' Ending on black leaves the wrapper in its base colour once the line is complete, and
            ' cDelay.DoEvents is then called before returning.
            picTickDetails.ForeColor = BlackInk
            cDelay.DoEvents()

        Catch ex As Exception
            ' The error is logged with the current method and not raised again. The caller gets no
            ' signal that the status line is incomplete.
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    '' <summary>
    '' Draws pic1 text TextLine
    '' </summary>
    Private Sub PicPrint(ByRef pic1 As LibLorbetoWin.clsPicBox, ByRef TextLine As String)
        ' Prints in whatever ForeColor the wrapper already holds, which after PicPrintBold is
        ' black unless the caller changed it in between. It has no Try, so an error here goes to
        ' the caller's handler and ends UpdateChartDetails.
        pic1.Print(TextLine, True)
    End Sub

    '' <summary>
    '' Draws pic1 text TextLine in Colour
    '' </summary>
    Private Sub PicPrint(ByRef pic1 As LibLorbetoWin.clsPicBox, ByRef TextLine As String, ByVal Colour As System.Drawing.Color)

        ' The colour stays set on the wrapper after printing, so a later two-argument PicPrint
        ' uses it too. Failures are logged here and not raised, so the caller moves on to the next
        ' segment.
        Try
            pic1.ForeColor = Colour
            pic1.Print(TextLine, True)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    '' <summary>
    '' Draws pic1 text TextLine in bold style
    '' </summary>
    Private Sub PicPrintBold(ByRef pic1 As LibLorbetoWin.clsPicBox, ByRef TextLine As String)

        ' Every label is printed black and bold. The font is swapped for a bold copy for the label
        ' and then for a Regular copy, so text printed afterwards is regular even if the original
        ' font had another style such as italic. The colour is left black, which is why a value's
        ' colour has to be set after its label.
        Try
            pic1.ForeColor = BlackInk
            pic1.Font = New Font(pic1.Font, FontStyle.Bold)
            pic1.Print(TextLine, True)
            pic1.Font = New Font(pic1.Font, FontStyle.Regular)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub


    '' <summary>
    '' Add a UDI line to the status text
    '' </summary>
    Private Sub PrintUDILine(ByRef picTickDetails As LibLorbetoWin.clsPicBox, ByRef PriceData As clsPriceData, ByVal RecNum As Integer, ByVal UV As Integer)

    End Sub

End Class
