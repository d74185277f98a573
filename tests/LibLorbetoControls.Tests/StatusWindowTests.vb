Public Class StatusWindowTests

    ' True where a pixel of rows From to To (in pixels) differs from the window's background.
    Private Shared Function HasInk(Img As Bitmap, FromY As Integer, ToY As Integer) As Boolean
        For y As Integer = FromY To ToY - 1
            For x As Integer = 0 To Img.Width - 1
                If Img.GetPixel(x, y).ToArgb <> SystemColors.Window.ToArgb Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub StatusWindowPrintsLinesAndClearStartsAgainAtTheTop()
        Using f As New Form, s As New StatusWindow With {.Dock = DockStyle.Fill}
            f.Controls.Add(s)
            f.Show()
            Application.DoEvents()
            Dim Row As Integer = CInt(s.Font.GetHeight + 2)
            Dim Pic As PictureBox = CType(s.Controls(0), PictureBox)

            s.Print("First line")
            s.Print("Second line")
            Dim Img As Bitmap = CType(Pic.BackgroundImage, Bitmap)
            Assert.True(HasInk(Img, 0, Row - 1))
            Assert.True(HasInk(Img, Row, 2 * Row - 1))

            ' After clear the next line is written at the top, blanking the two rows there.
            s.clear()
            s.Print("")
            Assert.False(HasInk(Img, 0, 2 * Row - 1))
        End Using
    End Sub

End Class
