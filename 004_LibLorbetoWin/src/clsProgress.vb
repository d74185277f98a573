''' <summary>
''' Draws a progress bar with a line of text onto a PictureBox, and prints centred messages.
''' </summary>
Public Class clsProgress

    ' ShowProgressString redraws at most this often, except at the start and the end.
    Private Const REDRAW_MS As Integer = 100
    Private LastDraw As New Stopwatch

    ''' <summary>
    ''' Shows Current of Total as a bar, with Text centred over it. FG defaults to black and BG
    ''' to white. Calls that come faster than the eye can follow are skipped.
    ''' </summary>
    Public Sub ShowProgressString(Pic As PictureBox, Current As Integer, Total As Integer, Text As String, Optional FG As Color = Nothing, Optional BG As Color = Nothing)
        If LastDraw.IsRunning AndAlso LastDraw.ElapsedMilliseconds < REDRAW_MS AndAlso Current > 0 AndAlso Current < Total Then Exit Sub
        ShowProgressStringForced(Pic, Current, Total, Text, FG, BG)
    End Sub

    ''' <summary>
    ''' As ShowProgressString, but always redraws.
    ''' </summary>
    Public Sub ShowProgressStringForced(Pic As PictureBox, Current As Integer, Total As Integer, Text As String, Optional FG As Color = Nothing, Optional BG As Color = Nothing)
        If FG.IsEmpty Then FG = Color.Black
        If BG.IsEmpty Then BG = Color.White
        Dim Bmp As Bitmap = NewImage(Pic)
        Using G As Graphics = Graphics.FromImage(Bmp), B As New SolidBrush(FG)
            G.Clear(BG)
            If Total > 0 And Current > 0 Then
                Dim W As Integer = CInt(Bmp.Width * Math.Min(1, Current / Total))
                G.FillRectangle(Brushes.LightSteelBlue, 0, 0, W, Bmp.Height)
            End If
            Using F As New StringFormat
                F.Alignment = StringAlignment.Center
                F.LineAlignment = StringAlignment.Center
                G.DrawString(Text, Pic.Font, B, New RectangleF(0, 0, Bmp.Width, Bmp.Height), F)
            End Using
        End Using
        Pic.Image = Bmp
        Pic.Refresh()
        LastDraw.Restart()
    End Sub

    ''' <summary>
    ''' Clears the picture and prints Text in the middle of it.
    ''' </summary>
    Public Sub PrintCentered(PB As PictureBox, Text As String, Bold As Boolean, Colour As Color)
        Dim Bmp As Bitmap = NewImage(PB)
        Using G As Graphics = Graphics.FromImage(Bmp), B As New SolidBrush(Colour),
              Fnt As New Font(PB.Font, If(Bold, FontStyle.Bold, FontStyle.Regular)), F As New StringFormat
            G.Clear(PB.BackColor)
            F.Alignment = StringAlignment.Center
            F.LineAlignment = StringAlignment.Center
            G.DrawString(Text, Fnt, B, New RectangleF(0, 0, Bmp.Width, Bmp.Height), F)
        End Using
        PB.Image = Bmp
        PB.Refresh()
    End Sub

    ''' <summary>
    ''' Prints a centred line on P in the given colour, size and weight; these stay set on P.
    ''' </summary>
    Public Sub PrintHorzCenter(P As clsPicBox, Text As String, Colour As Color, Size As Single, Bold As Boolean)
        P.ForeColor = Colour
        P.FontSize = Size
        P.FontBold = Bold
        P.PrintCentered(Text)
    End Sub

    ' The picture's own image when it fits, else a new one of the picture's size.
    Private Function NewImage(Pic As PictureBox) As Bitmap
        Dim Bmp As Bitmap = TryCast(Pic.Image, Bitmap)
        If Bmp IsNot Nothing AndAlso Bmp.Size = Pic.ClientSize Then Return Bmp
        Return New Bitmap(Math.Max(1, Pic.ClientSize.Width), Math.Max(1, Pic.ClientSize.Height))
    End Function

End Class
