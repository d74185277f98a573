' Opens the formula editor, builder and picker dialogs, and stores each named formula as a
' three-line text file in the formula folder. SaveFormula, DeleteFormula and LoadFormula all get
' their path from MakeFormulaFile, so the same trimmed name always means the same file.
' SaveFormula writes a "Type: n" line, then the formula, then the description, with line breaks
' flattened. LoadFormula reads those lines back in that order into its ByRef arguments.
Option Explicit On

Imports LibLorbetoWin.Globals
Imports LibLorbeto.Misc
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.App

Public Module modFormulaSubs


    ''' <summary>
    ''' Returns whatever the entry form holds in EnteredFormula after EditFormula, or an empty
    ''' string, and then closes and disposes the form.
    ''' </summary>
    Public Function FormulaEditor(ByVal NewFormula As String, ByVal FormulaName As String, ByVal FormulaIndex As Integer) As String
        On Error GoTo FormulaEditorError

        Dim f As frmFormulaEntry

        f = New frmFormulaEntry
        f.EditFormula(FormulaName, FormulaIndex, NewFormula)

        If f.EnteredFormula <> "" Then
            FormulaEditor = f.EnteredFormula
        Else
            FormulaEditor = ""
        End If
        f.Close()
        f.Dispose()
        f = Nothing

        Exit Function

FormulaEditorError:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' Shows the builder modally with NewFormula preset and returns the entered text, or an empty
    ''' string when nothing was entered.
    ''' </summary>
    Public Function FormulaBuilder(ByVal NewFormula As String) As String
        On Error GoTo FormulaEditorError

        Dim f As frmFormulaBuilder

        f = New frmFormulaBuilder
        f.DefaultFormula = NewFormula
        f.ShowDialog()

        If f.EnteredFormula <> "" Then
            FormulaBuilder = f.EnteredFormula
        Else
            FormulaBuilder = ""
        End If

        f.Dispose()
        f = Nothing

        Exit Function

FormulaEditorError:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Function

    Public Sub FormulaPicker()
        Dim f As frmFormulaPicker

        f = New frmFormulaPicker
        ' Modal: the picks are saved as FormulaText0-3 when the picker is closed with OK.
        If Registered Then f.Pick1to4() Else f.Pick1and2()
        f.Dispose()

    End Sub

    Public Sub SaveFormula(ByVal vFormulaName As String, ByRef vFormulaDesc As String, ByRef vFormula As String, ByRef vIndex As Integer, ByRef Warning As Boolean)
        On Error GoTo SaveFormulaError
        Dim sFoutput As String
        Dim ans As Integer
        Dim sw As IO.StreamWriter

        sFoutput = MakeFormulaFile(vFormulaName)

        ' When Warning is False an existing file is overwritten without asking, and answering No
        ' returns without writing anything.
        If cFile.FileExists(sFoutput) And Warning = True Then
            ans = MsgBox("Do you want to overwrite the existing formula with that name?", MsgBoxStyle.YesNo)
            If ans = MsgBoxResult.No Then Exit Sub
        End If

        sw = cFile.CreateOutputAsciiFile(sFoutput)

        ' If the output file could not be created the writer is Nothing and nothing is written.
        If Not sw Is Nothing Then

            sw.WriteLine("Type: " & vIndex)                                                 'first line is formula type
            ' Line breaks become spaces because LoadFormula reads the formula and the
            ' description as single lines.
            sw.WriteLine(Replace(Replace(Replace(vFormula, vbCrLf, " "), Chr(13), " "), Chr(10), " "))           'second line is formula
            sw.WriteLine(Replace(Replace(Replace(vFormulaDesc, vbCrLf, " "), Chr(13), " "), Chr(10), " "))       'third line is formula description but remove carriage returns

            sw.Close()

        End If
        Exit Sub

SaveFormulaError:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Public Sub DeleteFormula(ByVal vFormulaName As String)
        On Error GoTo DeleteFormulaError
        Dim sFName As String

        sFName = MakeFormulaFile(vFormulaName)

        If cFile.FileExists(sFName) Then
            cFile.EraseFile(sFName)
        End If

        Exit Sub

DeleteFormulaError:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Public Sub LoadFormula(ByVal vFormulaName As String, ByRef vFormulaDesc As String, ByRef vFormula As String, ByRef vIndex As Integer)
        On Error GoTo LoadFormulaError
        Dim FNo As Integer
        Dim sInput As String = "", sTemp As String = ""

        ' A blank name returns at once and leaves all ByRef arguments as they were passed in.
        If Trim(vFormulaName) = "" Then Exit Sub

        sInput = MakeFormulaFile(vFormulaName)
        FNo = FreeFile()

        FileOpen(FNo, sInput, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

        Input(FNo, sTemp)                                                         'first line is formula type
        ' Everything after the first colon is parsed, so "Type: 3" gives 3, and Val ignores the
        ' leading space.
        vIndex = Val(Mid$(sTemp, InStr(sTemp, ":") + 1))                          'use that to set index
        vFormula = LineInput(FNo)                                                 'second line is formula
        vFormulaDesc = LineInput(FNo)                                             'third line is formula description
        FileClose(FNo)

        Exit Sub

LoadFormulaError:

        ' Errors are not logged here and each failing step is skipped, so with a missing file
        ' vIndex becomes 0 (Val of an empty string) while the formula and description keep their
        ' incoming values.
        Resume Next

    End Sub

    Public Function MakeFormulaFile(ByVal vFormulaName As String) As String
        On Error GoTo MakeFormulaFileError

        ' Surrounding spaces are trimmed, so " RSI " and "RSI" both map to RSI.txt in the formula
        ' folder.
        MakeFormulaFile = IO.Path.Combine(FCVar.FORMULA_PATH, Trim(vFormulaName) & ".txt")

        Exit Function

MakeFormulaFileError:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Function


End Module
