' Turns a text trading formula into a list of upper-case words and evaluates it by recursive
' descent against a price series at one record. SetFormula normalises spacing, inlines @name@
' files and turns English phrases into operators, then ConvertToWords splits the last ;-separated
' sentence into Words(1..count), checks the bracket counts and sizes the per-word indicator state.
' Evaluate moves the price data to the requested record and, when registered, runs Precalc once;
' Precalc computes whole-span series for indicator keywords and rewrites each keyword as PRECALC
' n. Evaluate then walks the words from Eval_exp0 (AND/OR) down through comparisons, + -, * / and
' MOD ^ to the primaries in eval_exp5. These levels share Token, CurrentWord, RLevel with
' CalcRLevel and the SUM/MULTIBAR offsets, so each level reads the token left by the one below and
' the calls must keep this order; ResetVariables drops the cached series and rolling state so the
' next Evaluate starts afresh.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsParser

    ''' <summary>
    ''' The word being looked at. Every level reads it on entry and leaves behind the first token it
    ''' could not use, for its caller, while GetToken moves it forward.
    ''' </summary>
    Private Token As String
    Private PrintDebug As Boolean
    Private CurrentExp As String = ""
    ''' <summary>
    ''' Position of Token in Words, counted from 1. GetToken adds one before reading, so 0 means
    ''' nothing has been read yet. SUM, MULTIBAR and the Precalc routines set it back so they can
    ''' re-read words.
    ''' </summary>
    Private CurrentWord As Integer

    Private mvarFormulaParsed As String = ""
    Private mvarFormulaUnparsed As String = ""
    Private ParseError As String = "" 'why SetFormula could not parse the formula; Evaluate raises it
    ''' <summary>
    ''' Words are counted from index 1 and index 0 is unused. AddWord grows the array 20 slots at a
    ''' time, and the Word property hides anything past mvarWordCount.
    ''' </summary>
    Private Words() As String
    Private mvarWordCount As Integer

    Private RLevel As Integer 'Recursion level
    ''' <summary>
    ''' One flag per recursion depth. True means values at that depth are computed; False means the
    ''' words are only walked to keep the position, while operators give 0, False or Nothing. Each
    ''' nested level copies its parent's flag, and only AND/OR short-circuiting sets it False.
    ''' Depths above 200 are out of range.
    ''' </summary>
    Private CalcRLevel(200) As Boolean
    ''' <summary>
    ''' When True, AND and OR parse and compute both sides. The Precalc routines force it True while
    ''' they fill their series and put the old value back afterwards.
    ''' </summary>
    Public ForceCalcAllLevels As Boolean = True
    ''' <summary>
    ''' The price series being evaluated. Evaluate sets it, and every level reads the current record
    ''' from it.
    ''' </summary>
    Private PriceData As clsPriceData

    ''' <summary>
    ''' The last EMA for each CALCEMA, indexed by the keyword's word position, so the next call
    ''' builds on it.
    ''' </summary>
    Private EmaPrevious() As Double

    ''' <summary>
    ''' One series per indicator keyword, indexed by that keyword's word position and read through
    ''' the PRECALC words. An element stays Nothing when its calculation returned False.
    ''' </summary>
    Private PrecalcArrays() As Object
    ''' <summary>
    ''' Rolling buffers for CALCSMA when it is evaluated word by word: one ring of Period values per
    ''' keyword position, with its write slot, the number of values seen and a running sum. The WMA,
    ''' SD, LSQR and RSI groups below use the same layout without the sum.
    ''' </summary>
    Private SMAArrays As Double()()
    Private SMAArrayInitialised() As Boolean
    Private SMAIndex() As Integer
    Private SMACount() As Integer
    Private SMASum() As Double

    Private WMAArrays As Double()()
    Private WMAArrayInitialised() As Boolean
    Private WMAIndex() As Integer
    Private WMACount() As Integer

    Private SDArrays As Double()()
    Private SDArrayInitialised() As Boolean
    Private SDIndex() As Integer
    Private SDCount() As Integer

    Private LSQRArrays As Double()()
    Private LSQRArrayInitialised() As Boolean
    Private LSQRIndex() As Integer
    Private LSQRCount() As Integer

    Private RSIArrays As Double()()
    Private RSIArrayInitialised() As Boolean
    Private RSIIndex() As Integer
    Private RSICount() As Integer

    ''' <summary>
    ''' Records to step back while SUM re-evaluates its expression. Plain tokens and PRECALC reads
    ''' subtract it from the current record.
    ''' </summary>
    Private SumOffset As Integer
    ''' <summary>
    ''' Same as SumOffset, for MULTIBAR; the two offsets are subtracted together.
    ''' </summary>
    Private MBarOffset As Integer

    ''' <summary>
    ''' Short description given to the constructor. It prefixes the bracket-count errors so the user
    ''' can tell which formula failed.
    ''' </summary>
    Public AboutMe As String

    ''' <summary>
    ''' Set at the start of Precalc, so Precalc runs once per formula until ResetVariables clears
    ''' the flag, even when it raises.
    ''' </summary>
    Private DonePrecalc As Boolean
    ''' <summary>
    ''' Calculators used by the keyword branches and the Precalc routines. Each Precalc routine
    ''' reads the result series from a property of its calculator after a True Calc return.
    ''' </summary>
    Private cSMA As New clsCalcSMA
    Private cEMA As New clsCalcEMA
    Private cROC As New clsCalcROC
    Private cStdDev As New clsCalcStdDev
    Private cSTO As New clsCalcStoch
    Private cWMA As New clsCalcWMA
    Private cLSQR As New clsCalcLSQR
    Private cRSI_A As New clsCalcRSIAvg
    Private cRSI_C As New clsCalcRSICalc

    Private Sub ClearAll()
        ' Only the count is reset. The old strings stay in Words, but the Word property returns an
        ' empty string past the count.
        WordCount = 0
    End Sub

    Private Sub AddWord(ByVal WordToAdd As String)

        ' The word is upper-cased and trimmed before Translate so it matches the upper-case
        ' keywords tested in eval_exp5 and Precalc.
        WordToAdd = WordToAdd.ToUpper.Trim
        mvarWordCount += 1
        Try
            ' The count is raised first, so the first word lands at index 1. The array grows when
            ' the count reaches its length: 101 elements (0 to 100) become 0 to 121 when the 101st
            ' word arrives.
            If mvarWordCount >= Words.Length Then
                ReDim Preserve Words(Words.Length + 20)
            End If
            Words(mvarWordCount) = Translate(WordToAdd)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Drops the precalculated series and every rolling indicator buffer, and clears DonePrecalc,
    ''' so the next registered Evaluate rebuilds them. The words and the formula stay as they are;
    ''' ConvertToWords is what sizes these arrays again.
    ''' </summary>
    Public Sub ResetVariables()
        DonePrecalc = False
        Try
            EmaPrevious = Nothing
            SMAArrays = Nothing
            SMAArrayInitialised = Nothing
            SMAIndex = Nothing
            SMASum = Nothing
            SMACount = Nothing
            WMAArrays = Nothing
            WMAArrayInitialised = Nothing
            WMAIndex = Nothing
            WMACount = Nothing
            SDArrays = Nothing
            SDArrayInitialised = Nothing
            SDIndex = Nothing
            SDCount = Nothing
            LSQRArrays = Nothing
            LSQRArrayInitialised = Nothing
            LSQRIndex = Nothing
            LSQRCount = Nothing
            RSIArrays = Nothing
            RSIArrayInitialised = Nothing
            RSIIndex = Nothing
            RSICount = Nothing
            PrecalcArrays = Nothing
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites English comparison and arithmetic phrases into operator symbols, ignoring case. A
    ''' phrase only matches with a space on each side, so one at the very start or end of the
    ''' sentence is left alone.
    ''' </summary>
    Private Function ConvertLanguageToSymbols(ByVal ASentence As String) As String

        ' If any replacement throws, the sentence is returned unchanged.
        ConvertLanguageToSymbols = ASentence
        Try
            ' Order matters: each long phrase is replaced before any shorter phrase it contains.
            ' For example, IS GREATER THAN OR EQUAL TO becomes >= before GREATER THAN could turn
            ' part of it into >, and IS NOT comes before IS, so CLOSE IS NOT 0 gives CLOSE <> 0.
            ASentence = Replace(ASentence, " IS LOWER THAN ", " < ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS HIGHER THAN ", " > ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " LOWER THAN ", " < ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " HIGHER THAN ", " > ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS GREATER THAN OR EQUAL TO ", " >= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS LESS THAN OR EQUAL TO ", " <= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " GREATER THAN OR EQUAL TO ", " >= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " LESS THAN OR EQUAL TO ", " <= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS EQUAL TO OR GREATER THAN ", " >= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS EQUAL TO OR LESS THAN ", " <= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL TO OR GREATER THAN ", " >= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL TO OR LESS THAN ", " <= ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS EQUAL TO ", " = ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS NOT EQUAL TO ", " <> ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " NOT EQUAL TO ", " <> ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL TO ", " = ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " DOES NOT EQUAL ", " <> ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUALS ", " = ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL ", " = ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS LESS THAN ", " < ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS GREATER THAN ", " > ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " LESS THAN ", " < ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " GREATER THAN ", " > ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS NOT ", " <> ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " IS ", " = ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " TIMES ", " * ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " PLUS ", " + ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " DIVIDED BY ", " / ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " DIVIDED ", " / ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " MINUS ", " - ", 1, -1, CompareMethod.Text)
            ' THEN USE and ELSE USE are reduced first so the bare USE rule cannot produce THEN
            ' THEN or ELSE THEN. IF A USE B ELSE USE C becomes IF A THEN B ELSE C.
            ASentence = Replace(ASentence, " THEN USE ", " THEN ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " ELSE USE ", " ELSE ", 1, -1, CompareMethod.Text)
            ASentence = Replace(ASentence, " USE ", " THEN ", 1, -1, CompareMethod.Text)
            ConvertLanguageToSymbols = ASentence
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ''' <summary>
    ''' A formula that differs from the stored one only in letter case is not parsed again.
    ''' Nothing counts as an empty formula, which clears the words. The error of a formula that
    ''' fails to parse, such as one with unmatched brackets, is kept and raised by Evaluate.
    ''' </summary>
    Public Function SetFormula(ByVal NewFormula As String) As Boolean

        ' The return value is always False; success or failure shows through ParseError and the
        ' word list.
        SetFormula = False
        If NewFormula Is Nothing Then
            NewFormula = ""
        End If
        Try
            ' A formula equal to the stored one apart from case keeps the current words and any
            ' stored error. Because the stored text starts empty, passing an empty formula to a
            ' new parser also exits here.
            If mvarFormulaUnparsed.ToLower = NewFormula.ToLower Then
                Exit Function
            End If

            ' Reset before parsing so a failure below leaves no words from the previous formula.
            mvarFormulaParsed = ""
            mvarWordCount = 0
            ParseError = ""

            'so we can see if we ever need to re-evaluate the property
            mvarFormulaUnparsed = NewFormula

            ' Everything is upper case from here on, so every keyword test compares against
            ' upper-case literals.
            NewFormula = UCase(Trim(NewFormula))

            If NewFormula = "" Then
                mvarFormulaParsed = ""
                Call ClearAll()
                Exit Function
            End If
            ' Inlines @name@ pattern files before the spacing rules run, so their text is
            ' normalised with the rest.
            ReplaceWithFiles(NewFormula)

            ' The words are later split on spaces, so this block pulls brackets against their
            ' words and puts spaces round comparison operators. Example: CLOSE>=(OPEN) becomes
            ' CLOSE>= (OPEN) at the =( rule, then CLOSE >=  (OPEN) at the >= rule; the trim in
            ' ConvertToWords drops the doubled space. A bare >, < or = between two plain words
            ' gets no spaces, so CLOSE>OPEN stays one word.
            mvarFormulaParsed = Replace(NewFormula, vbLf, " ")
            mvarFormulaParsed = Replace(mvarFormulaParsed, vbCr, " ")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "( (", "((")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ") )", "))")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "( ", "(")
            mvarFormulaParsed = Replace(mvarFormulaParsed, " )", ")")
            ' A closing ) or ] followed directly by a comparison gets a space so the operator
            ' becomes its own word.
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")=", ") =")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")>", ") >")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")<", ") <")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "]=", "] =")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "]>", "] >")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "]<", "] <")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "=(", "= (")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ">(", "> (")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<(", "< (")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "=[", "= [")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ">[", "> [")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<[", "< [")
            ' Spaced or reversed two-character operators are joined before padding, so => becomes
            ' >= and =< becomes <=.
            mvarFormulaParsed = Replace(mvarFormulaParsed, "> =", ">=")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "< =", "<=")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "=<", "<=")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "=>", ">=")
            ' Padded after joining, so <>, <= and >= each become a separate word whatever spacing
            ' the user typed.
            mvarFormulaParsed = Replace(mvarFormulaParsed, ">=", " >= ")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<=", " <= ")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "< >", "<>")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<>", " <> ")

            ' AND and OR are separated from an adjacent bracket, since AND( would otherwise be
            ' read as one word.
            mvarFormulaParsed = Replace(mvarFormulaParsed, "AND(", "AND (")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")AND", ") AND")
            mvarFormulaParsed = Replace(mvarFormulaParsed, "OR(", "OR (")
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")OR", ") OR")
            ' The space before [ is removed so CLOSE [1] becomes the single word CLOSE[1], the
            ' form EvaluateToken reads as an offset.
            mvarFormulaParsed = Replace(mvarFormulaParsed, " [", "[")
            ' Every comma becomes its own word, because the argument lists in eval_exp5 test for a
            ' bare comma token.
            mvarFormulaParsed = Replace(mvarFormulaParsed, ",", " , ")

            ' ConvertToWords raises for unbalanced brackets, and the catch below turns that into
            ' ParseError.
            Call ConvertToWords(mvarFormulaParsed)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            ' Kept so each later Evaluate raises the same message until a formula that differs in
            ' more than letter case is set.
            ParseError = Err.Description
        End Try

    End Function

    ''' <summary>
    ''' The text as last passed to SetFormula, before upper-casing.
    ''' </summary>
    Public ReadOnly Property FormulaUnparsed() As String
        Get
            FormulaUnparsed = mvarFormulaUnparsed

        End Get
    End Property

    ''' <summary>
    ''' The normalised text including every ;-separated sentence. Only the last sentence becomes
    ''' words; ExtractVFormula searches this text for the earlier ones.
    ''' </summary>
    Public ReadOnly Property FormulaParsed() As String
        Get
            FormulaParsed = mvarFormulaParsed
        End Get
    End Property

    ''' <summary>
    ''' Reads outside 1 to the word count return an empty string, which every level treats as the
    ''' end of the formula. The setter has no range check.
    ''' </summary>
    Private Property Word(ByVal Index As Integer) As String
        Get
            'We start counting at 1 so the first word is at array index 1
            If Index > 0 And Index <= mvarWordCount Then
                Word = Words(Index)
            Else
                Word = ""
            End If
        End Get
        Set(ByVal Value As String)

            Words(Index) = Value

        End Set
    End Property

    Private Property WordCount() As Integer
        Get
            WordCount = mvarWordCount
        End Get
        Set(ByVal Value As Integer)
            mvarWordCount = Value
        End Set
    End Property


    'Populate the Words() array with each token (Word or operator) of the
    'original formula.
    Private Sub ConvertToWords(ByVal ParsedFormula As String)
        ' Splits the last sentence of the normalised formula into Words with one bracket per word,
        ' and counts the brackets. Each pass takes the text up to the next space and emits its
        ' leading brackets, then its body, then its trailing closers.
        Dim CurrentFormula As String
        Dim Sentences() As String
        Dim SavePoint As Integer
        Dim Finished As Boolean
        Dim StillLocating As String
        Dim NumOpened As Integer
        Dim NumClosed As Integer

        Try
            ' Only the text after the last ; is evaluated. Earlier sentences, such as V1:
            ' definitions, stay only in mvarFormulaParsed.
            Sentences = Split(ParsedFormula.ToUpper, ";")
            If Sentences.Length = 0 Then
                CurrentFormula = ""
            Else
                CurrentFormula = Sentences(Sentences.Length - 1).Trim
            End If

            CurrentFormula = ConvertLanguageToSymbols(CurrentFormula)

            ' The word list is rebuilt from scratch, which is what lets Precalc call this again to
            ' undo its own rewriting.
            Call ClearAll()

            If CurrentFormula = "" Then
                Exit Sub
            End If

            Do Until Finished = True

                StillLocating = CurrentFormula

                ' NextSpace returns 0 when no space is left, so the remaining text is the last
                ' chunk and this pass ends the loop.
                If NextSpace(StillLocating) Then
                    StillLocating = Trim(Left(CurrentFormula, NextSpace(CurrentFormula) - 1))
                Else
                    Finished = True
                End If

                ' Leading ( characters are emitted at once and counted in NumOpened.
                Do While Left(StillLocating, 1) = "("
                    Call AddWord("(")
                    StillLocating = Mid(StillLocating, 2)
                    NumOpened = NumOpened + 1
                Loop
                ' Trailing ) characters are stripped and counted, but they are emitted only after
                ' the chunk's words, in the loop near the end of the pass.
                Do While Right(StillLocating, 1) = ")"
                    StillLocating = Left(StillLocating, Len(StillLocating) - 1)
                    NumClosed = NumClosed + 1
                Loop

                Dim j As Integer
                ' A ( inside the chunk splits it. Example: SQR(CLOSE) first loses its trailing ),
                ' then SQR(CLOSE splits into SQR, ( and CLOSE, and the stripped ) follows, giving
                ' SQR ( CLOSE ).
                If InStr(StillLocating, "(") > 0 Then
                    Dim StuffAfter() As String
                    StuffAfter = Split(StillLocating, "(")
                    For j = 0 To StuffAfter.Length - 1
                        If Trim(StuffAfter(j)) <> "" Then
                            Call AddWord(Trim(StuffAfter(j)))
                            If j < StuffAfter.Length - 1 Then
                                Call AddWord("(")
                                NumOpened = NumOpened + 1
                            End If
                        End If
                    Next
                ElseIf InStr(StillLocating, ")") > 0 Then
                    Dim StuffBefore() As String
                    StuffBefore = Split(StillLocating, ")")
                    For j = 0 To StuffBefore.Length - 1
                        If Trim(StuffBefore(j)) <> "" Then
                            Call AddWord(Trim(StuffBefore(j)))
                            If j < StuffBefore.Length - 1 Then
                                Call AddWord(")")
                                SavePoint = SavePoint + 1
                            End If
                        End If
                    Next
                Else
                    Call AddWord(StillLocating)
                End If

                ' Moves past the chunk just handled. Leading spaces of the rest are trimmed, so
                ' repeated spaces make no empty words.
                If NextSpace(CurrentFormula) Then
                    CurrentFormula = Trim(Mid(CurrentFormula, NextSpace(CurrentFormula) + 1))
                End If

                ' SavePoint counts every ) emitted, whether it came from inside the chunk or from
                ' its end.
                Do While NumClosed > 0
                    Call AddWord(")")
                    NumClosed = NumClosed - 1
                    SavePoint = SavePoint + 1
                Loop

            Loop

            ' Only the totals are compared, not their order, and square brackets are not counted
            ' because they stay inside words. Example: (A AND B has 1 opening bracket and 0
            ' closing ones, so it raises.
            If NumOpened > SavePoint Then
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, AboutMe & ": You have more opening brackets (" & NumOpened & ") than closing ones (" & SavePoint & ")")
            ElseIf SavePoint > NumOpened Then
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, AboutMe & ": You have more closing brackets (" & SavePoint & ") than opening ones (" & NumOpened & ")")
            End If

            ' Every per-keyword state array is sized to the word count so any word position can
            ' index it. ReDim without Preserve clears them, so rolling indicators restart whenever
            ' the words are rebuilt.
            If mvarWordCount > 0 Then
                ReDim EmaPrevious(WordCount)
                ReDim SMAArrays(WordCount)
                ReDim SMAArrayInitialised(WordCount)
                ReDim SMAIndex(WordCount)
                ReDim SMASum(WordCount)
                ReDim SMACount(WordCount)
                ReDim WMAArrays(WordCount)
                ReDim WMAArrayInitialised(WordCount)
                ReDim WMAIndex(WordCount)
                ReDim WMACount(WordCount)
                ReDim SDArrays(WordCount)
                ReDim SDArrayInitialised(WordCount)
                ReDim SDIndex(WordCount)
                ReDim SDCount(WordCount)
                ReDim LSQRArrays(WordCount)
                ReDim LSQRArrayInitialised(WordCount)
                ReDim LSQRIndex(WordCount)
                ReDim LSQRCount(WordCount)
                ReDim EmaPrevious(WordCount)
                ReDim RSIArrays(WordCount)
                ReDim RSIArrayInitialised(WordCount)
                ReDim RSIIndex(WordCount)
                ReDim RSICount(WordCount)

            End If

        Catch ex As Exception
            ' Re-raised with this method as the source; SetFormula catches it and stores the
            ' description.
            Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Evaluates at the record the price data already points to.
    ''' </summary>
    Public Function Evaluate(ByRef vPriceData As clsPriceData) As Object

        Evaluate = Nothing

        Try

            PriceData = vPriceData

            ' Calls the two-argument overload with the data's current record.
            Evaluate = Evaluate(PriceData, PriceData.CurrentRecord)

        Catch ex As Exception
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' Evaluates the formula at PriceIndex. Depending on the top-level expression, the result is a
    ''' number, a Boolean, a string, a date or Nothing.
    ''' </summary>
    Public Function Evaluate(ByRef vPriceData As clsPriceData, ByVal PriceIndex As Integer) As Object


        Evaluate = Nothing

        ' An empty formula gives Nothing, even if a parse error is stored.
        If mvarFormulaUnparsed = "" Then Exit Function

        Try
            If ParseError <> "" Then Err.Raise(23500, "Evaluate", ParseError)

            PriceData = vPriceData
            ' Every lookup below is relative to the record set here.
            PriceData.SetCurrentPrice(PriceIndex)

            ' Precalc runs once, on the first registered evaluation after a formula is set or
            ' after ResetVariables. It rewrites indicator keywords into PRECALC words that later
            ' evaluations read.
            If FCVar.Registered = True Then
                If DonePrecalc = False Then
                    Precalc()
                End If
            End If

            ' Reset so scanning starts before the first word and no SUM or MULTIBAR offset is left
            ' over from an earlier failed evaluation.
            CurrentWord = 0
            SumOffset = 0
            MBarOffset = 0
            If mvarWordCount = 0 Then
                ' A formula whose last sentence is empty has no words and gives Nothing.
                Return Nothing
            Else
                Return Eval_exp()
            End If
        Catch ex As Exception
            ' Every failure is raised as 23500 with the inner description, including the 23505
            ' that deeper levels use for missing history.
            Err.Raise(23500, "Evaluate", Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' Same as setting ForceCalcAllLevels: False lets AND and OR skip their right side once the
    ''' result is known.
    ''' </summary>
    Public Sub ForceCalc(ByVal ForceOrNot As Boolean)
        ForceCalcAllLevels = ForceOrNot
    End Sub

    ''' <summary>
    ''' True when any word, after Translate, contains the translated search text, ignoring case. It
    ''' is a substring test, so CALC finds CALCSMA. After Precalc has run, indicator keywords have
    ''' been replaced by PRECALC and their argument words removed, so searching for them then fails.
    ''' </summary>
    Public Function Contains(ByVal WordToFind As String) As Boolean
        Dim j As Integer

        Contains = False

        Try
            For j = 1 To WordCount
                If InStr(1, Translate(Words(j)), Translate(WordToFind), CompareMethod.Text) > 0 Then
                    Contains = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function

    ''' <summary>
    ''' Starts one evaluation: reads the first word and marks the outermost recursion level as
    ''' computed. From loosest to tightest the grammar is AND/OR (Eval_exp0), one comparison
    ''' (eval_exp1), + - (eval_exp2), * / (eval_exp3), MOD ^ (eval_exp4) and primaries (eval_exp5).
    ''' </summary>
    Private Function Eval_exp() As Object
        On Error GoTo ErrorTrap

        Token = GetToken()
        If Token = "" Then
            Return Nothing
        End If

        CurrentExp = ""
        ' Debug logging in GetToken, eval_exp5 and EvaluateToken is switched off for every
        ' evaluation.
        PrintDebug = False

        RLevel = 1
        CalcRLevel(1) = True

        Return Eval_exp0()

ErrorTrap:
        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' AND and OR share one precedence and group to the right, because a recursive call parses the
    ''' whole rest of the expression after the operator. Example: A AND B OR C is computed as A AND
    ''' (B OR C).
    ''' </summary>
    Private Function Eval_exp0() As Object
        On Error GoTo ErrorTrap

        Dim Result As Object
        Dim Hold As Object
        Dim op As String

        Eval_exp0 = Nothing

        Result = eval_exp1()
        op = Token

        If (op = "AND") Or (op = "OR") Then
            Do While (op = "AND") Or (op = "OR")
                Token = GetToken()

                If Token = "" Then sError("Remainder of formula missing after AND/OR")

                ' The right side runs one level deeper so its values can be switched off without
                ' affecting the left side.
                RLevel = RLevel + 1
                ' Short-circuits only when ForceCalcAllLevels is False. At the outermost operator
                ' the answer is returned at once without reading the rest. Deeper down, the right
                ' side is still walked with its level marked as not computed, so the word position
                ' stays correct.
                If (op = "AND") And (Result = False) And ForceCalcAllLevels = False Then
                    If RLevel = 2 Then
                        Return False
                    Else
                        CalcRLevel(RLevel) = False
                    End If
                ElseIf (op = "OR") And (Result = True) And ForceCalcAllLevels = False Then
                    If RLevel = 2 Then
                        Return True
                    Else
                        CalcRLevel(RLevel) = False
                    End If
                Else
                    CalcRLevel(RLevel) = True
                End If
                ' The recursive call consumes every further AND/OR, so after it op is a terminator
                ' and the loop ends.
                Hold = Eval_exp0()
                RLevel = RLevel - 1
                If op = "AND" Then
                    ' Combined with late-bound And/Or, which gives a Boolean result when both
                    ' sides are Boolean.
                    Eval_exp0 = Result And Hold
                ElseIf op = "OR" Then
                    Eval_exp0 = Result Or Hold
                End If
                op = Token
            Loop
            Exit Function
        End If

        ' These tokens legitimately end a sub-expression: brackets, argument commas and the
        ' THEN/ELSE parts of IF. The caller consumes them.
        If op = ")" Or op = "]" Or op = "," Or op = "THEN" Or op = "ELSE" Then
            Return Result
        ElseIf op <> "" Then
            ' Any other leftover word means two operands with no operator between them. Example:
            ' CLOSE OPEN evaluates CLOSE, is left with OPEN, and raises this message.
            sError("Expected end of formula or AND/OR - got '" & op & "'")
            Exit Function
        End If

        Return Result

ErrorTrap:
        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' Applies at most one comparison between two sums and returns True or False. Without a
    ''' comparison the sum itself is returned, with Nothing turned into 0.
    ''' </summary>
    Private Function eval_exp1() As Object
        On Error GoTo ErrorTrap

        Dim Hold As Object
        Dim op As String
        Dim i As Integer
        Dim temp As String

        Dim Result As Object

        Result = eval_exp2()
        op = Token

        ' Default result for a comparison that is false or whose level is not computed.
        eval_exp1 = False
        Select Case op
            Case ">"
                Token = GetToken()
                Hold = eval_exp2()
                ' A missing value on either side makes the comparison False rather than raising.
                If (Result Is Nothing) Or (Hold Is Nothing) Then
                    Return False
                End If
                If CalcRLevel(RLevel) Then
                    If Result > Hold Then
                        Return True
                    End If
                End If
                Return eval_exp1
            Case "<"
                Token = GetToken()
                Hold = eval_exp2()
                If (Result Is Nothing) Or (Hold Is Nothing) Then
                    Return False
                End If
                If CalcRLevel(RLevel) Then
                    If Result < Hold Then
                        Return True
                    End If
                End If
                Return eval_exp1
            Case "="
                Token = GetToken()
                Hold = eval_exp2()
                If (Result Is Nothing) Or (Hold Is Nothing) Then
                    Return False
                End If
                If CalcRLevel(RLevel) Then
                    If Result = Hold Then
                        Return True
                    Else

                        ' On a mismatch the right side is treated as a pattern: everything from
                        ' its first * onward is cut from both sides, then each ? takes the
                        ' character at the same place in the left side. Example: left ABCD and
                        ' right AB* both become AB and match; left ABC with right A?C fills the ?
                        ' with B.
                        i = InStr(CStr(Hold), "*")
                        If i Then
                            Result = Left(CStr(Result), i - 1)
                            Hold = Left(CStr(Hold), i - 1)
                        End If
                        i = InStr(CStr(Hold), "?")
                        While i
                            ' A ? beyond the end of the left text stops the substitution, so the
                            ' texts still differ.
                            If i <= Len(Result) Then
                                temp = CStr(Hold)
                                Mid(temp, i, 1) = Mid(CStr(Result), i, 1)
                                Hold = temp
                                i = InStr(CStr(Hold), "?")
                            Else
                                i = 0
                            End If
                        End While
                        If Result = Hold Then
                            Return True
                        End If
                    End If
                End If
                Return eval_exp1
            Case "<>"
                Token = GetToken()
                Hold = eval_exp2()
                If (Result Is Nothing) Or (Hold Is Nothing) Then
                    Return False
                End If
                If CalcRLevel(RLevel) Then
                    ' Exact equality gives False at once. Otherwise the same * and ? pattern rules
                    ' as for = apply, and True is returned only if the texts still differ.
                    If Result = Hold Then
                        Return False
                    Else
                        i = InStr(CStr(Hold), "*")
                        If i Then
                            Result = Left(CStr(Result), i - 1)
                            Hold = Left(CStr(Hold), i - 1)
                        End If
                        i = InStr(CStr(Hold), "?")
                        While i
                            If i <= Len(Result) Then
                                temp = CStr(Hold)
                                Mid(temp, i, 1) = Mid(CStr(Result), i, 1)
                                Hold = temp
                                i = InStr(CStr(Hold), "?")
                            Else
                                i = 0
                            End If
                        End While
                        If Result <> Hold Then
                            Return True
                        End If
                    End If
                End If
                Return eval_exp1
            Case "<="
                Token = GetToken()
                Hold = eval_exp2()
                If (Result Is Nothing) Or (Hold Is Nothing) Then
                    Return False
                End If
                If CalcRLevel(RLevel) Then
                    If Result <= Hold Then
                        Return True
                    End If
                End If
                Return eval_exp1
            Case ">="
                Token = GetToken()
                Hold = eval_exp2()
                If (Result Is Nothing) Or (Hold Is Nothing) Then
                    Return False
                End If
                If CalcRLevel(RLevel) Then
                    If Result >= Hold Then
                        Return True
                    End If
                End If
                Return eval_exp1
            Case Else
                ' No comparison follows, so a missing value becomes 0 here.
                If Result Is Nothing Then Result = 0

                Return Result
        End Select

ErrorTrap:
        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' Left-associative sums: 10 - 3 - 2 gives 7 and then 5. If the first term or the current right
    ''' term is Nothing, the running result becomes Nothing; when the level is not computed it
    ''' becomes 0.
    ''' </summary>
    Private Function eval_exp2() As Object
        On Error GoTo ErrorTrap

        Dim Result As Object
        Dim Hold As Object
        Dim op As String

        Result = eval_exp3()
        eval_exp2 = Result
        op = Token

        Do While (op = "+") Or (op = "-")
            Token = GetToken()
            Hold = eval_exp3()
            If (Result Is Nothing) Or (Hold Is Nothing) Then
                eval_exp2 = Nothing
            ElseIf CalcRLevel(RLevel) Then
                If op = "+" Then
                    eval_exp2 = eval_exp2 + Hold
                Else
                    eval_exp2 = eval_exp2 - Hold
                End If
            Else
                eval_exp2 = 0
            End If
            op = Token
        Loop

        Exit Function

ErrorTrap:
        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' Left-associative products and quotients, with the same rules for Nothing and for levels that
    ''' are not computed as eval_exp2.
    ''' </summary>
    Private Function eval_exp3() As Object
        On Error GoTo ErrorTrap

        Dim Result As Object
        Dim Hold As Object
        Dim op As String

        Result = eval_exp4()
        eval_exp3 = Result
        op = Token

        Do While (op = "*") Or (op = "/")
            Token = GetToken()
            Hold = eval_exp4()
            If (Result Is Nothing) Or (Hold Is Nothing) Then
                eval_exp3 = Nothing
            ElseIf CalcRLevel(RLevel) Then
                If op = "*" Then
                    eval_exp3 = eval_exp3 * Hold
                Else
                    ' A zero divisor is replaced by 0.0001, so 5 / 0 gives 50000 instead of
                    ' raising.
                    If Hold = 0 Then Hold = 0.0001
                    eval_exp3 = eval_exp3 / Hold
                End If
            Else
                eval_exp3 = 0
            End If
            op = Token
        Loop

        Exit Function

ErrorTrap:
        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' MOD and ^ bind tighter than * and / and group to the right, because a recursive call parses
    ''' the right operand. Example: 2 ^ 3 ^ 2 is 2 ^ 9 = 512.
    ''' </summary>
    Private Function eval_exp4() As Object
        On Error GoTo ErrorTrap

        Dim Result As Object
        Dim Hold As Object
        Dim Hold1 As Object
        Dim op As String

        eval_exp4 = Nothing

        Result = eval_exp5()
        op = Token

        If op = "MOD" Then
            Token = GetToken()
            Hold = eval_exp4()
            If Result Is Nothing Then
                Return Nothing
            ElseIf Hold = 0 Then
                Return 0
            ElseIf CalcRLevel(RLevel) Then
                Return Result Mod Hold
            Else
                Return 0
            End If

        ElseIf op = "^" Then
            Token = GetToken()
            Hold = eval_exp4()
            Hold1 = Result 'in case ^0, which must = 1
            If Result Is Nothing Then
                Return Nothing
            ElseIf CalcRLevel(RLevel) Then
                ' Any base to the power 0 gives 1; a missing base still gives Nothing.
                If Hold = 0 Then
                    Return 1
                Else
                    Return (Hold1 ^ Hold)
                End If
            Else
                Return 0
            End If
        Else
            Return Result
        End If

ErrorTrap:
        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' Primaries: bracketed expressions, function keywords and single values. Keyword arguments
    ''' follow the keyword, separated by commas, and need no brackets; each is parsed as a full
    ''' expression one level deeper, inheriting the parent's computed flag. Every function keyword
    ''' except PRECALC raises 23500 when unregistered. A final argument runs to the next ), comma,
    ''' THEN, ELSE or the end, so a following AND or OR becomes part of it.
    ''' </summary>
    Private Function eval_exp5() As Object
        On Error GoTo EmptyHandler
        Dim Result As Object
        Dim Result1 As Object

        Dim Hold As Object

        Dim Temp As String
        Dim PrecalcIndex As Integer

        eval_exp5 = Nothing

        Select Case Token

            Case "("
                Token = GetToken()
                RLevel = RLevel + 1
                CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                eval_exp5 = Eval_exp0()
                RLevel = RLevel - 1
                ' A comma after the bracketed part is left for an enclosing argument list, so MAX
                ' (A), B works. Otherwise the ) is consumed, and reaching the end of the formula
                ' instead of a ) is accepted.
                If Token = "," Then
                    'don't do anything
                Else
                    If ((Token <> ")") And (Token <> "")) Then sError("Missing close bracket")
                    Token = GetToken()
                End If

            ' Precalc replaced "KEYWORD args" with "PRECALC n", where n is the keyword's
            ' original word position and the key into PrecalcArrays. The value is read from
            ' that series at the current record, less any SUM or MULTIBAR offset; a series whose
            ' calculation failed, or a record before the first, gives Nothing.
            Case "PRECALC"
                If FCVar.Registered Then
                    Token = GetToken()
                    PrecalcIndex = CInt(Val(Token))
                    If PrecalcArrays(PrecalcIndex) IsNot Nothing AndAlso PriceData.CurrentRecord - SumOffset - MBarOffset >= 0 Then
                        eval_exp5 = PrecalcArrays(PrecalcIndex)(PriceData.CurrentRecord - SumOffset - MBarOffset)
                    End If
                    ' Moves past the position number to the token after it.
                    Token = GetToken()
                Else
                    'do nothing - what we wanted to do has already been done
                End If

            ' WITHIN a, range, b is True when b lies within range of a. A range written as one
            ' word ending in % is a fraction of a: WITHIN 100, 2%, 101.5 gives |101.5 - 100| =
            ' 1.5, which is at most 100 * 0.02 = 2, so True. Any other range is absolute.
            Case "WITHIN"

                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Dim TokenErrorMsg As String = "Comma or OF in WITHIN statement is missing (Syntax is e.g. 'WITHIN Close, 0.02, High' or 'WITHIN udi1, 2.5%, udi2')"
                    Dim IsAsPercentage As Boolean = False

                    Token = GetToken()
                    RLevel += 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    ' Stored as a Double, so a Nothing result counts as 0 here.
                    Dim SourceValue As Double = Eval_exp0()
                    RLevel -= 1

                    If Token <> "," Then sError(TokenErrorMsg)

                    Token = GetToken()
                    Dim Half As Double
                    'Check to see if 2%
                    If Token.Contains("%") Then
                        ' Only a single numeric word such as 2.5% is read as a percentage.
                        ' Otherwise the % is removed from that word and the range is parsed as an
                        ' ordinary absolute expression.
                        Token = Token.Replace("%", "")
                        If IsNumeric(Token) Then
                            Half = Val(Token) / 100
                            IsAsPercentage = True
                        Else 'they've done something really stupid like a*2%
                            RLevel += 1
                            CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                            Half = Eval_exp0()
                            RLevel -= 1
                        End If
                        Token = GetToken() 'Should be comma
                    Else
                        RLevel += 1
                        CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                        Half = Eval_exp0() 'Get the range
                        RLevel -= 1
                    End If

                    If Token <> "," Then sError(TokenErrorMsg)

                    Token = GetToken()
                    RLevel += 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Dim DestValue As Double = Eval_exp0()
                    RLevel -= 1

                    If IsAsPercentage Then
                        If Math.Abs(DestValue - SourceValue) <= (SourceValue * Half) Then
                            eval_exp5 = True
                        Else
                            eval_exp5 = False
                        End If
                    Else
                        If Math.Abs(DestValue - SourceValue) <= Half Then
                            eval_exp5 = True
                        Else
                            eval_exp5 = False
                        End If
                    End If
                    ' Skips the token that ended b.
                    Token = GetToken()
                End If

            ' ROC variable, period compares a single word's value now with its value period
            ' records earlier, through cROC. The variable must be one word, not an expression,
            ' because it is read with EvaluateToken and then read a second time.
            Case "ROC"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else

                    Token = GetToken()
                    ' The variable word is kept so it can be evaluated again at the earlier
                    ' record.
                    Temp = Token
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = EvaluateToken()
                    RLevel = RLevel - 1
                    ' EvaluateToken does not advance past a plain word, so this call reaches the
                    ' comma.
                    Token = GetToken()
                    If Token <> "," Then sError("Comma in ROC statement is missing (Syntax is ROC Variable, Period)")
                    Token = GetToken()

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else
                        Dim ROCPeriod As Integer = Val(Token)
                        ' LongestPeriod is raised to the largest look-back the formula uses, so
                        ' the price data knows how much history it needs.
                        If ROCPeriod > PriceData.LongestPeriod Then
                            PriceData.LongestPeriod = ROCPeriod
                        End If
                        Token = Temp
                        ' A period beyond the last record gives Nothing. An earlier record below 0
                        ' makes EvaluateToken raise 23505, which the handler at the end of this
                        ' function turns into Nothing.
                        If ROCPeriod > PriceData.AbsoluteLastRecord Then
                            eval_exp5 = Nothing
                        Else
                            Hold = EvaluateToken(PriceData.CurrentRecord - ROCPeriod)
                            eval_exp5 = cROC.Calc(Result, Hold)
                        End If
                    End If
                    ' Moves past the period word.
                    Token = GetToken()
                End If
            ' ROUND value, digits rounds with Math.Round's default midpoint-to-even rule, so ROUND
            ' 2.5, 0 gives 2 and ROUND 3.14159, 2 gives 3.14. The digits must be a single word
            ' whose value is at most 4.
            Case "ROUND"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in ROUND statement is missing (Syntax is ROUND (Number, Formula or Variable), Integer value")
                    Token = GetToken()

                    If Val(Token) > 4 Then
                        sError("Error in ROUND statement - you can only use 0-4 as the second parameter")
                    End If

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else
                        eval_exp5 = Math.Round(Result, CInt(Token))
                    End If
                    Token = GetToken()
                End If
            ' PERCENT p, x gives p percent of x, so PERCENT 10, 250 gives 25. A zero x is replaced
            ' by 0.0001, and x is held as a Single.
            Case "PERCENT"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in PERCENT statement is missing (Syntax is PERCENT (Number, Formula or Variable), (Number, Formula or Variable)")

                    Token = GetToken()
                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else
                        RLevel = RLevel + 1
                        CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                        Dim Divisor As Single = Eval_exp0()
                        RLevel = RLevel - 1
                        If Divisor = 0 Then Divisor = 0.0001
                        eval_exp5 = ((Result / 100) * Divisor)
                    End If
                    Token = GetToken()
                End If
            ' Word-by-word EMA, used when Precalc has not rewritten the keyword. The previous
            ' value is kept per keyword position, so each CALCEMA advances once per Evaluate call,
            ' and records need to be evaluated once each, oldest first.
            Case "CALCEMA"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Dim EMAArrayIndex As Integer

                    EMAArrayIndex = CurrentWord
                    Token = GetToken()
                    ' A comma straight after the keyword means the value argument is missing.
                    If Token = "," Then
                        sError("CALCEMA syntax must be EMA Value, Period")
                    End If
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in CALCEMA statement is missing (Syntax is EMA Value, Period)")
                    Token = GetToken()

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else

                        Dim EMAPeriod As Integer
                        EMAPeriod = Val(Token)
                        If EMAPeriod > PriceData.LongestPeriod Then
                            PriceData.LongestPeriod = EMAPeriod
                        End If

                        Dim PrevEma As Double
                        Dim Multiplier As Double
                        PrevEma = EmaPrevious(EMAArrayIndex)
                        ' Standard EMA weight: period 9 gives 2 / 10 = 0.2. The first call starts
                        ' from the 0 that ConvertToWords left in EmaPrevious.
                        Multiplier = 2 / (EMAPeriod + 1)
                        eval_exp5 = cEMA.CalcSingleEMA(EMAPeriod, PrevEma, Result, Multiplier)
                        EmaPrevious(EMAArrayIndex) = eval_exp5
                    End If

                    Token = GetToken()
                End If

            ' Word-by-word SMA, kept in a ring of Period slots per keyword position. The write
            ' slot moves forward before use, so the slot about to be written always holds the
            ' value from Period calls ago. CalcSingleSMA receives the new value, that oldest value
            ' and the running sum.
            Case "CALCSMA"

                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else

                    Dim Period As Integer
                    Dim ArrayIndex As Integer

                    ArrayIndex = CurrentWord
                    Token = GetToken()
                    If Token = "," Then
                        sError("CALCSMA syntax must be SMA Value, Period")
                    End If
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in CALCSMA statement is missing (Syntax is SMA Value, Period)")
                    Token = GetToken()

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else
                        Period = Val(Token)
                        If Period > PriceData.LongestPeriod Then
                            PriceData.LongestPeriod = Period
                        End If
                        ' The ring is sized on the first call; a later call with another period
                        ' keeps the first size.
                        If SMAArrayInitialised(ArrayIndex) = False Then
                            ReDim SMAArrays(ArrayIndex)(0 To Period - 1)
                            SMAArrayInitialised(ArrayIndex) = True
                            SMAIndex(ArrayIndex) = 0
                            SMASum(ArrayIndex) = 0
                            SMACount(ArrayIndex) = 0
                        End If
                        SMACount(ArrayIndex) = SMACount(ArrayIndex) + 1
                        SMAIndex(ArrayIndex) = SMAIndex(ArrayIndex) + 1
                        If SMAIndex(ArrayIndex) > UBound(SMAArrays(ArrayIndex)) Then
                            SMAIndex(ArrayIndex) = 0
                        End If
                        Dim i As Integer
                        i = SMAIndex(ArrayIndex)
                        ' The first Period calls only fill the ring and the sum, and give Nothing.
                        ' With period 3, values go to slots 1, 2 and 0; on call 4 the slot moves
                        ' to 1, which holds the first value, and the first average is returned.
                        If SMACount(ArrayIndex) <= Period Then
                            eval_exp5 = Nothing
                            SMASum(ArrayIndex) = SMASum(ArrayIndex) + Result
                        Else
                            Dim Sum As Double = SMASum(ArrayIndex)
                            eval_exp5 = cSMA.CalcSingleSMA(CDbl(Result), SMAArrays(ArrayIndex)(i), Sum, Period)
                            SMASum(ArrayIndex) = Sum
                        End If
                        SMAArrays(ArrayIndex)(SMAIndex(ArrayIndex)) = CDbl(Result)
                    End If
                    Token = GetToken()
                End If

            ' Word-by-word WMA using the same ring as CALCSMA. The newest value is written before
            ' the count test, so the Period-th call already returns a value.
            Case "CALCWMA"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Dim WMAArrayIndex As Integer

                    WMAArrayIndex = CurrentWord
                    Token = GetToken()
                    If Token = "," Then
                        sError("CALCWMA syntax must be WMA Value, Period")
                    End If
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in CALCWMA statement is missing (Syntax is CALCWMA Value, Period)")
                    Token = GetToken()

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else

                        Dim Period As Integer
                        Period = Val(Token)
                        If Period > PriceData.LongestPeriod Then
                            PriceData.LongestPeriod = Period
                        End If
                        If WMAArrayInitialised(WMAArrayIndex) = False Then
                            ReDim WMAArrays(WMAArrayIndex)(0 To Period - 1)
                            WMAArrayInitialised(WMAArrayIndex) = True
                            WMAIndex(WMAArrayIndex) = 0
                            WMACount(WMAArrayIndex) = 0

                        End If
                        WMACount(WMAArrayIndex) = WMACount(WMAArrayIndex) + 1

                        WMAIndex(WMAArrayIndex) = WMAIndex(WMAArrayIndex) + 1
                        If WMAIndex(WMAArrayIndex) > UBound(WMAArrays(WMAArrayIndex)) Then
                            WMAIndex(WMAArrayIndex) = 0
                        End If

                        WMAArrays(WMAArrayIndex)(WMAIndex(WMAArrayIndex)) = CDbl(Result)

                        If WMACount(WMAArrayIndex) < Period Then
                            eval_exp5 = Nothing
                        Else
                            Dim WMARange() As Double
                            ' CalcWMA reads back from one index, so the ring is copied out oldest
                            ' first and the newest value ends at Period - 1.
                            ReDim WMARange(0 To Period - 1)
                            For j As Integer = 0 To Period - 1
                                ' Example with period 3 after three calls: the newest value sits
                                ' in slot 0, so j = 0, 1, 2 reads slots 1, 2 and 0, giving oldest
                                ' to newest.
                                WMARange(j) = WMAArrays(WMAArrayIndex)((WMAIndex(WMAArrayIndex) + 1 + j) Mod Period)
                            Next
                            eval_exp5 = cWMA.CalcWMA(WMARange, Period, Period - 1)
                        End If
                    End If

                    Token = GetToken()
                End If

            ' Word-by-word standard deviation over a ring of Period values. Order does not matter
            ' for this result, so the ring is passed as it is.
            Case "STDDEV"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Dim Period As Integer
                    Dim ArrayIndex As Integer

                    ArrayIndex = CurrentWord
                    Token = GetToken()
                    If Token = "," Then
                        sError("STDDEV syntax must be STDDEV Value, Period")
                    End If
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in STDDEV statement is missing (Syntax is STDDEV Value, Period)")
                    Token = GetToken()

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else
                        Period = Val(Token)
                        If Period > PriceData.LongestPeriod Then
                            PriceData.LongestPeriod = Period
                        End If
                        If SDArrayInitialised(ArrayIndex) = False Then
                            ReDim SDArrays(ArrayIndex)(0 To Period - 1)
                            SDArrayInitialised(ArrayIndex) = True
                            SDIndex(ArrayIndex) = 0
                            SDCount(ArrayIndex) = 0
                        End If
                        SDCount(ArrayIndex) = SDCount(ArrayIndex) + 1
                        SDIndex(ArrayIndex) = SDIndex(ArrayIndex) + 1
                        If SDIndex(ArrayIndex) > UBound(SDArrays(ArrayIndex)) Then
                            SDIndex(ArrayIndex) = 0
                        End If
                        SDArrays(ArrayIndex)(SDIndex(ArrayIndex)) = CDbl(Result)
                        ' The first Period calls give Nothing, and a result of exactly 0 also
                        ' gives Nothing.
                        If SDCount(ArrayIndex) <= Period Then
                            eval_exp5 = Nothing
                        Else
                            Dim StdDevRange() As Double
                            ' Array assignment copies the reference, so the ring itself is what
                            ' CalcStdDev reads.
                            StdDevRange = SDArrays(ArrayIndex)
                            Dim StdDev As Double = cStdDev.CalcStdDev(StdDevRange, 0, Period - 1)
                            If StdDev <> 0 Then
                                eval_exp5 = StdDev
                            Else
                                eval_exp5 = Nothing
                            End If
                        End If
                    End If

                    Token = GetToken()
                End If

            ' Word-by-word least-squares value. The ring is unrolled oldest first, and
            ' cLeastSquares is asked for the fitted value at the last position, Period - 1. The
            ' intercept, slope and other outputs are filled in but not used.
            Case "CALCLSQR"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Dim Intercept As Double = 0
                    Dim Slope As Double = 0
                    Dim Correlation As Double = 0
                    Dim RSquared As Double = 0
                    Dim Std As Double = 0

                    Dim Period As Integer, j As Integer
                    Dim ArrayIndex As Integer
                    Dim ActualValue As Double

                    ArrayIndex = CurrentWord
                    Token = GetToken()
                    If Token = "," Then
                        sError("CALCLSQR syntax must be CALCLSQR Value, Period")
                    End If
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    Result = Eval_exp0()
                    RLevel = RLevel - 1
                    If Token <> "," Then sError("Comma in CALCLSQR statement is missing (Syntax is CALCLSQR Value, Period)")
                    Token = GetToken()

                    If Result Is Nothing Then
                        eval_exp5 = Nothing
                    Else
                        Period = Val(Token)
                        If Period > PriceData.LongestPeriod Then
                            PriceData.LongestPeriod = Period
                        End If
                        If LSQRArrayInitialised(ArrayIndex) = False Then
                            ReDim LSQRArrays(ArrayIndex)(0 To Period - 1)
                            LSQRArrayInitialised(ArrayIndex) = True
                            LSQRIndex(ArrayIndex) = 0
                            LSQRCount(ArrayIndex) = 0
                        End If
                        LSQRCount(ArrayIndex) = LSQRCount(ArrayIndex) + 1
                        LSQRIndex(ArrayIndex) = LSQRIndex(ArrayIndex) + 1
                        If LSQRIndex(ArrayIndex) > UBound(LSQRArrays(ArrayIndex)) Then
                            LSQRIndex(ArrayIndex) = 0
                        End If
                        LSQRArrays(ArrayIndex)(LSQRIndex(ArrayIndex)) = CDbl(Result)

                        If LSQRCount(ArrayIndex) < Period Then
                            eval_exp5 = Nothing
                        Else

                            'get lsqr array
                            Dim LSQRRange() As Double
                            ReDim LSQRRange(0 To Period - 1)
                            ' One step past the newest slot is the oldest. The loop walks the
                            ' whole ring and ends back on the oldest slot, and the step back
                            ' afterwards returns the write slot to the newest value.
                            LSQRIndex(ArrayIndex) += 1
                            If LSQRIndex(ArrayIndex) >= Period Then LSQRIndex(ArrayIndex) = 0
                            For j = 0 To Period - 1
                                LSQRRange(j) = LSQRArrays(ArrayIndex)(LSQRIndex(ArrayIndex))
                                LSQRIndex(ArrayIndex) += 1
                                If LSQRIndex(ArrayIndex) >= Period Then LSQRIndex(ArrayIndex) = 0
                            Next
                            ActualValue = cLSQR.cLeastSquares(LSQRRange, Period, Period - 1, Intercept, Slope, RSquared, Std, Correlation)
                            eval_exp5 = ActualValue
                            LSQRIndex(ArrayIndex) -= 1
                            If LSQRIndex(ArrayIndex) < 0 Then LSQRIndex(ArrayIndex) = Period - 1

                        End If
                    End If

                    Token = GetToken()
                End If

            ' INC x, n is True when the single word x rose on each of the last n records, and DEC
            ' when it fell. Walking back from the current record, each older value must be
            ' strictly below (INC) or above (DEC) the newer one. Example: INC CLOSE, 3 with closes
            ' 10, 11, 12 ending now checks 11 < 12 and 10 < 11, so True; with 10, 12, 11 it fails
            ' at 12 >= 11. A newer value of 0 skips its comparison, and n records give n - 1
            ' comparisons.
            Case "INC", "DEC", "INCREASING", "DECREASING" 'Syntax e.g. IF INCREASING High, 4 THEN ... ELSE ...

                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Dim i As Integer
                    Dim Period As Integer
                    Dim bIncreasing As Boolean
                    Dim TokenValue As Object
                    Dim PreviousTokenValue As Object
                    Dim OriginalToken As String

                    If Token = "INC" Or Token = "INCREASING" Then
                        bIncreasing = True
                    Else
                        bIncreasing = False
                    End If
                    Token = GetToken()
                    If Token = "," Then
                        sError("Syntax must be INC (or DEC) Variable, Period")
                    End If
                    OriginalToken = Token
                    Token = GetToken()
                    If Token <> "," Then sError("Comma in statement is missing (Syntax is INC (or DEC) Variable, Period)")
                    Token = GetToken()
                    Period = CInt(Val(Token))
                    If Period > PriceData.LongestPeriod Then
                        PriceData.LongestPeriod = Period
                    End If
                    eval_exp5 = True
                    PreviousTokenValue = 0 'she'll be right
                    TokenValue = 0

                    For i = 1 To Period
                        PreviousTokenValue = TokenValue
                        Token = OriginalToken 'e.g. close
                        TokenValue = EvaluateToken(PriceData.CurrentRecord - (i - 1))
                        ' A record with no value ends the check with Nothing.
                        If TokenValue Is Nothing Then
                            eval_exp5 = Nothing
                            Exit For
                        End If
                        If bIncreasing Then
                            If TokenValue >= PreviousTokenValue And PreviousTokenValue <> 0 Then
                                eval_exp5 = False
                                Exit For
                            End If
                        Else 'decreasing
                            If TokenValue <= PreviousTokenValue And PreviousTokenValue <> 0 Then
                                eval_exp5 = False
                                Exit For
                            End If
                        End If
                    Next
                    Token = GetToken()
                End If

            ' ABS keeps a closing ) for the enclosing bracket and skips any other token that ended
            ' its argument. The one-argument functions below skip that token whatever it is, a
            ' closing bracket included.
            Case "ABS"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then eval_exp5 = Math.Abs(eval_exp5)
                    RLevel = RLevel - 1
                    If Token <> ")" Then
                        Token = GetToken()
                    End If
                End If
            Case "LOG"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    ' Base-10 logarithm; zero or negative input gives Nothing instead of raising.
                    If eval_exp5 <= 0 Then
                        eval_exp5 = Nothing
                    End If
                    If eval_exp5 IsNot Nothing Then
                        eval_exp5 = Math.Log10(eval_exp5)
                    End If
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            Case "SQR"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    ' A negative input gives Nothing.
                    If eval_exp5 < 0 Then
                        eval_exp5 = Nothing
                    Else
                        eval_exp5 = Math.Sqrt(eval_exp5)
                    End If
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            Case "EXP"

                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, "EXP is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then
                        eval_exp5 = Math.Exp(eval_exp5)
                    End If
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            ' COS, SIN and TAN take radians; DEG and RAD convert between radians and degrees.
            Case "COS"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then
                        eval_exp5 = Math.Cos(eval_exp5)
                    End If
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            Case "SIN"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then eval_exp5 = Math.Sin(eval_exp5)
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            Case "TAN"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, "TAN is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then eval_exp5 = Math.Tan(eval_exp5)
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            Case "DEG"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then
                        ' Radians to degrees, so 3.14159... gives 180.
                        eval_exp5 = (eval_exp5 * 180) / Math.PI
                    End If
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            Case "RAD"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    If eval_exp5 IsNot Nothing Then
                        eval_exp5 = (eval_exp5 * Math.PI) / 180
                    End If
                    RLevel = RLevel - 1
                    Token = GetToken()
                End If

            ' IF cond, a, b or IF cond THEN a ELSE b. All three parts are always parsed and both
            ' results computed, to keep the word position; the condition then picks one, and a
            ' missing condition gives Nothing. The token after b is left for the caller.
            Case "IF"

                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)

                    eval_exp5 = Eval_exp0()

                    If Token <> "," And Token <> "THEN" Then
                        sError("First comma or THEN in IF statement is missing. Syntax is" & vbCrLf &
                                "IF A, result1, result2" & vbCrLf &
                                "or" & vbCrLf &
                                "IF A THEN result1 ELSE result2")
                    End If

                    Token = GetToken()

                    Result1 = Eval_exp0()

                    If Token <> "," And Token <> "ELSE" Then
                        sError("Second comma or ELSE in IF statement is missing. Syntax is" & vbCrLf &
                                "IF A, result1, result2" & vbCrLf &
                                "or" & vbCrLf &
                                "IF A THEN result1 ELSE result2")
                    End If

                    Token = GetToken()

                    Hold = Eval_exp0()

                    If eval_exp5 IsNot Nothing Then
                        If eval_exp5 Then
                            eval_exp5 = Result1
                        Else
                            eval_exp5 = Hold
                        End If
                    End If
                    RLevel = RLevel - 1
                End If

            ' MAX a, b, ... takes any number of comma-separated values and returns the largest as
            ' a Double, so MAX 3, 7, 5 gives 7. The token that ends the list is skipped. The first
            ' value is converted with CDbl, so a missing first value counts as 0.
            Case "MAX"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    Result1 = CDbl(eval_exp5)
                    Do While (Token = ",")
                        Token = GetToken()
                        eval_exp5 = Eval_exp0()
                        If eval_exp5 > Result1 Then Result1 = CDbl(eval_exp5)
                    Loop
                    RLevel = RLevel - 1
                    eval_exp5 = Result1
                    Token = GetToken()
                End If

            ' Same as MAX, but keeps the smallest value.
            Case "MIN"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else
                    Token = GetToken()
                    RLevel = RLevel + 1
                    CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                    eval_exp5 = Eval_exp0()
                    Result1 = CDbl(eval_exp5)
                    Do While (Token = ",")
                        Token = GetToken()
                        eval_exp5 = Eval_exp0()
                        If eval_exp5 < Result1 Then Result1 = CDbl(eval_exp5)
                    Loop
                    RLevel = RLevel - 1
                    eval_exp5 = Result1
                    Token = GetToken()
                End If

            ' SUM expr, n adds expr over the current record and the n - 1 records before it. Each
            ' pass sets CurrentWord back to the keyword and re-parses expr with SumOffset = i,
            ' which plain words and PRECALC reads subtract from the current record; keywords that
            ' read the record directly, such as ROC, are not shifted. Example: SUM CLOSE, 3 at
            ' record 20 adds the closes at 20, 19 and 18. Missing terms add nothing.
            Case "SUM"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else

                    Dim i As Integer
                    Dim me_index As Integer
                    Dim me_period As Integer
                    Dim me_finaltoken As Integer
                    Dim me_sum As Double

                    me_index = CurrentWord
                    i = 0
                    me_sum = 0
                    me_period = 1

                    Do While i < me_period
                        Token = GetToken()
                        If Token = "," Then
                            sError("Syntax must be SUM Variable/Formula, Period")
                        End If
                        RLevel = RLevel + 1
                        CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                        SumOffset = i
                        eval_exp5 = Eval_exp0()
                        If eval_exp5 IsNot Nothing Then me_sum += eval_exp5
                        RLevel = RLevel - 1
                        If i = 0 Then
                            Token = GetToken()
                            ' n is read only on the first pass, after which the position just past
                            ' it is saved.
                            me_period = CInt(Val(Token))
                            me_finaltoken = CurrentWord + 1
                        End If
                        CurrentWord = me_index
                        i += 1
                    Loop
                    eval_exp5 = me_sum
                    SumOffset = 0
                    ' Leaves CurrentWord on the period word so the GetToken below returns the word
                    ' after it.
                    CurrentWord = me_finaltoken - 1

                    Token = GetToken()
                End If

            ' MULTIBAR cond, n is True when cond holds on the current record and on the n - 1
            ' records before it, using MBarOffset the way SUM uses SumOffset. Results are combined
            ' with And, and the loop stops at the first False. Example: MULTIBAR CLOSE > OPEN, 3
            ' is True only when each of the last three records closed above its open.
            Case "MULTIBAR"
                If FCVar.Registered = False Then
                    Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
                Else

                    Dim i As Integer
                    Dim me_index As Integer
                    Dim me_period As Integer
                    Dim me_finaltoken As Integer
                    Dim me_result As Object

                    me_index = CurrentWord
                    i = 0
                    me_period = 1
                    me_result = False
                    Do While i < me_period
                        Token = GetToken()
                        If Token = "," Then
                            sError("Syntax must be MULTIBARS Variable/Formula, Period")
                        End If
                        RLevel = RLevel + 1
                        CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                        MBarOffset = i
                        eval_exp5 = Eval_exp0()
                        If eval_exp5 IsNot Nothing Then
                            If i = 0 Then
                                me_result = eval_exp5
                            Else
                                me_result = me_result And eval_exp5
                            End If
                        End If
                        RLevel = RLevel - 1
                        If Not me_result Then
                        End If
                        ' The period must be read on the first pass, before the early stop below,
                        ' so the saved end position is set even when the first result is False.
                        If i = 0 Then
                            Token = GetToken()
                            me_period = CInt(Val(Token))
                            me_finaltoken = CurrentWord + 1
                        End If
                        CurrentWord = me_index
                        If Not me_result Then
                            i = me_period
                        Else
                            i += 1
                        End If
                    Loop
                    eval_exp5 = me_result
                    MBarOffset = 0
                    CurrentWord = me_finaltoken - 1
                    Token = GetToken()
                End If

            ' A plain value is a field, company value, number, date, quoted text or bracketed
            ' reference. It is read through EvaluateToken and shifted back by any SUM or MULTIBAR
            ' offset. When the level is not computed nothing is read, but a PREVIOUS word still
            ' consumes the word after it so the position matches the computed path, and the result
            ' is Nothing.
            Case Else
                If CalcRLevel(RLevel) Then
                    If SumOffset <> 0 Or MBarOffset <> 0 Then
                        eval_exp5 = EvaluateToken(PriceData.CurrentRecord - SumOffset - MBarOffset)
                    Else
                        eval_exp5 = EvaluateToken()
                    End If
                Else
                    If Token = "PREVIOUS" Then
                        Token = GetToken()
                    End If

                    If InStr(Token, "/") Then
                        eval_exp5 = DateValue(Token)
                    End If

                    eval_exp5 = Nothing
                End If
                ' Moves past the value's word.
                Token = GetToken()

        End Select

        If PrintDebug = True Then
            cLog.AddDebug("Eval_exp5 = " & eval_exp5 & " on " & Format(PriceData.DateOfTrade(PriceData.CurrentRecord), "dd/MM/yyyy"))
        End If

        Exit Function

' 23505 marks a record before the first. The value becomes Nothing, and execution continues with
' the next statement of this function.
EmptyHandler:
        If Err.Number = 23505 Then
            eval_exp5 = Nothing
            Resume Next
        End If
        If Err.Number = 6 Then Resume Next 'Overflow

        Err.Raise(23500, "", Err.Description)

    End Function

    ''' <summary>
    ''' Advances one word. Past the last word it returns an empty string, the end marker that every
    ''' level checks.
    ''' </summary>
    Private Function GetToken() As String
        On Error GoTo ErrorTrap

        CurrentWord = CurrentWord + 1

        GetToken = Word(CurrentWord)
        If PrintDebug = True Then
            If CurrentWord > 1 Then
                cLog.AddDebug("GetToken$ = '" & Word(CurrentWord - 1) & "'")
            End If
        End If

        Exit Function

ErrorTrap:
        Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description)

    End Function

    ''' <summary>
    ''' Resolves one token at PriceIndex, the current record when none is given. Lookups run in this
    ''' order: a named price field, a fixed company value, quoted text, INWATCH or ININDEX,
    ''' another ticker's field, a bracketed offset, a date or C1_ to C4_ reference, and finally
    ''' a number.
    ''' </summary>
    Private Function EvaluateToken(Optional ByVal PriceIndex As Integer = Integer.MinValue) As Object
        On Error GoTo ErrorTrap

        Dim Value As Integer
        Dim WhichSeek As Integer
        Dim StartPos As Boolean

        ' Integer.MinValue is the default and means the current record.
        If PriceIndex = Integer.MinValue Then
            PriceIndex = PriceData.CurrentRecord
        End If

        EvaluateToken = Nothing

        ' Reading before the first record raises 23505, which callers turn into Nothing.
        If PriceIndex < 0 Then
            Err.Raise(23505)
        End If

        ' Indices past the data are clamped to the last record.
        If PriceIndex > PriceData.AbsoluteLastRecord Then
            PriceIndex = PriceData.AbsoluteLastRecord
        End If

        ' PREVIOUS consumes the next word and reads it one record earlier. The recursion stacks,
        ' so PREVIOUS PREVIOUS CLOSE reads the close two records back. At record 0 the result is
        ' Nothing.
        If Token = "PREVIOUS" Then

            Token = GetToken()
            If PriceIndex = 0 Then
                EvaluateToken = Nothing
            Else
                EvaluateToken = EvaluateToken(PriceIndex - 1)
            End If

        Else
            'original
            EvaluateToken = PriceData.GetValueByName(PriceIndex, Token)
        End If

        ' Not a price field, so the fixed company and session values are tried next.
        If EvaluateToken Is Nothing Then
            EvaluateToken = FixedVariable(Token)
        End If

        If EvaluateToken Is Nothing Then

            ' Quoted text becomes a string without its quotes. A word cannot contain spaces, and
            ' the text has already been upper-cased.
            If Token.StartsWith("'") Then
                If Token.EndsWith("'") Then
                    EvaluateToken = Mid(Token, 2, Len(Token) - 2)
                End If
            ElseIf Token.StartsWith("INWATCH[", StringComparison.CurrentCultureIgnoreCase) Then
                EvaluateToken = ReadWatch()
            ElseIf Token.StartsWith("ININDEX[", StringComparison.CurrentCultureIgnoreCase) Then
                EvaluateToken = ReadIndex()
            ElseIf Token.StartsWith("CLOSEOF[", StringComparison.CurrentCultureIgnoreCase) Then
                'e.g. CloseOf[AMP][1]
                Dim OtherCloseIndex As Integer = ExtractIndex(Token)
                ' The number in the second bracket counts back from the current record, and
                ' OtherTickerValue reads the other ticker on that record's date.
                EvaluateToken = OtherTickerValue("CLOSEPRICE", PriceData.CurrentRecord - OtherCloseIndex)
            ElseIf Token.StartsWith("OPENOF[", StringComparison.CurrentCultureIgnoreCase) Then
                'e.g. OpenOf[BHP][2]
                Dim OtherOpenIndex As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("OPENPRICE", PriceData.CurrentRecord - OtherOpenIndex)
            ElseIf Token.StartsWith("HIGHOF[", StringComparison.CurrentCultureIgnoreCase) Then
                'e.g. HighOf[BHP][3]
                Dim OtherHighIndex As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("HIGHPRICE", PriceData.CurrentRecord - OtherHighIndex)
            ElseIf Token.StartsWith("LOWOF[", StringComparison.CurrentCultureIgnoreCase) Then
                'e.g. LowOf[BHP][3]
                Dim OtherLowIndex As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("LOWPRICE", PriceData.CurrentRecord - OtherLowIndex)
            ElseIf Token.StartsWith("VOLUMEOF[", StringComparison.CurrentCultureIgnoreCase) Then
                'e.g. VolumeOf[BHP][3]
                Dim OtherVolumeIndex As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("VOLUME", PriceData.CurrentRecord - OtherVolumeIndex)
            ElseIf Token.StartsWith("OTHER_", StringComparison.CurrentCultureIgnoreCase) Then
                ' OTHER_field[ticker][n]: the prefix is removed so the rest reads as
                ' field[ticker][n], and OtherTickerValue takes the field name from the text before
                ' the first [.
                Dim OtherIndex As Integer = ExtractIndex(Token)
                Token = Mid(Token, 7)
                EvaluateToken = OtherTickerValue(Token, PriceData.CurrentRecord - OtherIndex)
            ElseIf Token.EndsWith("]") Then
                Dim BracketPos As Integer
                Dim Spot As Integer
                Dim DateString As String
                Dim Sign As String

                BracketPos = InStr(Token, "[")
                DateString = Mid(Token, BracketPos + 1)
                DateString = Left(DateString, Len(DateString) - 1)
                Sign = ""
                ' Example: [C1+2] gives reference C1 and shift 2, while [C1-2] gives C1 and -2. A
                ' sign in the first place stays part of the reference.
                If InStr(DateString, "+") > 1 Then
                    Sign = Mid(DateString, InStr(DateString, "+") + 1)
                    DateString = Left(DateString, InStr(DateString, "+") - 1)

                ElseIf InStr(DateString, "-") > 1 Then
                    Sign = Mid(DateString, InStr(DateString, "-"))
                    DateString = Left(DateString, InStr(DateString, "-") - 1)
                End If

                Select Case DateString
                    Case "C1", "C2", "C3", "C4", "RECORDCOUNT", "LAST", "LASTRECORD", "LATESTPRICE"
                        ' Value = CurrentRecord - C1Price + shift. Example: with current record
                        ' 50, C1Price 40 and [C1+2], Value = 50 - 40 + 2 = 12, and the read at the
                        ' end uses 50 - 12 = 38. Without a C1 position, Value is -1.
                        If DateString = "C1" Then
                            If PriceData.C1Price > 0 Then
                                WhichSeek = CInt(PriceData.C1Price)
                                Value = CInt(PriceData.CurrentRecord - WhichSeek + Val(Sign))
                            Else
                                Value = -1
                            End If
                        ElseIf DateString = "C2" Then
                            If PriceData.C2Price > 0 Then
                                WhichSeek = CInt(PriceData.C2Price)
                                Value = CInt(PriceData.CurrentRecord - WhichSeek + Val(Sign))
                            Else
                                Value = -1
                            End If
                        ElseIf DateString = "C3" Then
                            ' When unregistered, Value stays 0 and the current record is read.
                            If FCVar.Registered Then
                                If PriceData.C3Price > 0 Then
                                    WhichSeek = CInt(PriceData.C3Price)
                                    Value = CInt(PriceData.CurrentRecord - WhichSeek + Val(Sign))
                                Else
                                    Value = -1
                                End If
                            Else
                                'do nothing
                            End If
                        ElseIf DateString = "C4" Then
                            If FCVar.Registered Then
                                If PriceData.C4Price > 0 Then
                                    WhichSeek = CInt(PriceData.C4Price)
                                    Value = CInt(PriceData.CurrentRecord - WhichSeek + Val(Sign))
                                Else
                                    Value = -1
                                End If
                            Else
                                'do nothing
                            End If
                        Else 'Last, lastrecord, latestprice, recordcount, last record, latest price
                            ' LAST and its synonyms set StartPos, which reads the name at the
                            ' current record.
                            Value = 0
                            StartPos = True
                        End If
                    Case Else
                        If DateString = "YEARAGO" Then
                            ' YEARAGO becomes the date 365 days before the current record's date,
                            ' as short date text, and the date branch below handles it.
                            DateString = cDateSubs.ShortFormatDate(PriceData.DateOfTrade(PriceData.CurrentRecord).Subtract(New TimeSpan(365, 0, 0, 0)))
                        End If
                        ' [UDIn] uses user indicator n at PriceIndex as the look-back. Only the
                        ' last character is read, so n is a single digit.
                        If Left(DateString, 3) = "UDI" Then
                            DateString = Trim(DateString)
                            Spot = Val(Right(DateString, 1))
                            Value = Val(CStr(PriceData.UDI("UDI" & Spot, PriceIndex)))
                        ElseIf Left(DateString, 1) = "@" Then 'e.g. Value = [@5]
                            DateString = Trim(DateString)
                            ' For [@5], Value = current record - 5, so the read lands on record 5
                            ' whatever the current record is.
                            WhichSeek = Val(Mid(DateString, 2))
                            Value = PriceData.CurrentRecord - WhichSeek
                        ElseIf IsDate(DateString) Then
                            WhichSeek = PriceData.SeekDateOrFirstLower(DateValue(DateString))
                            If WhichSeek = 0 Then
                                Value = PriceData.CurrentRecord - 1
                            ElseIf WhichSeek > PriceData.CurrentRecord Then
                                Value = PriceData.CurrentRecord - WhichSeek
                            ElseIf PriceData.DateOfTrade(WhichSeek) < DateValue(DateString) Then
                                Value = PriceData.CurrentRecord - WhichSeek
                            ElseIf WhichSeek = PriceData.CurrentRecord Then
                                Value = 0
                            Else
                                Value = PriceData.CurrentRecord - WhichSeek
                            End If
                        Else
                            ' A plain number counts back, so CLOSE[1] is the previous record's
                            ' close. A reference that evaluates to 0 raises.
                            Value = Val(DateString)
                            If Value = 0 Then
                                Err.Raise(23500, , "Value inside [ ] must be C1-C4, LAST, a date or a number")
                            End If
                        End If
                End Select

                'must filter out all the special cases first
                Token = Left(Token, BracketPos - 1)

                ' The reference value is recorded in LongestPeriod when it is larger.
                If Value > PriceData.LongestPeriod Then
                    PriceData.LongestPeriod = Value
                End If

                ' HIGHEST_, LOWEST_ and LOWESTWITHZERO_ pass the translated field after the
                ' underscore, PriceIndex and Value to the matching range lookup on the price data,
                ' e.g. HIGHEST_HIGH[10].
                If Token.StartsWith("HIGHEST_", StringComparison.CurrentCultureIgnoreCase) Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = PriceData.HighestInPeriod(Token, PriceIndex, Value)
                ElseIf Token.StartsWith("LOWEST_", StringComparison.CurrentCultureIgnoreCase) Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = PriceData.LowestInPeriod(Token, PriceIndex, Value)
                ElseIf Token.StartsWith("LOWESTWITHZERO_", StringComparison.CurrentCultureIgnoreCase) Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = PriceData.LowestWithZero(Token, PriceIndex, Value)
                Else
                    If StartPos Then
                        Token = Translate(Token)
                        EvaluateToken = EvaluateToken(PriceData.CurrentRecord)
                    Else
                        Token = Translate(Token)
                        ' The base name is evaluated Value records before PriceIndex through the
                        ' same lookup chain.
                        EvaluateToken = EvaluateToken(PriceIndex - Value)
                    End If
                End If
            Else
                'from here its just the raw formula

                If InStr(Token, "/") Then
                    'it's a date
                    EvaluateToken = DateValue(Token)
                ElseIf Token.StartsWith("C1_", StringComparison.CurrentCultureIgnoreCase) Then
                    ' C1_field reads the field at record C1Price. With a C1 position of 0 it
                    ' raises 23505, which eval_exp5 turns into Nothing.
                    If PriceData.C1Price <> Nothing Then
                        Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                        EvaluateToken = EvaluateToken(CInt(PriceData.C1Price))
                    Else
                        EvaluateToken = Nothing
                        Err.Raise(23505)
                    End If
                ElseIf Token.StartsWith("C2_", StringComparison.CurrentCultureIgnoreCase) Then
                    If PriceData.C2Price <> Nothing Then
                        Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                        EvaluateToken = EvaluateToken(CInt(PriceData.C2Price))
                    Else
                        EvaluateToken = Nothing
                        Err.Raise(23505)
                    End If
                    If FCVar.Registered Then
                        'do nothing
                    Else
                        If Token.StartsWith("C3_", StringComparison.CurrentCultureIgnoreCase) Then
                            If PriceData.C3Price <> Nothing Then
                                Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                                EvaluateToken = EvaluateToken(CInt(PriceData.C3Price))
                            Else
                                EvaluateToken = Nothing
                                Err.Raise(23505)
                            End If
                        ElseIf Token.StartsWith("C4_", StringComparison.CurrentCultureIgnoreCase) Then
                            If PriceData.C4Price <> Nothing Then
                                Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                                EvaluateToken = EvaluateToken(CInt(PriceData.C4Price))
                            Else
                                EvaluateToken = Nothing
                                Err.Raise(23505)
                            End If
                        End If
                    End If
                ElseIf Token.Contains(":") Then
                    'its a VformulA:avg(2004)/5 type string
                    EvaluateToken = Token
                End If

            End If

        End If

        ' Last resort: a number. Val reads leading digits, so 12ABC gives 12. A result of 0 is
        ' kept only when the word starts with 0, so an unknown word such as ABC gives Nothing
        ' rather than 0.
        If EvaluateToken Is Nothing Then

            EvaluateToken = Val(Token)
            If EvaluateToken = 0 Then
                If Len(Token) >= 1 Then
                    If Left(Token, 1) <> "0" Then
                        EvaluateToken = Nothing
                    End If
                End If
            End If

        End If

        If PrintDebug = True Then
            cLog.AddDebug(Token & "(" & CStr(PriceIndex) & ") = " & EvaluateToken)
        End If

        Exit Function

ErrorTrap:
        ' An error while reading an empty word is reported as a missing value after the previous
        ' word.
        If Token = "" Then
            Err.Raise(Err.Number, "EvaluateToken", "Missing variable after " & Words(CurrentWord - 1))
        Else
            ' Error 5 is logged, and execution continues at the next statement.
            If Err.Number = 5 Then
                cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
                Resume Next
            End If
            ' 23505 goes up unchanged so eval_exp5 can turn it into Nothing. Errors whose text
            ' mentions an object are reported as an unknown variable.
            If Err.Number = 23505 Then
                Err.Raise(23505)
            ElseIf InStr(1, Err.Description, "OBJECT", CompareMethod.Text) = 0 Then
                Err.Raise(Err.Number, "EvaluateToken", "Error parsing " & Token & Chr(13) & Err.Description & Chr(13))
            Else
                Err.Raise(Err.Number, "EvaluateToken", "Error parsing " & Token & Chr(13) & "Unknown variable")
            End If

        End If

        Resume

    End Function

    ''' <summary>
    ''' Returns the number in the second [ of a word like CLOSEOF[ABC][3], here 3. With no second
    ''' bracket it returns 0, meaning the current record; Val stops at the closing ].
    ''' </summary>
    Private Function ExtractIndex(ByVal vToken As String) As Integer
        On Error GoTo ErrorTrap

        Dim CloseIndex As Integer = 0
        Dim TempIndex As Integer
        Dim CloseString As String

        ExtractIndex = CloseIndex

        TempIndex = InStr(vToken, "[")
        TempIndex = InStr(TempIndex + 1, vToken, "[")

        If TempIndex <= 0 Then Exit Function

        CloseString = Mid(vToken, TempIndex + 1)
        CloseIndex = Val(CloseString)

        ExtractIndex = CloseIndex

        Exit Function

ErrorTrap:
        Err.Raise(Err.Number, "ExtractIndex", "Error parsing " & Token & Chr(13) & "(Syntax is Closeof[ticker][index])")

    End Function

    Private Function OtherVolume(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorTrap

        If PriceIndex < 1 Then
            Err.Raise(23505)
        End If

        Return CDec(OtherTickerValue("VOLUME", PriceIndex))

ErrorTrap:
        Err.Raise(Err.Number, , Err.Description)

    End Function

    Private Function OtherClose(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorTrap

        If PriceIndex < 1 Then
            Err.Raise(23505)
        End If
        OtherClose = CDec(OtherTickerValue("CLOSE", PriceIndex))
        Exit Function

ErrorTrap:
        Err.Raise(Err.Number, , Err.Description)

    End Function

    Private Function OtherHigh(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorTrap

        If PriceIndex < 1 Then
            Err.Raise(23505)
        End If
        OtherHigh = CDec(OtherTickerValue("HIGH", PriceIndex))
        Exit Function

ErrorTrap:
        Err.Raise(Err.Number, , Err.Description)

    End Function

    Private Function OtherOpen(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorTrap

        If PriceIndex < 1 Then
            Err.Raise(23505)
        End If
        OtherOpen = CDec(OtherTickerValue("OPEN", PriceIndex))
        Exit Function

ErrorTrap:
        Err.Raise(Err.Number, , Err.Description)

    End Function

    Private Function OtherLow(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorTrap

        If PriceIndex < 1 Then
            Err.Raise(23505)
        End If
        OtherLow = CDec(OtherTickerValue("LOW", PriceIndex))
        Exit Function

ErrorTrap:
        Err.Raise(Err.Number, , Err.Description)

    End Function

    ''' <summary>
    ''' Reads a field of another ticker on the date of PriceIndex in the current data. The ticker is
    ''' the text between the first [ and the first ] of Token, and SECTOR there means the current
    ''' company's sector. The other ticker's record is the one on that date or the last one before
    ''' it. Errors are logged, and each failing statement is passed over.
    ''' </summary>
    Private Function OtherTickerValue(ByVal WHAT As String, ByVal PriceIndex As Integer) As Object
        On Error GoTo ErrorTrap

        Dim StartPos As Integer
        Dim EndPos As Integer
        Dim OtherVariableTicker As String
        Dim OtherDate As Date
        Dim LastDateOrFirstLower As Integer

        OtherTickerValue = Nothing

        StartPos = InStr(Token, "[")
        EndPos = InStr(Token, "]")
        If StartPos <> 0 And EndPos <> 0 Then

            OtherVariableTicker = Mid(Token, StartPos + 1, EndPos - StartPos - 1)

            If OtherVariableTicker = "SECTOR" Then
                OtherVariableTicker = FCVar.cCo.CompanyByCode(PriceData.Ticker).Sector
            End If

            ' The other ticker's data is loaded before it is indexed by name below.
            PriceData.LoadSecondDB(OtherVariableTicker)
            OtherDate = PriceData.DateOfTrade(PriceIndex)

            LastDateOrFirstLower = PriceData(OtherVariableTicker).SeekDateOrFirstLower(OtherDate)

            ' Token is cut to the name before "[" and translated, and that name picks the
            ' field read from the other ticker. CLOSEOF and the other ...OF words name their
            ' field in WHAT instead.
            Token = Left(Token, StartPos - 1)

            Token = Translate(Token)
            ' A WHAT containing [ is the OTHER_ form, where Token already names the field and WHAT
            ' is not used for it.
            If WHAT.Contains("[") Then
                WHAT = Replace(WHAT, "[" + OtherVariableTicker + "]", "", 1, -1, CompareMethod.Text)
            Else
                Token = Translate(WHAT)
            End If

            OtherTickerValue = PriceData(OtherVariableTicker).GetValueByName(LastDateOrFirstLower, Token)

        End If

        Exit Function

ErrorTrap:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' 1-based position of the first space, or 0 when there is none.
    ''' </summary>
    Private Function NextSpace(ByVal vFormula As String) As Integer
        NextSpace = InStr(vFormula, " ")
    End Function

    ''' <summary>
    ''' INWATCH[n] tests whether the current company is in watch list n. INWATCH[] gives 0, since
    ''' Val of ] is 0.
    ''' </summary>
    Private Function ReadWatch() As Boolean
        On Error GoTo ErrorRead
        Dim TempIndex As Integer

        TempIndex = InStr(Token, "[")
        Dim WatchNumber As String = Val(Mid(Token, TempIndex + 1))
        Dim IntWatch As Integer
        If IsNumeric(WatchNumber) Then 'real watch
            IntWatch = Val(WatchNumber)
        Else
            IntWatch = 0 'means current list
        End If
        ReadWatch = FCVar.cCo.CompanyByCode(PriceData.Ticker).InWatchByID(IntWatch)

        Exit Function

ErrorRead:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' ININDEX[n] tests whether the current company belongs to index n; on error it logs and
    ''' returns False.
    ''' </summary>
    Private Function ReadIndex() As Boolean
        Try
            Dim TempIndex As Integer = InStr(Token, "[")
            Dim I As Integer = Val(Mid(Token, TempIndex + 1))
            Return FCVar.cCo.CompanyByCode(PriceData.Ticker).InIndex(I)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' True when Numberloaded equals CurrentRecord - 1; LASTDAYONLY reads this.
    ''' </summary>
    Private Function CheckLastPriceDate() As Boolean
        Try
            If PriceData.Numberloaded = PriceData.CurrentRecord - 1 Then
                Return True 'Current record is the last record
            Else
                Return False 'Current record is not the last record
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Words starts with 101 slots, and AboutMe names this formula in bracket errors.
    ''' </summary>
    Public Sub New(ByVal ShortDesc As String)

        Words = New String(100) {}
        AboutMe = ShortDesc

    End Sub

    ''' <summary>
    ''' Every syntax error uses number 23500, and the evaluation levels re-raise it with the same
    ''' text.
    ''' </summary>
    Private Sub sError(ByVal ErrorDesc As String)
        Err.Raise(23500, "Parser", ErrorDesc)

    End Sub

    ''' <summary>
    ''' Literals and values that need no record: TRUE and FALSE, company data looked up by the
    ''' current ticker on every call, and a few session values. Unknown words give Nothing so
    ''' EvaluateToken can try its other forms. Errors are logged and execution resumes.
    ''' </summary>
    Private Function FixedVariable(ByVal ThisToken As String) As Object
        On Error GoTo ErrorTrap
        Dim i As Integer

        Select Case ThisToken

            Case "TRUE"
                Return True

            Case "FALSE"
                Return False

            Case "YIELD"
                'This should be a value e.g. 2.32%
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Yield

            Case "EXDIVDATE"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).ExDivDate

            Case "EXDIVDATE2"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).ExDivDate2

            Case "CGVI"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).CGVI

            Case "NTA"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).NTA

            Case "PE"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).PE

            Case "DIVIDEND"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Dividend

            Case "DIVIDEND2"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Dividend2

            Case "EARNINGS", "EPS"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Earnings

            Case "OPTIONSEXPIRY"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).OptionsExpiry

            Case "OPTIONSISSUED"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).OptionsIssued

            Case "OPTIONSEXERCISE"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).OptionsExercise

            Case "OPTIONSTYPE"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).OptionsType

            Case "SECTOR"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Sector

            Case "ROE"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).ROE

            Case "EPSGROWTH"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).EPSGrowth

            Case "LASTNTA"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).LastNTA

            Case "ISSUEDSHARES"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).IssuedShares

            Case "DEBTEQUITY"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).DebtEquity

            Case "CODE"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).StockCode

            Case "NEXTSAR"
                Return PriceData.NextSar

            Case "LASTDAYONLY"
                Return CheckLastPriceDate()

            Case "STOPLOSS"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).StopLoss

            Case "TARGETBUY"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).TargetBuy

            Case "BREAKEVEN"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).BreakEven

            Case "SELLAT", "TARGETSELL"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).TargetSell

            Case "PAID"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Paid

            Case "QTYHELD"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).QtyHeld

            Case "AVGPAID"
                ' No shares held gives 0 instead of dividing by zero.
                If FCVar.cCo.CompanyByCode(PriceData.Ticker).QtyHeld = 0 Then
                    Return 0
                Else
                    Return FCVar.cCo.CompanyByCode(PriceData.Ticker).Paid / FCVar.cCo.CompanyByCode(PriceData.Ticker).QtyHeld
                End If

            Case "NOW"
                ' Today's date with the time removed.
                Return DateSerial(Year(Now), Month(Now), DateAndTime.Day(Now))

            Case "LATESTDATE"
                Return PriceData.DateOfTrade(PriceData.CurrentRecord)

            Case "LATESTCLOSE"
                Return PriceData.Close(PriceData.CurrentRecord)

            Case "RECORDCOUNT"
                ' The current record index, not a total.
                Return PriceData.CurrentRecord

            Case "PEAK"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).PeakPrice

            Case "TROUGH"
                Return FCVar.cCo.CompanyByCode(PriceData.Ticker).TroughPrice
            Case Else

                FixedVariable = Nothing

                ' LASTUDIn is user indicator n at the current record, for n from 1 to MAX_UDI.
                ' Each candidate is compared whole, so LASTUDI12 is not read as LASTUDI1.
                If InStr(ThisToken, "LASTUDI") = 1 Then
                    For i = 1 To FCSubs.MAX_UDI
                        If ThisToken = "LASTUDI" & i Then
                            FixedVariable = PriceData.UDI(i, PriceData.CurrentRecord)
                        End If
                    Next
                End If

        End Select

        Exit Function

ErrorTrap:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' Replaces each indicator keyword and its arguments with PRECALC n, where n is the keyword's
    ''' position and PrecalcArrays(n) holds a series computed once over the whole span. Example:
    ''' CALCSMA CLOSE , 10 &gt; CLOSE is six words. PrecalcSMA reports the period at word 4, so
    ''' words 1 to 4 become PRECALC, 1, blank, blank, and compaction leaves PRECALC 1 &gt; CLOSE
    ''' with four words.
    ''' </summary>
    Private Sub Precalc()
        On Error GoTo ErrorTrap

        Dim UseIt As Boolean
        Dim k As Integer
        Dim ThisToken As String
        Dim i As Integer
        Dim FinalToken As Integer
        Dim m As Boolean
        Dim StartRecord As Integer = PriceData.CurrentRecord

        ' Set first, so a failure here is not retried on every evaluation.
        DonePrecalc = True
        ' Rebuilding the words undoes any earlier rewriting and clears the rolling buffers before
        ' word positions are used as keys.
        ConvertToWords(mvarFormulaParsed)

        If WordCount = 0 Then Exit Sub

        ' With no price data there is nothing to precalculate.
        If PriceData.AbsoluteLastRecord = 0 Then Exit Sub
        ReDim PrecalcArrays(WordCount)
        ' Without at least one of these keywords the words are left as they are.
        For i = 1 To WordCount
            ThisToken = Words(i)
            If ThisToken = "CALCSMA" Or ThisToken = "CALCEMA" Or ThisToken = "CALCWMA" Or ThisToken = "STDDEV" Or ThisToken = "CALCRSI" Or ThisToken = "CALC%K" Or ThisToken = "CALC%D" Or ThisToken = "CALCSLOW%D" Or ThisToken = "CALCLSQR" Then
                UseIt = True
                Exit For
            End If
        Next

        If UseIt = False Then Exit Sub


        ' Blanked words no longer match a keyword, so arguments already consumed are not processed
        ' again.
        For i = 1 To WordCount
            ThisToken = Words(i)

            If FCVar.Registered Then
                If ThisToken = "STDDEV" Then
                    Call PrecalcSTDDEV(i, FinalToken)
                    Words(i) = "PRECALC"
                    Words(i + 1) = CStr(i)
                    For k = i + 2 To FinalToken
                        Words(k) = ""
                    Next
                End If
            End If

            If FCVar.Registered Then
                If ThisToken = "CALC%K" Or ThisToken = "CALC%D" Or ThisToken = "CALCSLOW%D" Then
                    Call PrecalcStochastic(i, FinalToken, ThisToken)
                    Words(i) = "PRECALC"
                    Words(i + 1) = CStr(i)
                    For k = i + 2 To FinalToken
                        Words(k) = ""
                    Next
                End If
            End If

            If ThisToken = "CALCSMA" Then
                Call PrecalcSMA(i, FinalToken)
                Words(i) = "PRECALC"
                Words(i + 1) = CStr(i)
                For k = i + 2 To FinalToken
                    Words(k) = ""
                Next
            End If
            If ThisToken = "CALCEMA" Then
                Call PrecalcEMA(i, FinalToken)
                Words(i) = "PRECALC"
                Words(i + 1) = CStr(i)
                For k = i + 2 To FinalToken
                    Words(k) = ""
                Next
            End If

            If FCVar.Registered Then
                If ThisToken = "CALCLSQR" Then
                    Call PrecalcLSQR(i, FinalToken)
                    Words(i) = "PRECALC"
                    Words(i + 1) = CStr(i)
                    For k = i + 2 To FinalToken
                        Words(k) = ""
                    Next
                End If
            End If
            If FCVar.Registered Then
                If ThisToken = "CALCRSI" Then
                    Call PrecalcRSI(i, FinalToken)
                    Words(i) = "PRECALC"
                    Words(i + 1) = CStr(i)
                    For k = i + 2 To FinalToken
                        Words(k) = ""
                    Next
                End If
            End If
            If FCVar.Registered Then
                If ThisToken = "CALCWMA" Then
                    Call PrecalcWMA(i, FinalToken)
                    Words(i) = "PRECALC"
                    Words(i + 1) = CStr(i)
                    For k = i + 2 To FinalToken
                        Words(k) = ""
                    Next
                End If
            End If
        Next
        ' Each Precalc routine above moved the current record through the span; the record being
        ' evaluated is set back.
        PriceData.SetCurrentPrice(StartRecord)

        'Remove all redundant entries
        FinalToken = WordCount - 1
        ' Blanks are moved to the end by alternating forward and backward passes, which swap a
        ' blank with the word after or before it until a full round moves nothing. The order of
        ' the words is kept.
        Do
            m = True
            For k = 1 To FinalToken
                If Words(k) = "" And Words(k + 1) <> "" Then
                    Words(k) = Words(k + 1)
                    Words(k + 1) = ""
                    m = False
                End If
            Next
            For k = FinalToken To 2 Step -1
                If Words(k - 1) = "" And Words(k) <> "" Then
                    Words(k - 1) = Words(k)
                    Words(k) = ""
                    m = False
                End If
            Next
            FinalToken = FinalToken - 1

        Loop Until m = True

        ' The count becomes the number of words before the first blank.
        WordCount = 0
        For k = 1 To Words.Length - 1
            If Words(k) = "" Then
                WordCount = k - 1
                Exit Sub
            End If
        Next
        Exit Sub

ErrorTrap:
        Err.Raise(23500, "Evaluate", Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Evaluates the argument expression of the CALCSMA at ArrayIndex on every record of the span,
    ''' rewinding CurrentWord to the keyword each time, then smooths the series with cSMA. Missing
    ''' values are stored as 0, and records outside the span stay 0. FinalToken is set to the period
    ''' word so Precalc knows how far to blank.
    ''' </summary>
    Private Sub PrecalcSMA(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
        On Error GoTo ErrorTrap

        Dim k As Integer
        Dim f As Object
        Dim Period As Integer
        Dim RetDouble() As Double
        Dim FullForceCalcAll As Boolean

        ReDim RetDouble(PriceData.AbsoluteLastRecord)

        FullForceCalcAll = ForceCalcAllLevels
        ' AND/OR must not short-circuit while the series is filled; the previous setting is
        ' restored at the end.
        ForceCalcAllLevels = True

        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            RLevel = 1
            CalcRLevel(RLevel) = True
            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex
            Token = GetToken()
            If Token = "," Then
                sError("CALCSMA syntax must be SMA Value, Period")
            End If
            f = Eval_exp0()
            If f Is Nothing Then
                RetDouble(k) = 0
            Else
                RetDouble(k) = CDbl(f)
            End If
        Next
        ' Token is still the comma that ended the argument on the last record, so the next word is
        ' the period.
        If Token <> "," Then sError("Comma in CALCSMA statement is missing (Syntax is CALCSMA Value, Period)")
        Token = GetToken()

        Period = Val(Token)
        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        ' If cSMA.Calc returns False the element stays Nothing, and PRECALC reads give Nothing.
        If cSMA.Calc(RetDouble, Period, 0) Then
            PrecalcArrays(ArrayIndex) = cSMA.SMA
        End If

        ForceCalcAllLevels = FullForceCalcAll

        Exit Sub

ErrorTrap:
        Err.Raise(23500, "PrecalcSMA", Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Same pass as PrecalcSMA, smoothed with cEMA.
    ''' </summary>
    Private Sub PrecalcEMA(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
        On Error GoTo ErrorTrap

        Dim k As Integer
        Dim f As Object
        Dim Period As Integer
        Dim RetDouble() As Double
        Dim FullForceCalcAll As Boolean

        ReDim RetDouble(PriceData.AbsoluteLastRecord)
        FullForceCalcAll = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            RLevel = 1
            CalcRLevel(RLevel) = True
            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex
            Token = GetToken()
            If Token = "," Then
                sError("CALCEMA syntax must be EMA Value, Period")
            End If
            f = Eval_exp0()
            If f Is Nothing Then
                RetDouble(k) = 0
            Else
                RetDouble(k) = CDbl(f)
            End If
        Next

        If Token <> "," Then sError("Comma in CALCEMA statement is missing (Syntax is CALCEMA Value, Period)")
        Token = GetToken()

        Period = Val(Token)
        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        If cEMA.CalcEma(RetDouble, Period, 0) Then
            PrecalcArrays(ArrayIndex) = cEMA.EMA
        End If

        ForceCalcAllLevels = FullForceCalcAll

        Exit Sub

ErrorTrap:
        Err.Raise(23500, "Evaluate", Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Same pass as PrecalcSMA; the deviation is then computed here for each record from the Period
    ''' values ending at it.
    ''' </summary>
    Private Sub PrecalcSTDDEV(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
        On Error GoTo ErrorTrap

        Dim k As Integer
        Dim f As Object
        Dim Period As Integer
        Dim SDResultArray() As Double
        Dim RetDouble() As Double
        Dim FullForceCalcAll As Boolean

        ReDim RetDouble(PriceData.AbsoluteLastRecord)
        FullForceCalcAll = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            RLevel = 1
            CalcRLevel(RLevel) = True

            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex
            Token = GetToken()
            If Token = "," Then
                sError("STDDEV syntax must be STDDEV Value, Period")
            End If
            f = Eval_exp0()
            If f Is Nothing Then
                RetDouble(k) = 0
            Else
                RetDouble(k) = CDbl(f)
            End If
        Next
        If Token <> "," Then sError("Comma in STDDEV statement is missing (Syntax is STDDEV Value, Period)")
        Token = GetToken()

        Period = Val(Token)
        If Period <= 0 Then
            sError("Period is 0 in StdDev")
        End If

        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        ReDim SDResultArray(PriceData.AbsoluteLastRecord)
        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            'get std dev array
            If k >= Period Then
                ' Records below Period get 0. Example: with period 5, record 7 uses records 3 to
                ' 7.
                SDResultArray(k) = cStdDev.CalcStdDev(RetDouble, k - Period + 1, k)
            Else
                SDResultArray(k) = 0
            End If
        Next
        PrecalcArrays(ArrayIndex) = SDResultArray
        ForceCalcAllLevels = FullForceCalcAll

        Exit Sub

ErrorTrap:
        ' Overflow is logged and skipped.
        If Err.Number = 6 Then 'overflow
            cLog.AddDebug("Overflow in PrecalcSTDDEV")
            Resume Next
        End If

        Err.Raise(23500, "Evaluate", Err.Description)

    End Sub

    ''' <summary>
    ''' Same pass as PrecalcSMA, then RSI from one of two classes chosen by the UseCalculatedRSI
    ''' setting, which defaults to True and so to cRSI_C. Returns True when a series was stored.
    ''' </summary>
    Private Function PrecalcRSI(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer) As Boolean
        PrecalcRSI = False
        On Error GoTo ErrorTrap

        Dim k As Integer
        Dim f As Object
        Dim Period As Integer
        Dim RetDouble() As Double
        Dim FullForceCalcAll As Boolean

        Dim okToProceed As Boolean = cSettings.sGet("UseCalculatedRSI", True)

        ReDim RetDouble(PriceData.AbsoluteLastRecord)
        FullForceCalcAll = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            RLevel = 1
            CalcRLevel(RLevel) = True

            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex
            Token = GetToken()
            If Token = "," Then
                sError("CALCRSI syntax must be CALCRSI Value, Period")
            End If
            f = Eval_exp0()
            If f Is Nothing Then
                RetDouble(k) = 0
            Else
                RetDouble(k) = CDbl(f)
            End If
        Next
        If Token <> "," Then sError("Comma in CALCRSI statement is missing (Syntax is CALCRSI Value, Period)")
        Token = GetToken()

        Period = Val(Token)
        If Period <= 0 Then
            sError("Period is 0 in CalcRSI")
        End If

        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        If okToProceed Then
            If cRSI_C.CalcRSI(RetDouble, Period, 1, PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan) Then
                PrecalcArrays(ArrayIndex) = cRSI_C.RSI
                PrecalcRSI = True
            End If
        Else
            If cRSI_A.CalcRSI(RetDouble, Period, 1, PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan) Then
                PrecalcArrays(ArrayIndex) = cRSI_A.RSI
                PrecalcRSI = True
            End If
        End If

        If Not PrecalcRSI Then
            'there must have not been enough iterations on the cRSI_C instance yet.
            PrecalcArrays(ArrayIndex) = Nothing
        End If

        ForceCalcAllLevels = FullForceCalcAll

        Exit Function

ErrorTrap:
        If Err.Number = 6 Then 'overflow
            cLog.AddDebug("Overflow in PrecalcRSI")
            Resume Next
        End If
        Err.Raise(23500, "Evaluate", Err.Description)


    End Function

    ''' <summary>
    ''' Same pass as PrecalcSMA, then least squares over the span with cLSQR; a failed calculation
    ''' stores Nothing.
    ''' </summary>
    Private Function PrecalcLSQR(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer) As Boolean
        On Error GoTo ErrorTrap

        Dim k As Integer
        Dim f As Object
        Dim Period As Integer
        Dim RetDouble() As Double
        Dim FullForceCalcAll As Boolean

        PrecalcLSQR = False

        ReDim RetDouble(PriceData.AbsoluteLastRecord)
        FullForceCalcAll = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            RLevel = 1
            CalcRLevel(RLevel) = True
            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex
            Token = GetToken()
            If Token = "," Then
                sError("CALCLSQR syntax must be CALCLSQR Value, Period")
            End If
            f = Eval_exp0()
            If f Is Nothing Then
                RetDouble(k) = 0
            Else
                RetDouble(k) = CDbl(f)

            End If
        Next
        If Token <> "," Then sError("Comma in CALCLSQR statement is missing (Syntax is CALCLSQR Value, Period)")
        Token = GetToken()

        Period = Val(Token)
        If Period <= 0 Then
            sError("Period is 0 in CalcLSQR")
        End If

        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        If cLSQR.Calc(RetDouble, Period, PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan) Then
            PrecalcArrays(ArrayIndex) = cLSQR.LSQR
            PrecalcLSQR = True
        Else
            PrecalcArrays(ArrayIndex) = Nothing
            PrecalcLSQR = False
        End If

        ForceCalcAllLevels = FullForceCalcAll

        Exit Function

ErrorTrap:
        If Err.Number = 6 Then 'overflow
            cLog.AddDebug("Overflow in PrecalcLSQR")
            Resume Next
        End If
        Err.Raise(23500, "Evaluate", Err.Description)


    End Function

    ''' <summary>
    ''' CALC%K, CALC%D and CALCSLOW%D take three numeric words and no expression: the stochastic
    ''' period, the fast period and the slow period, each above 0, e.g. CALC%K 14 , 3 , 3. The
    ''' series comes from the High, Low and Close arrays. The keyword picks which one is stored, and
    ''' any keyword other than the first two gets the slow %D.
    ''' </summary>
    Private Sub PrecalcStochastic(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer, ByVal ThisOne As String)
        On Error GoTo ErrorTrap

        Dim AvgPeriod As Integer
        Dim FastPeriod As Integer
        Dim SlowPeriod As Integer

        CurrentWord = ArrayIndex
        Token = GetToken()

        AvgPeriod = Val(Token)
        If AvgPeriod <= 0 Then
            sError("Stochastic Period is 0 in Calc%K")
        End If
        Token = GetToken()
        If Token <> "," Then sError("Comma in " & ThisOne & " statement is missing (Syntax is " & ThisOne & " Stochastic Period, Fast Period, Slow Period)")
        Token = GetToken()

        FastPeriod = Val(Token)
        If FastPeriod <= 0 Then
            sError("Fast Period is 0 in " & ThisOne)
        End If
        Token = GetToken()
        If Token <> "," Then sError("Comma in " & ThisOne & " statement is missing (Syntax is " & ThisOne & " Stochastic Period, Fast Period, Slow Period)")
        Token = GetToken()

        SlowPeriod = Val(Token)
        If SlowPeriod <= 0 Then
            sError("Slow Period is 0 in " & ThisOne)
        End If

        ' FinalToken is the last period word, so Precalc blanks all five argument words.
        FinalToken = CurrentWord

        PriceData.LongestPeriod = cMath.SetToMax(PriceData.LongestPeriod, AvgPeriod, SlowPeriod, FastPeriod)

        Dim bHigh() As Double = PriceData.High
        Dim bLow() As Double = PriceData.Low
        Dim bClose() As Double = PriceData.Close

        If cSTO.Calc(bHigh, bLow, bClose, AvgPeriod, FastPeriod, SlowPeriod, PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan) Then
            If ThisOne = "CALC%K" Then
                PrecalcArrays(ArrayIndex) = cSTO.PercentK
            ElseIf ThisOne = "CALC%D" Then
                PrecalcArrays(ArrayIndex) = cSTO.PercentD
            Else
                PrecalcArrays(ArrayIndex) = cSTO.PercentDSlow
            End If
        End If

        Exit Sub

ErrorTrap:
        If Err.Number = 6 Then 'overflow
            cLog.AddDebug("Overflow in PrecalcLSQR")
            Resume Next
        End If

        Err.Raise(23500, "Evaluate", Err.Description)


    End Sub


    Private Sub ReplaceWithFiles(ByRef FormulaString As String)
        On Error GoTo ErrorTrap

        Dim i As Integer
        Dim j As Integer
        Dim WithIt As String
        Dim ReplaceWhichString As String
        Dim RemainingFormula As String
        Dim WhichUDIFile As String

        If InStr(FormulaString, "@") = 0 Then Exit Sub

        'filenames are enclosed in special symbols eg @coolio@ and when they are found, must be replaced
        'with a space delimited version of the file itself.  The file must be in the pattern path.
        'The user may use the same file many times, but an infinite replacement loop is prevented by keeping
        'track of how far through the formula text the processing is at.
        WithIt = ""
        ReplaceWhichString = ""
        WhichUDIFile = ""
        RemainingFormula = ""
        i = 0
        j = 0
        RemainingFormula = FormulaString
        ' i and j search the unchanged FormulaString while replacements go into RemainingFormula,
        ' so inserted text never moves the search. Each search starts after the closing @ of the
        ' last pair: @X@ AND @Y@ finds positions 1 to 3, then 9 to 11. The loop ends once no
        ' complete @...@ pair remains.
        Do
            i = InStr(j + 1, FormulaString, "@")
            If i > 0 Then
                j = InStr(i + 1, FormulaString, "@")
            End If
            If (i > 0) And (j > 0) Then
                WithIt = Mid(FormulaString, i + 1, j - i - 1)
                ReplaceWhichString = "@" & WithIt & "@"
                cFile.CleanString(WithIt)
                If WithIt <> "" Then
                    ' A missing file, or a name that cleans to nothing, leaves the @name@ text in
                    ' place. Line breaks in the file become spaces, and repeated spaces are
                    ' collapsed.
                    If cFile.FileExists(IO.Path.Combine(FCVar.UDI_PATH, WithIt & ".txt")) Then
                        cFile.LoadTextFile(IO.Path.Combine(FCVar.UDI_PATH, WithIt & ".txt"), WhichUDIFile, False)
                        WhichUDIFile = Replace(WhichUDIFile, vbCr, " ")
                        WhichUDIFile = Replace(WhichUDIFile, vbLf, " ")
                        Do Until InStr(WhichUDIFile, "  ") = 0
                            WhichUDIFile = Replace(WhichUDIFile, "  ", " ")
                        Loop
                        WhichUDIFile = Trim(WhichUDIFile)
                        RemainingFormula = Replace(RemainingFormula, ReplaceWhichString, WhichUDIFile)
                    End If
                End If
            End If
        Loop Until (i = 0) Or (j = 0)

        FormulaString = RemainingFormula
        Exit Sub
ErrorTrap:
        ' Any error is skipped and processing continues.
        Resume Next
    End Sub

    ''' <summary>
    ''' Same pass as PrecalcSMA, weighted by cWMA from the first record of the span, with the series
    ''' taken from its Value1.
    ''' </summary>
    Private Sub PrecalcWMA(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
        On Error GoTo ErrorTrap

        Dim k As Integer
        Dim f As Object
        Dim Period As Integer
        Dim RetDouble() As Double

        Dim FullForceCalcAll As Boolean

        ReDim RetDouble(PriceData.AbsoluteLastRecord)
        FullForceCalcAll = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan

            RLevel = 1
            CalcRLevel(RLevel) = True

            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex
            Token = GetToken()
            If Token = "," Then
                sError("CALCWMA syntax must be WMA Value, Period")
            End If
            f = Eval_exp0()
            If f Is Nothing Then
                RetDouble(k) = 0
            Else
                RetDouble(k) = CDbl(f)
            End If
        Next
        If Token <> "," Then sError("Comma in CALCWMA statement is missing (Syntax is CALCWMA Value, Period)")
        Token = GetToken()

        Period = Val(Token)
        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        If cWMA.Calc(RetDouble, Period, PriceData.FirstRecordInSpan) Then
            PrecalcArrays(ArrayIndex) = cWMA.Value1
        End If

        ForceCalcAllLevels = FullForceCalcAll

        Exit Sub

ErrorTrap:
        Err.Raise(23500, "Evaluate", Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Returns the text of a Vn: definition from the normalised formula, up to the next ;. Example:
    ''' for V1: CLOSE * 2; V1 &gt; OPEN, index 1 gives CLOSE * 2. No match, or no ; after the match,
    ''' gives an empty string.
    ''' </summary>
    Public Function ExtractVFormula(ByVal Index As Integer) As String
        'if we've just parsed a vformula, then extract it from the human-readable (parsed) formula text.
        Dim PosBegin As Integer
        Dim PosEnd As Integer
        Dim RealText As String

        ExtractVFormula = ""
        PosBegin = InStr(1, mvarFormulaParsed, "V" & Index & ":", CompareMethod.Text)
        PosEnd = InStr(PosBegin + 1, mvarFormulaParsed, ";")
        If PosBegin > 0 And PosEnd > 0 Then
            RealText = Mid(mvarFormulaParsed, PosBegin, PosEnd - PosBegin)
            ExtractVFormula = Trim(Mid(RealText, InStr(RealText, ":") + 1))
        End If
    End Function

End Class
