' Renders a text preview into a new bitmap the size of a PictureBox's client area, then assigns
' that bitmap as the box's Image. It uses antialiased text drawn 1 pixel in from the top-left
' corner. The second overload paints a background texture over the cleared color before drawing
' the text.
Option Explicit On
Option Strict On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Drawing.Text

Namespace CustomControls


#Region "clsDrawSample"

    Public Class clsDrawSample
        Public Sub DrawSample(ByRef P As PictureBox, F As Font, Forecolour As Color, Backcolour As Color, strText As String)

            Dim br As New SolidBrush(Forecolour)

            ' The Bitmap constructor throws ArgumentException when the box's client width or
            ' height is zero, for example when it is collapsed.
            Dim TextSample As New Bitmap(P.ClientRectangle.Width, P.ClientRectangle.Height)
            Dim G As Graphics = Graphics.FromImage(TextSample)
            G.Clear(Backcolour)
            G.TextRenderingHint = TextRenderingHint.AntiAlias
            G.SmoothingMode = SmoothingMode.HighQuality
            G.DrawString(strText, F, br, 1.0!, 1.0!)
            G.Dispose()
            br.Dispose()

            ' The PictureBox keeps displaying this bitmap after the method returns.
            P.Image = TextSample

        End Sub
        Public Sub DrawSample(ByRef P As PictureBox, F As Font, Forecolour As Color, Backcolour As Color, strText As String, BackgroundTexture As Bitmap)

            Dim br As New SolidBrush(Forecolour)

            Dim TextSample As New Bitmap(P.ClientRectangle.Width, P.ClientRectangle.Height)
            Dim G As Graphics = Graphics.FromImage(TextSample)
            G.Clear(Backcolour)
            ' The texture is drawn once at its own size and is not tiled. If it is smaller than
            ' the box, the rest keeps Backcolour.
            G.DrawImageUnscaled(BackgroundTexture, 0, 0)

            G.TextRenderingHint = TextRenderingHint.AntiAlias
            G.SmoothingMode = SmoothingMode.HighQuality
            G.DrawString(strText, F, br, 1.0!, 1.0!)
            G.Dispose()
            br.Dispose()

            P.Image = TextSample

        End Sub
    End Class

#End Region


End Namespace
