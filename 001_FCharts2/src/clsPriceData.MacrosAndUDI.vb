' Resolves formula variable names (macros, candle parts, match prices and user-defined indicators)
' to values at a price index, and runs several calculations over the current span. Each
' Get...ByName function maps a name through a Select Case to a member of this class. It returns
' Nothing for an unrecognised name, or when an error is caught and logged. User-defined indicator
' arrays are cached in colUDI by ID and built lazily through RecalcUDI over FirstRecordInSpan to
' LastRecordInSpan, so after ClearUDI the next read recomputes them. The Heikin-Ashi and Darvas
' calculations use the same span bounds.
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Partial Public Class clsPriceData

	''' <summary>
	''' Each MA name is routed to the same function as its EMA counterpart, so M_MA1CrossMA2 returns
	''' exactly what M_EMA1CrossEMA2 returns.
	''' </summary>
	Private Function GetMacrosByName(PriceIndex As Integer, Variable As String) As Object

		Dim Result As Object = Nothing

		Try

			Select Case Variable

				Case "M_CloseCrossEMA1"
					Result = M_CloseCrossEMA1(PriceIndex)
				Case "M_CloseCrossMA1"
					Result = M_CloseCrossEMA1(PriceIndex)
				Case "M_CloseCrossEMA2"
					Result = M_CloseCrossEMA2(PriceIndex)
				Case "M_CloseCrossMA2"
					Result = M_CloseCrossEMA2(PriceIndex)
				Case "M_CloseCrossEMA3"
					Result = M_CloseCrossEMA3(PriceIndex)
				Case "M_CloseCrossMA3"
					Result = M_CloseCrossEMA3(PriceIndex)
				Case "M_EMA1CrossEMA2"
					Result = M_EMA1CrossEMA2(PriceIndex)
				Case "M_MA1CrossMA2"
					Result = M_EMA1CrossEMA2(PriceIndex)
				Case "M_EMA1CrossEMA3"
					Result = M_EMA1CrossEMA3(PriceIndex)
				Case "M_MA1CrossMA3"
					Result = M_EMA1CrossEMA3(PriceIndex)
				Case "M_EMA2CrossEMA3"
					Result = M_EMA2CrossEMA3(PriceIndex)
				Case "M_MA2CrossMA3"
					Result = M_EMA2CrossEMA3(PriceIndex)

				Case "M_CLOSECROSSSMA1"
					Result = M_CloseCrossSMA1(PriceIndex)
				Case "M_CLOSECROSSSMA2"
					Result = M_CloseCrossSMA2(PriceIndex)
				Case "M_CLOSECROSSSMA3"
					Result = M_CloseCrossSMA3(PriceIndex)
				Case "M_SMA1CROSSSMA2"
					Result = M_SMA1CrossSMA2(PriceIndex)
				Case "M_SMA1CROSSSMA3"
					Result = M_SMA1CrossSMA3(PriceIndex)
				Case "M_SMA2CROSSSMA3"
					Result = M_SMA2CrossSMA3(PriceIndex)
				Case "M_GAPAMOUNT"
					' Only an upward gap is measured: with Low(i)=105 and High(i-1)=100 the amount
					' is 5. A down gap or no gap gives 0, and so does index 0, which has no
					' previous bar.
					Result = 0
					If PriceIndex > 0 Then
						If Low(PriceIndex) > High(PriceIndex - 1) Then
							Result = Low(PriceIndex) - High(PriceIndex - 1)
						End If
					End If
				Case "M_GAPPEDDOWN"
					' A down gap needs the whole bar below the previous one, e.g. High(i)=98 under
					' Low(i-1)=99. Index 0 always gives False.
					Result = False
					If PriceIndex > 0 Then
						If High(PriceIndex) < Low(PriceIndex - 1) Then
							Result = True
						End If
					End If
				Case "M_GAPPEDUP"
					Result = False
					If PriceIndex > 0 Then
						If Low(PriceIndex) > High(PriceIndex - 1) Then
							Result = True
						End If
					End If
				Case "M_OVERSOLD"
					Result = M_OverSold(PriceIndex)
				Case "M_OVERBOUGHT"
					Result = M_Overbought(PriceIndex)
				Case "M_OUTOFOVERSOLD"
					Result = M_OutOfOversold(PriceIndex)
				Case "M_OUTOFOVERBOUGHT"
					Result = M_OutOfOverbought(PriceIndex)
				Case "M_VOLUMEFALLS"
					Result = M_VolumeFalls(PriceIndex)
				Case "M_VOLUMERISES"
					Result = M_VolumeRises(PriceIndex)
				Case "M_VOLUMESPIKE"
					Result = M_VolumeSpike(PriceIndex)
				Case "M_PERCENTVOLCHANGE"
					Result = M_PercentVolChange(PriceIndex)
				Case "M_MACDHISTABOVEZERO"
					Result = M_MACDHistAboveZero(PriceIndex)
				Case "M_MACDHISTBELOWZERO"
					Result = M_MACDHistBelowZero(PriceIndex)
				Case "M_MACDHISTRISEDAYS"
					Result = M_MACDHistRiseDays(PriceIndex)
				Case "M_MACDHISTFALLDAYS"
					Result = M_MACDHistFallDays(PriceIndex)

			End Select

		Catch ex As Exception
			' After logging, whatever Result held before the exception is returned, which is
			' normally Nothing.
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
		End Try

		Return Result

	End Function

	''' <summary>
	''' Unrecognised names fall through the Select Case and return Nothing rather than raising.
	''' </summary>
	Private Function GetCandlePartsByName(PriceIndex As Integer, Variable As String) As Object

		Dim Result As Object = Nothing

		Try

			Select Case Variable

				Case "CANDLERANGE"
					Result = CandleRange(PriceIndex)
				Case "UPPERSHADOW"
					Result = UpperShadow(PriceIndex)
				Case "LOWERSHADOW"
					Result = LowerShadow(PriceIndex)
				Case "BODY"
					Result = Body(PriceIndex)
				Case "BODYPERCENT"
					Result = BodyPercent(PriceIndex)
				Case "GREENCANDLE"
					Result = GreenCandle(PriceIndex)
				Case "REDCANDLE"
					Result = RedCandle(PriceIndex)
				Case "LONGBODY"
					Result = LongBody(PriceIndex)
				Case "DOJIBODY"
					Result = DojiBody(PriceIndex)
				Case "DOJI"
					Result = Doji(PriceIndex)
				Case "DRAGONFLYDOJI"
					Result = DragonFlyDoji(PriceIndex)
				Case "GRAVESTONEDOJI"
					Result = GravestoneDoji(PriceIndex)
				Case "HAMMER"
					Result = Hammer(PriceIndex)
				Case "INVERTEDHAMMER"
					Result = InvertedHammer(PriceIndex)
				Case "SPINNINGTOP"
					Result = SpinningTop(PriceIndex)
				Case "LONGWHITELINE"
					Result = LongWhiteLine(PriceIndex)
				Case "LONGBLACKLINE"
					Result = LongBlackLine(PriceIndex)
				Case "BODYTOP"
					Result = BodyTop(PriceIndex)
				Case "BODYBASE"
					Result = BodyBase(PriceIndex)

			End Select

		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
		End Try

		Return Result

	End Function

	Private Function GetMatchesByName(Variable As String) As Object

		Dim Result As Object = Nothing

		Try

			' C1 and C2 values are always available; the C3 and C4 lookups below run only when
			' registered and the first lookup found nothing.
			Select Case Variable
				Case "C1"
					Result = C1Price
				Case "C2"
					Result = C2Price
				Case "C1MATCHES"
					Result = C1Matches
				Case "C2MATCHES"
					Result = C2Matches
			End Select
			'Some matches are not available unless registered
			If FCVar.Registered Then
				If Result Is Nothing Then
					Select Case Variable
						Case "C3"
							Result = C3Price
						Case "C4"
							Result = C4Price
						Case "C3MATCHES"
							Result = C3Matches
						Case "C4MATCHES"
							Result = C4Matches
					End Select
				End If
			End If

		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
		End Try

		Return Result

	End Function

	''' <summary>
	''' Returns False without calculating when not registered. The calculator is created on first
	''' use and reused afterwards.
	''' </summary>
	Private Function CalcHeikinAshi() As Boolean

		Dim Result As Boolean = False

		If FCVar.Registered Then

			Try

				If cHAshi Is Nothing Then
					cHAshi = New clsCalcHeikinAshi
				End If

				If cHAshi.Calc(Open, High, Low, Close, FirstRecordInSpan, LastRecordInSpan) Then
					Result = True
				End If

			Catch ex As Exception
				cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
			End Try

		End If

		Return Result

	End Function

	Public Sub MakeIndicatorsNotReady()

		'Flags all indicators as not ready to be used
		'If maybe only some of the price data has been changed
		'eg quote auto update - only the last price is being altered
		cReady = New clsReady

	End Sub

	Public Function CalcTypical() As Boolean

		Dim Result As Boolean = False

		Try

			If cTyp Is Nothing Then
				cTyp = New clsCalcTypical
			End If

			' The range starts at index 0 rather than FirstRecordInSpan, so typical prices cover
			' every record up to the end of the span.
			If cTyp.CalcTypical(cPrices.Low, cPrices.High, cPrices.Close, 0, LastRecordInSpan) Then
				Result = True
			End If

		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
		End Try

		Return Result

	End Function

	''' <summary>
	''' Only the time-of-day parts are compared, because each value goes through
	''' TimeValue(CStr(...)). The window is inclusive at both ends, and an inactive day returns
	''' False. Errors are logged and execution resumes at the next statement.
	''' </summary>
	Private Function PassesIntradayFilters(ByRef ActiveTimes(,) As DateTime, ByRef Active() As Boolean, ByVal CurrentDay As Integer,
	  ByVal TimeSlot1 As Integer, ByVal TimeSlot2 As Integer, ByVal ThisDate As DateTime) As Boolean

		On Error GoTo PassesIntradayFiltersError
		If Active(CurrentDay) Then
			Dim TestTime As DateTime = TimeValue(CStr(ThisDate))
			Dim StartTime As DateTime = TimeValue(CStr(ActiveTimes(CurrentDay, TimeSlot1)))
			Dim EndTime As DateTime = TimeValue(CStr(ActiveTimes(CurrentDay, TimeSlot2)))

			If TestTime >= StartTime Then
				If TestTime <= EndTime Then
					PassesIntradayFilters = True
				End If
			End If
		End If

		Exit Function
PassesIntradayFiltersError:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Function

	''' <summary>
	''' Scans the span with a five-state machine that builds Darvas boxes and fills mvarDBHigh,
	''' mvarDBLow, mvarDBEntry, mvarDBExit and mvarDBStart for each bar. Nothing is done when
	''' AbsoluteLastRecord is 0.
	''' </summary>
	Private Sub CalcDarvas()

		On Error GoTo CalcDarvasError

		Dim CurrentState As Integer
		Dim CurrentHigh As Double
		Dim CurrentLow As Double
		Dim LoopCount As Integer
		Dim LastRangeStartedAt As Integer
		Dim IsRangeBreak As Boolean
		Dim PreviousChangeOver As Integer

		If AbsoluteLastRecord = 0 Then
			Exit Sub
		End If
		CurrentState = 1
		mvarDBLow(0) = CurrentLow
		mvarDBHigh(0) = CurrentHigh
		mvarDBEntry(0) = False
		mvarDBExit(0) = False

		' The first candidate box top is the high of record 0, even when the span starts later.
		CurrentHigh = cPrices.High(0)
		LastRangeStartedAt = 0
		PreviousChangeOver = 0
		For LoopCount = FirstRecordInSpan To LastRecordInSpan
			mvarDBEntry(LoopCount) = False
			mvarDBExit(LoopCount) = False
			mvarDBLow(LoopCount) = 0
			mvarDBHigh(LoopCount) = 0

			' State 1 follows new highs, and a bar whose high does not reach CurrentHigh moves to
			' state 2. In state 2 a second lower high fixes the top and takes that bar's low as
			' the first candidate bottom.
			If CurrentState = 1 Then

				'look for new high
				If CurrentHigh <= cPrices.High(LoopCount) Then
					CurrentState = 1
					CurrentHigh = cPrices.High(LoopCount)
					LastRangeStartedAt = LoopCount
				Else
					CurrentState = 2
				End If

			ElseIf CurrentState = 2 Then

				'observe the highest high for current period
				If CurrentHigh > cPrices.High(LoopCount) Then
					CurrentLow = cPrices.Low(LoopCount)
					CurrentState = 3
				Else
					CurrentState = 1
					CurrentHigh = cPrices.High(LoopCount)
					LastRangeStartedAt = LoopCount
				End If

			ElseIf CurrentState = 3 Then

				'look for top of range a.k.a new high
				If CurrentHigh > cPrices.High(LoopCount) Then

					'and new low
					If CurrentLow >= cPrices.Low(LoopCount) Then
						CurrentState = 3
						CurrentLow = cPrices.Low(LoopCount)
					Else
						CurrentState = 4
					End If
				Else
					CurrentState = 1
					CurrentHigh = cPrices.High(LoopCount)
					LastRangeStartedAt = LoopCount
				End If

			ElseIf CurrentState = 4 Then

				'Range end found
				If CurrentHigh > cPrices.High(LoopCount) Then
					' A second consecutive higher low completes the box (state 5), while a lower
					' or equal low drops back to state 3 with a new bottom.
					If CurrentLow < cPrices.Low(LoopCount) Then
						CurrentState = 5
					Else
						CurrentState = 3
						CurrentLow = cPrices.Low(LoopCount)
					End If
				Else

					'new high
					CurrentState = 1
					CurrentHigh = cPrices.High(LoopCount)
					LastRangeStartedAt = LoopCount
				End If
			ElseIf CurrentState = 5 Then

				' Once the box is complete, a high at or above the top marks an entry. Otherwise a
				' low at or below the bottom marks an exit, and bars inside the box leave the
				' state unchanged.
				If cPrices.High(LoopCount) >= CurrentHigh Then
					mvarDBEntry(LoopCount) = True
					IsRangeBreak = True
				ElseIf cPrices.Low(LoopCount) <= CurrentLow Then
					mvarDBExit(LoopCount) = True
					IsRangeBreak = True
				End If

				If IsRangeBreak Then
					mvarDBStart(LoopCount) = LastRangeStartedAt
					mvarDBLow(LoopCount) = CurrentLow
					' The top is written at the previous bar, then every bar from the last
					' changeover to the previous bar that still holds 0 gets the same top.
					mvarDBHigh(LoopCount - 1) = CurrentHigh
					Dim LoopCount2 As Integer

					For LoopCount2 = PreviousChangeOver To LoopCount - 1
						If mvarDBHigh(LoopCount2) = 0 Then
							mvarDBHigh(LoopCount2) = CurrentHigh
						End If
					Next LoopCount2
					' The next search starts from the breaking bar's own high. The changeover
					' point is set one bar back so the next backfill starts there.
					CurrentHigh = cPrices.High(LoopCount)
					LastRangeStartedAt = LoopCount
					PreviousChangeOver = LoopCount - 1
					CurrentState = 1
					IsRangeBreak = False
				End If
			End If
		Next LoopCount
		Exit Sub
CalcDarvasError:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub

	Public Function ReadSpacingPercent() As Single

		' The stored setting, with 0.05 as the default, is clamped to 0.05–0.25 and rounded to two
		' places, e.g. 0.3 becomes 0.25 and 0.123 becomes 0.12.
		Dim ResultE As Single = cSettings.sGet("ChartSpacingPercent", 0.05)
		If ResultE < 0.05 Then
			ResultE = 0.05 'Min allowed
		ElseIf ResultE > 0.25 Then
			ResultE = 0.25 'Max allowed
		End If

		Return CSng(Math.Round(ResultE, 2))

	End Function

	Public Sub ClearUDI()

		'Clears all previous calculations
		colUDI.Clear()

	End Sub

	''' <summary>
	''' A missing ID is computed on demand. If that calculation fails, no entry is added, so the
	''' Item lookup throws and the error is raised again to the caller.
	''' </summary>
	Public Function UDI(ID As String, Index As Integer) As Double

		Try
			If Not colUDI.Contains(ID) Then
				'Could happen if period changed and UDI array cleared
				RecalcUDI(ID)
			End If
			Return colUDI.Item(ID)(Index)
		Catch ex As Exception
			Err.Raise(Err.Number, , Err.Description)
		End Try

	End Function

	''' <summary>
	''' Returns the whole cached array for the ID, computing it first when absent.
	''' </summary>
	Public Function UDI(ID As String) As Double()

		Try
			If Not colUDI.Contains(ID) Then
				'Could happen if period changed and UDI array cleared
				RecalcUDI(ID)
			End If
			Return colUDI.Item(ID)
		Catch ex As Exception
			Err.Raise(Err.Number, , Err.Description)
		End Try

	End Function

	''' <summary>
	''' The definition comes from UDIDB. Any stale entry is removed first so that the Add with the
	''' same key cannot clash, and the new array is stored only when CalcUDI reports success.
	''' </summary>
	Private Function RecalcUDI(ID As String) As Boolean

		Try
			Dim UDIDef As clsUDI = UDIDB(ID)
			If colUDI.Contains(ID) Then colUDI.Remove(ID)
			Dim cUDI As New clsCalcUDI(UDIDef.Name)
			If cUDI.CalcUDI(Me, UDIDef, FirstRecordInSpan, LastRecordInSpan) Then
				colUDI.Add(cUDI.UDI, ID)
			End If
		Catch ex As Exception
			Err.Raise(Err.Number, , Err.Description)
		End Try

	End Function

	Private Function GetUDIByName(PriceIndex As Integer, Variable As String) As Object

		On Error GoTo GetUDIByNameError

		Dim UDI As Object = Nothing

		'Variable will be in form UDIn
		'where n is the UDI identifier 1 to the max UDIs allowed
		If Len(Variable) < 4 Then Return Nothing

		' Example: "UDI07" gives sNumber "07" and lID 7, so the key looked up is "UDI7".
		' Identifiers must be above 0 and strictly below MAX_UDI(), otherwise Nothing is returned.
		If Left(Variable, 3) = "UDI" Then
			Dim sNumber As String = Mid(Variable, 4)
			If IsNumeric(sNumber) Then
				Dim lID As Integer = Val(sNumber)
				'Ignore if this is not a valid identifier
				If lID > 0 And lID < MAX_UDI() Then
					UDI = Me.UDI("UDI" & lID, PriceIndex)
				End If
			End If
		End If

		Return UDI

' Errors raised by the UDI lookup are logged here and execution resumes at the next statement.
GetUDIByNameError:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Function

End Class
