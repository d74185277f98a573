''' <summary>
''' Holds one shared reference to an intraday form that any module can reach.
''' </summary>
Public Module modGlobalIntraday
  Public IForm As frmIntraday
End Module
