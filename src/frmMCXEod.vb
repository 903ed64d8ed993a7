' Downloads end-of-day commodity quotes from a market watch web page for every calendar day in a
' chosen range, and writes one text file per day named yyyyMMdd plus the set extension. The
' download button checks the dates and settings, packs them into a QuoteData with a format string
' from CreateColumnFormatString, and starts bwMCXEod. The same button then acts as cancel. DoWork
' calls GetPage once, which creates the shared _cookies container, then calls GetQuote for each
' day, whose two POST requests reuse those cookies, so GetPage must run first. The progress and
' completion handlers update the label and restore the controls on the UI thread.
Imports System.Threading
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Text

Public Class frmMCXEod
    ''' <summary>
    ''' Replaced by each GetPage call and handed to every request in GetQuote, so cookies the page
    ''' sets on the first GET go with the later POSTs.
    ''' </summary>
    Private _cookies As CookieContainer
    Private _baseUrl As String

    ''' <summary>
    ''' Builds the String.Format pattern that GetQuote applies to each quote, whose arguments are,
    ''' in order, symbol, date, open, high, low, close, volume and delOI. Example with delimiter
    ''' ",": columns 0, 1, 3 and 6, with the rest choosing nothing, give "{0},{1:&lt;date
    ''' format&gt;},{2},{5}", so each row is symbol, date, open and close.
    ''' </summary>
    Private Function CreateColumnFormatString() As String
        Dim _strHeader As New StringBuilder
        ' The order of these calls fixes the column order of each row. Each My.Settings.eColumnN
        ' value picks which token goes in position N.
        AppendColumnName(My.Settings.eColumn1, _strHeader)
        AppendColumnName(My.Settings.eColumn2, _strHeader)
        AppendColumnName(My.Settings.eColumn3, _strHeader)
        AppendColumnName(My.Settings.eColumn4, _strHeader)
        AppendColumnName(My.Settings.eColumn5, _strHeader)
        AppendColumnName(My.Settings.eColumn6, _strHeader)
        AppendColumnName(My.Settings.eColumn7, _strHeader)
        AppendColumnName(My.Settings.eColumn8, _strHeader)
        ' Empty when no column is chosen. Otherwise cuts off the delimiter left after the last
        ' field, so with delimiter ";" the text "{0};{2};" becomes "{0};{2}".
        If _strHeader.Length = 0 Then Return String.Empty
        Return _strHeader.ToString.Substring(0, _strHeader.Length - 1)
    End Function

    ''' <summary>
    ''' Maps 0 to 8 to a String.Format placeholder, each followed by the delimiter: 1 and 2 both
    ''' take the date, with the date and time format, and n from 3 to 8 takes {n-1}. Any other
    ''' value appends nothing, so that column is left out.
    ''' </summary>
    Private Sub AppendColumnName(ByVal value As Integer, ByVal header As StringBuilder)
        If value = 0 Then
            header.Append("{0}" & My.Settings.eDelimiter)
        ElseIf value = 1 Then
            header.Append("{1:" & My.Settings.eDateFormatString & "}" & My.Settings.eDelimiter)
        ElseIf value = 2 Then
            header.Append("{1:" & My.Settings.eTimeFormatString & "}" & My.Settings.eDelimiter)
        ElseIf value = 3 Then
            header.Append("{2}" & My.Settings.eDelimiter)
        ElseIf value = 4 Then
            header.Append("{3}" & My.Settings.eDelimiter)
        ElseIf value = 5 Then
            header.Append("{4}" & My.Settings.eDelimiter)
        ElseIf value = 6 Then
            header.Append("{5}" & My.Settings.eDelimiter)
        ElseIf value = 7 Then
            header.Append("{6}" & My.Settings.eDelimiter)
        ElseIf value = 8 Then
            header.Append("{7}" & My.Settings.eDelimiter)
        End If
    End Sub

    Private Sub btnMCXEodDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMCXEodDownload.Click
        ' Culture is per thread, so DoWork sets the same culture again on the worker thread.
        Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        ' DateTime.CompareTo returns 1 only when the start is later, so equal dates pass and a
        ' one-day range is allowed.
        If dtpMCXEodStart.Value.CompareTo(dtpMCXEodEnd.Value) = 1 Then
            MsgBox("Start Date is greater than End Date", MsgBoxStyle.OkOnly)
        ElseIf dtpMCXEodEnd.Value.CompareTo(Helper.PreviousBusDay) = 1 Then
            MsgBox("End Date cannot be greater than first previous working day from today." & vbNewLine & "Start First Download from Archive option.", MsgBoxStyle.OkOnly)
        Else
            ' The button text holds the state: "Download" starts a run, and "Cancel" asks the
            ' running worker to stop.
            If btnMCXEodDownload.Text = "Download" Then
                ' QuoteData carries every setting the run needs to the worker thread as the
                ' RunWorkerAsync argument.
                Dim _data As New QuoteData
                _data.SetHeaderFlag(My.Settings.eAppendHeader)
                _data.SetOutputPath(My.Settings.MCXEodPath)
                _data.SetStartDate(dtpMCXEodStart.Value)
                _data.SetFileExtention(My.Settings.eFileExtention)
                _data.SetOutputFormat(CreateColumnFormatString)
                _data.SetHeaderString(My.Settings.eHeaderString)
                _data.SetEndDate(dtpMCXEodEnd.Value)
                ' CreateColumnFormatString returns String.Empty when no column setting maps to a
                ' placeholder.
                If _data.GetOutputFormat() = String.Empty Then
                    MsgBox("Please select atleast one value for output file.")
                    Exit Sub
                End If
                If _data.GetOutputPath() = String.Empty Then
                    MsgBox("Please select output path.")
                    Exit Sub
                Else
                    ' File names are later built by joining this path with the date and the
                    ' extension, so the path must end in a separator.
                    If Not _data.GetOutputPath.EndsWith("\") Then
                        _data.SetOutputPath(_data.GetOutputPath & "\")
                    End If
                    If Not IO.Directory.Exists(_data.GetOutputPath) Then
                        MsgBox("The selected directory does not exist. Please select another directory.")
                        Exit Sub
                    End If
                End If
                ' The radios are locked and the button relabelled before the worker starts, and
                ' RunWorkerCompleted undoes this. Nothing starts when neither radio is checked,
                ' although Load checks one.
                If rbMCXEodCurrent.Checked Then
                    btnMCXEodDownload.Text = "Cancel"
                    rbMCXEodArchive.Enabled = False
                    rbMCXEodCurrent.Enabled = False
                    _data.SetDownloadMode(1)
                    bwMCXEod.RunWorkerAsync(_data)
                ElseIf rbMCXEodArchive.Checked Then
                    btnMCXEodDownload.Text = "Cancel"
                    rbMCXEodArchive.Enabled = False
                    rbMCXEodCurrent.Enabled = False
                    _data.SetDownloadMode(2)
                    bwMCXEod.RunWorkerAsync(_data)
                End If
            ElseIf btnMCXEodDownload.Text = "Cancel" Then
                ' Disabling the button stops repeat cancel clicks until RunWorkerCompleted
                ' re-enables it. CancelAsync only sets CancellationPending, and DoWork reads that
                ' once per day, so the current day finishes first.
                btnMCXEodDownload.Enabled = False
                bwMCXEod.CancelAsync()
            End If
        End If

    End Sub

    Private Sub bwMCXEod_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwMCXEod.DoWork
        ' Date.Parse and CDec in GetQuote, and the month names in the date strings, all follow
        ' this thread's culture.
        Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        Dim _data As QuoteData = CType(e.Argument, QuoteData)
        Dim _current As String
        Dim _archive As String
        If _data.GetDownloadMode = 1 Then
            _current = "https://www.mcxccl.com/live/market_watch_lhs.php"
            _archive = "https://www.mcxccl.com/archives/market_watch_lhs.php"
        ElseIf _data.GetDownloadMode = 2 Then
            _current = "https://www.mcxccl.com/live/market_watch_lhs.php"
            _archive = "https://www.mcxccl.com/archives/market_watch_lhs.php"
        Else
            MsgBox("Invalid download mode", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' This single GET creates the cookie container that every GetQuote request for every day
        ' reuses.
        Dim webPage As String = GetPage(_current)
        If webPage = Nothing Then
            MsgBox("No Web Page.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' The run stops before any day is fetched if either script handler can't be found in the
        ' page.
        Dim type_url As String = GetTypeURL(webPage)
        Dim date_url As String = GetDateURL(webPage)
        If type_url = Nothing OrElse date_url = Nothing Then
            MsgBox("No Date or Commodity Type Twist URL.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim day As Date = _data.GetStartDate()
        ' Runs once per calendar day, both ends included: a start on the 3rd and an end on the 5th
        ' give Days = 2, so x goes 0, 1, 2. Weekends are not skipped here.
        For x As Integer = 0 To _data.GetEndDate.Subtract(_data.GetStartDate).Days
            ' Cancellation is checked before each day, never during a day's requests.
            If bwMCXEod.CancellationPending Then
                e.Cancel = True
                Exit Sub
            Else
                ' The percentage is fixed and unused. ProgressChanged reads only the date string.
                bwMCXEod.ReportProgress(1, day.ToString("dd-MMM-yyyy"))
                ' GetQuote opens the day file in append mode, so an older file is removed first.
                ' Otherwise a rerun would add its rows after the old ones.
                If IO.File.Exists(_data.GetOutputPath & day.ToString("yyyyMMdd") & _data.GetFileExtention) Then IO.File.Delete(_data.GetOutputPath & day.ToString("yyyyMMdd") & _data.GetFileExtention)
                GetQuote(_current, _archive, day, type_url, date_url, _data)
                day = day.AddDays(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the whole response body. Request errors are not caught here, so they end DoWork and
    ''' reach RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Function GetPage(ByVal curl As String) As String
        _cookies = New CookieContainer()

        Dim req As HttpWebRequest = CType(WebRequest.Create(curl), HttpWebRequest)
        req.CookieContainer = _cookies
        req.UserAgent = "Mozilla/5.0 (Windows NT 6.1) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/13.0.782.112 Safari/535.1"
        req.Referer = "https://www.mcxccl.com/"
        req.ContentType = "application/x-www-form-urlencoded"
        req.Accept = "text/html, application/xhtml+xml, */*"
        req.Method = "GET"

        Dim resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)

        Dim sr As New IO.StreamReader(resp.GetResponseStream())
        Dim results As String
        Try
            results = sr.ReadToEnd()
        Finally
            ' A read error leaves no connection held.
            resp.Close()
            sr.Close()
            sr.Dispose()
        End Try
        Return results

    End Function

    ''' <summary>
    ''' Finds the date-change script, takes the text from that marker almost to the end of the page,
    ''' skips a fixed 26 characters, and cuts at the quote before ",function(response". The result
    ''' is URL-encoded. Any failure, such as a missing marker making IndexOf return -1, ends in
    ''' Nothing, which DoWork checks.
    ''' </summary>
    Private Function GetDateURL(ByVal webPage As String) As String
        Try
            Dim _url As String
            _url = webPage.Substring(webPage.IndexOf("$('#change_date').change(function() {$.post("), webPage.Length - webPage.IndexOf("$('#change_date').change(function() {$.post(") - 1)
            _url = _url.Substring(26, _url.IndexOf(""",function(response") - 26)
            _url = System.Web.HttpUtility.UrlEncodeUnicode(_url)
            Return _url
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same steps as GetDateURL, but uses the sort-type script marker and a fixed offset of 20.
    ''' </summary>
    Private Function GetTypeURL(ByVal webPage As String) As String
        Try
            Dim _url As String
            _url = webPage.Substring(webPage.IndexOf("$('#sort_type').change(function() {$.post("), webPage.Length - webPage.IndexOf("$('#sort_type').change(function() {$.post(") - 1)
            _url = _url.Substring(20, _url.IndexOf(""",function(response") - 20)
            _url = System.Web.HttpUtility.UrlEncodeUnicode(_url)
            Return _url
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the export call from a GetQuote response and keeps the text after a fixed 18
    ''' characters, up to ",function(data){". It is URL-encoded, and any failure returns Nothing.
    ''' </summary>
    Private Function GetBhavURL(ByVal webPage As String) As String
        Try
            Dim _url As String
            _url = webPage.Substring(webPage.IndexOf("exportToExcel: function(x){$.get("), webPage.Length - webPage.IndexOf("exportToExcel: function(x){$.get(") - 1)
            _url = _url.Substring(18, _url.IndexOf(",function(data){") - 18)
            _url = System.Web.HttpUtility.UrlEncodeUnicode(_url)
            Return _url
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Takes the window.open call, cuts the tail at the last "'+'", then cuts again at "','_blank".
    ''' The order matters because the first cut is searched from the end. Any failure returns
    ''' Nothing.
    ''' </summary>
    Private Function GetCsvParams(ByVal webPage As String) As String
        Try
            Dim _param As String
            _param = webPage.Substring(webPage.IndexOf("function(data){window.open"), webPage.Length - webPage.IndexOf("function(data){window.open") - 1)
            _param = _param.Substring(12, _param.LastIndexOf("'+'") - 12)
            _param = _param.Substring(0, _param.IndexOf("','_blank"))
            _param = System.Web.HttpUtility.UrlEncodeUnicode(_param)
            Return _param
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fetches one day in two POSTs to the same page with the shared cookies, reads the second
    ''' response as CSV, keeps one row per symbol, and writes the day's file. Any exception is
    ''' caught, reported with the date through Helper.HandleException, and DoWork moves on to the
    ''' next day.
    ''' </summary>
    Private Sub GetQuote(ByVal current As String, ByVal archive As String, ByVal getdate As Date, ByVal typeUrl As String, ByVal dateUrl As String, ByVal data As QuoteData)
        Dim resp As HttpWebResponse = Nothing
        Dim strReader As IO.StreamReader = Nothing
        Try
            Dim _Response As String

            Dim _contentParams As String
            Dim _writeStream As IO.StreamWriter
            Dim req As HttpWebRequest

            Dim sType As String
            Dim sSearch As String
            Dim sSearchValue As String
            Dim sDate As String
            Dim sOption As String
            Dim sOpValue As String
            sType = "sort_type"
            sSearch = ""
            sSearchValue = String.Empty
            ' Uses the full month name, as year_Month_day, so the text depends on the thread
            ' culture set in DoWork.
            sDate = getdate.ToString("yyyy_MMMM_dd")
            sOption = "Date_Quote"
            sOpValue = "this_week"

            ' Builds the form body by plain formatting with no URL encoding. This works because
            ' every value here is letters, digits, underscores or empty.
            _contentParams = String.Format("sort_type={0}&search={1}&search_value={2}&change_date={3}&opt={4}&opValue={5}", sType, sSearch, sSearchValue, sDate, sOption, sOpValue)


            req = CType(HttpWebRequest.Create(current), HttpWebRequest)
            req.Method = "POST"
            req.UserAgent = "Mozilla/5.0 (Windows NT 6.1) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/13.0.782.112 Safari/535.1"
            req.Accept = "*/*"
            req.Headers.Add(HttpRequestHeader.AcceptLanguage, "en-US,en;q=0.8")
            req.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip,deflate,sdch")
            ' Accept-Encoding announces gzip and deflate, so without automatic decompression
            ' ReadToEnd would return compressed bytes.
            req.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
            req.Headers.Add(HttpRequestHeader.AcceptCharset, "ISO-8859-1,utf-8;q=0.7,*;q=0.3")
            req.Headers.Add(HttpRequestHeader.KeepAlive, "keep-alive")
            req.Headers.Add("X-Requested-With", "XMLHttpRequest")
            req.CookieContainer = _cookies
            req.ContentType = "application/x-www-form-urlencoded;charset=UTF-8"
            req.Referer = current
            req.ContentLength = _contentParams.Length
            req.Headers.Add(HttpRequestHeader.Pragma, "no-cache")

            ' The body is written and the stream closed, which flushes it, before GetResponse
            ' sends the request.
            _writeStream = New IO.StreamWriter(req.GetRequestStream())
            _writeStream.Write(_contentParams)
            _writeStream.Close()

            resp = CType(req.GetResponse(), HttpWebResponse)
            strReader = New IO.StreamReader(resp.GetResponseStream)
            _Response = strReader.ReadToEnd()

            resp.Close()
            strReader.Close()


            ' The variables are reused for the CSV parameters and the export URL that the first
            ' response holds. The second request, for the day's CSV, does not send them.
            typeUrl = GetCsvParams(_Response)
            dateUrl = GetBhavURL(_Response)

            sSearch = ""
            sSearchValue = String.Empty
            sDate = getdate.ToString("yyyy_MMMM_dd")
            _contentParams = String.Format("sort_type={0}&search={1}&search_value={2}&change_date={3}", sType, sSearch, sSearchValue, sDate)

            req = CType(HttpWebRequest.Create(current), HttpWebRequest)
            req.Method = "POST"
            req.CookieContainer = _cookies
            req.UserAgent = "Mozilla/5.0 (Windows NT 6.1) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/13.0.782.112 Safari/535.1"
            req.Accept = "text/html, application/xhtml+xml, */*"
            req.Headers.Add(HttpRequestHeader.AcceptLanguage, "en-US,en;q=0.8")
            req.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip,deflate,sdch")
            req.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
            req.Headers.Add(HttpRequestHeader.AcceptCharset, "ISO-8859-1,utf-8;q=0.7,*;q=0.3")
            req.Headers.Add(HttpRequestHeader.KeepAlive, "keep-alive")
            req.Headers.Add(HttpRequestHeader.CacheControl, "max-age=0")
            req.CookieContainer = _cookies

            req.ContentType = "application/x-www-form-urlencoded;charset=UTF-8"
            req.Referer = current
            req.ContentLength = _contentParams.Length
            _writeStream = New IO.StreamWriter(req.GetRequestStream())
            _writeStream.Write(_contentParams)
            _writeStream.Close()
            resp = CType(req.GetResponse(), HttpWebResponse)
            strReader = New IO.StreamReader(resp.GetResponseStream)
            ' Discards the first line as the CSV header.
            strReader.ReadLine()

            Dim _qlist As New SortedList(Of String, MCXQuote)
            While strReader.EndOfStream <> True
                ' A plain comma split with no quote handling, so a field containing a comma
                ' changes the count and the row is dropped by the length check.
                Dim _quoteString As String() = strReader.ReadLine.Split(",")
                ' Only rows with exactly 12 fields are used. Fields 7, 9 and 10 are never read. A
                ' value that fails to parse throws and ends the whole day in the Catch.
                If _quoteString.Length = 12 Then
                    Dim _historical As New MCXQuote
                    ' The symbol is trimmed and upper-cased before it becomes the key, so symbols
                    ' that differ only in case or spacing count as one.
                    _historical.SetSymbol(_quoteString(1).Trim.ToUpper)
                    _historical.SetDate(Date.Parse(_quoteString(0).Trim))
                    _historical.SetExpiry(Date.Parse(_quoteString(2).Trim))
                    _historical.SetOpen(CDec(_quoteString(3).Trim))
                    _historical.SetHigh(CDec(_quoteString(4).Trim))
                    _historical.SetLow(CDec(_quoteString(5).Trim))
                    _historical.SetClose(CDec(_quoteString(6).Trim))
                    _historical.SetVolume(CInt(_quoteString(8).Trim))
                    _historical.SetDelOI(CInt(_quoteString(11).Trim))
                    ' One quote is kept per symbol. When a symbol repeats, the row with the
                    ' earlier expiry replaces the stored one.
                    If _qlist.ContainsKey(_historical.GetSymbol) = True Then
                        Dim _currentQuote As MCXQuote
                        _currentQuote = _qlist.Item(_historical.GetSymbol)
                        ' Only a strictly earlier expiry replaces the stored row. Example: rows
                        ' for one symbol with expiries in the order later, earlier, earlier: the
                        ' second replaces the first, and the third equals the stored one, so it is
                        ' ignored.
                        If _historical.GetExpiry.CompareTo(_currentQuote.GetExpiry) = -1 Then
                            _qlist.Remove(_historical.GetSymbol)
                            _qlist.Add(_historical.GetSymbol, _historical)
                        End If
                    Else
                        _qlist.Add(_historical.GetSymbol, _historical)
                    End If
                End If
            End While

            resp.Close()
            strReader.Close()
            strReader.Dispose()

            ' SortedList enumerates in key order, so the file lists symbols sorted.
            Dim _enumerator As IDictionaryEnumerator = CType(_qlist.GetEnumerator(), IDictionaryEnumerator)
            ' Opened for appending, but DoWork has already deleted any file of this name, so the
            ' file holds only this run's rows.
            Dim _outputWriteStream As New IO.StreamWriter(data.GetOutputPath & getdate.ToString("yyyyMMdd") & data.GetFileExtention, True)
            ' The header line is written only when the flag is on and the header text is not
            ' empty.
            If data.IsHeaderNeeded AndAlso Not data.GetHeaderString() = String.Empty Then _outputWriteStream.WriteLine(data.GetHeaderString)
            While _enumerator.MoveNext
                With CType(_enumerator.Value, MCXQuote)
                    ' Quotes with zero volume are left out of the file.
                    If .GetVolume > 0 Then
                        ' The argument order fixes the meaning of each placeholder index chosen in
                        ' AppendColumnName: {0} is the symbol with ".MCX" appended, and {7} is
                        ' delOI.
                        _outputWriteStream.WriteLine(String.Format(data.GetOutputFormat, .GetSymbol & ".MCX", .GetDate, .GetOpen, .GetHigh, .GetLow, .GetClose, .GetVolume, .GetDelOI))
                    End If
                End With
            End While
            _outputWriteStream.Close()
            _outputWriteStream.Dispose()
        Catch ex As Exception
            Helper.HandleException(getdate.ToShortDateString, ex.Message)
        Finally
            ' A row that fails to parse leaves no connection held.
            If resp IsNot Nothing Then resp.Close()
            If strReader IsNot Nothing Then strReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first match of the given text followed by one or more letters, digits or pipes,
    ''' or Nothing when there is no match. The text is used as a pattern, so any regex characters in
    ''' it act as regex.
    ''' </summary>
    Private Function GetTickerType(ByVal input As String, ByVal text As String) As String
        Dim r As New Regex(text & "[0-9a-zA-Z\|]+")
        Dim m As Match = r.Match(input)
        If m.Success Then Return m.Value
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs on the UI thread, so it can set the label directly.
    ''' </summary>
    Private Sub bwMCXEod_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwMCXEod.ProgressChanged
        lblMCXEodLabel.Text = "Downloading for " & e.UserState
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork ends for any reason, and returns the button and radios to
    ''' their idle state.
    ''' </summary>
    Private Sub bwMCXEod_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwMCXEod.RunWorkerCompleted
        If e.Cancelled Then
            lblMCXEodLabel.Text = "User Cancelled"
        ElseIf e.Error IsNot Nothing Then
            ' A failure outside the per-day download, such as fetching the page, ends the run.
            lblMCXEodLabel.Text = "Error: " & e.Error.Message
        Else
            lblMCXEodLabel.Text = "Completed"
        End If
        btnMCXEodDownload.Text = "Download"
        btnMCXEodDownload.Enabled = True
        rbMCXEodArchive.Enabled = True
        rbMCXEodCurrent.Enabled = True
        bwMCXEod.Dispose()
    End Sub

    Private Sub frmMCXEod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only asks for cancellation and does not wait, so the worker stops at its next per-day
        ' check.
        If bwMCXEod.IsBusy Then bwMCXEod.CancelAsync()
    End Sub

    Private Sub frmMCXEod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.AppIcon
        ' Ensures a mode radio is checked, so the first Download click starts a run.
        rbMCXEodCurrent.Checked = True
    End Sub

    ''' <summary>
    ''' Opens an archive page in the default browser. Any failure to start it is ignored.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            System.Diagnostics.Process.Start("https://www.mcxccl.com/archives/market_watch_lhs.php?opt=Date_Quote&opValue=di_dt&date_dt=2006_October_11")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            System.Diagnostics.Process.Start("https://www.mcxccl.com/archives/market_watch_lhs.php?opt=Date_Quote&opValue=fu_temp&date_temp=&sort_type=&temp=")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            System.Diagnostics.Process.Start("https://www.mcxccl.com/archives/market_watch_lhs.php?opt=Date_Quote&opValue=fu_cm&date_cm=2005_October_11")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            System.Diagnostics.Process.Start("https://www.mcxccl.com/archives/market_watch_lhs.php?opt=Date_Quote&opValue=di_cm&date_cm=2008_August_04")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as the other link handlers, with a different archive page.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("https://www.mcxccl.com/archives/market_watch_lhs.php?opt=Date_Quote&opValue=fwrd&date_fwrd=2003_December_10")
        Catch ex As Exception
        End Try
    End Sub
End Class
