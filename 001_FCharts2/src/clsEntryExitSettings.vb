''' <summary>
''' Plain holder of a ticker and option flags with no logic of its own. Every field starts as
''' Nothing or False.
''' </summary>
Public Class clsEntryExitSettings

    Public Ticker As String

    Public MarketScan As Boolean
    Public ShowGainUsingTypical As Boolean ' default = typical price, not close
    Public ShowGainUsingClose As Boolean 'default
    Public LastBarOnly As Boolean
    Public Alternating As Boolean
    Public EntryOnly As Boolean
    Public Logeverything As Boolean
    Public ShortTrading As Boolean

    Public Sub New()

    End Sub

End Class
