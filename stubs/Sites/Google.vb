' Stands in for Google Finance's getprices (www.google.com/finance/getprices); not part of the product.
Imports System.Globalization
Imports System.Text

Public Module Google

    ' Each exchange's offset from UTC in minutes; the bars in data/google/bars.csv are in its local time.
    Private ReadOnly Offsets As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {{"NSE", 330}}

    ' getprices?q=SYMBOL&x=EXCHANGE&i=60&p=<days>d&f=...: the one-minute bars of the last p trading
    ' days held for that symbol, each day an "a<Unix seconds>" row then rows of minutes since it,
    ' fields in the order the program reads them: date, low, open, high, close, volume.
    <Site("www.google.com", "/finance/getprices")>
    Public Function GetPrices(req As SiteRequest) As SiteReply
        Dim symbol = "", exchange = "", period = ""
        req.Query.TryGetValue("q", symbol)
        req.Query.TryGetValue("x", exchange)
        req.Query.TryGetValue("p", period)
        Dim days As Integer
        If Not Offsets.ContainsKey(If(exchange, "")) OrElse Not Integer.TryParse(If(period, "").TrimEnd("d"c), days) Then Return SiteReply.NotFound()
        Dim offset = Offsets(exchange)

        ' Symbol, Exchange, Date, Time, Open, High, Low, Close, Volume
        Dim bars = IO.File.ReadAllLines(SiteData.File("google/bars.csv")).Skip(1).
            Select(Function(l) l.Split(","c)).
            Where(Function(f) f(0).Equals(symbol, StringComparison.OrdinalIgnoreCase) AndAlso f(1).Equals(exchange, StringComparison.OrdinalIgnoreCase)).
            ToList()
        If bars.Count = 0 Then Return SiteReply.NotFound()
        Dim dates = bars.Select(Function(f) f(2)).Distinct().OrderBy(Function(d) d).ToList()
        Dim wanted = dates.Skip(Math.Max(0, dates.Count - days)).ToList()

        Dim sb As New StringBuilder()
        sb.Append("EXCHANGE%3D" & exchange.ToUpperInvariant() & vbLf)
        sb.Append("MARKET_OPEN_MINUTE=555" & vbLf)
        sb.Append("MARKET_CLOSE_MINUTE=930" & vbLf)
        sb.Append("COLUMNS=DATE,LOW,OPEN,HIGH,CLOSE,VOLUME" & vbLf)
        sb.Append("DATA_SESSIONS=[[""MARKET_SESSION"",555,930]]" & vbLf)
        ' The exchange's offset from UTC in minutes, then the bar interval in seconds asked for.
        sb.Append("TIMEZONE_OFFSET=" & offset & vbLf)
        sb.Append("DATA=" & vbLf)
        sb.Append("INTERVAL=" & If(req.Query.GetValueOrDefault("i"), "60") & vbLf)
        For Each onDate In wanted
            Dim dayBars = bars.Where(Function(b) b(2) = onDate).
                Select(Function(b) (Time:=Date.ParseExact(b(2) & " " & b(3), "yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture), F:=b)).
                OrderBy(Function(b) b.Time).ToList()
            Dim start = dayBars(0).Time
            For Each b In dayBars
                Dim first = If(b.Time = start,
                    "a" & CLng((start.AddMinutes(-offset) - New Date(1970, 1, 1)).TotalSeconds),
                    CLng((b.Time - start).TotalMinutes).ToString())
                sb.Append(String.Join(",", first, b.F(6), b.F(4), b.F(5), b.F(7), b.F(8)) & vbLf)
            Next
        Next
        Return SiteReply.Text(sb.ToString())
    End Function

End Module
