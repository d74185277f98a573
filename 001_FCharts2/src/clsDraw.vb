Option Strict Off
Option Explicit On

''' <summary>
''' Prints messages on a chart's picture box in one font family. The nested clsChart.clsDraw,
''' which builds whole charts, is a different class.
''' </summary>
Public Class clsDraw
    Private mvarFont As Font

    Public Sub New(ByVal F As Font)
        mvarFont = F
    End Sub

    Public Sub New(ByVal FontName As String, ByVal FontSize As Single)
        mvarFont = New Font(FontName, FontSize)
    End Sub

    ''' <summary>
    ''' Prints Text centred across the picture box's image (its screen surface while it has none),
    ''' wrapped to its width, at the given size, so a repaint keeps it. A YPos of 0 centres it
    ''' vertically as well; any other YPos is the top of the text.
    ''' </summary>
    Public Sub PrintDeadCenter(ByVal PB As PictureBox, ByVal Text As String, ByVal Bold As Boolean, ByVal Size As Single, ByVal Colour As Color, ByVal YPos As Integer)
        Dim Style As FontStyle = If(Bold, FontStyle.Bold, FontStyle.Regular)
        Dim Width As Integer = PB.ClientSize.Width

        Using F As New Font(mvarFont.FontFamily, Size, Style), G As Graphics = If(PB.Image Is Nothing, PB.CreateGraphics(), Graphics.FromImage(PB.Image)), B As New SolidBrush(Colour),
              SF As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim TextSize As SizeF = G.MeasureString(Text, F, Width, SF)
            Dim Y As Single = YPos
            If YPos = 0 Then Y = (PB.ClientSize.Height - TextSize.Height) / 2
            G.DrawString(Text, F, B, New RectangleF(0, Y, Width, TextSize.Height), SF)
        End Using
        PB.Invalidate()
    End Sub

End Class
