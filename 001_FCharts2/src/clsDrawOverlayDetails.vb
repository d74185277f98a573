''' <summary>
''' Holds one private routine, taking a picture box, borders and overlays, with an empty body.
''' </summary>
Public Class clsDrawOverlayDetails

    Private Sub PrintOverlayDetails(ByRef pbChart As Windows.Forms.PictureBox, ByRef chBorders As clsChartBorders, cOverlays As clsOverlays)

    End Sub

End Class
