' Stand-in for QuoteTracker, the quote program whose HTTP interface the intraday collector
' (frmIntraday) reads. It is not to be had here. Start it with the CSV file of trades to serve:
'     mono QTServer.exe trades.csv [port]
' It answers on http://127.0.0.1:<port>/ (port 16239 unless given) until it is stopped.

Module modMain

    Sub Main(ByVal Args() As String)
        If Args.Length < 1 Then
            Console.WriteLine("Usage: QTServer.exe <trades.csv> [port]")
            Console.WriteLine("Each line of the CSV is one trade: Ticker,Date,Time,Price,Volume (a header line is skipped).")
            Environment.Exit(1)
        End If
        Dim Port As Integer = QuoteServer.DEFAULT_PORT
        If Args.Length > 1 Then Port = CInt(Args(1))

        Dim Server As New QuoteServer(Args(0), Port)
        Server.Start()
        Console.WriteLine("QuoteTracker stand-in on http://127.0.0.1:" & Port & "/ serving trades from " & Args(0) & ". Ctrl+C stops it.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
