' Draws CMFO as a histogram coloured with the volume up and down colours, overlays CMFO2 as a red
' line on the same scale, and captions both with their periods and values at LastRecord. The scale
' comes from the joint range of both series over the visible records and is applied through
' cVar.Recalc before either plot. Runs only when Registered is True, and exceptions are logged.
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals


Public Class clsDrawCMFO : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Draw = False
        If Registered = True Then
            Try

                Dim cHist As New clsDrawHistogram(cVar)
                Dim cLine As New clsDrawLinePlot(cVar)

                Dim cHighLow As New clsFindHighLow
                ' A failed range search jumps to ExitHere before MultiColouredHistogram is ever
                ' switched on.
                If cHighLow.FindHighLowBetween(PriceData.CMFO, PriceData.CMFO2, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    GoTo ExitHere
                End If
                cVar.Recalc(chBorders, chOpt, G)

                chOpt.ResetChartOptions()
                chOpt.LineStyle = Solid
                ' This flag is switched on here and switched off again after the Try block,
                ' because chOpt outlives this call.
                chOpt.MultiColouredHistogram = True
                chOpt.UpColour = VolumeUpColour
                chOpt.DownColour = VolumeDownColour
                chOpt.ZeroCentre = True

                If cHist.Draw(G, chBorders, chOpt, PriceData.CMFO) Then
                    chOpt.LineStyle = Solid
                    chOpt.LineColour = RedInk
                    chOpt.ZeroCentre = True
                    chOpt.isOverlay = True

                    ' The caption is drawn only when the CMFO2 line also succeeds.
                    If cLine.Draw(G, chBorders, chOpt, PriceData.CMFO2) Then

                        Dim X As Integer = chBorders.MinX
                        Dim Y As Integer = chBorders.BotOfChart - 15

                        Dim chDetail As New clsDrawChartDetails
                        chDetail.Add("CMFO: (" & CMFOPeriod & "p, " & MyRound(PriceData.CMFO(chOpt.LastRecord)) & ")", VolumeUpColour)
                        chDetail.Add("CMFO2: (" & CMFO2Period & "p, " & MyRound(PriceData.CMFO2(chOpt.LastRecord)) & ")", RedInk)
                        chDetail.DrawOnChart(G, X, Y)
                    End If
                    ' Draw becomes True once the histogram has succeeded, whether or not the CMFO2
                    ' line drew.
                    Draw = True
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
            ' This line runs after success and after a logged exception. It does not run on the
            ' ExitHere jump, which happens before the flag was set.
            chOpt.MultiColouredHistogram = False
        End If

ExitHere:
    End Function
End Class
