' Stand-in for QuoteTracker's HTTP interface (not to be had here): answers the /req? commands that
' the intraday collector (frmIntraday) sends, from a CSV file of trades, one a line:
'     Ticker,Date,Time,Price,Volume        e.g. BHP,2024-03-05,10:15:00,45.20,1500
' A trade counts once its date and time have passed, and the file is read again for each request,
' so trades appended to it arrive as a live feed. Replies start "OK" and a line break, or "ERROR: ".
' Portfolio 1 ("Main") starts with every ticker in the file; the symbols are those of the portfolios.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

Public Class QuoteServer

    Public Const DEFAULT_PORT As Integer = 16239

    Private Class Trade
        Public Ticker As String
        Public Time As Date
        Public Price As Double
        Public Volume As Double
    End Class

    Private Class Portfolio
        Public Title As String
        Public Symbols As New List(Of String)
    End Class

    Private ReadOnly TradesFile As String
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Portfolios As New SortedDictionary(Of String, Portfolio)
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub New(TradesFile As String, Port As Integer)
        Me.TradesFile = TradesFile
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Dim Main As New Portfolio With {.Title = "Main"}
        For Each t As Trade In ReadTrades(Date.MaxValue)
            If Not Main.Symbols.Contains(t.Ticker) Then Main.Symbols.Add(t.Ticker)
        Next
        Portfolios.Add("1", Main)
    End Sub

    Public Sub Start()
        Listener.Start()
        Dim Worker As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        Worker.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Exit Do ' stopped
            End Try
            Dim Reply As String
            Try
                Dim Query As String = WebUtility.UrlDecode(Context.Request.Url.Query.TrimStart("?"c))
                Reply = Answer(Query)
            Catch ex As Exception
                Reply = "ERROR: " & ex.Message
            End Try
            Dim Bytes() As Byte = Encoding.ASCII.GetBytes(Reply)
            Context.Response.ContentType = "text/plain"
            Context.Response.ContentLength64 = Bytes.Length
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    ' A command is Name or Name(arg,arg,...), e.g. GetTimeSales(BHP,0,0).
    Private Function Answer(Query As String) As String
        Dim Name As String = Query
        Dim Args As New List(Of String)
        Dim p As Integer = Query.IndexOf("("c)
        If p >= 0 Then
            Name = Query.Substring(0, p)
            For Each a As String In Query.Substring(p + 1).TrimEnd(")"c).Split(","c)
                If a.Trim <> "" Then Args.Add(a.Trim.ToUpperInvariant)
            Next
        End If
        Dim Port As Portfolio = Nothing
        Select Case Name.ToLowerInvariant
            Case "enumsymbols"
                Return Ok(String.Join(",", AllSymbols))
            Case "enumports"
                Return Ok(String.Join(vbCrLf, Portfolios.Select(Function(kv) kv.Key & "," & kv.Value.Title)))
            Case "enumportsymbols", "addstockstoport", "removestocksfromport"
                If Args.Count = 0 OrElse Not Portfolios.TryGetValue(Args(0), Port) Then Return "ERROR: Unknown portfolio"
                For Each s As String In Args.Skip(1)
                    If Name.ToLowerInvariant = "addstockstoport" Then
                        If Not Port.Symbols.Contains(s) Then Port.Symbols.Add(s)
                    Else
                        Port.Symbols.Remove(s)
                    End If
                Next
                If Name.ToLowerInvariant = "enumportsymbols" Then Return Ok(String.Join(",", Port.Symbols))
                Return Ok("")
            Case "gettimesales"
                If Args.Count = 0 OrElse Not AllSymbols.Contains(Args(0)) Then Return "ERROR: Unknown symbol"
                Return Ok(String.Join(vbCrLf, ReadTrades(Now).Where(Function(t) t.Ticker = Args(0)).Select(
                    Function(t) t.Time.ToString("MM/dd/yyyy,HH:mm:ss", Inv) & "," & t.Price.ToString(Inv) & ",,," & t.Volume.ToString(Inv))))
            Case "getlastquote"
                Return Ok(LastQuotes(Args))
        End Select
        Return "ERROR: Unknown command " & Name
    End Function

    Private Function Ok(Data As String) As String
        Return "OK" & vbCrLf & Data
    End Function

    Private Function AllSymbols() As List(Of String)
        Return Portfolios.Values.SelectMany(Function(pf) pf.Symbols).Distinct.ToList
    End Function

    ' One line a ticker that has traded, each ending in a line break, 20 fields: 0 ticker, 1 date,
    ' 2 time, 3 last price, 8 day's volume, 9 day's high, 10 day's low, 13 last trade's volume, 16 open.
    Private Function LastQuotes(Tickers As List(Of String)) As String
        Dim sb As New StringBuilder
        Dim Trades As List(Of Trade) = ReadTrades(Now)
        For Each Ticker As String In Tickers
            Dim Mine As List(Of Trade) = Trades.Where(Function(t) t.Ticker = Ticker).ToList
            If Mine.Count = 0 Then Continue For
            Dim Last As Trade = Mine.Last
            Dim Day As List(Of Trade) = Mine.Where(Function(t) t.Time.Date = Last.Time.Date).ToList
            Dim f(19) As String
            f(0) = Ticker
            f(1) = Last.Time.ToString("MM/dd/yyyy", Inv)
            f(2) = Last.Time.ToString("HH:mm:ss", Inv)
            f(3) = Last.Price.ToString(Inv)
            f(8) = Day.Sum(Function(t) t.Volume).ToString(Inv)
            f(9) = Day.Max(Function(t) t.Price).ToString(Inv)
            f(10) = Day.Min(Function(t) t.Price).ToString(Inv)
            f(13) = Last.Volume.ToString(Inv)
            f(16) = Day.First.Price.ToString(Inv)
            sb.Append(String.Join(",", f)).Append(vbCrLf)
        Next
        Return sb.ToString
    End Function

    ' The trades made up to Until, oldest first; lines that don't read as a trade are skipped.
    Private Function ReadTrades(Until As Date) As List(Of Trade)
        Dim Trades As New List(Of Trade)
        For Each Line As String In File.ReadAllLines(TradesFile)
            Dim f() As String = Line.Replace("""", "").Split(","c)
            If f.Length < 5 Then Continue For
            Dim t As New Trade With {.Ticker = f(0).Trim.ToUpperInvariant}
            If Not Date.TryParse(f(1).Trim & " " & f(2).Trim, Inv, DateTimeStyles.None, t.Time) Then Continue For
            If Not Double.TryParse(f(3), NumberStyles.Float, Inv, t.Price) Then Continue For
            Double.TryParse(f(4), NumberStyles.Float, Inv, t.Volume)
            If t.Time <= Until Then Trades.Add(t)
        Next
        Return Trades.OrderBy(Function(t) t.Time).ToList
    End Function

End Class
