Public Module modTestFormula

    'Used when creating new formulas, just checks the formula
    'will parse acceptably. No output, just an error if
    'invalid formula

    Public Sub TestFormula(ByVal Formula As String)

 On Error GoTo Handler

    Dim PData As clsPriceData
    Dim cP As clsParser

    ' An empty formula returns without raising, so callers treat it as acceptable.
    If Formula = "" Then Exit Sub

    PData = New clsPriceData
    cP = New clsParser("Test Formula")
    cP.SetFormula(Formula)
    cP.ForceCalc(True)
    cP.Evaluate(PData, PData.AbsoluteLastRecord)
    PData = Nothing
    Exit Sub

Handler:
   ' Error 23500 is re-raised by number alone; other errors keep their description.
   If Err.Number = 23500 Then
      Err.Raise(23500)
   Else
      Err.Raise(Err.Number, , Err.Description)
   End If

End Sub
End Module
