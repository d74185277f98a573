' Looks up one named indicator value at a given price index and returns it as an Object, or
' Nothing when the name is not recognised. The lookup runs in two stages: a first Select Case
' covers a base set of names for every caller, and a second is consulted only when
' FCVar.Registered is true and the first stage matched nothing. Several entries accept an alias
' that resolves to the same accessor. Any exception raised while computing a value is logged
' through cLog.AddAction instead of being thrown, so callers always receive either a value or
' Nothing.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class clsPriceData
    ''' <summary>
    ''' PriceIndex is passed unchanged to the chosen accessor, so its valid range is whatever those
    ''' accessors accept. Variable is compared against the Case literals exactly as written. For
    ''' example, "RSI1" returns RSI(PriceIndex), while an unlisted name such as "FOO" falls through
    ''' both Select blocks and returns Nothing.
    ''' </summary>
    Private Function GetIndicatorsByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object

        ' Nothing doubles as the "not yet found" marker that opens the second lookup stage. No
        ' name appears in both stages, so a base-set match never reaches the registered accessors.
        Dim retVal As Object = Nothing

        ' Accessors that fail for an index, for example one outside their data, raise here. The
        ' Catch below turns that failure into a logged entry rather than an exception for the
        ' caller.
        Try
            Select Case Variable
                Case "RSI1"
                    retVal = RSI(PriceIndex)
                Case "MARSI"
                    retVal = MARSI(PriceIndex)
                Case "MACDLINE" ' MACD line
                    retVal = MACDLine(PriceIndex)
                Case "MACDSIGNAL" ' MACD Signal
                    retVal = MACDSignal(PriceIndex)
                Case "MACD1"
                    retVal = MACD1(PriceIndex)
                Case "MACD2"
                    retVal = MACD2(PriceIndex)
                ' Both spellings resolve to the same histogram accessor, so either name gives
                ' identical results.
                Case "MAHIST", "MACDHIST" ' MACD Histogram
                    retVal = MACDHist(PriceIndex)
                Case "M_MACDHISTRISEDAYS"
                    retVal = M_MACDHistRiseDays(PriceIndex)
                Case "M_MACDHISTFALLDAYS"
                    retVal = M_MACDHistFallDays(PriceIndex)
                Case "M_MACDHISTBELOWZERO"
                    retVal = M_MACDHistBelowZero(PriceIndex)
                Case "M_MACDHISTABOVEZERO"
                    retVal = M_MACDHistAboveZero(PriceIndex)
                Case "MAVOL"
                    ' The empty parentheses call MAVol with no arguments and then index its result
                    ' with PriceIndex. PERCENTR and PERCENTRR below use the same call-then-index
                    ' form.
                    retVal = MAVol()(PriceIndex)
                Case "MOM1"
                    retVal = Mom1(PriceIndex)
                Case "AROONU"
                    retVal = AroonU(PriceIndex)
                Case "AROOND"
                    retVal = AroonD(PriceIndex)
                Case "AROONO"
                    retVal = AroonO(PriceIndex)
            End Select

            ' Every name in the second Select is reachable only while FCVar.Registered is true.
            ' When it is false, such a name returns Nothing exactly as an unknown name would.
            If FCVar.Registered Then
                ' This check keeps a name already resolved by the first stage from being looked up
                ' again.
                If retVal Is Nothing Then
                    Select Case Variable
                        Case "MOM2"
                            retVal = Mom2(PriceIndex)
                        Case "MOM3"
                            retVal = Mom3(PriceIndex)
                        Case "TR"
                            retVal = TR(PriceIndex)
                        Case "ADX"
                            retVal = ADX(PriceIndex)
                        Case "PDISUM"
                            retVal = pDISum(PriceIndex)
                        Case "MDISUM"
                            retVal = mDISum(PriceIndex)
                        Case "SAR"
                            retVal = SAR(PriceIndex)

                        ' These four entries read per-index position and extreme values, each
                        ' through its own accessor, and follow the same one-name-to-one-call
                        ' pattern as the rest.
                        Case "INLONG"
                            retVal = InLong(PriceIndex)
                        Case "INSHORT"
                            retVal = InShort(PriceIndex)
                        Case "LOWESTDURINGSHORT"
                            retVal = LowestDuringShort(PriceIndex)
                        Case "HIGHESTDURINGLONG"
                            retVal = HighestDuringLong(PriceIndex)

                        Case "AF"
                            retVal = AF(PriceIndex)
                        Case "OBV"
                            retVal = OBV(PriceIndex)
                        Case "MAOBV"
                            retVal = MAOBV(PriceIndex)
                        Case "OBVTRIGGER"
                            retVal = OBVTrigger(PriceIndex)
                        Case "PERCENTK"
                            retVal = PercentK(PriceIndex)
                        Case "PERCENTKSLOW"
                            retVal = PercentKSlow(PriceIndex)
                        Case "PERCENTD"
                            retVal = PercentD(PriceIndex)
                        Case "PERCENTDSLOW"
                            retVal = PercentDSlow(PriceIndex)
                        Case "PERCENTR"
                            retVal = PercentR()(PriceIndex)
                        Case "PERCENTRR"
                            retVal = PercentRR()(PriceIndex)
                        Case "CVOL"
                            retVal = CVOL(PriceIndex)
                        Case "CVOLMA"
                            retVal = CVOLMA(PriceIndex)
                        Case "RVOL"
                            retVal = Rvol(PriceIndex)
                        Case "RVOLMA"
                            retVal = RvolMA(PriceIndex)
                        Case "CMFO"
                            retVal = CMFO(PriceIndex)
                        Case "CMFO2"
                            retVal = CMFO2(PriceIndex)
                        Case "COPPOCK"
                            retVal = Coppock(PriceIndex)
                        Case "COPPOCKSUM"
                            retVal = CoppockSum(PriceIndex)
                        Case "CHO"
                            retVal = CHO(PriceIndex)
                        Case "ATR"
                            retVal = ATR(PriceIndex)
                        Case "BOLLUPPER"
                            retVal = BollUpper(PriceIndex)
                        Case "BOLLLOWER"
                            retVal = BollLower(PriceIndex)
                        Case "BOLLMIDDLE"
                            retVal = BollMiddle(PriceIndex)
                        Case "RSIVOL"
                            retVal = RSIVOL(PriceIndex)
                        Case "MARSIVOL"
                            retVal = MARSIVOL(PriceIndex)

                        ' Each of these four names maps to a separate accessor, so asking for all
                        ' four at one index makes four independent calls.
                        Case "HA_OPEN"
                            retVal = HA_Open(PriceIndex)
                        Case "HA_HIGH"
                            retVal = HA_High(PriceIndex)
                        Case "HA_LOW"
                            retVal = HA_Low(PriceIndex)
                        Case "HA_CLOSE"
                            retVal = HA_Close(PriceIndex)

                        Case "AD"
                            retVal = AD(PriceIndex)
                        Case "CBL"
                            retVal = CBL(PriceIndex)

                        ' Short and long forms are interchangeable here: "S1" and "SUPP1" both
                        ' return Supp1(PriceIndex), and the same pairing applies to S2, R1 and R2.
                        Case "SUPP1", "S1"
                            retVal = Supp1(PriceIndex)
                        Case "SUPP2", "S2"
                            retVal = Supp2(PriceIndex)
                        Case "RES1", "R1"
                            retVal = Res1(PriceIndex)
                        Case "RES2", "R2"
                            retVal = Res2(PriceIndex)

                        ' The LSQR family exposes the line value and its related statistics under
                        ' separate names, each resolved by its own accessor.
                        Case "LSQR"
                            retVal = LSQR(PriceIndex)
                        Case "LSQR_CORREL"
                            retVal = LSQR_Correl(PriceIndex)
                        Case "LSQR_RESIDUAL"
                            retVal = LSQR_Residual(PriceIndex)
                        Case "LSQR_SLOPE"
                            retVal = LSQR_Slope(PriceIndex)
                        Case "LSQR_STDDEV"
                            retVal = LSQR_StdDev(PriceIndex)

                        Case "MFI"
                            retVal = MFI(PriceIndex)
                        ' "CCI" and "CCI1" both go to CCI, while "CCI2" goes to a different
                        ' accessor.
                        Case "CCI", "CCI1"
                            retVal = CCI(PriceIndex)
                        Case "CCI2"
                            retVal = CCI2(PriceIndex)

                        Case "FI"
                            retVal = FI(PriceIndex)
                        Case "FIMA1"
                            retVal = FIMA1(PriceIndex)
                        Case "FIMA2"
                            retVal = FIMA2(PriceIndex)

                        ' The short names "BULL" and "BEAR" are aliases for the power accessors.
                        Case "BULLPOWER", "BULL"
                            retVal = BullPower(PriceIndex)
                        Case "BEARPOWER", "BEAR"
                            retVal = BearPower(PriceIndex)

                        Case "HIGHMA"
                            retVal = HighMA(PriceIndex)
                        Case "LOWMA"
                            retVal = LowMA(PriceIndex)
                        Case "MATOPSHADOW"
                            retVal = MATopShadow(PriceIndex)
                        Case "MABOTTOMSHADOW"
                            retVal = MABottomShadow(PriceIndex)

                        Case "GANNHIGH"
                            retVal = GannHigh(PriceIndex)
                        Case "GANNLOW"
                            retVal = GannLow(PriceIndex)
                        Case "GANNTURN"
                            retVal = GannTurn(PriceIndex)
                        Case "GANNINUPSWING"
                            retVal = GannInUpSwing(PriceIndex)
                        Case "GANNINDOWNSWING"
                            retVal = GannInDownSwing(PriceIndex)
                        Case "GANNTURNPRICE"
                            retVal = GannTurnPrice(PriceIndex)

                        ' These are the last names in the table. Any other name leaves retVal as
                        ' Nothing.
                        Case "DBHIGH"
                            retVal = DBHigh(PriceIndex)
                        Case "DBLOW"
                            retVal = DBLow(PriceIndex)
                        Case "DBENTRY"
                            retVal = DBEntry(PriceIndex)
                        Case "DBEXIT"
                            retVal = DBExit(PriceIndex)
                    End Select
                End If
            End If

        Catch ex As Exception
            ' The log entry records the exception together with this method's reflection info.
            ' Because each assignment is the final step of its Case, a failing accessor never sets
            ' retVal, and the caller gets Nothing.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        ' The result is Nothing for an unknown name, for a registered-only name while
        ' FCVar.Registered is false, and after a logged exception. Otherwise it is the accessor's
        ' value, boxed as Object.
        Return retVal

    End Function

End Class
