' Wraps the base formula's fields in a tab-indented FORMULA element and reloads them from such
' text. CreateFromXML clears every field before parsing. Both methods log exceptions, DataAsXML
' then returning an empty string and CreateFromXML False.
Imports System.Text
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsFormula
	Inherits clsFormulaBase

#Region ""

	Private Const OpenFormulaTag As String = "<FORMULA>"
	Private Const CloseFormulaTag As String = "</FORMULA>"

#End Region
	Public Function DataAsXML() As String
		DataAsXML = ""
		Try
			Dim SB As New StringBuilder
			SB.Append(vbTab & "<FORMULA>" & vbCrLf)
			SB.Append(BaseDataAsXML)
			SB.Append(vbTab & "</FORMULA>")
			Return SB.ToString
		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function

	Public Function CreateFromXML(ByVal XMLData As String) As Boolean
		CreateFromXML = False
		Try
			Clear()
			Return BaseCreateFromXML(XMLData)
		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function

	Public Sub Clear()
		BaseClear()
	End Sub


End Class
