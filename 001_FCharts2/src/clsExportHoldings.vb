' Writes a CSV row for each company in FCVar.cCo with a nonzero holding, then opens the file,
' reporting each stage through the Progress event. Each row gives quantity, amount paid, value at
' the last close and average cost. It also gives the highest high over the past year, found by a
' clsParser formula over a year of daily prices, and that high times quantity. The cursor is
' restored after the Try block, so it resets on failure too.
Imports LibLorbetoWin.Globals

Public Class clsExportHoldings

    Public Event Progress(ProgressString As String)

    Public Sub ExportHoldings()

        Dim cCalc As clsParser
        Dim x As System.Text.StringBuilder
        Dim strTemp As String
        Dim dblPrice As Double
        Dim dblPrice2 As Double
        Dim P As clsPriceData

        Global.LibLorbetoWin.cSubs.BusyMouse()

        Try

            RaiseEvent Progress("Exporting Holdings")

            cCalc = New clsParser("YearHigh")
            ' The formula embeds the date 365 days before today. It is built once and evaluated
            ' for every ticker.
            cCalc.SetFormula("Highest_High[" & Format(Now.Date.Subtract(New TimeSpan(365, 0, 0, 0)), "yyyy-MM-dd") & "]")

            x = New System.Text.StringBuilder
            x.AppendLine("Ticker,Held,Paid,Value,Ea,Year High,Year Value")

            For Each item As clsCompany In FCVar.cCo

                If item.QtyHeld = 0 Then Continue For

                ' A zero LastClose triggers a price read before dblPrice is taken from the
                ' company.
                If item.LastClose = 0 Then
                    ReadLastPriceIntoCompany(item.Ticker)
                End If
                RaiseEvent Progress("Exporting " & item.Ticker)
                dblPrice = item.LastClose
                P = New clsPriceData

                x.Append(item.Ticker)
                x.Append("," & item.QtyHeld)
                x.Append("," & Math.Round(item.TotalPaid))
                x.Append("," & Math.Round(item.QtyHeld * dblPrice))
                ' QtyHeld is nonzero here because of the skip above. For example, 1000 paid for
                ' 400 shares gives 2.5.
                x.Append("," & Math.Round(CDbl(item.TotalPaid / item.QtyHeld), 2))

                P.LoadPrices(item.Ticker, eFrequency.pDAY, eSpan.OneYear)
                dblPrice2 = CDbl(cCalc.Evaluate(P, P.AbsoluteLastRecord))
                x.Append("," & Math.Round(dblPrice2, 2))
                x.Append("," & Math.Round(dblPrice2 * item.QtyHeld))
                x.AppendLine()

            Next

            RaiseEvent Progress("Writing & opening export file")
            strTemp = IO.Path.Combine(FCVar.TEMP_DATA_PATH, "Trans_Export.csv")
            cFile.WriteTextFile(strTemp, x.ToString, False)
            cFile.RunFile(strTemp)
            RaiseEvent Progress("Exported " & strTemp)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        Global.LibLorbetoWin.cSubs.NormalMouse()

    End Sub
End Class
