' Shared watchlist and index collections, plus twelve-slot index title and code arrays (indexes 0
' to 11).
Imports LibLorbeto.SJText
Public Module modGlobalsWatchlist
  Public cWLs As New clsWatchListItems
  Public cIDXs As New clsIndexItems
  Public IndexTitle(11) As String
  Public IndexCode(11) As String
End Module
