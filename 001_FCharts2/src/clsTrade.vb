Option Strict Off
Option Explicit On

''' <summary>
''' Public fields with no checks. A new instance holds zeros, Nothing for Ticker and the minimum
''' date.
''' </summary>
Friend Class clsTrade

	' purpose of this clsTrade is to store trading
	' information for the closing high and low
	' amounts. It will be stored an a date
	' by date based, and will be stored as a
	' collection. The collection is destroyed
	' on a ticker by ticker basis.

	Public Volume As Double    ' quantity traded in that period
	Public Price As Double
	Public Ticker As String
	Public dDate As Date
	Public LowPrice As Double
	Public HighPrice As Double
	Public OpenPrice As Double

End Class
