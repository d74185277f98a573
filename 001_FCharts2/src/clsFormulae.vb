Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

''' <summary>
''' Formulae are keyed by ID and enumerate in insertion order.
''' </summary>
Public Class clsFormulae
	Implements System.Collections.IEnumerable
	
	' Maintains a record of Indicator Formulae
	' Formulae are entered and stored in Private colFormulae
	' Can be saved and loaded from XML file
	
	
	Private colFormulae As Collection
	
	Public Sub New()
		MyBase.New()
		
		colFormulae = New Collection
		
	End Sub
	
	' ADD FORMULA METHOD
	' Replaces any formula already stored under the same ID
	Public Sub AddFormula(ByRef Formula As clsFormula)
		Dim Key As String
		
		' Formulae with empty text are silently skipped.
		If Formula.Text <> "" Then
			
			' The caller's object is changed, so it sees the new ID.
			If Formula.ID = "" Then Formula.ID = "Blank"
			Key = Formula.ID
			
			' A replaced formula moves to the end of the enumeration order.
			If colFormulae.Contains(Key) Then colFormulae.Remove(Key)
			colFormulae.Add(Formula, Key)
		End If
		
	End Sub
	
	' ITEM PROPERTY
	Default Public ReadOnly Property Formula(ByVal ID As String) As clsFormula
		Get
			
			' If key exists return formula, else return blank formula
			If colFormulae.Contains(ID) Then
				Formula = CType(colFormulae.Item(ID), clsFormula)
			Else
				' The new formula is not stored until it is passed to AddFormula.
				Formula = New clsFormula
				Formula.ID = ID
			End If
			
		End Get
	End Property
	
	Public Function Save(ByVal FilenameWithPath As String) As Boolean
		' Attempt to save the colFormulae Collection to file
		Dim objFormula As clsFormula
		Dim sbFormulae As System.Text.StringBuilder
		Try
			sbFormulae = New System.Text.StringBuilder
			
			sbFormulae.AppendLine(XMLHeader)
			sbFormulae.AppendLine("<FORMULAE>")
			
			' Option Strict Off lets each Object item be assigned to clsFormula.
			For	Each objFormula In colFormulae
				sbFormulae.AppendLine(objFormula.DataAsXML())
			Next 
			
			sbFormulae.AppendLine("</FORMULAE>")
			CType(cFile, LibLorbeto.SJFile.clsFile).WriteTextFile(FilenameWithPath, sbFormulae.ToString(), False)
			
			' On any failure the error is logged and the function returns False.
			Save = True
		Catch excep As Exception
			cLog.AddAction(excep, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
		
	End Function
	
	Public Function Load(ByVal FilenameWithPath As String) As Boolean
		' Attempt to load XML file into colFormulae
		Dim colResults() As String
		Dim I As Integer
		Dim objFormula As clsFormula
		
		
		Dim strFormulae As String
		
		
		Try
			
			' The collection is cleared first, so a failed load leaves it empty or partly filled.
			colFormulae.Clear()
			strFormulae = ""
			ReDim colResults(1)
			
			' Get file contents
			CType(cFile, LibLorbeto.SJFile.clsFile).LoadTextFile(FilenameWithPath, strFormulae, False)
			
			' Get array of formulae in the file
			cXML.ExtractXMLArray(strFormulae, "<FORMULAE>", "</FORMULAE>", "</FORMULA>", colResults)
			
			For I = 0 To colResults.Length - 1
				
				' Only pieces containing <FORMULA>, in any case, are parsed. With duplicate IDs
				' the later one wins.
				If InStr(1, colResults(I), "<FORMULA>", CompareMethod.Text) > 0 Then
					
					objFormula = New clsFormula
					objFormula.CreateFromXML(colResults(I))
					
					AddFormula(objFormula)
					
				End If
				
			Next I
			
			colResults = Nothing
			
			Load = True
		Catch excep As Exception
			cLog.AddAction(excep, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
		
	End Function
	
	' ENUMERATION PROPERTY
	Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
		' Returns enumerated results for indexing by client
		GetEnumerator = colFormulae.GetEnumerator
		
	End Function
	
	Public Function Count() As Integer
		Count = colFormulae.Count
	End Function
	
	Public Function Contains(ByVal ID As String) As Boolean
		Contains = colFormulae.Contains(ID)
	End Function
	
	Public Sub Delete(ByVal ID As String)
		' An unknown ID is ignored.
		If colFormulae.Contains(ID) Then colFormulae.Remove(ID)
	End Sub
End Class
