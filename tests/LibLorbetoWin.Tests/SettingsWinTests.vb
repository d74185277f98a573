' Windows Forms and GDI+ under Mono are not safe to use from several threads at once, so the
' test classes of this assembly run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SettingsWinTests

    <Fact>
    Public Sub WindowPlacementAndColumnWidthsComeBackFromTheSettings()
        Dim S As New LibLorbeto.clsSettings
        Dim W As New clsSettingsWin(S)
        Using F As New Form, LV As New ListView
            F.StartPosition = FormStartPosition.Manual
            F.Bounds = New Rectangle(40, 50, 320, 240)
            LV.Columns.Add("Code", 70)
            LV.Columns.Add("Title", 180)
            W.StoreWindowSettings("Test", F)
            W.StoreColumnSettings("Test", LV)
        End Using

        Using F As New Form, LV As New ListView
            LV.Columns.Add("Code", 10)
            LV.Columns.Add("Title", 10)
            W.ReadWindowSettings("Test", F, True)
            W.ReadColumnSettings("Test", LV)
            Assert.Equal(New Rectangle(40, 50, 320, 240), F.Bounds)
            Assert.Equal({70, 180}, {LV.Columns(0).Width, LV.Columns(1).Width})
        End Using
    End Sub

End Class
