' Keeps an ordered, zero-based list of grid rows in which each row's Index is meant to equal its
' position. A plain append sets only the new row's Index. Inserting before or after a row, or
' removing one, renumbers every row unless updates are suppressed. To batch changes, call
' SuppressUpdate, make the changes, call ResumeUpdate, then call RenumberRows explicitly, because
' resuming does not renumber. NeedsSort is raised by every add and lowered by Clear.
Imports LibLorbeto

Namespace CustomControls


#Region "clsGridRows"
'-----------------------------------------------------------------
Public Class clsGridRows
    Inherits clsCollection(Of clsRow)
    ''' <summary>
    ''' Acts as a nesting counter, and any value above zero suppresses renumbering. Nothing stops
    ''' ResumeUpdate from taking it below zero. A negative count also reads as not suppressed, but
    ''' it absorbs that many later SuppressUpdate calls.
    ''' </summary>
    Private SuppressCount As Integer = 0
    '-----------------------------------------------------------------
    Public Property NeedsSort() As Boolean

    '-----------------------------------------------------------------
    Public Sub New()
        MyBase.New()
        Me.ZeroBased = True
    End Sub

    '-----------------------------------------------------------------
    Public Sub SuppressUpdate()
        SuppressCount += 1
    End Sub

    '-----------------------------------------------------------------
    Public Sub ResumeUpdate()
        SuppressCount -= 1
    End Sub

    '-----------------------------------------------------------------
    Protected Friend Sub ClearSuppressCount()
        SuppressCount = 0
    End Sub
    '-----------------------------------------------------------------
    Private Function Suppressed() As Boolean
        'Added to fix things up when OOB errors occur; such as removing a row.
        '( With out sort of suppression, it does a bunch of weird stuff.)
        If SuppressCount > 0 Then Return True
        Return False
    End Function

    '-----------------------------------------------------------------
    Public Overloads Function Add(R As clsRow, Optional Key As String = "", Optional Before As Object = Nothing, Optional After As Object = Nothing) As Boolean
        Dim blnRet As Boolean = False
        Try
            ' An empty key falls back to the row's own Key, which is the key that Remove(R) later
            ' looks up.
            If Key = "" Then Key = R.Key
            blnRet = MyBase.Add(R, Key, Before, After)

            If Before Is Nothing And After Is Nothing Then
                'This will be the most common reason for adding.
                'Renumber the single thing just added.
                R.Index = cCol.Count - 1
            Else
                ' Inserting shifts every later row, so all indexes are rewritten. While suppressed
                ' they stay stale until RenumberRows is called.
                If Not Suppressed() Then RenumberRows()
            End If
            ' The flag is raised even if the add failed.
            NeedsSort = True
        Catch ex As Exception
        End Try
        ' If an exception occurs, blnRet keeps its last value. That is False unless the base Add
        ' had already succeeded.
        Return blnRet
    End Function
    '-----------------------------------------------------------------
    Public Sub RenumberRows()
        Dim i As Integer
        For i = 0 To cCol.Count - 1
            cCol(i).Item.Index = i
        Next
    End Sub
    '-----------------------------------------------------------------
    Public Overloads Sub Clear()
        ' Clear does not reset SuppressCount. Only ClearSuppressCount does that.
        NeedsSort = False
        MyBase.Clear()
    End Sub

    '-----------------------------------------------------------------
    Public Overloads Function Remove(Key As String) As Boolean
        ' A missing key returns False instead of throwing.
        If cCol.Contains(Key) Then
            Dim cItem As clsCollection(Of clsRow).clsItem = cCol.Item(Key)
            cCol.Remove(cItem)

            If Not Suppressed() Then RenumberRows()
            Return True
        Else
            Return False
        End If
    End Function

    '-----------------------------------------------------------------
    Public Overloads Function Remove(Index As Integer) As Boolean
        Try
            ' Like the key and row overloads, this one renumbers unless suppressed. Any
            ' exception is returned as False.
            MyBase.Remove(Index)
            If Not Suppressed() Then RenumberRows()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '-----------------------------------------------------------------
    Public Overloads Function Remove(R As clsRow) As Boolean
        ' The lookup uses R.Key. A row that was added under a different explicit key is therefore
        ' not found here, and the method returns False.
        If cCol.Contains(R.Key) Then
            Dim cItem As clsCollection(Of clsRow).clsItem = cCol.Item(R.Key)
            cCol.Remove(cItem)

            If Not Suppressed() Then RenumberRows()
            Return True
        Else
            Return False
        End If
    End Function
End Class
#End Region


End Namespace
