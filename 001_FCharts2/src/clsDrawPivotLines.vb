' Declares a pivot-line drawing entry point whose Draw takes graphics, borders, overlays and a
' company but draws nothing.
Option Strict On

Imports System.Drawing.Drawing2D
Imports FCharts2.FCSubs
Imports LibLorbetoWin.Globals.modGlobals


Public Class clsDrawPivotLines


    Public Sub Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, _
                              cOverlays As clsOverlays, cCompany As clsCompany)

    End Sub


End Class
