' Orders grid rows by the text of one column, for use wherever an IComparer of clsRow is accepted.
' Set SortCol and SortOrder before sorting. Both cells are compared as numbers when both parse as
' numeric, and otherwise as lowercased text.
Imports LibLorbeto.Globals

Namespace CustomControls
Public Class clsRowComparer
    Implements IComparer(Of clsRow)
    ''' <summary>
    ''' Must index a cell in every non-null row compared.
    ''' </summary>
    Public SortCol As Integer
    ''' <summary>
    ''' Only Descending reverses the result; any other value sorts ascending.
    ''' </summary>
    Public SortOrder As SortOrder
    Public Function Compare(R1 As clsRow, R2 As clsRow) As Integer Implements IComparer(Of clsRow).Compare
        Try
            ' These checks ignore SortOrder, so Nothing rows sort last in both directions.
            If R1 Is Nothing And R2 IsNot Nothing Then Return 1
            If R1 IsNot Nothing And R2 Is Nothing Then Return -1
            If R1 Is Nothing And R2 Is Nothing Then Return 0

            Dim cCell1 As clsCell = R1.Cells(SortCol)
            Dim cCell2 As clsCell = R2.Cells(SortCol)
            ' Numeric comparison puts "9" before "10", where text comparison would put "10" first.
            If IsNumeric(cCell1.Text) And IsNumeric(cCell2.Text) Then
                If Val(cCell1.Text) < Val(cCell2.Text) Then
                    If SortOrder = SortOrder.Descending Then
                        Return 1
                    Else
                        Return -1
                    End If
                ElseIf Val(cCell1.Text) = Val(cCell2.Text) Then
                    Return 0
                Else
                    If SortOrder = SortOrder.Descending Then
                        Return -1
                    Else
                        Return 1
                    End If
                End If
            Else
                ' Reached when either text is not numeric, e.g. "10" against "abc".
                If cCell1.Text.ToLower < cCell2.Text.ToLower Then
                    If SortOrder = SortOrder.Descending Then
                        Return 1
                    Else
                        Return -1
                    End If
                ElseIf cCell1.Text.ToLower = cCell2.Text.ToLower Then
                    Return 0
                Else
                    If SortOrder = SortOrder.Descending Then
                        Return -1
                    Else
                        Return 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logs the failure, then rethrows so the calling sort stops.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Throw ex
        End Try
    End Function
End Class
End Namespace
