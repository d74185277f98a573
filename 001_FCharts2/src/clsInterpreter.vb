' Wraps two clsParser objects, one for an entry formula and one for an exit formula, so callers
' can treat them as a single trading rule. The constructor names each parser from the description
' plus " Entry" or " Exit". Reset, forced-calculation and search calls go to both parsers, while
' EntryTrue and ExitTrue each evaluate only their own parser against a price series at a given
' index. Where both parsers are searched, the entry parser is checked first.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsInterpreter
    Private cEntryParser As clsParser
    Private cExitParser As clsParser
    Public MyName As String
    Public Sub New(ByVal Description As String)
        MyName = Description
        cEntryParser = New clsParser(Me.MyName & " Entry")
        cExitParser = New clsParser(Me.MyName & " Exit")
    End Sub

    Public Sub ResetVariables()
        cEntryParser.ResetVariables()
        cExitParser.ResetVariables()
    End Sub

    Public Sub ForceCalc(ByVal ForceOrNot As Boolean)
        Try
            cEntryParser.ForceCalc(ForceOrNot)
            cExitParser.ForceCalc(ForceOrNot)
        Catch ex As Exception
            ' Errors here are logged, not raised, so a failure in the entry parser means the exit
            ' parser's ForceCalc is never reached.
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Public Function FormulaeContain(ByVal WordToCheck As String) As Boolean
        FormulaeContain = False
        Try
            ' The exit formula is searched only when the entry formula lacks the word; any
            ' exception is logged and the result stays False.
            If cEntryParser.Contains(WordToCheck) Then
                FormulaeContain = True
            ElseIf cExitParser.Contains(WordToCheck) Then
                FormulaeContain = True
            End If
        Catch ex As Exception
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function

    Public ReadOnly Property EntryFormula() As String
        Get
            EntryFormula = cEntryParser.FormulaUnparsed
        End Get
    End Property

    Public Sub SetEntryFormula(NewFormula As String)
        cEntryParser.SetFormula(NewFormula)
    End Sub

    Public ReadOnly Property ExitFormula() As String
        Get
            ExitFormula = cExitParser.FormulaUnparsed
        End Get
    End Property

    Public Sub SetExitFormula(NewFormula As String)
        cExitParser.SetFormula(NewFormula)
    End Sub

    Public Sub TestIt(ByRef PriceData As clsPriceData)
        Try
            ' Forcing calculation and clearing variables before evaluating the last record gives a
            ' full trial run of the entry formula; forcing is switched off again only if
            ' evaluation succeeds.
            cEntryParser.ForceCalc(True)
            cEntryParser.ResetVariables()
            cEntryParser.Evaluate(PriceData, PriceData.AbsoluteLastRecord)
            cEntryParser.ForceCalc(False)
        Catch ex As Exception
            ' Re-raises with the original number and description but an empty source, so callers
            ' get the parser's error instead of a log entry.
            Err.Raise(Err.Number, "", Err.Description)
        End Try
    End Sub

    Public Function EntryTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            EntryTrue = False
            ' With one record or none loaded, the formula is never evaluated; for example,
            ' Numberloaded = 1 returns False for any PriceIndex.
            If PriceData.Numberloaded > 1 Then
                EntryTrue = cEntryParser.Evaluate(PriceData, PriceIndex)
            End If
        Catch ex As Exception
            Err.Raise(Err.Number, "", Err.Description)
        End Try
    End Function

    Public Function ExitTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            ExitTrue = False
            If PriceData.Numberloaded > 1 Then
                ExitTrue = cExitParser.Evaluate(PriceData, PriceIndex)
            End If
        Catch ex As Exception
            Err.Raise(Err.Number, "", Err.Description)
        End Try
    End Function

    Public Function ExtractVFormula(ByVal Index As Integer) As String
        ExtractVFormula = ""
        Try
            Dim strResult As String
            strResult = cEntryParser.ExtractVFormula(Index)
            ' An empty string from the entry parser counts as no match, so the exit parser is
            ' tried with the same index; if both return "", the result is "".
            If strResult = "" Then
                strResult = cExitParser.ExtractVFormula(Index)
            End If
            ExtractVFormula = strResult
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function

End Class
