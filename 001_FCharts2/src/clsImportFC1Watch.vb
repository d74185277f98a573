' Imports up to 20 FCharts 1 watchlist titles from FCharts.ini in the given folder. Watchlist i
' gets its WATCHTITLE i value, or "Watch i" when that key is absent, and then all watchlists are
' saved.
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsImportFC1Watch

    Public Function ImportFC1Watch(ByVal FChartsDataPath As String) As Boolean
        Dim oSet As clsSettings
        Dim s As String
        Dim i As Integer
        Dim ok As Boolean = False

        oSet = New clsSettings()
        cLog.AddAction("Importing watchlists from " & IO.Path.Combine(FChartsDataPath, "FCharts.ini"))
        oSet.LoadSettings(IO.Path.Combine(FChartsDataPath, "FCharts.ini"))
        For i = 1 To 20
            ' Each slot has its own handler, so a failure is logged and the remaining slots still
            ' import; the return value reflects only the save.
            Try
                s = oSet.sget("WATCHTITLE" & i, "Watch " & i)
                cWLs.UpdateWL(New clsWatchListItem(s, i))
                cLog.AddAction("Imported " & s)
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        Next
        Try
            cLog.AddAction("Saving imported watchlists")
            ok = cWLs.SaveWatchlists()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        ImportFC1Watch = ok
    End Function
End Class
