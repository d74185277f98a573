' Shared program-wide state for the charting application: registration fields, two clsCompanies
' collections each paired with a clsCXML store, settings objects, data and output path strings,
' and the option lists used for chart spans and bar frequencies. Only some strings are initialised
' to empty here; the path and file strings without an initializer start as Nothing until assigned.
Imports System.Windows.Forms

Public Module FCVar
    Public RegName As String = ""
    Public RegSerial As String = ""
    Public Registered As Boolean = False
    Public NewRegMode As Boolean = False
    Public cCo As New clsCompanies
    Public CoDB As New clsCXML
    ''' <summary>
    ''' This second clsCompanies and clsCXML pair is separate from cCo and CoDB, so the two
    ''' collections keep independent state.
    ''' </summary>
    Public cSec As New clsCompanies
    Public CSecDB As New clsCXML

    Public APPLICATION_DATA_FOLDER As String = ""
    Public DATAPATH As String = ""
    Public AUTOBACKUPFOLDER As String = ""
    Public cProgramSettings As New LibLorbeto.clsSettings
    ''' <summary>
    ''' Module fields initialise in declaration order, so cProgramSettings must stay above this
    ''' line; otherwise the wrapper would be constructed with Nothing.
    ''' </summary>
    Public cProgramSettingsW As New LibLorbetoWin.clsSettingsWin(cProgramSettings)
    ' Data
    Public AsxCodeFile As String
    Public AsxCodeCompanyDict As New LibLorbeto.clsDictionary
    Public AsxCodeCategoryDict As New LibLorbeto.clsDictionary
    Public XML_COMPANY_FILENAME As String
    Public XML_SECTORS_FILENAME As String

    Public DB_SETTINGS_FILEWITHPATH As String
    Public SCAN_RESULT_FILE As String
    Public FORMULA_DB_FILE As String
    Public WATCHLIST_FILE As String
    Public UDI_DB_FILE As String
    Public FORMULA_PATH As String
    Public SCAN_RESULTS_PATH As String
    Public UDI_PATH As String
    Public TEMP_DATA_PATH As String
    Public LAYOUT_PATH As String
    Public EOD_PRICE_PATH As String
    Public INTRADAY_PRICE_PATH As String

    Public MSDATAPATH As String
    Public OUTPUT_PATH As String

    Public SETTINGS_FILE_WITH_PATH As String
    Public CurrentSettingsFile As String

    Public NEWS_PATH_AND_FILE As String = ""

    Public NEW_TICKER_FOLDER As String
    Public NEW_TICKER_FILE As String

    Public ShowPriceAtMouse As Boolean

    ''' <summary>
    ''' Split on commas gives twelve string entries, from "3" to "60". They are kept as text, not
    ''' numbers.
    ''' </summary>
    Public DefaultMMAPeriods() As String = Split("3,5,8,10,12,15,30,35,40,45,50,60", ",")

    Public SpanNames() = {"1 Month", "2 Months", "3 Months", "4 Months", "5 Months", "6 Months", "9 Months", "10 Months", "1 Year", "18 Months", "2 Years", "3 Years", "5 Years", "7 Years", "10 Years", "All Data"}
    Public IntraDaySpanNames() = {"One Day", "Two Days", "Three Days", "One Week", "50 Prices", "100 Prices", "250 Prices", "500 Prices", "750 Prices", "1200 Prices", "All Data"}
    ''' <summary>
    ''' Index 0 switches mode rather than naming a frequency, so the bar frequencies start at index
    ''' 1. IntradayFreqNames follows the same layout.
    ''' </summary>
    Public FreqNames() = {"Switch to Intraday", "Daily Bars", "Weekly Bars", "Monthly Bars", "Yearly Bars"}
    Public IntradayFreqNames() = {"Switch to EOD", "1 Minute Bars", "2 Minute Bars", "3 Minute Bars", "5 Minute Bars", "10 Minute Bars", "15 Minute Bars", "30 Minute Bars", "1 Hour Bars", "2 Hour Bars", "12 Hour Bars", "Raw Data"}

End Module
