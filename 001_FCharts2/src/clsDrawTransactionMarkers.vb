' Marks the company's buy and sell transactions on the price chart. Draw finds the company by
' ticker and maps each transaction date to a record index. For each index inside
' FirstRecord..LastRecord, it draws a green upward triangle at the top edge for a buy, or a red
' downward triangle a few pixels lower for a sell. It also draws a short dotted tick at the
' transaction's Ea price. Any exception, including one from a missing company, is logged and
' leaves the result False.
Imports System.Drawing
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Public Class clsDrawTransactionMarkers
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private GreenBrush As New SolidBrush(DarkGreenInk)
    Private GreenPen As New Pen(DarkGreenInk)
    Private RedBrush As New SolidBrush(RedInk)
    Private RedPen As New Pen(RedInk)

    Private cConv As New clsConvertCoords

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics,
                         ByRef chBorders As clsChartBorders,
                         ByRef chOpt As clsChartOptions,
                         ByVal Pricedata As clsPriceData) As Boolean
        Dim ix As Integer
        Dim x As Integer
        Dim Y As Integer
        Dim buyY As Integer

        Draw = False

        RedPen.DashStyle = Dot
        GreenPen.DashStyle = Dot
        RedPen.Width = 2
        GreenPen.Width = 2

        Try
            Dim Ticker As String
            Ticker = Pricedata.Ticker
            Dim cCo = FCVar.cCo.CompanyByCode(Ticker)
            ' A company with no transactions returns True straight away without drawing.
            If cCo.TranCount = 0 Then
                Draw = True
                Exit Function
            End If
            buyY = 0
            Y = 6
            For Each cTran As clsTran In cCo.colTrans
                ' SeekDateOrFirstHigher lets a transaction dated between records land on the next
                ' available record.
                ix = Pricedata.SeekDateOrFirstHigher(cTran.TranDate)
                If ix >= chOpt.FirstRecord And ix <= chOpt.LastRecord Then
                    ' Example: LeftSide 50, PxPerDate 4, FirstRecord 100 and ix 110 give x = 50 +
                    ' 4 * 10 = 90.
                    x = chBorders.LeftSide + cVar.PxPerDate * (ix - chOpt.FirstRecord)
                    If cTran.TranType = eTranTypes.eBuy Then
                        ' With BarWidth 3 and x 90 the buy triangle is (87,3), (93,3), (90,0): its
                        ' apex touches the top edge and points up.
                        Dim Buys() As Point = {
                            New Point(x - cVar.BarWidth, buyY + cVar.BarWidth),
                            New Point(x + cVar.BarWidth, buyY + cVar.BarWidth),
                            New Point(x, buyY)
                        }
                        G.FillPolygon(GreenBrush, Buys)

                        ' The tick is 2 * BarWidth wide, centred on x, at the Y for the price in
                        ' Ea.
                        Y1 = cConv.ConvertPriceToYCoord(Pricedata, cTran.Ea, cVar, chOpt, chBorders)
                        G.DrawLine(GreenPen, x - cVar.BarWidth, Y1, x + cVar.BarWidth, Y1)
                    ElseIf cTran.TranType = eTranTypes.eSell Then
                        ' Sell triangles start at Y 6 and point down, e.g. (87,6), (93,6), (90,9),
                        ' so they sit just below the buy row.
                        Dim Sells() As Point = {
                            New Point(x - cVar.BarWidth, Y),
                            New Point(x + cVar.BarWidth, Y),
                            New Point(x, Y + cVar.BarWidth)
                        }
                        G.FillPolygon(RedBrush, Sells)

                        Y1 = cConv.ConvertPriceToYCoord(Pricedata, cTran.Ea, cVar, chOpt, chBorders)
                        G.DrawLine(RedPen, x - cVar.BarWidth, Y1, x + cVar.BarWidth, Y1)
                    End If
                End If
            Next
            Draw = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
End Class
