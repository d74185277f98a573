''' <summary>
''' Pairs an integer index with a title string and has no behaviour.
''' </summary>
Public Class clsPortfolioItem
    Public Index As Integer
    Public Title As String
End Class
