''' <summary>
''' Keeps a sorted array of every ticker in FCVar.cCo so that a ticker can be found by position and
''' stepped through in order. CreateIndex must run before any lookup. FindTicker ignores case,
''' passing the lowered ticker to MatchTicker through LookForTicker, and returns -1 when nothing
''' matches. PrevIndex and NextIndex wrap around at the ends and return 0 when given -1, and
''' TickerByIndex returns an empty string for an index outside the array.
''' </summary>
Public Class clsCompanyIndex
    Private TickerIndex() As String
    Private LookForTicker As String = ""
    Public Sub CreateIndex()

        Dim I As Integer

        ReDim TickerIndex(FCVar.cCo.Count - 1)
        For Each co As clsCompany In FCVar.cCo
            TickerIndex(I) = co.Ticker
            I = I + 1
        Next

        Array.Sort(TickerIndex)

    End Sub
    Public Function FindTicker(Ticker As String) As Integer
        LookForTicker = Ticker.ToLower
        FindTicker = Array.FindIndex(TickerIndex, AddressOf MatchTicker)
    End Function
    Private Function MatchTicker(S As String) As Boolean
        If S.ToLower = LookForTicker Then Return True
        Return False
    End Function
    Public Function PrevIndex(Index As Integer) As Integer
        If Index <> -1 Then
            If Index = 0 Then
                Return TickerIndex.Length - 1
            Else
                Return Index - 1
            End If
        End If
    End Function
    Public Function NextIndex(Index As Integer) As Integer
        If Index <> -1 Then
            If Index = TickerIndex.Length - 1 Then
                Return 0
            Else
                Return Index + 1
            End If
        End If
    End Function
    Public Function TickerByIndex(Index As Integer) As String
        Try
            Return TickerIndex(Index)
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
