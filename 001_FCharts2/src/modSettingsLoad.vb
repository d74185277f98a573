' Copies loaded settings into global variables, clamps the draw widths, then loads the rating
' titles and, for registered users, the index titles. Failing steps are silently skipped.
Imports LibLorbetoWin.Globals

Module modSettingsLoad
  Public Sub CopyLoadedSettingsToVariables()
    On Error GoTo errorhandler

    Dim nCount As Integer
    Dim sString(3) As String

    InitArrays()

    ScreenDrawWidth = CInt(cSettings.sGet("ScreenDrawWidth", 1))
    ' The screen width accepts only 1 or 2; e.g. 3 becomes 1.
    If ScreenDrawWidth <= 0 Or ScreenDrawWidth >= 3 Then ScreenDrawWidth = 1
    PrinterDrawWidth = CInt(cSettings.sGet("PrinterDrawWidth", 2))
    ' The printer width accepts 1 to 4; e.g. 5 becomes 2.
    If PrinterDrawWidth <= 0 Or PrinterDrawWidth >= 5 Then PrinterDrawWidth = 2

    Registered = Registered

    ShowToolTips = CBool(cSettings.sGet("ShowToolTips", True))
    ShowPriceAtMouse = CBool(cSettings.sGet("ShowPriceAtMouse", True))
    TrendlineThickness = CInt(cSettings.sGet("TrendLineThickness", 1))

    DebugLogging = CBool(cSettings.sGet("DebugLogging", False))
    SetPrecision(CInt(cSettings.sGet("Precision", 0)))

    LoadRatingTitles()
    If Registered Then
    LoadIndexTitles()
    End If

    Exit Sub

errorhandler:
    Resume Next
  End Sub
End Module
