Imports System.Collections.ObjectModel

''' <summary>
''' A keyed, ordered collection in the style of the VB Collection. Indexes start at 1 unless
''' ZeroBased is set; keys are optional and compared without regard to case.
''' </summary>
Public Class clsCollection(Of T)
    Implements IEnumerable(Of T)

    Public Class clsItem
        Public Item As T
        Public Key As String
    End Class

    Public Class clsItemList
        Inherits KeyedCollection(Of String, clsItem)
        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub
        Protected Overrides Function GetKeyForItem(i As clsItem) As String
            ' Items added without a key are kept in order but cannot be found by key.
            If i.Key = "" Then Return Nothing
            Return i.Key
        End Function
    End Class

    Protected cCol As New clsItemList

    Public Property ZeroBased As Boolean

    '-----------------------------------------------------------------
    Private Function Position(IndexOrKey As Object) As Integer
        If TypeOf IndexOrKey Is String Then
            If Not cCol.Contains(CStr(IndexOrKey)) Then Return -1
            Return cCol.IndexOf(cCol(CStr(IndexOrKey)))
        End If
        If ZeroBased Then Return CInt(IndexOrKey)
        Return CInt(IndexOrKey) - 1
    End Function

    '-----------------------------------------------------------------
    ''' <summary>Adds an item; Before or After (index or key) place it. False if the key is taken.</summary>
    Public Function Add(Item As T, Optional Key As String = "", Optional Before As Object = Nothing, Optional After As Object = Nothing) As Boolean
        If Key <> "" AndAlso cCol.Contains(Key) Then Return False
        Dim NewItem As New clsItem
        NewItem.Item = Item
        NewItem.Key = Key
        Try
            If Before IsNot Nothing Then
                cCol.Insert(Position(Before), NewItem)
            ElseIf After IsNot Nothing Then
                cCol.Insert(Position(After) + 1, NewItem)
            Else
                cCol.Add(NewItem)
            End If
        Catch ex As ArgumentOutOfRangeException
            Return False
        End Try
        Return True
    End Function

    '-----------------------------------------------------------------
    Public Function Remove(Index As Integer) As Boolean
        cCol.RemoveAt(Position(Index))
        Return True
    End Function

    '-----------------------------------------------------------------
    Public Sub Clear()
        cCol.Clear()
    End Sub

    '-----------------------------------------------------------------
    Public Function Contains(Key As String) As Boolean
        If Key = "" Then Return False
        Return cCol.Contains(Key)
    End Function

    Public Function ContainsKey(Key As String) As Boolean
        Return Contains(Key)
    End Function

    '-----------------------------------------------------------------
    Public Function ByKey(Key As String) As T
        Return cCol(Key).Item
    End Function

    '-----------------------------------------------------------------
    ''' <summary>An Integer picks by position, a String by key.</summary>
    Default Public ReadOnly Property Item(IndexOrKey As Object) As T
        Get
            If TypeOf IndexOrKey Is String Then Return cCol(CStr(IndexOrKey)).Item
            Return cCol(Position(IndexOrKey)).Item
        End Get
    End Property

    '-----------------------------------------------------------------
    Public Function Count() As Integer
        Return cCol.Count
    End Function

    '-----------------------------------------------------------------
    Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
        Return cCol.Select(Function(i) i.Item).GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

''' <summary>A clsCollection whose indexes start at 0.</summary>
Public Class clsCollectionZB(Of T)
    Inherits clsCollection(Of T)

    Public Sub New()
        ZeroBased = True
    End Sub
End Class
