' Stands in for Yahoo's intraday quotes (ichart.yahoo.com/table.csv); not part of the product.
Imports System.Globalization

Public Module Yahoo

    ' table.csv?s=TICKER&a=1|5: a header block of as many lines as the program skips for that
    ' interval (14 for a=1, 19 for a=5), then "Unix seconds,open,high,low,close,volume" rows of the
    ' ticker's one-minute bars in data/yahoo/bars.csv (exchange-local times), or of the five-minute
    ' bars made from them. The exchange's offset from UTC is in data/yahoo/tickers.csv.
    <Site("ichart.yahoo.com", "/table.csv")>
    Public Function TableCsv(req As SiteRequest) As SiteReply
        Dim ticker = "", interval = ""
        req.Query.TryGetValue("s", ticker)
        req.Query.TryGetValue("a", interval)
        ' Ticker, Company, GmtOffset (seconds)
        Dim info = IO.File.ReadAllLines(SiteData.File("yahoo/tickers.csv")).Skip(1).
            Select(Function(l) l.Split(","c)).
            FirstOrDefault(Function(f) f(0).Equals(ticker, StringComparison.OrdinalIgnoreCase))
        If info Is Nothing OrElse (interval <> "1" AndAlso interval <> "5") Then Return SiteReply.NotFound()
        Dim offset = Integer.Parse(info(2), CultureInfo.InvariantCulture)
        Dim seconds = Integer.Parse(interval, CultureInfo.InvariantCulture) * 60

        ' Ticker, Time, Open, High, Low, Close, Volume
        Dim bars = IO.File.ReadAllLines(SiteData.File("yahoo/bars.csv")).Skip(1).
            Select(Function(l) l.Split(","c)).
            Where(Function(f) f(0).Equals(ticker, StringComparison.OrdinalIgnoreCase)).
            Select(Function(f) (Unix:=CLng((Date.ParseExact(f(1), "yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture) - New Date(1970, 1, 1)).TotalSeconds) - offset,
                                Open:=Price(f(2)), High:=Price(f(3)), Low:=Price(f(4)), Close:=Price(f(5)),
                                Volume:=Long.Parse(f(6), CultureInfo.InvariantCulture))).
            OrderBy(Function(b) b.Unix).
            GroupBy(Function(b) b.Unix - b.Unix Mod seconds).
            Select(Function(g) (Unix:=g.Key, Open:=g.First().Open, High:=g.Max(Function(b) b.High), Low:=g.Min(Function(b) b.Low),
                                Close:=g.Last().Close, Volume:=g.Sum(Function(b) b.Volume))).
            ToList()

        Dim lines As New List(Of String) From {
            "ticker:" & ticker.ToUpperInvariant(),
            "Company-Name:" & info(1),
            "unit:MIN",
            "interval:" & interval,
            "x-gmtoffset:" & offset,
            "bars:" & bars.Count,
            "values:Timestamp,open,high,low,close,volume"}
        If bars.Count > 0 Then lines.Add("Date:" & bars.First().Unix & "," & bars.Last().Unix)
        While lines.Count < If(seconds = 60, 14, 19)
            lines.Add("#")
        End While
        For Each b In bars
            lines.Add(String.Join(",", b.Unix, Text(b.Open), Text(b.High), Text(b.Low), Text(b.Close), b.Volume))
        Next
        Return SiteReply.Text(String.Join(vbLf, lines) & vbLf)
    End Function

    ' A price of the data; "N/A" (a minute without that price) is Nothing, and is written back so.
    Private Function Price(s As String) As Decimal?
        If s = "N/A" Then Return Nothing
        Return Decimal.Parse(s, CultureInfo.InvariantCulture)
    End Function

    Private Function Text(p As Decimal?) As String
        Return If(p.HasValue, p.Value.ToString(CultureInfo.InvariantCulture), "N/A")
    End Function

End Module
