''' <summary>
''' Values mix full file names and bare topic names; keep each in the form its caller expects.
''' </summary>
Public Module FCHelpConst
  ''' <summary>
  ''' Public Const values are copied into each calling assembly when it compiles, so changing a
  ''' value here affects other assemblies only after they are rebuilt.
  ''' </summary>
  Public Const FCH_CONTENTS As String = "Index.html"
  Public Const FCH_INTRADAY As String = "html"
  Public Const FCH_MAINWINDOW As String = "MainScreen.html"
  Public Const FCH_SCANNER As String = "html"
  Public Const FCH_DOWNLOADER As String = "html"
  ''' <summary>
  ''' From this constant to the end of the module, every value is a bare topic name with no
  ''' extension.
  ''' </summary>
  Public Const FCH_IMPORTING As String = "Importing"
  Public Const FCH_WATCHLISTS As String = "Watchlists"
  Public Const FCH_ZOOMWINDOW As String = "ZoomWindow"
  Public Const FCH_COMMONPROBS As String = "CommonProbs"
  Public Const FCH_INDEXES As String = "Indexes"
  Public Const FCH_INDEXUSING As String = "IndexUsing"
  Public Const FCH_VARIABLES As String = "Variables"
  Public Const FCH_PROGGUIDE As String = "ProgGuide"
  Public Const FCH_SETTINGS As String = "Settings"
  Public Const FCH_EDITCOMPANY As String = "EditCo"
  Public Const FCH_UDI As String = "UDI"
  Public Const FCH_TRADETESTER As String = "TradeTester"
  ''' <summary>
  ''' This value is spelled all in lower case, unlike the other topic names, so copy it unchanged
  ''' rather than normalising its case.
  ''' </summary>
  Public Const FCH_LISTVIEW As String = "listview"
  Public Const FCH_KEYBOARD As String = "Keyboard"
  Public Const FCH_BACKFILL As String = "Backfill"
End Module
