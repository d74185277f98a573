Imports LibLorbetoWin.Globals

''' <summary>
''' Keeps three parallel arrays (items, dates, values) that CreateArray sizes together; the indexer
''' and sorts assume CreateArray has already run.
''' </summary>
Friend Class clsDataItems
    Private DataItemArray() As clsDataItem
    Private DateArray() As Date
    Private ValueArray() As Double
    Private ArraySize As Integer
    ''' <summary>
    ''' Compares boxed Date keys so Array.Sort can order DateArray and move DataItemArray in step
    ''' with it.
    ''' </summary>
    Private Class clsDateCompare
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim dX As Date = x
            Dim dY As Date = y
            If dX < dY Then Return -1
            If dX = dY Then Return 0
            Return 1
        End Function
    End Class


    Public ReadOnly Property ArrayElements() As Integer
        Get
            Return ArraySize
        End Get
    End Property

    ''' <summary>
    ''' Out-of-range indexes return Nothing on get and are ignored on set. A set also copies the
    ''' item's date and value into the parallel arrays, so assigning Nothing throws.
    ''' </summary>
    Default Public Property DataItem(ByVal vIndex As Integer) As clsDataItem
        Get
            If vIndex >= 0 And vIndex < DataItemArray.Length Then
                DataItem = DataItemArray(vIndex)
            Else
                DataItem = Nothing
            End If
        End Get
        Set(ByVal Value As clsDataItem)
            If vIndex >= 0 And vIndex < DataItemArray.Length Then
                DataItemArray(vIndex) = Value
                DateArray(vIndex) = Value.dDate
                ValueArray(vIndex) = Value.dValue
            End If
        End Set
    End Property

    Private mvarFieldName As String 'local copy
    Public Property FieldName() As String
        Get
            FieldName = mvarFieldName
        End Get
        Set(ByVal Value As String)
            mvarFieldName = Value
        End Set
    End Property

    ''' <summary>
    ''' A length of 0 gives empty arrays. Every slot gets a fresh clsDataItem so callers can fill
    ''' its fields in place.
    ''' </summary>
    Public Sub CreateArray(ByVal ArrayLength As Integer)
        Dim i As Integer

        ArraySize = ArrayLength

        Try
            ReDim DataItemArray(ArrayLength - 1)
            ReDim DateArray(ArrayLength - 1)
            ReDim ValueArray(ArrayLength - 1)

            For i = 0 To ArrayLength - 1
                DataItemArray(i) = New clsDataItem
            Next
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Public Sub SortArray(ByVal SortOnDate As Boolean)
        Dim i As Integer

        Try
            ' The parallel arrays are refreshed first because callers may have edited item fields
            ' directly after CreateArray.
            For i = 0 To ArraySize - 1
                DateArray(i) = DataItemArray(i).dDate
                ValueArray(i) = DataItemArray(i).dValue
            Next

            ' The order matters: runs are counted in date order, and the counts stay on the items
            ' if they are then re-sorted by value.
            SortArraybyDate()
            RecountHighLows()
            If SortOnDate = False Then SortArraybyValue()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Example: values 5,6,7,7,6 give HighestForXBars 0,1,2,0,0 and LowestForXBars 0,0,0,0,1. The
    ''' first item keeps whatever counts it already had.
    ''' </summary>
    Private Sub RecountHighLows()
        Dim LastItem, ThisItem As clsDataItem
        Dim i As Integer

        If DataItemArray.Length <= 1 Then Exit Sub
        LastItem = DataItemArray(0)

        For i = 1 To DataItemArray.Length - 1
            ThisItem = DataItemArray(i)
            If ThisItem.dValue > LastItem.dValue Then
                ThisItem.HighestForXBars = LastItem.HighestForXBars + 1
                ThisItem.LowestForXBars = 0
            ElseIf ThisItem.dValue < LastItem.dValue Then
                ThisItem.LowestForXBars = LastItem.LowestForXBars + 1
                ThisItem.HighestForXBars = 0
            Else
                ThisItem.HighestForXBars = 0
                ThisItem.LowestForXBars = 0
            End If
            LastItem = ThisItem
        Next

    End Sub

    Private Sub SortArraybyDate()
        Dim ArrayComparer As clsDateCompare

        Try
            ArrayComparer = New clsDateCompare

            Array.Sort(DateArray, DataItemArray, ArrayComparer)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub SortArraybyValue()
        Dim i As Integer

        Try
            For i = 0 To ArraySize - 1
                ValueArray(i) = DataItemArray(i).dValue
            Next

            ' Sorts ascending with the default comparer and moves the items along with their
            ' values; the order among equal values is not guaranteed.
            Array.Sort(ValueArray, DataItemArray)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

End Class

Friend Class clsDataItem
    Public dDate As Date
    Public dValue As Double
    Public LowestForXBars As Integer    'What is the lowest value for x bars
    Public HighestForXBars As Integer    'What is the highest value for x bars
End Class
