' Renders one line of indicator text into a floating picture box, resizing the box for the
' configured axis font and replacing its image with a fresh bitmap. Nothing happens when no
' records are set or the price data has no close series.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawIndicatorDetails

    Public Sub New()
    End Sub

    Public Sub DrawIndicatorDetails(ByRef picFloat As PictureBox, ByRef PriceData As clsPriceData, ByRef chBorders As clsChartBorders, ByVal cOverlays As clsOverlays, ByRef chOpt As clsChartOptions, ByVal strText As String)
        If chOpt.NumberRecords <> 0 AndAlso PriceData.Close IsNot Nothing Then
            Try
                Dim FontSize As Single = CSng(cSettings.sGet("AxisFontSize", 7))
                Dim AxisFont As New Font(cSettings.sGet("AxisFontName", "Arial"), FontSize)
                cSettings.sGet("BoldPriceDetails", False)
                Dim TextBrush As New SolidBrush(ForegroundColour)

                ' The box height scales with the font size. The old image is disposed only after
                ' the new bitmap is assigned, so the control never holds a disposed image.
                picFloat.Height = CInt(FontSize * PicFloatMultiplier)
                Dim OldImage As Image = picFloat.Image
                picFloat.Image = New Bitmap(picFloat.Width, picFloat.Height)
                If OldImage IsNot Nothing Then OldImage.Dispose()

                ' A new Bitmap starts fully transparent, so it is cleared to the background colour
                ' before the text is drawn at its top-left corner.
                Dim GFloat As Graphics = Graphics.FromImage(picFloat.Image)
                GFloat.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
                GFloat.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                GFloat.Clear(BackgroundColour)
                GFloat.DrawString(strText, AxisFont, TextBrush, 0, 0)
                GFloat.Dispose()
                AxisFont.Dispose()
                TextBrush.Dispose()
            Catch Ex As Exception
                cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If
    End Sub

End Class
