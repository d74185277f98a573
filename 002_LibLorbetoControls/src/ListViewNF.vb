' Extends ListView so that double buffering and notify-message handling are turned on, and
' custom-paints only the column headers. The header background and text colours both pass through
' DimOrBrighten. Items and subitems fall back to the system's default drawing. These Draw handlers
' are only raised when OwnerDraw is set on the control.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports LibLorbeto.cColours

Public Class ListViewNF
    Inherits ListView

    Public Sub New()

        'Sets paint directives
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        ' EnableNotifyMessage is what makes OnNotifyMessage below get called at all.
        SetStyle(ControlStyles.EnableNotifyMessage, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    'System events
    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)
        ' Only messages other than &H14 reach the base notification handler.
        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If
    End Sub

#Region "Listview drawing"

    Private Sub DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles MyBase.DrawColumnHeader
        Using sf As New StringFormat()
            ' Left alignment needs no case because a new StringFormat already aligns near.
            Select Case e.Header.TextAlign
                Case HorizontalAlignment.Center
                    sf.Alignment = StringAlignment.Center
                Case HorizontalAlignment.Right
                    sf.Alignment = StringAlignment.Far
            End Select
            ' Both brushes take their colour from DimOrBrighten with argument 5, applied to the
            ' control's BackColor and the header's ForeColor.
            Using backBrush As New SolidBrush(DimOrBrighten(BackColor, 5)), foreBrush As New SolidBrush(DimOrBrighten(e.ForeColor, 5))
                e.Graphics.FillRectangle(backBrush, e.Bounds)
                e.Graphics.DrawString(e.Header.Text, e.Font, foreBrush, e.Bounds, sf)
            End Using
        End Using
    End Sub

    Private Sub Drawitem(sender As Object, e As DrawListViewItemEventArgs) Handles MyBase.DrawItem
        ' Items and subitems are left to the system so that only the headers are custom-drawn.
        e.DrawDefault = True
    End Sub

    Private Sub Drawsubitem(sender As Object, e As DrawListViewSubItemEventArgs) Handles MyBase.DrawSubItem
        e.DrawDefault = True
    End Sub

#End Region
End Class
