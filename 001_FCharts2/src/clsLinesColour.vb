' Holds display settings for one indicator line: colour, default colour, dash style, pen width and
' a hide flag.
Imports System.Drawing.Drawing2D

Public Class clsLinesColour

    Public Indicator As String
    Public Colour As Color
    Public DefaultColour As Color
    Public LineStyle As Integer 'DashStyle
    Public Thickness As Integer 'pen width

    Public HideLineChanges As Boolean

End Class
