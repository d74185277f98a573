Imports LibLorbetoWin.Globals.modGlobals
''' <summary>
''' Friend limits these members to this assembly even where they are declared Public.
''' </summary>
Friend Module modVar

  Public cShowError As _
            New LibLorbetoWin.clsShowError

  ' Startup Sub Read flag for Customised Bourse Name
  ' May have to revert to a Global Constant (which can't
  ' Store say 40 character filenames (13 chars on 16 bit)
  Friend BourseName As String = ""
  
  Public RunOnExit As String
  'This is the name of the exe to run on exit

  Public TrialVersion As Boolean
  ''' <summary>
  ''' These flags start False, and the numeric options start at 0, until assigned elsewhere.
  ''' </summary>
  Public WaitForMKTImport As Boolean

  Public NoDaoRuntimes As Boolean
  Public SimVersion As Boolean

  Public BodhiDB As Boolean
  'True if DB server rather than file based

  Public STARTUPOK As Boolean
  'Specifies whether to start the program without displaying
  'the FC warning dialog

  Public ImportPath, UserDBPath As String
  'Directories

  Public MultiPriceTables As Boolean
  'Named against the new single table version.
  'Just selects first criteria as available table
  'if False. Might go...

  Public TrendlineThickness As Integer

  Public DebugLogging As Boolean

  ''' <summary>
  ''' Holds the default Date value until assigned.
  ''' </summary>
  Public Expiry As Date


  Public OutputAll As Boolean
  Public DisplayOutput As Integer

  'Options
  Public ShowToolTips As Boolean
  Public ScreenDrawWidth, PrinterDrawWidth As Integer

  Public CBLPeriods As Integer

End Module
