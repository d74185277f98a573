Option Strict Off
Option Explicit On

Public Class clsTTSettings
    Public Scan1and2 As Boolean
    Public Scan3and4 As Boolean
    Public Short1and2 As Boolean
    Public Short3and4 As Boolean
    Public ScanSpecificTicker As Boolean
    ''' <summary>
    ''' Starts empty, not Nothing, as do both custom formula strings.
    ''' </summary>
    Public SpecificTicker As String = ""
    Public ScanByWatch As Boolean
    Public WatchIDToScan As Integer
    Public StartDate As Date
    Public EndDate As Date
    Public ReuseProceeds As Boolean 'trading double or half amounts as proceeds from half or double
    ''' <summary>
    ''' Four empty slots exist from construction, so indexes 0 to 3 are valid without ReDim.
    ''' </summary>
    Public Formula() As String = {"", "", "", ""} 'formulas used in reversal checks; formula(0) is profit formula
    Public Frequency As eFrequency 'Daily/Weekly/Monthly for scanning
    Public UseWhichEntry As ePrice
    Public UseWhichExit As ePrice
    Public CustomEntryFormula As String = ""
    Public CustomExitFormula As String = ""
    Public AlternatePairs As Boolean
End Class
