''' <summary>
''' Prints text onto a PictureBox the VB6 way: lines go down from CurrentY in the current font
''' and ForeColor. The text is drawn into the PictureBox's Image, so it stays when the control
''' repaints. Creating one clears the picture.
''' </summary>
Public Class clsPicBox

    Private Pic As PictureBox
    Private Bmp As Bitmap
    Private CurrentX As Single

    Public CurrentY As Single
    Public ForeColor As Color
    Public Font As Font

    ''' <summary>
    ''' BackColour defaults to the PictureBox's own background.
    ''' </summary>
    Public Sub New(Pic As PictureBox, Optional BackColour As Color = Nothing)
        Me.Pic = Pic
        Font = Pic.Font
        ForeColor = Pic.ForeColor
        If BackColour.IsEmpty Then BackColour = Pic.BackColor
        Bmp = New Bitmap(Math.Max(1, Pic.ClientSize.Width), Math.Max(1, Pic.ClientSize.Height))
        Using G As Graphics = Graphics.FromImage(Bmp)
            G.Clear(BackColour)
        End Using
        Pic.Image = Bmp
    End Sub

    Public Property FontName As String
        Get
            Return Font.Name
        End Get
        Set(value As String)
            Font = New Font(value, Font.Size, Font.Style)
        End Set
    End Property

    Public Property FontSize As Single
        Get
            Return Font.Size
        End Get
        Set(value As Single)
            Font = New Font(Font.FontFamily, value, Font.Style)
        End Set
    End Property

    Public Property FontBold As Boolean
        Get
            Return Font.Bold
        End Get
        Set(value As Boolean)
            Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
        End Set
    End Property

    ''' <summary>
    ''' Prints Text at the current position. With StayOnLine (VB6's trailing ";") the next text
    ''' follows on the same line; otherwise the position moves to the start of the next line.
    ''' </summary>
    Public Sub Print(Optional Text As String = "", Optional StayOnLine As Boolean = False)
        CurrentX = Draw(Text, CurrentX)
        If Not StayOnLine Then NewLine()
    End Sub

    ''' <summary>
    ''' Prints Text centred across the picture on a line of its own.
    ''' </summary>
    Public Sub PrintCentered(Text As String)
        Draw(Text, (Bmp.Width - TextWidth(Text)) / 2)
        NewLine()
    End Sub

    Private Sub NewLine()
        CurrentX = 0
        CurrentY += Font.GetHeight()
    End Sub

    ' Draws Text with its left edge at X and returns where the next text starts.
    Private Function Draw(Text As String, X As Single) As Single
        If Text <> "" Then
            Using G As Graphics = Graphics.FromImage(Bmp), B As New SolidBrush(ForeColor)
                G.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                G.DrawString(Text, Font, B, X, CurrentY, StringFormat.GenericTypographic)
            End Using
            Pic.Invalidate()
        End If
        Return X + TextWidth(Text)
    End Function

    Private Function TextWidth(Text As String) As Single
        If Text = "" Then Return 0
        Using G As Graphics = Graphics.FromImage(Bmp), F As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            F.FormatFlags = F.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Return G.MeasureString(Text, Font, New PointF(0, 0), F).Width
        End Using
    End Function

End Class
