' Draws a Gann swing overlay as a zigzag of straight segments joining successive swing turn points
' of the price data. Draw walks the visible records and converts each turn record's swing high and
' low into pixel rows. It does the same for the last visible record, using its plain high and low.
' DrawUpLine and DrawDownLine then join the previous vertex to the new one. The helpers share the
' previous Y and two direction flags through ByRef arguments, and those flags decide which helper
' runs first at the next turn. Both pens are fields created and disposed inside each Draw call, so
' the helpers only work while Draw is running.
Option Strict On

Imports LibLorbeto.cColours.modColours
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawGannSwingOverlay
    Inherits clsCommon

    Private cVar As clsChartVariables
    ''' <summary>
    ''' Pens for the two segment directions, recreated at the start of every Draw and disposed at
    ''' its end.
    ''' </summary>
    Private DownPen As Pen, UpPen As Pen

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' Returns True boxed as Object once the loop completes, and False when the registration check
    ''' fails or an exception is logged.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Object
        Dim Result As Object = False

        Dim Y1 As Single, Y2 As Single
        Dim Price1 As Double, Price2 As Double
        Dim InUpSwing As Boolean, InDownSwing As Boolean, LastWasDown As Boolean
        Dim PrevY1 As Single, LastWasUp As Boolean
        Dim PrevX1 As Single

        ' Nothing is drawn unless the registration flag is set, and the caller then gets False.
        If FCVar.Registered = False Then
            Return Result
        End If

        ' Starting as if the last segment were down makes the first turn call DrawUpLine before
        ' DrawDownLine.
        LastWasDown = True

        Try
            DownPen = New Pen(GannDownColour)
            DownPen.Width = 1

            UpPen = New Pen(GannUpColour)
            UpPen.Width = 1
            For Index As Integer = chOpt.FirstRecord To chOpt.LastRecord
                ' The position counter is advanced before use and the X position subtracts one
                ' from it, so each record's slot is its count minus one.
                CurrentRecord += 1
                With PriceData
                    ' Only turn records and the final visible record add a vertex, and the final
                    ' one closes the zigzag.
                    If .GannTurn(Index) Or Index = chOpt.LastRecord Then
                        If Index = chOpt.LastRecord Then
                            Price1 = .High(Index)
                            Price2 = .Low(Index)
                            ' At the last record each swing flag is inverted from its value at the
                            ' previous turn, so the closing segment runs the opposite way to the
                            ' last swing.
                            InUpSwing = Not InUpSwing
                            InDownSwing = Not InDownSwing
                        Else
                            Price1 = .GannHigh(Index)
                            Price2 = .GannLow(Index)
                            InUpSwing = .GannInUpSwing(Index)
                            InDownSwing = .GannInDownSwing(Index)
                        End If
                        ' Price to pixel row: rows grow downward from the top border, so higher
                        ' prices get smaller Y. Example: ChartHigh 110, price 105, 4 px per unit
                        ' and top 20 give 20 + 5 * 4 = 40.
                        Y1 = CSng(chBorders.TopOfChart + (cVar.ChartHigh - Price1) * cVar.PxPerDollar)
                        Y2 = CSng(chBorders.TopOfChart + (cVar.ChartHigh - Price2) * cVar.PxPerDollar)

                        X1 = chBorders.MinX + chBorders.LeftBorder + cVar.PxPerDate * (CurrentRecord - 1)
                        ' Turns at data index 0 or 1 are skipped entirely and leave PrevX1
                        ' unchanged.
                        If Index > 1 Then
                            ' The order of the helper calls follows the direction of the last
                            ' segment. Each helper overwrites both flags, so after the pair they
                            ' reflect whichever helper ran second.
                            If LastWasDown Then
                                Call DrawUpLine(G, InUpSwing, Index, PrevX1, PrevY1, Y2, LastWasUp, LastWasDown)
                                Call DrawDownLine(G, InDownSwing, Index, PrevX1, PrevY1, Y1, LastWasUp, LastWasDown)
                            ElseIf LastWasUp Then
                                Call DrawDownLine(G, InDownSwing, Index, PrevX1, PrevY1, Y1, LastWasUp, LastWasDown)
                                Call DrawUpLine(G, InUpSwing, Index, PrevX1, PrevY1, Y2, LastWasUp, LastWasDown)
                            End If
                            PrevX1 = X1
                        End If
                    End If
                End With
            Next
            Result = True
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        ' The pens are disposed after the Try, whose Catch absorbs any exception, so they are
        ' released on both the normal path and the logged-error path.
        If DownPen IsNot Nothing Then DownPen.Dispose()
        If UpPen IsNot Nothing Then UpPen.Dispose()

        Return Result
    End Function

    ''' <summary>
    ''' In an up swing, draws from the previous vertex to this record's low row with DownPen and
    ''' moves the shared previous Y to that low. PrevY is ByRef, so the helper called next starts
    ''' from it. PrevX is ByVal, so both helpers in one turn start from the same X. No line is drawn
    ''' while PrevX is still 0.
    ''' </summary>
    Private Sub DrawUpLine(ByRef G As Graphics, ByVal InUpSwing As Boolean, ByVal PriceIndex As Integer, ByVal PrevX As Single, ByRef PrevY As Single, ByVal yLow As Single, ByRef LastWasUp As Boolean, ByRef LastWasDown As Boolean)

        If InUpSwing Then
            If PrevX > 0 Then
                G.DrawLine(DownPen, PrevX, PrevY, X1, yLow)
            End If
            PrevY = yLow
        End If
        ' The flags are set whether or not a line was drawn.
        LastWasUp = True
        LastWasDown = False
    End Sub

    ''' <summary>
    ''' Mirror of DrawUpLine: in a down swing it draws to the high row with UpPen.
    ''' </summary>
    Private Sub DrawDownLine(ByRef G As Graphics, ByVal InDownSwing As Boolean, ByVal PriceIndex As Integer, ByVal PrevX As Single, ByRef PrevY As Single, ByVal yHigh As Single, ByRef LastWasUp As Boolean, ByRef LastWasDown As Boolean)

        If InDownSwing Then
            If PrevX > 0 Then
                G.DrawLine(UpPen, PrevX, PrevY, X1, yHigh)
            End If
            PrevY = yHigh
        End If
        LastWasUp = False
        LastWasDown = True
    End Sub


End Class
