' Part of clsPriceData that works out long and short entry/exit signal results on demand and scans
' value series for their low and high. The formula setters pass text to the long or short
' interpreter and clear the matching ready flag. The C1 to C4 price and match properties check
' that flag, set it, then run the calculation over FirstRecordInSpan to LastRecordInSpan, so a
' side is only recalculated after one of its formulas changes. The two range finders widen low and
' high values that the caller supplies.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports LibLorbeto.Charts
Imports LibLorbeto.Charts.Colours

Partial Public Class clsPriceData

    ''' <summary>
    ''' Flags that each mark whether a cached calculation is current; in this part only
    ''' LongEntryExitReady and ShortEntryExitReady are read or written.
    ''' </summary>
    Private Class clsReady
        Friend PricesReady As Boolean
        Friend WeeklyReady As Boolean
        Friend MonthlyReady As Boolean
        Friend LongEntryExitReady As Boolean
        Friend ShortEntryExitReady As Boolean
        Friend TypicalReady As Boolean
        Friend HeikinReady As Boolean
        Friend AroonReady As Boolean
        Friend RSIReady As Boolean
        Friend RSIOversoldReady As Boolean
        Friend SMA1Ready As Boolean
        Friend SMA2Ready As Boolean
        Friend SMA3Ready As Boolean
        Friend SMACrossoversReady As Boolean
        Friend WMA1Ready As Boolean
        Friend WMA2Ready As Boolean
        Friend WMA3Ready As Boolean
        Friend MACDReady As Boolean
        Friend DarvasReady As Boolean
        Friend EMA1Ready As Boolean
        Friend EMA2Ready As Boolean
        Friend EMA3Ready As Boolean
        Friend EMACrossoversReady As Boolean
        Friend MAVolReady As Boolean
        Friend MAVolMacrosReady As Boolean
        Friend MOMReady As Boolean
        Friend CMFOReady As Boolean
        Friend CHOReady As Boolean
        Friend COPPOCKReady As Boolean
        Friend OBVReady As Boolean
        Friend MMAReady As Boolean
        Friend DMIReady As Boolean
        Friend VolatilityReady As Boolean
        Friend DTReady As Boolean
        Friend ATRReady As Boolean
        Friend SARReady As Boolean
        Friend BollingerReady As Boolean
        Friend RVOLReady As Boolean
        Friend CVOLReady As Boolean
        Friend RSIVolReady As Boolean
        Friend ADReady As Boolean
        Friend CBLReady As Boolean
        Friend CCIReady As Boolean
        Friend Band3Ready As Boolean
        Friend Band2Ready As Boolean
        Friend Band1Ready As Boolean
        Friend LOReady As Boolean
        Friend HIReady As Boolean
        Friend CandlesReady As Boolean
        Friend PCRReady As Boolean
        Friend CandleShadowReady As Boolean
        Friend STOReady As Boolean
        Friend BullBearReady As Boolean
        Friend FIReady As Boolean
        Friend MFIReady As Boolean
        Friend LSQRready As Boolean
        Friend KagiReady As Boolean
        Friend GannReady As Boolean
        Friend PIVOTReady As Boolean
        ''' <summary>
        ''' Declared with an upper bound of 100, so it holds 101 flags, indices 0 through 100.
        ''' </summary>
        Friend VReady(100) As Boolean 'due to 1 based index of Pivot Types
        Friend PointAndFigureReady As Boolean
    End Class

    ''' <summary>
    ''' Scans records FirstRecord to LastRecord inclusive of the array stored in colUDI under ID and
    ''' skips zeros. A LowestUDI of 0 counts as unset, so the first nonzero value becomes the low.
    ''' HighestUDI has no such rule, so a series that is all negative leaves a starting high of 0 in
    ''' place. Example: values 0, 5, -2, 8 with both starting at 0 give 5 as the first low, then -2,
    ''' and a high of 8.
    ''' </summary>
    Public Sub FindUDIHighLow(ByVal FirstRecord As Integer, ByVal LastRecord As Integer,
                                            ByVal PriceData As clsPriceData,
                                            ByVal ID As String,
                                            ByRef LowestUDI As Double, ByRef HighestUDI As Double)
        Dim i As Integer
        Dim udi As Double

        ' Any exception, such as a missing key, an index past the array or a failed cast, is
        ' logged and ends the scan, leaving the ByRef values at whatever they had reached.
        Try
            Dim UDIEntry = modFormulaShared.UDIDB(ID)
            Dim UDIArray As Double() = CType(colUDI(ID), Double())
            For i = FirstRecord To LastRecord
                udi = UDIArray(i)
                If udi <> 0 Then
                    If udi < LowestUDI Or LowestUDI = 0 Then LowestUDI = udi
                    If udi > HighestUDI Then HighestUDI = udi
                End If
            Next i
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
	
	''' <summary>
	''' Same scan as FindUDIHighLow, but on the difference between two UDI series keyed by the
	''' string form of each index. Example: uv1 = 10 and uv2 = 4 gives 6. Records where the two are
	''' equal give 0 and are skipped.
	''' </summary>
	Public Sub FindUVHighLowPaired(ByVal FirstRecord As Integer, ByVal LastRecord As Integer,
                                   ByVal PriceData As clsPriceData,
                                   ByVal UVIndex1 As Integer, ByVal UVIndex2 As Integer,
                                   ByRef LowestUV As Double, ByRef HighestUV As Double)
		
		Dim i As Integer
		Dim jUV As Double
        Dim uv1 As Double
        Dim uv2 As Double

        ' On an error the message is logged and Resume Next carries on from the statement after
        ' the failing one, so the loop goes on through the remaining records instead of stopping.
        On Error GoTo ErrLine
        For i = FirstRecord To LastRecord
            uv1 = CDbl(UDI(CStr(UVIndex1), i))
            uv2 = CDbl(UDI(CStr(UVIndex2), i))
            jUV = uv1 - uv2

            If jUV <> 0 Then
                If jUV < LowestUV Or LowestUV = 0 Then LowestUV = jUV
                If jUV > HighestUV Then HighestUV = jUV
            End If
        Next i

		Exit Sub
ErrLine: 
		Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub

	Public Property AlternatingLong() As Boolean
		Get
			AlternatingLong = mvarAlternatingLong
		End Get
		Set(ByVal Value As Boolean)
			mvarAlternatingLong = Value
		End Set
	End Property
	
    ''' <summary>
    ''' Runs the long calculation over the whole visible span, not as a market scan and not for the
    ''' last bar only, with alternation taken from AlternatingLong. ResetExtraDB is called before
    ''' every run.
    ''' </summary>
    Private Sub CalcLongEntryExit()
        Dim EntryExitSettings As New clsEntryExitSettings
        EntryExitSettings.Alternating = mvarAlternatingLong
        EntryExitSettings.MarketScan = False
        EntryExitSettings.LastBarOnly = False
        ResetExtraDB()
        cLongEntryExit.Calc(Me, EntryExitSettings, FirstRecordInSpan, LastRecordInSpan)
    End Sub

    Public Property AlternatingShort() As Boolean
        Get
            AlternatingShort = mvarAlternatingShort
        End Get
        Set(ByVal Value As Boolean)
            mvarAlternatingShort = Value
        End Set
    End Property

    ''' <summary>
    ''' Mirror of CalcLongEntryExit for the short side, with alternation taken from
    ''' AlternatingShort.
    ''' </summary>
    Private Sub CalcShortEntryExit()
        Dim EntryExitSettings As New clsEntryExitSettings
        EntryExitSettings.Alternating = mvarAlternatingShort
        EntryExitSettings.MarketScan = False
        EntryExitSettings.LastBarOnly = False
        ResetExtraDB()
        cShortEntryExit.Calc(Me, EntryExitSettings, FirstRecordInSpan, LastRecordInSpan)
    End Sub

	''' <summary>
	''' C1 and C2 read the long side's last entry and exit prices, and C3 and C4 read the short
	''' side's. The flag is set before the calculation starts, so if a run fails, later reads return
	''' what the calculator holds without trying again until a setter clears the flag.
	''' </summary>
	Public ReadOnly Property C1Price() As Double
		Get
			If Not cReady.LongEntryExitReady Then
				cReady.LongEntryExitReady = True
                CalcLongEntryExit()
			End If
			C1Price = cLongEntryExit.LastEntryPrice
		End Get
	End Property
	
	Public ReadOnly Property C2Price() As Double
		Get
			If Not cReady.LongEntryExitReady Then
				cReady.LongEntryExitReady = True
                CalcLongEntryExit()
			End If
			C2Price = cLongEntryExit.LastExitPrice
		End Get
	End Property
	
	Public ReadOnly Property C3Price() As Double
		Get
            If Not cReady.ShortEntryExitReady Then
                cReady.ShortEntryExitReady = True
                CalcShortEntryExit()
            End If
            C3Price = cShortEntryExit.LastEntryPrice
        End Get
	End Property
	
	Public ReadOnly Property C4Price() As Double
		Get
			If Not cReady.ShortEntryExitReady Then
                cReady.ShortEntryExitReady = True
                CalcShortEntryExit()
            End If
            C4Price = cShortEntryExit.LastExitPrice
        End Get
	End Property
	
	''' <summary>
	''' Match counts follow the same mapping as the prices: C1 and C2 are long entry and exit, and
	''' C3 and C4 are short entry and exit. Reading any long property runs the long calculation at
	''' most once for all four long values.
	''' </summary>
	Public ReadOnly Property C1Matches() As Integer
		Get
			If Not cReady.LongEntryExitReady Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
			End If
			C1Matches = cLongEntryExit.EntryMatches
		End Get
	End Property
	
	Public ReadOnly Property C2Matches() As Integer
		Get
			If Not cReady.LongEntryExitReady Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
			End If
			C2Matches = cLongEntryExit.ExitMatches
		End Get
	End Property

	Public ReadOnly Property C3Matches() As Integer
		Get
			If Not cReady.ShortEntryExitReady Then
                cReady.ShortEntryExitReady = True
                CalcShortEntryExit()
            End If
            C3Matches = cShortEntryExit.EntryMatches
        End Get
	End Property
	
	Public ReadOnly Property C4Matches() As Integer
		Get
            If Not cReady.ShortEntryExitReady Then
                cReady.ShortEntryExitReady = True
                CalcShortEntryExit()
            End If
            C4Matches = cShortEntryExit.ExitMatches
		End Get
	End Property

    ''' <summary>
    ''' Index 1 to 4 picks long entry, long exit, short entry or short exit. Any other index is
    ''' ignored without notice.
    ''' </summary>
    Public Sub SetFormula(ByVal Index As Integer, ByVal Formula As String)
        Select Case Index
            Case 1
                SetLongEntryFormula(Formula)
            Case 2
                SetLongExitFormula(Formula)
            Case 3
                SetShortEntryFormula(Formula)
            Case 4
                SetShortExitFormula(Formula)
        End Select
    End Sub
	''' <summary>
	''' Only the first two elements are used unless FCVar.Registered is set, in which case all four
	''' are needed. On any exception the error is shown and False is returned, but setters that
	''' already ran stay applied. For example, a one-element array still sets the long entry
	''' formula.
	''' </summary>
	Public Function SetFormula(ByVal Formula() As String) As Boolean
        SetFormula = False
		Try
			SetLongEntryFormula(Formula(0))
			SetLongExitFormula(Formula(1))
            If FCVar.Registered Then
                SetShortEntryFormula(Formula(2))
                SetShortExitFormula(Formula(3))
            End If
			SetFormula = True
		Catch ex As Exception
			cLog.ShowMinorError("Error: Formula Array must contain at least 4 elements", System.Reflection.MethodBase.GetCurrentMethod())
		End Try
    End Function

    ''' <summary>
    ''' Each setter clears its side's ready flag, so the next C property read on that side runs the
    ''' calculation again with the new formula.
    ''' </summary>
    Public Sub SetLongEntryFormula(ByVal EntryFormula As String)
        cLongEntryExit.Interpreter.SetEntryFormula(EntryFormula)
        cReady.LongEntryExitReady = False
    End Sub

    Public Sub SetLongExitFormula(ByVal ExitFormula As String)
        cLongEntryExit.Interpreter.SetExitFormula(ExitFormula)
        cReady.LongEntryExitReady = False
    End Sub

    Public Sub SetShortEntryFormula(ByVal EntryFormula As String)
        cShortEntryExit.Interpreter.SetEntryFormula(EntryFormula)
        cReady.ShortEntryExitReady = False
    End Sub

    Public Sub SetShortExitFormula(ByVal ExitFormula As String)
        cShortEntryExit.Interpreter.SetExitFormula(ExitFormula)
        cReady.ShortEntryExitReady = False
    End Sub

End Class
