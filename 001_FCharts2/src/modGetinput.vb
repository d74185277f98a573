' GetInput shows a modal prompt dialog and returns the typed entry. An empty prompt, an empty
' default or a non-positive MaxLength leaves the form's own setting in place.
Option Explicit On

Imports LibLorbetoWin.Globals

Public Module modGetinput

    Function GetInput(Optional ByVal Prompt As String = "",
                      Optional ByVal Default_Renamed As String = "",
                      Optional ByVal MaxLength As Integer = -1,
                      Optional ByVal CancelAllowed As Boolean = True) As String
        On Error GoTo GetInputError

        Dim f As frmGetInput

        f = New frmGetInput
        If Prompt <> "" Then f.Prompt = Prompt
        If MaxLength > 0 Then f.MaxLength = MaxLength

        If Default_Renamed <> "" Then f.Default_Renamed = Default_Renamed
        f.CancelAllowed = CancelAllowed
        f.txtEntry.SelectAll()
        ' Any result other than OK returns an empty string, so callers cannot tell a cancel apart
        ' from an empty entry.
        If f.ShowDialog() = DialogResult.OK Then
            GetInput = f.Entry
        Else
            GetInput = ""
        End If

        If f IsNot Nothing Then f.Dispose()

        Exit Function

GetInputError:

        cShowError.ShowErrObj(Err, Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        Resume Next

    End Function

End Module
