' Stands in for www.nseindia.com's equity pages (bhavcopy archive, per-symbol history); not part of the product.
' Data: data/nse-equities/yyyyMMdd.csv, one bhavcopy per trading day (header row, then
' SYMBOL,SERIES,OPEN,HIGH,LOW,CLOSE,LAST,PREVCLOSE,TOTTRDQTY,TOTTRDVAL,TIMESTAMP,TOTALTRADES).
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Module NseEquities
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const SessionCookie As String = "NSESESSION"

    ' The day's rows (header included), Nothing if the stand-in holds no data for that day.
    Private Function Day(d As Date) As String()
        Dim f = SiteData.File("nse-equities/" & d.ToString("yyyyMMdd", Inv) & ".csv")
        If Not IO.File.Exists(f) Then Return Nothing
        Return IO.File.ReadAllLines(f)
    End Function

    ' GET /content/historical/EQUITIES/2013/MAR/cm04MAR2013bhav.csv.zip: a zip holding cm04MAR2013bhav.csv.
    <Site("www.nseindia.com", "/content/historical/EQUITIES/")>
    Public Function Bhavcopy(req As SiteRequest) As SiteReply
        Dim d = SiteReply.ArchiveDay(req, "EQUITIES", "cm")
        If d Is Nothing Then Return SiteReply.NotFound()
        Dim rows = Day(d.Value)
        If rows Is Nothing Then Return SiteReply.NotFound()
        Return SiteReply.Zip("cm" & d.Value.ToString("ddMMMyyyy", Inv).ToUpperInvariant() & "bhav.csv", String.Join(vbLf, rows) & vbLf)
    End Function

    ' POST /products/dynaContent/equities/equities/: opens a session (the cookie the history asks for).
    <Site("www.nseindia.com", "/products/dynaContent/equities/equities/")>
    Public Function Session(req As SiteRequest) As SiteReply
        If req.Method <> "POST" Then Return SiteReply.NotFound()
        Dim reply = SiteReply.Text("<html><body>equities</body></html>")
        reply.ContentType = "text/html"
        reply.Headers.Add(New KeyValuePair(Of String, String)("Set-Cookie", SessionCookie & "=" & Guid.NewGuid().ToString("N") & "; Path=/"))
        Return reply
    End Function

    ' GET /content/nseeod/eod_combineDataFiles.csv?symbol=<SYMBOL>&dateRange=<dd-MM-yyyy>,<dd-MM-yyyy>&...:
    ' the EQ rows of that symbol between the dates, as Date,Open,High,Low,Close,Last,Quantity
    ' (the quantity in hundreds). Refused without the session cookie.
    <Site("www.nseindia.com", "/content/nseeod/eod_combineDataFiles.csv")>
    Public Function History(req As SiteRequest) As SiteReply
        If String.IsNullOrEmpty(req.Cookie(SessionCookie)) Then Return SiteReply.Refused()
        Dim symbol As String = Nothing, range As String = Nothing
        If Not req.Query.TryGetValue("symbol", symbol) OrElse Not req.Query.TryGetValue("dateRange", range) Then Return SiteReply.NotFound()
        Dim parts = range.Split(","c)
        Dim first As Date, last As Date
        If parts.Length <> 2 OrElse
           Not Date.TryParseExact(parts(0), "dd-MM-yyyy", Inv, DateTimeStyles.None, first) OrElse
           Not Date.TryParseExact(parts(1), "dd-MM-yyyy", Inv, DateTimeStyles.None, last) Then
            Return SiteReply.NotFound()
        End If
        Dim known = False
        Dim sb As New StringBuilder("Date,Open Price,High Price,Low Price,Close Price,Last Price,Total Traded Quantity" & vbLf)
        For Each f In Directory.GetFiles(SiteData.File("nse-equities"), "*.csv").OrderBy(Function(x) x)
            Dim d = Date.ParseExact(Path.GetFileNameWithoutExtension(f), "yyyyMMdd", Inv)
            For Each line In IO.File.ReadAllLines(f).Skip(1)
                Dim a = line.Split(","c)
                If a(0) <> symbol OrElse a(1) <> "EQ" Then Continue For
                known = True
                If d < first OrElse d > last Then Continue For
                Dim qty = (Decimal.Parse(a(8), Inv) / 100D).ToString(Inv)
                sb.Append(String.Join(",", a(10), a(2), a(3), a(4), a(5), a(6), qty) & vbLf)
            Next
        Next
        If Not known Then Return SiteReply.NotFound()
        Return SiteReply.Text(sb.ToString())
    End Function
End Module
