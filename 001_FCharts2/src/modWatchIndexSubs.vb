' For registered users, fills index title and code slots 1–10 from settings with numbered
' defaults; slot 0's title is fixed. Errors show a help page.
Imports LibLorbetoWin.Globals

Public Module modWatchIndexSubs
  Public Sub LoadIndexTitles()
  'Index titles from settings file to global array
    On Error GoTo errorhandler
    If Registered Then
    Dim nCount As Integer
    IndexTitle(0) = "Not Defined"
    For nCount = 1 To 10
      ' An unset slot 3, for example, falls back to "Index 3" and "IDX3".
      IndexTitle(nCount) = cSettings.sGet("IndexTitle" & CStr(nCount), "Index " & CStr(nCount))
      IndexCode(nCount) = cSettings.sGet("IndexCode" & CStr(nCount), "IDX" & CStr(nCount))
    Next
    End If
    Exit Sub
errorhandler:
    cShowError.ShowErrObj(Err, Reflection.MethodInfo.GetCurrentMethod(), "index.htm")
    Resume Next
  End Sub

End Module
