Option Strict On
Option Explicit On
Imports LibLorbetoWin.Globals
Partial Public Class clsDrawSAR
    Inherits clsCommon

    Private cVar       As clsChartVariables
    Private GreenBrush As System.Drawing.SolidBrush
    Private RedPen     As System.Drawing.Pen

    '================================================================================
    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
        
    End Sub
    '================================================================================
    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, byref cSar as clsCalcSAR) As Boolean
        Dim i As Integer
        Dim b1 As Boolean
        Dim HalfPx As Single
        Dim QuarterPx As Single
        Dim AllOK As Boolean
        AllOK = True
        ' Equal fixed bounds leave no price band to scale against, so return False before
        ' recalculating anything.
        If chOpt.FixedHigh = chOpt.FixedLow Then
            'exit if no price band
            cLog.AddAction("FixedHigh and FixedLow are equal. Cannot draw overlay", System.Reflection.MethodBase.GetCurrentMethod)
            Return False

        End If
        'recalculate price vars
        cVar.Recalc(chBorders, chOpt, G)
        Try
            'setup pens
            GreenBrush = New SolidBrush(SARInLongColour)
            RedPen = New Pen(SARInShortColour)

            HalfPx = cVar.HalfBarWidth
            ' The dot is HalfPx across, offset by a quarter to centre it; e.g. HalfBarWidth 8
            ' gives an 8px dot from X1-4.
            QuarterPx = HalfPx / 2

            ' Counts from zero so the first shown record sits at the left border.
            CurrentRecord = 0
            ' Runs one slot past LastRecord so the next SAR dot lands one bar spacing right of the
            ' last bar.
            For i = chOpt.FirstRecord To chOpt.LastRecord + 1
                'calc x position
                X1 = chBorders.LeftSide + cVar.PxPerDate * CurrentRecord

                If i <= chOpt.LastRecord Then
                    'calc y pos for this day
                    ' Measured down from the top of the range; e.g. low 10, range 20, SAR 25 gives
                    ' 5 dollars below the top (on the log scale, as the price bars are).
                    Y1 = CSng(chBorders.TopOfChart + cVar.YFromTop(cSar.Sar(i), chOpt.isLogscale))
                    'get whether in long or short
                    b1 = cSar.InLong(i)
                Else
                    'need the next SAR for the very last item and the long flag from the last item
                    If cSar.NextSAR = 0 Then
                        ' Zero Y1 means no dot, so an unset NextSAR draws nothing.
                        Y1 = 0
                    Else
                        Y1 = CSng(chBorders.TopOfChart + cVar.YFromTop(cSar.NextSAR, chOpt.isLogscale))
                    End If
                    'get whether in long or short
                    b1 = cSar.InLong(i - 1)
                End If


                If Y1 <> 0 Then
                    If b1 Then
                        G.FillEllipse(GreenBrush, X1 - QuarterPx, Y1 - QuarterPx, HalfPx, HalfPx)
                    Else
                        G.DrawEllipse(RedPen, X1 - QuarterPx, Y1 - QuarterPx, HalfPx, HalfPx)
                    End If
                End If
                CurrentRecord += 1
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            ' The legend is still added after a drawing failure; the False result reports it.
            AllOK = False
        Finally
            If GreenBrush IsNot Nothing Then GreenBrush.Dispose()
            If RedPen IsNot Nothing Then RedPen.Dispose()
        End Try

        If chOpt.isOverlay = False Then
            If chOpt.isOverlay = False Then
                Dim Caption As String
                Dim dcd As New clsDrawChartDetails

                'draw SAR legend
                Caption = "SAR"
                dcd.Add(Caption, ForegroundColour)
            End If
        End If

        Return AllOK
    End Function


End Class
