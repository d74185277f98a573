''' <summary>
''' Holds the limits each imported row is checked against (ticker length, a date window fixed at
''' creation) and the replace rules.
''' </summary>
Public Class clsImporterSettings
    Public MinTickerLen As Integer = 1
    Public MaxTickerLen As Integer = 99
    Public ReplaceExisting As Boolean = False
    Public NoOlderThan As Date = Date.FromOADate(0)
    Public NoNewerThan As Date = Date.Now.AddDays(30)
    Public ExistingTickersOnly As Boolean
    Public ForceReplaceEarlier As Boolean
End Class
