''' <summary>
''' Holds a parameterless constructor and a DrawChart routine taking a bitmap, borders and price
''' data; both bodies are empty, so nothing is drawn.
''' </summary>
Public Class clsDrawDarvas

    Public Sub New()

    End Sub

    Public Sub DrawChart(ByRef pbChart As System.Drawing.Bitmap, ByRef chBorders As clsChartBorders, ByRef PriceData As clsPriceData)

    End Sub


End Class
