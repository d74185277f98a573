' Holds a formula's ID, name, description, text and type, and converts them to and from a tagged
' text form. BaseDataAsXML writes one double-tab-indented line per field through cXML.Enclose and
' EncloseInt. BaseCreateFromXML clears every field, then reads each back with
' cXML.ExtractBetweenTags or ExtractInt using the same tags, so both methods must keep matching
' tag names. The fields are Friend, so code in the same assembly can set them without going
' through the properties.
Imports System.Text
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsFormulaBase
	Public eType As eFormulaTypes

	Public Overloads Property ID() As String
		Get
			Return mvarID
		End Get
		Set(ByVal Value As String)
			mvarID = Value
		End Set
	End Property
	Friend mvarID As String = ""

	Public Overloads Property Name() As String
		Get
			Return mvarName
		End Get
		Set(ByVal Value As String)
			mvarName = Value
		End Set
	End Property
	Friend mvarName As String = ""
	Public Overloads Property Desc() As String
		Get
			Return mvarDesc
		End Get
		Set(ByVal Value As String)
			mvarDesc = Value
		End Set
	End Property
	Friend mvarDesc As String = ""

	Public Overloads Property Text() As String
		Get
			Return mvarText
		End Get
		Set(ByVal Value As String)
			mvarText = Value
		End Set
	End Property
	Friend mvarText As String = ""

	''' <summary>
	''' Line breaks become spaces so multi-line formula text shows on one line; e.g. "A" CRLF "B"
	''' reads as "A B".
	''' </summary>
	Public ReadOnly Property FormattedText() As String
		Get
			Return Replace(mvarText, vbCrLf, " ")
		End Get
	End Property


	Public Sub BaseClear()
		mvarDesc = ""
		mvarName = ""
		' The integer 0 converts to the string "0", so a cleared ID is "0", not empty.
		mvarID = 0
		mvarText = ""
		eType = 0
	End Sub

	Public Function BaseCreateFromXML(ByVal XMLData As String) As Boolean
		BaseCreateFromXML = False

		BaseClear()

		mvarID = cXML.ExtractBetweenTags(XMLData, _
			"<ID>", "</ID>")
		mvarName = cXML.ExtractBetweenTags(XMLData, _
		 "<Name>", "</Name>")
		mvarDesc = cXML.ExtractBetweenTags(XMLData, _
		 "<Desc>", "</Desc>")
		mvarText = cXML.ExtractBetweenTags(XMLData, _
		 "<Text>", "</Text>")
		eType = cXML.ExtractInt(XMLData, _
		 "<Type>", "</Type>")

		Return True
	End Function

	Public Function BaseDataAsXML() As String
		Dim SB As New StringBuilder

		SB.AppendLine(vbTab & vbTab & cXML.Enclose(mvarID, _
		 "<ID>", "</ID>"))
		SB.AppendLine(vbTab & vbTab & cXML.Enclose(mvarName, _
		 "<Name>", "</Name>"))
		SB.AppendLine(vbTab & vbTab & cXML.Enclose(mvarDesc, _
		 "<Desc>", "</Desc>"))
		SB.AppendLine(vbTab & vbTab & cXML.Enclose(mvarText, _
		 "<Text>", "</Text>"))
		SB.AppendLine(vbTab & vbTab & cXML.EncloseInt(CInt(eType), _
		 "<Type>", "</Type>"))

		Return SB.ToString
	End Function

End Class
