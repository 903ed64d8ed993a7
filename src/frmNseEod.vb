' Downloads daily end-of-day equity quotes in one of two modes and writes them as delimited text
' files, with a row layout built from settings. The Download button checks the dates and the
' output folder, fills a SymbolSettings and passes it to the background worker. While the worker
' runs, the same button reads Cancel and requests cancellation instead. Mode 1 fetches one zipped
' daily archive per calendar day and writes one file per day, with market-breadth rows added; mode
' 2 reads symbols from a local list and, for each one, posts a form to collect cookies before
' fetching that symbol's history with them. Progress reports carry the current day or symbol to
' the label, and completion restores the controls.
Imports System.Net
Imports Ionic.Zip

''' <summary>
''' The button's caption, Download or Cancel, is the only state the click handler uses to decide
''' whether to start the worker or stop it.
''' </summary>
Public Class frmNseEod

    ''' <summary>
    ''' Builds the row format from the eight column slots in settings. Each slot appends one
    ''' placeholder plus the delimiter, and the Substring cuts only one trailing character, so this
    ''' relies on a single-character delimiter. Example: if the slots hold 0, 3 and 6 and the rest
    ''' hold values outside 0 to 8, the delimiter "," gives "{0},{2},{5}". With no slot in 0 to 8
    ''' the result is empty.
    ''' </summary>
    Private Function CreateColumnFormatString() As String
        Dim sb As New System.Text.StringBuilder
        AppendCsvConfig(My.Settings.eColumn1, sb)
        AppendCsvConfig(My.Settings.eColumn2, sb)
        AppendCsvConfig(My.Settings.eColumn3, sb)
        AppendCsvConfig(My.Settings.eColumn4, sb)
        AppendCsvConfig(My.Settings.eColumn5, sb)
        AppendCsvConfig(My.Settings.eColumn6, sb)
        AppendCsvConfig(My.Settings.eColumn7, sb)
        AppendCsvConfig(My.Settings.eColumn8, sb)
        ' Without this guard, Substring(0, -1) would throw; an empty result makes
        ' btnDownload_Click refuse to start.
        If sb.Length = 0 Then Return String.Empty
        Return sb.ToString.Substring(0, sb.Length - 1)
    End Function

    ''' <summary>
    ''' Codes 0 to 8 pick a field. Any other code appends nothing, so a slot can be left unused. Codes
    ''' 1 and 2 both take the date argument, with the date and time format respectively.
    ''' </summary>
    Private Sub AppendCsvConfig(ByVal eColumn As Integer, ByVal sb As System.Text.StringBuilder)
        If eColumn = 0 Then
            sb.Append("{0}" + My.Settings.eDelimiter)
        ElseIf eColumn = 1 Then
            sb.Append("{1:" + My.Settings.eDateFormatString + "}" + My.Settings.eDelimiter)
        ElseIf eColumn = 2 Then
            sb.Append("{1:" + My.Settings.eTimeFormatString + "}" + My.Settings.eDelimiter)
        ElseIf eColumn = 3 Then
            sb.Append("{2}" + My.Settings.eDelimiter)
        ElseIf eColumn = 4 Then
            sb.Append("{3}" + My.Settings.eDelimiter)
        ElseIf eColumn = 5 Then
            sb.Append("{4}" + My.Settings.eDelimiter)
        ElseIf eColumn = 6 Then
            sb.Append("{5}" + My.Settings.eDelimiter)
        ElseIf eColumn = 7 Then
            sb.Append("{6}" + My.Settings.eDelimiter)
        ElseIf eColumn = 8 Then
            sb.Append("{7}" + My.Settings.eDelimiter)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        System.Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        ' Equal start and end dates pass and yield a single day; the end date is also compared
        ' with Helper.Get_Current_Market_Time.
        If dtpNSEStartDate.Value > dtpNseEndDate.Value Then
            MsgBox("End Date cannot be less than Start Date")
        ElseIf dtpNseEndDate.Value > Helper.Get_Current_Market_Time Then
            MsgBox("End Date cannot be greater than ")
        Else
            If btnDownload.Text = "Download" Then
                Dim ss As New SymbolSettings
                ss.AppendHeader = My.Settings.eAppendHeader
                ss.EndDate = dtpNseEndDate.Value
                ss.Extension = My.Settings.eFileExtention
                ss.ColumnFormatString = CreateColumnFormatString()
                ss.HeaderString = My.Settings.eHeaderString
                ss.StartDate = dtpNSEStartDate.Value


                ss.OutFolder = My.Settings.NseEodPath
                ' An empty format means no column slot held a code from 0 to 8, so every written
                ' row would be blank.
                If ss.ColumnFormatString = String.Empty Then
                    MsgBox("Output mode is file but output folder path is not set")
                    Exit Sub
                ElseIf ss.OutFolder = String.Empty Then
                    MsgBox("Output path does not exist. Please select valid path.")
                    Exit Sub
                End If
                ' File paths are later built by plain joining of folder, name and extension, so
                ' the folder must end in a backslash.
                If Not ss.OutFolder.EndsWith("\") Then
                    ss.OutFolder += "\"
                End If

                If Not System.IO.Directory.Exists(ss.OutFolder) Then
                    MsgBox("Output path does not exist. Please select valid path.")
                    Exit Sub
                End If

                ' CurrentProcess 1 or 2 selects the branch in DoWork; disabling both radio buttons
                ' fixes the mode until RunWorkerCompleted turns them back on.
                If rbNSEBhavcopy.Checked Then
                    btnDownload.Text = "Cancel"
                    rbNSEBhavcopy.Enabled = False
                    rbNseIndices.Enabled = False
                    ss.CurrentProcess = 1
                    bwNseEod.RunWorkerAsync(ss)
                ElseIf rbNseIndices.Checked Then
                    ' DoWork opens this same path, so checking it here stops a run that would fail
                    ' at once on the worker thread.
                    If System.IO.File.Exists(Application.StartupPath & "\NseEod\Symbols.csv") = False Then
                        MsgBox("Could not find Symbols.csv file in NseEod Folder. Please ensure this file is present in the folder from where bhavcopy file is generated")
                        Exit Sub
                    Else
                        btnDownload.Text = "Cancel"
                        rbNSEBhavcopy.Enabled = False
                        rbNseIndices.Enabled = False
                        ss.CurrentProcess = 2
                        bwNseEod.RunWorkerAsync(ss)
                    End If
                End If
            ElseIf btnDownload.Text = "Cancel" Then
                ' CancelAsync only raises a flag, and DoWork checks it only between days or
                ' symbols, so the current download finishes first; the button stays disabled until
                ' completion.
                btnDownload.Enabled = False
                bwNseEod.CancelAsync()
            End If
        End If
    End Sub

    Private Sub bwNseEod_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwNseEod.DoWork
        ' The culture is set on the worker thread too, because Date.Parse, IsNumeric and the month
        ' names in archive names depend on the current culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        Dim ss As SymbolSettings = e.Argument
        If ss.CurrentProcess = 1 Then
            Dim dt As Date = ss.StartDate
            ' The loop is inclusive: Days is the whole-day part of the span, so a start and an end
            ' two whole days apart give i = 0 to 2, three days, and the time of day on both
            ' pickers can change the count.
            For i As Integer = 0 To ss.EndDate.Subtract(ss.StartDate).Days
                If bwNseEod.CancellationPending = True Then
                    e.Cancel = True
                    Exit For
                End If
                bwNseEod.ReportProgress(1, dt.ToString("yyyyMMdd"))
                ' The day file is written in append mode, so an earlier file for that day is
                ' deleted first; otherwise a rerun would duplicate its rows.
                If System.IO.File.Exists(ss.OutFolder + dt.ToString("yyyyMMdd") + ss.Extension) Then
                    System.IO.File.Delete(ss.OutFolder + dt.ToString("yyyyMMdd") + ss.Extension)
                End If
                PopulateFromNseEodBhavCopy(dt, ss)
                dt = dt.AddDays(1)
            Next
        ElseIf ss.CurrentProcess = 2 Then
            ' The list is read one symbol per line; lines that are blank after trimming are
            ' skipped.
            Dim sr As New System.IO.StreamReader(Application.StartupPath & "\NseEod\Symbols.csv")
            While Not sr.EndOfStream
                Dim sin As String = sr.ReadLine.Trim
                ' Cancellation is checked before each symbol, and the reader is closed before
                ' leaving.
                If bwNseEod.CancellationPending = True Then
                    e.Cancel = True
                    sr.Close()
                    Exit Sub
                End If
                If Not sin = String.Empty Then
                    If System.IO.File.Exists(ss.OutFolder + sin.Replace(".", String.Empty).ToUpper + ss.Extension) Then
                        System.IO.File.Delete(ss.OutFolder + sin.Replace(".", String.Empty).ToUpper + ss.Extension)
                    End If
                    bwNseEod.ReportProgress(2, sin)
                    PopulateFromNseEodCsv(sin, ss)
                End If
            End While
            sr.Close()
        End If
    End Sub

    ''' <summary>
    ''' The first request posts the date range to the site and only collects cookies into cookieJar,
    ''' and its body is never read. The second request sends those cookies and streams the returned
    ''' CSV into the symbol's file. In both requests a dot in the symbol is sent as %26, an encoded
    ''' ampersand. If the first request fails, the error is reported and no file is touched.
    ''' </summary>
    Private Sub PopulateFromNseEodCsv(ByVal sStockSymbol As String, ByVal ss As SymbolSettings)
        Dim sInput As String = "s=" + sStockSymbol.Replace(".", "%26").ToUpper + "&s_date=" + ss.StartDate.ToString("dd-MM-yyyy") + "&d_date=" + ss.EndDate.ToString("dd-MM-yyyy") + "&g=d"
        Dim cookieJar As New CookieContainer()
        Dim resp As HttpWebResponse = Nothing
        Dim sr As System.IO.StreamReader = Nothing
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            Dim req As HttpWebRequest = WebRequest.Create("http://www.nseindia.com/products/dynaContent/equities/equities/")
            req.Method = "POST"
            ' ContentLength counts characters, which matches the bytes sent only while every
            ' character of the body encodes to one byte, as ASCII does under the writer's UTF-8
            ' encoding.
            req.ContentLength = sInput.Length
            req.ContentType = "application/x-www-form-urlencoded"
            req.CookieContainer = cookieJar

            ' Closing the writer before GetResponse flushes the body into the request stream and
            ' closes it, which the request needs before it can be sent.
            sw = New System.IO.StreamWriter(req.GetRequestStream())
            sw.Write(sInput)
            sw.Close()

            resp = req.GetResponse
            sr = New System.IO.StreamReader(resp.GetResponseStream)
            resp.Close()
            sr.Close()
            sr.Dispose()
        Catch ex As Exception
            Helper.HandleException(sStockSymbol, ex.Message)
            Exit Sub
        End Try
        Try
            ' The same cookieJar carries the cookies set by the first response into this request.
            Dim req As HttpWebRequest = WebRequest.Create("http://www.nseindia.com/content/nseeod/eod_combineDataFiles.csv?symbol=" + sStockSymbol.Replace(".", "%26").ToUpper + "&dateRange=" + ss.StartDate.ToString("dd-MM-yyyy") + "," + ss.EndDate.ToString("dd-MM-yyyy") + "&dataType=EQUITY&series=EQ&format=Source")
            req.CookieContainer = cookieJar
            resp = req.GetResponse
            sr = New System.IO.StreamReader(resp.GetResponseStream)
            sr.ReadLine() 'Skip first line : header row
            ' Append mode writes to a fresh file, since DoWork deleted any old one, so the header
            ' appears once at the top.
            sw = New System.IO.StreamWriter(ss.OutFolder + sStockSymbol.Replace(".", String.Empty).ToUpper + ss.Extension, True)
            If ss.AppendHeader AndAlso Not ss.HeaderString = String.Empty Then
                sw.WriteLine(ss.HeaderString)
            End If
            While Not sr.EndOfStream
                ' A row is split on plain commas; fields 0 to 4 hold date, open, high, low and
                ' close, and field 6, when present, is the volume source.
                Dim sRecord() As String = sr.ReadLine.Split(","c)
                Dim qb As New QuoteBar
                ' Apostrophes are removed before parsing, and parsing follows the culture set at
                ' the start of DoWork.
                qb.Date = Date.Parse(sRecord(0).Replace("'", String.Empty).Trim)
                qb.Open = CSVtoDecimal(sRecord(1))
                qb.High = CSVtoDecimal(sRecord(2))
                qb.Low = CSVtoDecimal(sRecord(3))
                qb.Close = CSVtoDecimal(sRecord(4))
                ' CSVtoDecimal turns non-numeric text into 0, so an open of 0 may also mean an
                ' unreadable field; open, high and low then all take the close.
                If qb.Open = 0 Then
                    qb.Open = qb.Close
                    qb.High = qb.Close
                    qb.Low = qb.Close
                End If
                ' Field 6 is scaled by 100, e.g. 12.34 gives 1234. CInt rounds any remaining
                ' fraction, and a result beyond Integer range throws, which ends this symbol in
                ' the Catch.
                If sRecord.Length > 6 Then
                    qb.Volume = CInt(CSVtoDecimal(sRecord(6)) * 100)
                Else
                    qb.Volume = 0
                End If

                ' Arguments are always passed in the order symbol, date, open, high, low, close,
                ' volume, open interest (always 0), so index n in ss.ColumnFormatString takes the
                ' nth of these, counting from 0.
                sw.WriteLine(String.Format(ss.ColumnFormatString, sStockSymbol.Replace(".", String.Empty).ToUpper, qb.Date, qb.Open, qb.High, qb.Low, qb.Close, qb.Volume, 0))
            End While
        Catch ex As Exception
            Helper.HandleException(sStockSymbol, ex.Message)
        Finally
            ' Closed on every path, so a failure holds neither the file nor the connection.
            sw.Close()
            resp.Close()
            sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Apostrophes, surrounding spaces and thousands separators are stripped, e.g. "'1,234.50 '"
    ''' becomes 1234.50. Empty or non-numeric text returns 0 rather than throwing.
    ''' </summary>
    Private Function CSVtoDecimal(ByVal sTempVariable As String) As Decimal
        sTempVariable = sTempVariable.Replace("'", String.Empty).Trim.Replace(",", String.Empty)
        If IsNumeric(sTempVariable) Then
            Return CType(sTempVariable, Decimal)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The day's zip is downloaded and unpacked in memory, and its lines are filtered to rows of
    ''' the two series constants. One row per symbol is kept, advances, declines and unchanged are
    ''' counted, and the result is written as one file per day. Rows are sorted by symbol, and three
    ''' breadth rows are added among them.
    ''' </summary>
    Private Sub PopulateFromNseEodBhavCopy(ByVal dt As Date, ByVal ss As SymbolSettings)
        Dim resp As HttpWebResponse = Nothing
        Try
            ' The archive path is built from the year, the uppercased month abbreviation and the
            ' uppercased ddMMMyyyy text, so month names follow the thread culture.
            Dim req As HttpWebRequest = WebRequest.Create("http://www.nseindia.com/content/historical/EQUITIES/" + dt.Year.ToString + "/" + dt.ToString("MMM").ToUpper + "/cm" + dt.ToString("ddMMMyyyy").ToUpper + "bhav.csv.zip")
            resp = req.GetResponse
            Dim sr As IO.Stream = resp.GetResponseStream
            ' The whole response is buffered as bytes so that GetZip can open it from a
            ' MemoryStream.
            Dim by() As Byte = ReadResponse(sr)
            resp.Close()
            sr.Close()
            sr.Dispose()

            Dim r() As String = GetZip(by, dt)

            Dim breadth As New AdvanceDecline
            Dim dicSort As New SortedList(Of String, QuoteBar)
            ' Starting at 1 skips the header line.
            For i As Integer = 1 To r.Length - 1
                Dim a() As String = r(i).Split(","c)
                ' Only rows with exactly 12 fields are used. The empty piece after a trailing line
                ' feed is dropped, and a carriage return left at a line's end falls in field 11,
                ' which is never read.
                If a.Length = 12 Then
                    If a(1) = Constants.cSeriesEQ OrElse a(1) = Constants.cSeriesBE Then
                        Dim qb1 As New QuoteBar
                        qb1.Symbol = a(0).Trim.ToUpper
                        qb1.Date = Date.Parse(a(10).Trim)
                        ' TimeString is given the series code, not a time.
                        qb1.TimeString = a(1).Trim
                        qb1.Open = CType(a(2).Trim, Decimal)
                        qb1.High = CType(a(3).Trim, Decimal)
                        qb1.Low = CType(a(4).Trim, Decimal)
                        qb1.Close = CType(a(5).Trim, Decimal)
                        qb1.Volume = CType(a(8).Trim, Integer)
                        ' For a duplicate symbol, a cSeriesEQ row replaces the stored row. The
                        ' advance and decline count is taken only once per symbol, from the first
                        ' row seen.
                        If dicSort.ContainsKey(qb1.Symbol) Then
                            If a(1).Trim = Constants.cSeriesEQ Then
                                dicSort.Remove(qb1.Symbol)
                                dicSort.Add(qb1.Symbol, qb1)
                            End If
                        Else
                            dicSort.Add(qb1.Symbol, qb1)
                            ' A symbol advances when its close, field 5, is above field 7: e.g.
                            ' 101.5 against 100 counts one advance, and equal values count as
                            ' unchanged.
                            If CType(a(5).Trim, Decimal) > CType(a(7).Trim, Decimal) Then
                                breadth.Advances += 1
                            ElseIf CType(a(5).Trim, Decimal) < CType(a(7).Trim, Decimal) Then
                                breadth.Declines += 1
                            Else
                                breadth.UnChanged += 1
                            End If
                        End If
                    End If
                End If
            Next

            ' A day whose rows all failed the filters produces no file.
            If dicSort.Count > 0 Then
                Dim qb1 As New QuoteBar
                qb1.Symbol = "Advances"
                qb1.Date = dt
                qb1.Open = breadth.Advances
                qb1.High = breadth.Advances
                qb1.Low = breadth.Advances
                qb1.Close = breadth.Advances
                qb1.Volume = 0
                ' Symbol keys were uppercased, so these mixed-case keys do not clash with them;
                ' they sort among the symbols by the list's comparer rather than at the end.
                dicSort.Add("Advances", qb1)

                qb1 = New QuoteBar
                qb1.Symbol = "Declines"
                qb1.Date = dt
                qb1.Open = breadth.Declines
                qb1.High = breadth.Declines
                qb1.Low = breadth.Declines
                qb1.Close = breadth.Declines
                qb1.Volume = 0
                dicSort.Add("Declines", qb1)

                qb1 = New QuoteBar
                qb1.Symbol = "Unchanged"
                qb1.Date = dt
                qb1.Open = breadth.UnChanged
                qb1.High = breadth.UnChanged
                qb1.Low = breadth.UnChanged
                qb1.Close = breadth.UnChanged
                qb1.Volume = 0
                dicSort.Add("Unchanged", qb1)

                ' SortedList enumerates in key order, so the file's rows come out sorted by key.
                Dim e As IDictionaryEnumerator = dicSort.GetEnumerator
                Dim sw As New System.IO.StreamWriter(ss.OutFolder + dt.ToString("yyyyMMdd") + ss.Extension, True)
                If ss.AppendHeader AndAlso Not ss.HeaderString = String.Empty Then
                    sw.WriteLine(ss.HeaderString)
                End If
                While e.MoveNext
                    Dim q As QuoteBar = CType(e.Value, QuoteBar)
                    sw.WriteLine(String.Format(ss.ColumnFormatString, q.Symbol, q.Date, q.Open, q.High, q.Low, q.Close, q.Volume, 0))
                End While
                sw.Close()
                sw.Dispose()
                dicSort.Clear()
            End If
        Catch ex As Exception
            ' The day is passed as text formatted in the thread culture, to identify which day
            ' failed.
            Helper.HandleException(CStr(dt), ex.Message)
        Finally
            ' A failed read of the archive leaves no connection held.
            If resp IsNot Nothing Then resp.Close()
        End Try
    End Sub

    Private Sub bwNseEod_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwNseEod.ProgressChanged
        ' UserState is the yyyyMMdd day text in mode 1 or the raw symbol in mode 2; the percentage
        ' argument is not shown.
        lblNseEodLabel.Text = "Downloading Historical Data of " + e.UserState.ToString
    End Sub

    Private Sub bwNseEod_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwNseEod.RunWorkerCompleted
        ' Cancelled is true only when DoWork set e.Cancel after seeing the cancellation flag.
        If e.Cancelled Then
            lblNseEodLabel.Text = "Operation Cancelled"
        Else
            lblNseEodLabel.Text = "Operation Completed"
        End If
        btnDownload.Enabled = True
        rbNSEBhavcopy.Enabled = True
        rbNseIndices.Enabled = True
        btnDownload.Text = "Download"
        bwNseEod.Dispose()
    End Sub

    Private Sub frmNseEod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing does not wait for the worker; it only raises the cancellation flag.
        If bwNseEod.IsBusy Then bwNseEod.CancelAsync()
    End Sub

    Private Sub frmNseEod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.AppIcon
        ' The daily archive mode is selected by default whenever the form opens.
        rbNSEBhavcopy.Checked = True
    End Sub

    ''' <summary>
    ''' The CSV entry is found by a name made of cFilePrefix, the uppercased ddMMMyyyy date and
    ''' cFileExtensionCsv, then extracted into memory. The text is decoded with Encoding.Default and
    ''' split on line feeds only, so each line keeps any carriage return at its end.
    ''' </summary>
    Private Function GetZip(ByVal by() As Byte, ByVal dt As Date) As String()
        Using oZip As ZipFile = ZipFile.Read(New IO.MemoryStream(by))
            Dim e1 As ZipEntry = oZip(Constants.cFilePrefix + dt.ToString("ddMMMyyyy").ToUpper + Constants.cFileExtensionCsv)
            Dim oMemoryStream As New IO.MemoryStream
            e1.Extract(oMemoryStream)
            oZip.Dispose()
            Dim b() As Byte = oMemoryStream.ToArray
            Dim s() As String = System.Text.Encoding.Default.GetString(b, 0, b.Length).Split(ControlChars.Lf)
            oMemoryStream.Close()
            oMemoryStream.Dispose()
            Return s
        End Using
    End Function

    Public Shared Function ReadResponse(ByVal stream As System.IO.Stream) As Byte()
        ' VB array bounds give the upper index, so this buffer holds 32768 bytes.
        Dim b() As Byte = New Byte(32767) {}
        Using ms As New System.IO.MemoryStream
            While True
                Dim byteCount As Integer = stream.Read(b, 0, b.Length)
                ' Read returns 0 only at end of stream, so the loop ends with every byte read and
                ' returns them in order.
                If byteCount <= 0 Then Return ms.ToArray
                ms.Write(b, 0, byteCount)
            End While
        End Using
    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start hands the address to the system's default handler; any failure is ignored,
        ' so a click never raises an error.
        Try
            Process.Start("http://files.sample-vendor.example/files/sampledata/bhavcopy.csv")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' This link and the ones below open reference files in the same way, ignoring any failure.
        Try
            Process.Start("http://www.nseindia.com/content/nseeod/Example.csv")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Process.Start("http://www.nseindia.com/content/nseeod/Error_symbol.csv")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            Process.Start("http://www.nseindia.com/content/nseeod/Symbols.csv")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            Process.Start("http://www.nseindia.com/content/indices/bdate11062006.csv")
        Catch ex As Exception

        End Try
    End Sub
End Class
