' Maps one formula word to the name the formula code uses for it. The word is upper-cased before
' matching, so aliases match in any case, and each pair such as "C" and "CLOSE" gives the same
' target. A word with no entry comes back exactly as given, original casing included, so callers
' can pass every token through.
Imports LibLorbetoWin.Globals.modGlobals
Public Module modTranslate

    ' Function used for translating one word at a time
    ' Virtually All Variables are capitalised with Underscores
    ' between words
    ' Case sensitive functions have the FIRST letter capitalised: 
    ' Close converts to ClosePrice
    ' MA is left as MA

 Public Function Translate(ByVal WordToTranslate As String) As String

  'http://msdn.microsoft.com/library/default.asp?
  'url=/library/en-us/vbcon98/html/vbconCorrectingRuntimeErrors.asp
    
  On Error GoTo Handler

      ' Upper-casing makes the match case-insensitive: "c", "Close" and "CLOSE" all give
      ' "CLOSEPRICE".
      Select Case UCase$(WordToTranslate)

          Case "OPEN", "O" : Translate = "OPENPRICE"
          Case "HIGH", "H" : Translate = "HIGHPRICE"
          Case "LOW", "L" : Translate = "LOWPRICE"
          Case "CLOSE", "C" : Translate = "CLOSEPRICE"
          Case "OI", "OPEN_INTEREST" : Translate = "OPENINTEREST"
          Case "VOL", "V" : Translate = "VOLUME"
          Case "PREV", "P" : Translate = "PREVIOUS"
          Case "DATE", "D" : Translate = "DATEOFTRADE"
          Case "EMA" : Translate = "CALCEMA"
          Case "SMA" : Translate = "CALCSMA"
          Case "RSI" : Translate = "RSI1"
          Case "MOM" : Translate = "MOM1"
          Case "MOMENTUM" : Translate = "MOM1"
          ' The only target that comes back in mixed case instead of upper case.
          Case "TYPICAL", "TYP" : Translate = "Typical"
          Case "MEDIAN" : Translate = "MEDIANPRICE"
          ' Symbol words must match whole, so "+DI" becomes "PDISUM" while a bare "DI" falls
          ' through unchanged.
          Case "+DI" : Translate = "PDISUM"
          Case "-DI" : Translate = "MDISUM"
          Case "%D" : Translate = "PERCENTD"
          Case "%K" : Translate = "PERCENTK"
          Case "%R" : Translate = "PERCENTR"
          Case "%RR" : Translate = "PERCENTRR"
          Case "-BAND" : Translate = "NBAND"
          Case "+BAND" : Translate = "PBAND"
          Case "SLOW%K" : Translate = "PERCENTKSLOW"
          Case "SLOW%D" : Translate = "PERCENTDSLOW"
          Case "MATS" : Translate = "MATOPSHADOW"
          Case "MABS" : Translate = "MABOTTOMSHADOW"
          Case "RANGE", "R" : Translate = "CANDLERANGE"
          ' Numbered MA words become EMA1 to EMA3; a plain MA has no entry here and stays MA.
          Case "MA1" : Translate = "EMA1"
          Case "MA2" : Translate = "EMA2"
          Case "MA3" : Translate = "EMA3"
          Case "LASTDATE" : Translate = "LATESTDATE"
          ' Returns a number instead of a name; CStr formats it with the current culture's decimal
          ' separator.
          Case "PI" : Translate = CStr(Math.PI)

          ' The trailing digit of each SINCECOND word becomes the bracketed index, so
          ' HIGHESTCLOSESINCECOND1 gives HIGHEST_CLOSE[C1]. Only conditions 1 to 4 have entries,
          ' so a SINCECOND5 word is returned unchanged.
          Case "HIGHESTCLOSESINCECOND1" : Translate = "HIGHEST_CLOSE[C1]"
          Case "HIGHESTHIGHSINCECOND1" : Translate = "HIGHEST_HIGH[C1]"
          Case "LOWESTLOWSINCECOND1" : Translate = "LOWEST_LOW[C1]"
          Case "LOWESTCLOSESINCECOND1" : Translate = "LOWEST_CLOSE[C1]"

          Case "HIGHESTCLOSESINCECOND2" : Translate = "HIGHEST_CLOSE[C2]"
          Case "HIGHESTHIGHSINCECOND2" : Translate = "HIGHEST_HIGH[C2]"
          Case "LOWESTLOWSINCECOND2" : Translate = "LOWEST_LOW[C2]"
          Case "LOWESTCLOSESINCECOND2" : Translate = "LOWEST_CLOSE[C2]"

          Case "HIGHESTCLOSESINCECOND3" : Translate = "HIGHEST_CLOSE[C3]"
          Case "HIGHESTHIGHSINCECOND3" : Translate = "HIGHEST_HIGH[C3]"
          Case "LOWESTLOWSINCECOND3" : Translate = "LOWEST_LOW[C3]"
          Case "LOWESTCLOSESINCECOND3" : Translate = "LOWEST_CLOSE[C3]"

          Case "HIGHESTCLOSESINCECOND4" : Translate = "HIGHEST_CLOSE[C4]"
          Case "HIGHESTHIGHSINCECOND4" : Translate = "HIGHEST_HIGH[C4]"
          Case "LOWESTLOWSINCECOND4" : Translate = "LOWEST_LOW[C4]"
          Case "LOWESTCLOSESINCECOND4" : Translate = "LOWEST_CLOSE[C4]"


          ' Unknown words keep their original text, not the upper-cased form used for matching.
          Case Else : Translate = WordToTranslate
      End Select

exit_function:
   Exit Function

' The error is logged and Resume Next carries on, so the function returns whatever value was
' assigned before the fault.
Handler:
   cLog.AddAction(Err.Description, _
      System.Reflection.MethodBase.GetCurrentMethod)
  Resume Next
  
  End Function
End Module
