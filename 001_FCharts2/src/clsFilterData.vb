''' <summary>
''' Cleans raw delimited text into comma-separated, single-spaced lines, and maps column headers
''' onto fixed field names. FilterData works in order. It removes double quotes, and turns tabs into
''' commas only when the text has no commas. It then turns line feeds into carriage returns and
''' collapses repeated returns, and finally removes commas inside known names and collapses double
''' spaces. Translate works on one header at a time and is independent of FilterData, as the class
''' holds no state.
''' </summary>
Public Class clsFilterData
	Public Function FilterData(ByVal DataToFilter As String) As String

		DataToFilter = Replace(DataToFilter, Chr(34), "")
		If (InStr(DataToFilter, ",") = 0 And InStr(DataToFilter, Chr(9)) > 0) Then
			DataToFilter = Replace(DataToFilter, Chr(9), ",")
		End If
		DataToFilter = Replace(DataToFilter, Chr(10), Chr(13))
		' CR LF pairs have become CR CR by this point, so this loop leaves one CR per line break
		' and drops blank lines; e.g. "a" CR LF CR LF "b" ends as "a" CR "b".
		Do While InStr(DataToFilter, Chr(13) & Chr(13)) > 0
			DataToFilter = Replace(DataToFilter, Chr(13) & Chr(13), Chr(13))
		Loop

		' Commas inside these known names would otherwise split one field into two; these matches
		' ignore case.
		DataToFilter = Replace(DataToFilter, ", INC.", " INC.", , , vbTextCompare)
		DataToFilter = Replace(DataToFilter, ", INC,CBR,", " INC,CBR,", , , vbTextCompare)
		DataToFilter = Replace(DataToFilter, ", INC,", " INC,", , , vbTextCompare)
		DataToFilter = Replace(DataToFilter, "LIMITED,CMBS SERIES", "LIMITED - CMBS SERIES", , , vbTextCompare)
		DataToFilter = Replace(DataToFilter, "Pharmaceuticals, Biotechnology", "Pharmaceuticals Biotechnology", , , vbTextCompare)
		DataToFilter = Replace(DataToFilter, "&amp;", "&")

		Do While InStr(DataToFilter, Chr(32) & Chr(32)) <> 0
			DataToFilter = Replace(DataToFilter, Chr(32) & Chr(32), Chr(32))
		Loop

		Return DataToFilter

	End Function
	Public Function Translate(ByVal Header As String) As String
		Header = Replace(Header, "<", "")
		Header = Replace(Header, ">", "")

		' Each header is compared exactly against these strings; a header that matches none comes
		' back with only its angle brackets removed.
		Select Case Header
			Case "ASX", "STOCKCODE", "SYMBOL", "INSTRUMENT", "ASX CODE", "ASX/H", "ASXCODE", "SC_CODE"
				Header = "TICKER"
			Case "NAME", "DESCRIPTION", "COMPANY NAME", "COMPANYNAME", "SC_NAME"
				Header = "TITLE"
			Case "DIVIDENDAMOUNT", "DIVPS", "DIVIDEND AMOUNT", "AMOUNT (CENTS)"
				Header = "DIVIDEND"
			Case "DIVIDEND YIELD", "DIVYIELD", "DIV. YIELD", "DIV. YIELD AFTER TAX"
				Header = "YIELD"
			Case "EPS", "EARNPS", "EARNINGS PER SHARE", "CURRENT EPS"
				Header = "EARNINGS"
			Case "GICSCODE"
				Header = "SECTOR"
			Case "RETURN ON EQUITY"
				Header = "ROE"
			Case "GICSINDGROUP", "GICS INDUSTRY GROUP"
				Header = "SECTORTITLE"
			Case "P/E RATIO", "PERATIO"
				Header = "PE"
			Case "NUMBER", "TOTAL CLASS ISSUE", "SHARES OUTSTANDING"
				Header = "ISSUEDSHARES"
			Case "DEBT/EQUITY", "DEBT/EQUITY RATIO (INDUSTRIALS)"
				Header = "DEBTEQUITY"
			Case "LAST/NTA"
				Header = "LASTNTA"
			Case "DIVIDENDEXDATE", "EX DIVIDEND DATE", "DIVIDENDDATEEX", "FINAL EX DIV. DATE", "EX DATE"
				Header = "EXDIVDATE"
			Case "INTERIM EX DIV. DATE"
				Header = "EXDIVDATE2"
		End Select

		Return Header
	End Function
End Class
