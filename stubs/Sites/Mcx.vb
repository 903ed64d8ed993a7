' Stands in for https://www.mcxccl.com (MCX market watch and its daily CSV export) for the tests;
' not part of the product.
Imports System.Globalization

Public Module Mcx
    Private ReadOnly Session As String = Guid.NewGuid().ToString("N")
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ' GET: the market-watch page with a session cookie, a list of the days there are data for and
    '   the scripts that post a new commodity type or date (cut out by GetTypeURL and GetDateURL).
    ' POST with opt=Date_Quote and the day (yyyy_MMMM_dd) in change_date: the page of that day, with
    '   the export script that GetBhavURL and GetCsvParams cut from; 404 for another opt or no day.
    ' POST without opt=: refused without the session cookie; else the CSV of the day in change_date
    '   (header line, then every contract of that day from data/mcx/bhavcopy.csv); 404 without a
    '   sort_type or for a day without data.
    <Site("www.mcxccl.com", "/live/market_watch_lhs.php")>
    Public Function MarketWatch(req As SiteRequest) As SiteReply
        Dim lines = IO.File.ReadAllLines(SiteData.File("mcx/bhavcopy.csv"))
        Dim form = req.Form()
        If req.Method = "GET" Then
            Dim options = lines.Skip(1).Select(Function(l) DayText(l.Split(","c)(0))).Distinct().
                Select(Function(d) $"<option value=""{d}"">{d}</option>")
            Dim page = SiteReply.Text("<html><head><script>" & vbLf &
                "$('#sort_type').change(function() {$.post(""type_twist.php?sort_type=""+this.value+"""",function(response){$('#mw').html(response);});});" & vbLf &
                "$('#change_date').change(function() {$.post(""date_twist.php?change_date=""+this.value+"""",function(response){$('#mw').html(response);});});" & vbLf &
                "</script></head><body><select id=""change_date"">" & String.Concat(options) & "</select><div id=""mw""></div></body></html>" & vbLf)
            page.ContentType = "text/html"
            page.Headers.Add(New KeyValuePair(Of String, String)("Set-Cookie", "PHPSESSID=" & Session & "; path=/"))
            Return page
        End If
        If req.Method <> "POST" Then Return SiteReply.NotFound()

        If form.ContainsKey("opt") Then
            Dim d As Date
            If form("opt") <> "Date_Quote" OrElse Not form.ContainsKey("change_date") OrElse
               Not Date.TryParseExact(form("change_date"), "yyyy_MMMM_dd", Inv, DateTimeStyles.None, d) Then Return SiteReply.NotFound()
            Dim page = SiteReply.Text("<html><body><div id=""mw"">Market watch of " & d.ToString("dd-MMM-yyyy", Inv) & "</div><script>var mw = {" & vbLf &
                "exportToExcel: function(x){$.get(""export_csv.php?date=" & DayText(d) & "&type=""+x,function(data){window.open('export_csv.php?file='+data+'','_blank');});}," & vbLf &
                "caption: function(m){$('#caption').html('MCX'+' '+m);}" & vbLf &
                "};</script></body></html>" & vbLf)
            page.ContentType = "text/html"
            Return page
        End If

        If req.Cookie("PHPSESSID") <> Session Then Return SiteReply.Refused()
        Dim wanted As Date
        If form.GetValueOrDefault("sort_type", "") = "" OrElse Not form.ContainsKey("change_date") OrElse Not Date.TryParseExact(form("change_date"), "yyyy_MMMM_dd", Inv, DateTimeStyles.None, wanted) Then Return SiteReply.NotFound()
        Dim rows = lines.Skip(1).Where(Function(l) Parse(l.Split(","c)(0)) = wanted).ToList()
        If rows.Count = 0 Then Return SiteReply.NotFound()
        Dim csv = SiteReply.Text(lines(0) & vbCrLf & String.Join(vbCrLf, rows) & vbCrLf)
        csv.ContentType = "text/csv"
        Return csv
    End Function

    Private Function Parse(s As String) As Date
        Return Date.ParseExact(s, "dd-MMM-yyyy", Inv)
    End Function

    ' A day as the site's date list and the program write it: yyyy_MMMM_dd.
    Private Function DayText(s As String) As String
        Return DayText(Parse(s))
    End Function

    Private Function DayText(d As Date) As String
        Return d.ToString("yyyy_MMMM_dd", Inv)
    End Function
End Module
