' Writes each nonzero holding in FCVar.cCo as a single Buy row dated today in a CSV, with the
' symbol prefixed "ASX:" and average cost per share as the price. It then opens the temp folder
' holding the file. Progress reports each stage, and the cursor is restored after the Try block,
' even on failure.
Imports System.Text
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsExportHoldingsG

    Public Event Progress(ProgressString As String)

    Public Sub ExportHoldingsG()

        Dim strFile As String
        Dim x As StringBuilder
        Dim TradeFile As clsCompany

        Global.LibLorbetoWin.cSubs.BusyMouse()
        Try

            RaiseEvent Progress("Exporting Holdings")

            x = New StringBuilder
            x.AppendLine("Symbol,Type,Date,Shares,Price,Commission")

            For Each TradeFile In FCVar.cCo

                If TradeFile.QtyHeld = 0 Then Continue For

                RaiseEvent Progress("Exporting " & TradeFile.Ticker)
                x.Append("ASX:" & TradeFile.Ticker)
                x.Append(",Buy")
                x.Append("," & Format(Now.Date, "MMM dd yyyy"))
                x.Append("," & TradeFile.QtyHeld)
                ' Average cost is rounded to three places, e.g. 1000 paid for 300 shares gives
                ' 3.333. Every row carries the same fixed commission.
                x.Append("," & Math.Round(CDbl(TradeFile.TotalPaid / TradeFile.QtyHeld), 3))
                x.Append(",19.95")
                x.AppendLine()

            Next

            RaiseEvent Progress("Writing & opening export file")
            strFile = IO.Path.Combine(FCVar.TEMP_DATA_PATH, "Trans_Export_G.csv")
            cFile.WriteTextFile(strFile, x.ToString, False)
            ' This opens the folder rather than the CSV itself.
            cFile.RunFile(FCVar.TEMP_DATA_PATH)
            RaiseEvent Progress("Exported " & strFile)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        Global.LibLorbetoWin.cSubs.NormalMouse()

    End Sub
End Class
