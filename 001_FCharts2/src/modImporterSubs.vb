' ShowPSM shows the import dialog modally and reports whether it was closed with OK.
Option Explicit On

Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.cSubs
Imports LibLorbeto.SJFile
Imports LibLorbeto.Misc
Imports LibLorbetoWin.App
Imports LibLorbeto.Strings
Imports LibLorbetoWin.Types

Public Module modImporterSubs

    Public Function ShowPSM() As Boolean

        Dim DiagResponse As DialogResult
        Dim frm As frmImportPSM

        ShowPSM = False

        Try
            frm = New frmImportPSM
            ' Using disposes the form once the dialog returns, so only the saved result is checked
            ' after this.
            Using frm
                DiagResponse = frm.ShowDialog()
            End Using

            If DiagResponse = DialogResult.OK Then
                ShowPSM = True
            Else
                ShowPSM = False
            End If

        Catch ex As Exception

            ' An exception is logged and the function returns False, its initial value.
            cLog.AddAction(ex.Message, Reflection.MethodInfo.GetCurrentMethod)

        End Try

    End Function

End Module
