' Tallies how many non-deleted companies advanced, declined or were unchanged on the latest
' trading date found among them, and shows the result in a message box. Each company's price file
' is loaded once to record its last close-to-close change and its latest date. A second pass finds
' the newest date, and a third counts only the companies dated on it. Progress events report each
' company, then signal the finish and clear.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Friend Class clsShowAdvanceDecline

    Public Event Progress(ByVal Status As String, ByVal Current As Integer, ByVal Total As Integer)
    Public Sub ShowAdvDec()
        cSubs.BusyMouse()
        Try
            cDelay.DoEvents()
            Dim DB As New clsEODDB
            Dim CompanyCount As Integer = cCo.Count
            ' Column 0 holds the change between the last two closes. Column 1 holds the latest
            ' date as an OLE Automation number so that it fits a Double array. The array is sized
            ' for all companies, deleted ones included, and only the first Total rows are used.
            Dim Values(CompanyCount - 1, 1) As Double
            Dim CompanyNumber As Integer = 0
            Dim LastDate As Date
            Dim Day As Integer, Total As Integer, Ups As Integer, Downs As Integer, Unchanged As Integer
            For Each Company As clsCompany In cCo
                If Not Company.Deleted Then
                    CompanyNumber += 1
                    Dim Ticker As String = Company.Ticker.Trim
                    RaiseEvent Progress("Calculating " & Ticker, CompanyNumber, CompanyCount)
                    DB.LoadPriceFile(Ticker)
                    ' Companies with fewer than two prices keep a zero change and a zero date, so
                    ' they are counted, as unchanged, only when no company has a newer date.
                    If DB.Count > 1 Then
                        Values(CompanyNumber - 1, 0) = DB.PriceByIndex(DB.Count - 1).Close - DB.PriceByIndex(DB.Count - 2).Close
                        Values(CompanyNumber - 1, 1) = DB.LatestPrice.DateOfTrade.ToOADate
                    End If
                End If
            Next
            Total = CompanyNumber
            For CompanyNumber = 0 To Total - 1
                If Date.FromOADate(Values(CompanyNumber, 1)) > LastDate Then LastDate = Date.FromOADate(Values(CompanyNumber, 1))
            Next
            For CompanyNumber = 0 To Total - 1
                If Date.FromOADate(Values(CompanyNumber, 1)) = LastDate Then
                    Day += 1
                    If Values(CompanyNumber, 0) > 0 Then
                        Ups += 1
                    ElseIf Values(CompanyNumber, 0) < 0 Then
                        Downs += 1
                    Else
                        Unchanged += 1
                    End If
                End If
            Next

            Dim Message As String
            Message = "You have " & Total & " records in your database." & vbCr
            Message = Message & Day & " traded on " & cDateSubs.ShortFormatDate(LastDate) & " (The latest date)" & vbCr
            Message = Message & Ups & " advanced" & vbCr
            Message = Message & Downs & " declined" & vbCr
            Message = Message & Unchanged & " were unchanged"
            cSubs.NormalMouse()
            cDelay.DoEvents()
            RaiseEvent Progress("Finished", 0, 1)
            cDelay.DoEvents()
            MsgBox(Message)
            ' Clears the progress display after the message box closes.
            RaiseEvent Progress("", 0, 0)

        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

End Class
