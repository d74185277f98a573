''' <summary>
''' Keeps the placement of windows and the column widths of list views in a settings object,
''' under keys that start with the caller's key.
''' </summary>
Public Class clsSettingsWin

    Private Settings As LibLorbeto.clsSettings

    Public Sub New(Settings As LibLorbeto.clsSettings)
        Me.Settings = Settings
    End Sub

    ''' <summary>
    ''' Stores the window's normal position and size, and whether it is maximized.
    ''' </summary>
    Public Sub StoreWindowSettings(Key As String, F As Form)
        Dim R As Rectangle = If(F.WindowState = FormWindowState.Normal, F.Bounds, F.RestoreBounds)
        Settings.sSet(Key & "_Left", R.Left)
        Settings.sSet(Key & "_Top", R.Top)
        Settings.sSet(Key & "_Width", R.Width)
        Settings.sSet(Key & "_Height", R.Height)
        Settings.sSet(Key & "_Maximized", F.WindowState = FormWindowState.Maximized)
    End Sub

    ''' <summary>
    ''' Puts the window back where it was stored, with its size too when RestoreSize is set.
    ''' A window never stored, or stored where no screen now shows it, is left as it is.
    ''' </summary>
    Public Sub ReadWindowSettings(Key As String, F As Form, Optional RestoreSize As Boolean = True)
        Dim W As Integer = Settings.sGet(Key & "_Width", 0)
        Dim H As Integer = Settings.sGet(Key & "_Height", 0)
        If W <= 0 Or H <= 0 Then Exit Sub
        Dim R As New Rectangle(Settings.sGet(Key & "_Left", 0), Settings.sGet(Key & "_Top", 0), W, H)
        If Not Screen.AllScreens.Any(Function(S) S.WorkingArea.IntersectsWith(R)) Then Exit Sub

        F.StartPosition = FormStartPosition.Manual
        If RestoreSize Then
            F.Bounds = R
        Else
            F.Location = R.Location
        End If
        If Settings.sGet(Key & "_Maximized", False) Then F.WindowState = FormWindowState.Maximized
    End Sub

    Public Sub StoreColumnSettings(Key As String, LV As ListView)
        For i As Integer = 0 To LV.Columns.Count - 1
            Settings.sSet(Key & "_Col" & i, LV.Columns(i).Width)
        Next
    End Sub

    ''' <summary>
    ''' Gives each column its stored width; columns with none keep theirs.
    ''' </summary>
    Public Sub ReadColumnSettings(Key As String, LV As ListView)
        For i As Integer = 0 To LV.Columns.Count - 1
            LV.Columns(i).Width = Settings.sGet(Key & "_Col" & i, LV.Columns(i).Width)
        Next
    End Sub

End Class
