' Shows a drag target on a control as a translucent filled rectangle with a dotted outline. It
' remembers the last rectangle it drew in Highlight, so the next draw or ClearHighlight can erase
' it by invalidating just that area. DrawHighlight always clears the old highlight before it
' paints the new one.
Option Explicit On
Option Strict On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace CustomControls

#Region "clsDragHL"

    Public Class clsDragHL

        ''' <summary>
        ''' Rectangle.Empty means nothing is drawn, and in that case ClearHighlight does nothing.
        ''' </summary>
        Public Highlight As Rectangle = Rectangle.Empty

        Private mvarHLBG As Color = SystemColors.HighlightText
        Private mvarHLFG As Color = SystemColors.Highlight

        Public Sub ClearHighlight(C As Control)
            'Erase any existing highlight discoloration.
            If Highlight <> Rectangle.Empty Then C.Invalidate(Highlight)
        End Sub
        Public Sub DrawHighlight(C As Control, Bounds As Rectangle)
            'General highlight procedure: erase existing, cut in and color Highlight.
            Try

                ' Repeated calls with unchanged bounds, such as successive drag-over events at the
                ' same target, return without redrawing.
                If Highlight <> Bounds Then
                    ' An alpha of 64 out of 255 keeps the control's content visible through both
                    ' the fill and the outline.
                    Dim P As New Pen(Color.FromArgb(64, mvarHLFG), 2.0!)
                    P.DashStyle = DashStyle.Dot

                    ClearHighlight(C)
                    Highlight = Bounds
                    Dim G As Graphics = C.CreateGraphics()
                    Dim B As New SolidBrush(Color.FromArgb(64, mvarHLFG))
                    G.FillRectangle(B, Highlight)
                    G.DrawRectangle(P, Highlight)

                    G.Dispose()
                    B.Dispose()
                    P.Dispose()

                    ' This pumps pending messages, including the repaint that ClearHighlight
                    ' queued for the old area. Any exception in this block is swallowed.
                    Application.DoEvents()
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class

#End Region

End Namespace
