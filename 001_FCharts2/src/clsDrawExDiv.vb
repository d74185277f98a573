Public Class clsDrawExDiv


    Public Sub New()

    End Sub

    ''' <summary>
    ''' The body is empty, so nothing is drawn.
    ''' </summary>
    Private Sub DrawDividend(ByRef Chart1 As Object, DivNumber As Integer, ByRef chBorders As clsChartBorders, RecordNum As Integer, LineColour As System.Drawing.Color)

    End Sub

End Class
