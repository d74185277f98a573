' Validates and saves the indicator settings entered on the setup form, returning True only when
' every check passes and the writes raise no error. The text boxes are checked in order: empty or
' invalid entries are first replaced with default figures, and some are limited to a range. Other
' checks show a message and stop before anything is saved. Boxes for the extra indicators are
' checked and saved only when FCVar.Registered is True. After that the values go to cSettings,
' each line's colour, style and thickness is written or deleted, and the settings file is saved
' before the arrays are rebuilt.
Imports LibLorbetoWin.Globals

Partial Class frmSetupIndicators
    Inherits System.Windows.Forms.Form

    Private Function ChangesApplied() As Boolean
        ' Any runtime error is logged and execution resumes at the statement after the failing
        ' one, so a failed step does not stop the save, but the result is then False.
        On Error GoTo buggerit

        ' Starting at False means every Exit Function before the writes reports failure, and no
        ' setting has been stored at that point.
        ChangesApplied = False

        ' Val returns 0 for blank text or text with no leading number, so an empty, non-numeric or
        ' negative entry gets the default shown. For example "abc" becomes 8, while "12abc" reads
        ' as 12 and is kept. These replacements stay on the form even if a later check stops the
        ' save.
        If Val(txtma1.Text) <= 0 Then txtma1.Text = 8
        If Val(txtma2.Text) <= 0 Then txtma2.Text = 13
        If Val(txtma3.Text) <= 0 Then txtma3.Text = 21

        If Val(txtSMA1.Text) <= 0 Then txtSMA1.Text = 9
        If Val(txtSMA2.Text) <= 0 Then txtSMA2.Text = 14
        If Val(txtSMA3.Text) <= 0 Then txtSMA3.Text = 26

        If Val(txtMACD1.Text) <= 0 Then txtMACD1.Text = 13
        If Val(txtMACD2.Text) <= 0 Then txtMACD2.Text = 21
        If Val(txtMACDSignal.Text) <= 0 Then txtMACDSignal.Text = 8

        ' Keeps the histogram exaggeration within (0, 3]: "0" becomes 1, "5" becomes 3, and "0.5"
        ' is kept.
        If Val(txtMacdExagg.Text) <= 0 Then txtMacdExagg.Text = 1
        If Val(txtMacdExagg.Text) > 3 Then txtMacdExagg.Text = 3

        If Val(txtVolMa.Text) <= 0 Then txtVolMa.Text = 21
        If Val(txtMom1.Text) <= 0 Then txtMom1.Text = 1

        If FCVar.Registered = True Then

            If Val(txtWMA1.Text) <= 0 Then txtWMA1.Text = 7
            If Val(txtWMA2.Text) <= 0 Then txtWMA2.Text = 16
            If Val(txtWMA3.Text) <= 0 Then txtWMA3.Text = 29

            ' Counts 0 to 11 over the twelve txtMMA boxes. The setting key adds one, giving
            ' MMAPeriod1 to MMAPeriod12, and the same counter indexes FCVar.DefaultMMAPeriods.
            Dim lngMaCtr As Integer
            For lngMaCtr = 0 To 11
                ' Only negative entries are replaced here, by the stored setting or else the
                ' default for that slot. A zero passes this check.
                If Val(txtMMA(lngMaCtr).Text) < 0 Then txtMMA(lngMaCtr).Text = cSettings.sGet("MMAPeriod" & lngMaCtr + 1, FCVar.DefaultMMAPeriods(lngMaCtr))
            Next

            If Val(txtPBandPeriods1.Text) <= 0 Then txtPBandPeriods1.Text = 14
            If Val(txtPBandPeriods2.Text) <= 0 Then txtPBandPeriods2.Text = 24
            If Val(txtPBandPeriods3.Text) <= 0 Then txtPBandPeriods3.Text = 34

            ' Unlike the fields above, these have no default figure: a non-positive value shows a
            ' message and the function returns False.
            If Val(txtMom2.Text) <= 0 Then
                MsgBox("Momentum 2 figure must be greater than 0")
                Exit Function
            End If

            If Val(txtMom3.Text) <= 0 Then
                MsgBox("Momentum 3 figure must be greater than 0")
                Exit Function
            End If

            If Val(txtBollPeriod.Text) <= 0 Then txtBollPeriod.Text = 20
            If Val(txtLSQRPeriod.Text) <= 0 Then txtLSQRPeriod.Text = 15
            If Val(txtBollStdDev.Text) <= 0 Then
                MsgBox("Bollinger Standard Deviation must be greater than 0")
                Exit Function
            End If

            If Val(txtStochasticPeriod.Text) <= 0 Then
                MsgBox("Stochastic Period must be greater than 0")
                Exit Function
            End If

            If Val(txtStoSmoothing.Text) <= 0 Then txtStoSmoothing.Text = 3
            If Val(txtStoSlowSmoothing.Text) <= 0 Then txtStoSlowSmoothing.Text = 3

            If Val(txtPCDown1.Text) <= 0 Then txtPCDown1.Text = 5
            If Val(txtPCDown2.Text) <= 0 Then txtPCDown2.Text = 3
            If Val(txtPCDown3.Text) <= 0 Then txtPCDown3.Text = 1

            If Val(txtPCUp1.Text) <= 0 Then txtPCUp1.Text = 5
            If Val(txtPCUp2.Text) <= 0 Then txtPCUp2.Text = 3
            If Val(txtPCUp3.Text) <= 0 Then txtPCUp3.Text = 1

            ' A zero step or maximum is replaced first. The step is then range-checked, so "0"
            ' becomes 0.02 and passes, while "1.5" is refused.
            If cMath.fCur(txtSARMax.Text) = 0 Then txtSARMax.Text = 0.2
            If cMath.fCur(txtSARStep.Text) = 0 Then txtSARStep.Text = 0.02

            If cMath.fCur(txtSARStep.Text) <= 0 Or cMath.fCur(txtSARStep.Text) > 1 Then
                MsgBox("SAR Step must be greater than 0 and less than or equal to 1")
                Exit Function
            End If
            ' The maximum only needs to be non-negative at this point, because a zero entry has
            ' already become 0.2.
            If cMath.fCur(txtSARMax.Text) < 0 Then
                MsgBox("SAR MAx must be greater than 0")
                Exit Function
            End If
            If Val(txtOBVSignalPeriod.Text) <= 0 Then
                MsgBox("OBV Signal must be greater than 0")
                Exit Function
            End If

            If Val(txtATRPeriod.Text) <= 0 Then
                MsgBox("ATR period must be greater than 0")
                Exit Function
            End If

            If Val(txtCBLPeriods.Text) <= 0 Then
                MsgBox("CBL period must be greater than 0")
                Exit Function
            End If

            If Val(txtMAOBVPeriod.Text) <= 0 Then
                MsgBox("OBV MA must be greater than 0")
                Exit Function
            End If

            If Val(txtGannSwingBars.Text) <= 0 Then
                MsgBox("Gann swing bars must be greater than 0")
                Exit Function
            End If

            If Val(txtCMFOPeriod1.Text) <= 0 Then
                MsgBox("CMFO period must be greater than 0")
                Exit Function
            End If

            If Val(txtCMFOPeriod2.Text) <= 0 Then
                MsgBox("CMFO2 period must be greater than 0")
                Exit Function
            End If

            If Val(txtCHOADPeriod1.Text) <= 0 Then
                MsgBox("CHO 1 figure must be greater than 0")
                Exit Function
            End If

            If Val(txtCHOADPeriod2.Text) <= 0 Then
                MsgBox("CHO 2 figure must be greater than 0")
                Exit Function
            End If

            ' Limits each parallel percentage to 100 and sends non-positive entries to 3. For
            ' example "150" becomes "100" and "-2" becomes "3".
            If Val(txtParallelHigh.Text) <= 0 Then txtParallelHigh.Text = "3"
            If Val(txtParallelHigh.Text) > 100 Then txtParallelHigh.Text = "100"

            If Val(txtParallelLow.Text) <= 0 Then txtParallelLow.Text = "3"
            If Val(txtParallelLow.Text) > 100 Then txtParallelLow.Text = "100"

        End If

        ' Applies to every user because the MACD boxes were defaulted above. Blank boxes become 13
        ' and 21, which pass, but 21 and 13, or two equal periods, are refused.
        If Val(txtMACD1.Text) >= Val(txtMACD2.Text) Then
            MsgBox("MACD 1 period must be less than MACD 2 Period.")
            Exit Function
        End If

        ' RSI High may equal RSI Low, but it may not fall below it. High 70 with Low 30 passes;
        ' High 20 with Low 30 is refused.
        If Val(txtRSIHigh.Text) <= 0 Or Val(txtRSIHigh.Text) < Val(txtRSILow.Text) Then
            MsgBox("RSI High figure must be greater than 0 and greater than RSI Low")
            Exit Function
        End If

        If Val(txtRSILow.Text) <= 0 Then
            MsgBox("RSI Low figure must be greater than 0")
            Exit Function
        End If

        ' Both ends of the range are inclusive, so 1 and 100 are accepted and 0 or 101 are
        ' refused.
        If Val(txtRSITrigger.Text) < 1 Or Val(txtRSITrigger.Text) > 100 Then
            MsgBox("RSI Trigger must be between 1 and 100")
            Exit Function
        End If

        If Val(txtRSIPeriod.Text) <= 0 Then
            MsgBox("RSI Period figure must be greater than 0")
            Exit Function
        End If

        If Val(txtMARSI.Text) <= 0 Then
            MsgBox("MARSI Period figure must be greater than 0")
            Exit Function
        End If

        If Val(txtRSIVOLPeriod.Text) <= 0 Then
            MsgBox("RSIVOL Period figure must be greater than 0")
            Exit Function
        End If

        If Val(txtMARSIVOL.Text) <= 0 Then
            MsgBox("MARSIVOL Period figure must be greater than 0")
            Exit Function
        End If


        ' Set before the writes; an error while saving is logged and the function then returns
        ' False.
        ChangesApplied = True

        ' The option button's state is stored as a Boolean under UseCalculatedRSI.
        If optCalcedRSI.Checked = True Then
            cSettings.sSet("UseCalculatedRSI", True)
        Else
            cSettings.sSet("UseCalculatedRSI", False)
        End If

        ' These values go through SetValue, which receives the text together with a fallback
        ' figure. The plain entries below are stored as Val of the text.
        cSettings.sSet("MARSIPeriod", SetValue(txtMARSI.Text, 14))
        cSettings.sSet("RSIPeriod", SetValue(txtRSIPeriod.Text, 9))
        cSettings.sSet("RSIHigh", SetValue(txtRSIHigh.Text, 70))
        cSettings.sSet("RSILow", SetValue(txtRSILow.Text, 30))
        cSettings.sSet("RSITrigger", SetValue(txtRSITrigger.Text, 35))

        ' These boxes were given positive defaults above, so the values stored here are the
        ' checked or defaulted figures.
        cSettings.sSet("EMA1Period", Val(txtma1.Text))
        cSettings.sSet("EMA2Period", Val(txtma2.Text))
        cSettings.sSet("EMA3Period", Val(txtma3.Text))

        cSettings.sSet("SMA1Period", Val(txtSMA1.Text))
        cSettings.sSet("SMA2Period", Val(txtSMA2.Text))
        cSettings.sSet("SMA3Period", Val(txtSMA3.Text))

        cSettings.sSet("MACD1Period", Val(txtMACD1.Text))
        cSettings.sSet("MACD2Period", Val(txtMACD2.Text))
        cSettings.sSet("MACDSignalPeriod", Val(txtMACDSignal.Text))
        cSettings.sSet("MACDHistExagg", Val(txtMacdExagg.Text))

        cSettings.sSet("MAVolPeriod", Val(txtVolMa.Text))
        cSettings.sSet("Mom1Period", Val(txtMom1.Text))

        ' The same registration test as during validation decides which of these keys are written.
        ' Unregistered users keep whatever values these keys already held.
        If FCVar.Registered = True Then

            cSettings.sSet("WMA1Period", Val(txtWMA1.Text))
            cSettings.sSet("WMA2Period", Val(txtWMA2.Text))
            cSettings.sSet("WMA3Period", Val(txtWMA3.Text))

            Dim lngMaCtr As Integer
            For lngMaCtr = 0 To 11
                cSettings.sSet("MMAPeriod" & lngMaCtr + 1, Val(txtMMA(lngMaCtr).Text))
            Next

            cSettings.sSet("CMFOPeriod", Val(txtCMFOPeriod1.Text))
            cSettings.sSet("CMFO2Period", Val(txtCMFOPeriod2.Text))

            cSettings.sSet("CHOAD1Period", Val(txtCHOADPeriod1.Text))
            cSettings.sSet("CHOAD2Period", Val(txtCHOADPeriod2.Text))

            cSettings.sSet("TradingBands1Period", Val(txtPBandPeriods1.Text))
            cSettings.sSet("TradingBands2Period", Val(txtPBandPeriods2.Text))
            cSettings.sSet("TradingBands3Period", Val(txtPBandPeriods3.Text))


            cSettings.sSet("MARSIVolPeriod", Val(txtMARSIVOL.Text))
            cSettings.sSet("RSIVOLPeriod", Val(txtRSIVOLPeriod.Text))
            cSettings.sSet("CCIPeriod", Val(txtCCIPeriod1.Text))
            cSettings.sSet("CCI2Period", Val(txtCCIPeriod2.Text))
            cSettings.sSet("CCISMA1Period", Val(txtCCISMAPeriod1.Text))
            cSettings.sSet("CCISMA2Period", Val(txtCCISMAPeriod2.Text))
            ' The candle shadow period is not a box of its own; it takes the second EMA period
            ' from txtma2.
            cSettings.sSet("CandleShadowMAPeriod", Val(txtma2.Text))
            ' The money flow period is twice what SetValue returns for the RSI period text, for
            ' example 18 when that is 9.
            cSettings.sSet("MFPeriod", SetValue(txtRSIPeriod.Text, 9) * 2)

            ' The SAR figures are stored through cMath.fCur, the same conversion the checks above
            ' used, rather than Val.
            cSettings.sSet("SARStep", cMath.fCur(txtSARStep.Text))
            cSettings.sSet("SARMax", cMath.fCur(txtSARMax.Text))

            cSettings.sSet("OBVMAPeriod", SetValue(txtMAOBVPeriod.Text, 15))

            cSettings.sSet("GannSwingBars", SetValue(txtGannSwingBars.Text, 1))
            cSettings.sSet("Fima1Period", SetValue(txtFima1Period.Text, 2))
            cSettings.sSet("Fima2Period", SetValue(txtFima2Period.Text, 13))

            cSettings.sSet("ParallelLowPercent", cMath.fCur(txtParallelLow.Text))
            cSettings.sSet("ParallelHighPercent", cMath.fCur(txtParallelHigh.Text))

            cSettings.sSet("CVolPeriod", SetValue(txtCVolPeriod.Text, 4))

            cSettings.sSet("RVolPeriod", SetValue(txtRVOLPeriod.Text, 14))

            cSettings.sSet("ElderRayPeriod", SetValue(txtElderRay.Text, 21))

            cSettings.sSet("ATRPeriod", SetValue(txtATRPeriod.Text, 14))
            cSettings.sSet("CBLPeriods", SetValue(txtCBLPeriods.Text, 20))
            cSettings.sSet("OBVTriggerPeriod", SetValue(txtOBVSignalPeriod.Text, 5))

            cSettings.sSet("PCBand1Up", SetValue(txtPCUp1.Text, 5))
            cSettings.sSet("PCBand1Down", SetValue(txtPCDown1.Text, 5))

            cSettings.sSet("PCBand2Up", SetValue(txtPCUp2.Text, 3))
            cSettings.sSet("PCBand2Down", SetValue(txtPCDown2.Text, 3))

            cSettings.sSet("PCBand3Up", SetValue(txtPCUp3.Text, 1))
            cSettings.sSet("PCBand3Down", SetValue(txtPCDown3.Text, 1))

            cSettings.sSet("Mom2Period", Val(txtMom2.Text))
            cSettings.sSet("Mom3Period", Val(txtMom3.Text))
            cSettings.sSet("PCRPeriod", Val(txtPCRPeriod.Text))
            cSettings.sSet("DIPeriod", Val(txtDIPeriod.Text))
            cSettings.sSet("ADxPeriod", Val(txtADxPeriod.Text))

            cSettings.sSet("STOPeriod", Val(txtStochasticPeriod.Text))
            cSettings.sSet("STOSmoothing", Val(txtStoSmoothing.Text))
            cSettings.sSet("STOSlowSmoothing", Val(txtStoSlowSmoothing.Text))
            cSettings.sSet("BollStdDev", Val(txtBollStdDev.Text))
            cSettings.sSet("BollPeriod", Val(txtBollPeriod.Text))
            cSettings.sSet("LSQRPeriod", Val(txtLSQRPeriod.Text))

        End If

        ' Called after every period setting has been written and before the colours are handled.
        SetLongestPeriod(0)

        ' For each line, a value equal to its default removes the setting instead of storing it,
        ' so the store keeps only overrides. The defaults are DefaultColour, style 0 and thickness
        ' 1.
        For Each leach As clsLinesColour In Colours
            If leach.Colour = leach.DefaultColour Then
                cSettings.DeleteSettingByName(leach.Indicator & "Colour")
            Else
                cSettings.sSet(leach.Indicator & "Colour", leach.Colour)
            End If
            If leach.LineStyle = 0 Then
                cSettings.DeleteSettingByName(leach.Indicator & "Style")
            Else
                cSettings.sSet(leach.Indicator & "Style", leach.LineStyle)
            End If

            If leach.Thickness = 1 Then
                cSettings.DeleteSettingByName(leach.Indicator & "Thickness")
            Else
                cSettings.sSet(leach.Indicator & "Thickness", leach.Thickness)
            End If
        Next

        ' Runs only after every line's colour, style and thickness entries have been written or
        ' deleted.
        LoadColours()

        ' Writes the settings to the file at FCVar.DB_SETTINGS_FILEWITHPATH, and InitArrays is
        ' called after that.
        cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)
        InitArrays()

' A normal finish leaves here, so the handler below runs only when an error was raised.
Exit Function
buggerit:
        ' Logs the error text with the current method. The result then becomes False and Resume
        ' Next carries on with the statement after the one that failed.
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        ChangesApplied = False
        Resume Next
    End Function

End Class
