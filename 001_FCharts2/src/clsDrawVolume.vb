''' <summary>
''' Draws the volume series as a histogram on a zero base after resetting high and low. With
''' InColour, bars use up/down colours (overlay or standalone variants) and the close series is
''' passed as well. Without it, an overlay uses the single VolumeOverlayColour while a standalone
''' panel still uses up/down colours. MultiColouredHistogram is cleared afterwards because the
''' options object belongs to the caller. A non-overlay panel chooses a Zero or Avg centreline label
''' from ZeroCentre.
''' </summary>
Friend Class clsDrawVolume
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Sub Draw(ByRef G As Graphics,
                    ByRef chBorders As clsChartBorders,
                    ByVal chOpt As clsChartOptions,
                    ByRef PriceData As clsPriceData,
                    ByVal InColour As Boolean)
        'Draw volume
        Dim DH As New clsDrawHistogram(cVar)

        chOpt.ResetHiLo()
        chOpt.ZeroBase = True

        If InColour Then
            chOpt.MultiColouredHistogram = True
            If chOpt.isOverlay Then
                chOpt.UpColour = VolumeOverlayUpColour
                chOpt.DownColour = VolumeOverlayDownColour
            Else
                chOpt.UpColour = VolumeUpColour
                chOpt.DownColour = VolumeDownColour
            End If
            DH.Draw(G, chBorders, chOpt, PriceData.Volume, PriceData.Close, True)
        Else
            If chOpt.isOverlay Then
                chOpt.MultiColouredHistogram = False
                chOpt.BarColour = VolumeOverlayColour
            Else
                chOpt.MultiColouredHistogram = True
                chOpt.UpColour = VolumeUpColour
                chOpt.DownColour = VolumeDownColour
            End If
            DH.Draw(G, chBorders, chOpt, PriceData.Volume)
        End If

        chOpt.MultiColouredHistogram = False

        If Not chOpt.isOverlay Then
            'Chart Info Display
            Dim X1 As Integer = chBorders.MinX
            Dim Y1 As Integer = chBorders.BotOfChart

            Dim cChartD As New clsDrawChartDetails
            Dim LineDesc As String
            If chOpt.ZeroCentre Then
                LineDesc = "Zero Centreline"
            Else
                LineDesc = "Avg Centreline"
            End If
            cChartD.Add(LineDesc, ForegroundColour)
        End If
    End Sub
End Class
