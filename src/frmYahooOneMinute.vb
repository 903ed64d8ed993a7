' Downloads intraday bars for every ticker listed in a one-minute or five-minute ticker file and
' writes one file per ticker into a folder taken from the settings. The Download click handler
' checks the settings and builds a clsYahooOneMinuteProperties from My.Settings, including a
' column format from CreateColumnFormatString, then hands it to the bwYahooOne background worker.
' DoWork reads the ticker file line by line and calls GetCsvOneMinute for each ticker.
' GetCsvOneMinute skips a fixed block of header lines, taking the time offset and first bar time
' from them, then formats each later bar through the column format. The button caption switches
' between Download and CANCEL to start or cancel the worker, and RunWorkerCompleted restores the
' controls.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Public Class frmYahooOneMinute

    ' The ticker list files, one ticker a line, beside the executable.
    Private Const YahooOneMinuteTickers As String = "YahooOneMinuteTickers.txt"
    Private Const YahooFiveMinuteTickers As String = "YahooFiveMinuteTickers.txt"

#Region "adders"

    ''' <summary>
    ''' Builds the line format that GetCsvOneMinute passes to String.Format by appending the
    ''' placeholder for each of the eight column codes in settings order. Repeated codes give
    ''' repeated columns. Each appended piece ends with IntradayDelimiter(), so the final character
    ''' is cut off; that removes the whole trailing delimiter only when the delimiter is one
    ''' character long. Example: codes 0, 5, 7 and five unknown codes, with a comma delimiter, give
    ''' "{0},{4},{6}".
    ''' </summary>
    Private Function CreateColumnFormatString() As String
        Dim hData As New System.Text.StringBuilder

        AppendColumnName(My.Settings.iColumn1, hData)
        AppendColumnName(My.Settings.iColumn2, hData)
        AppendColumnName(My.Settings.iColumn3, hData)
        AppendColumnName(My.Settings.iColumn4, hData)
        AppendColumnName(My.Settings.iColumn5, hData)
        AppendColumnName(My.Settings.iColumn6, hData)
        AppendColumnName(My.Settings.iColumn7, hData)
        AppendColumnName(My.Settings.iColumn8, hData)

        ' When every code is unknown nothing was appended, and the empty result is what the click
        ' handler reports as missing presets.
        If hData.Length = 0 Then Return String.Empty
        Return hData.ToString.Substring(0, hData.Length - 1)
    End Function
    ''' <summary>
    ''' Maps a column code 0-7 to its String.Format placeholder, followed by the delimiter. The
    ''' arguments are 0 ticker, 1 timestamp, 2 open, 3 high, 4 low, 5 close, 6 volume; codes 1 and
    ''' 2 both use {1}, with the date and time format respectively.
    ''' </summary>
    Private Sub AppendColumnName(ByVal iC As Integer, ByVal hD As System.Text.StringBuilder)
        If iC = 0 Then
            hD.Append("{0}" & IntradayDelimiter())
        ElseIf iC = 1 Then
            hD.Append("{1:" & My.Settings.iDateFormatString & "}" & IntradayDelimiter())
        ElseIf iC = 2 Then
            hD.Append("{1:" & My.Settings.iTimeFormatString & "}" & IntradayDelimiter())
        ElseIf iC = 3 Then
            hD.Append("{2}" & IntradayDelimiter())
        ElseIf iC = 4 Then
            hD.Append("{3}" & IntradayDelimiter())
        ElseIf iC = 5 Then
            hD.Append("{4}" & IntradayDelimiter())
        ElseIf iC = 6 Then
            hD.Append("{5}" & IntradayDelimiter())
        ElseIf iC = 7 Then
            hD.Append("{6}" & IntradayDelimiter())
        Else
            'nothing to add -- not a filed we know about.
        End If

    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' The button caption doubles as the run state. "Download" validates the settings and starts a
    ''' run; "CANCEL" asks the worker to stop. Every failed check shows a message and returns before
    ''' the worker starts, so the controls stay unchanged.
    ''' </summary>
    Private Sub btnYahooDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYahooDownload.Click
        If btnYahooDownload.Text = "Download" Then


            ' All settings are copied into one object here on the UI thread, so the worker gets
            ' them only through this argument.
            Dim cProps As New clsYahooOneMinuteProperties

            cProps.AppendHeader = My.Settings.iAppendHeader
            cProps.FileExtention = My.Settings.iFileExtention
            cProps.FilterData = My.Settings.iFilterData
            cProps.TimeFilter = My.Settings.iFilterDataTime
            cProps.ColumnFormatString = CreateColumnFormatString()
            cProps.HeaderString = My.Settings.iHeaderString

            ' Checked before the path checks: an empty format means no known column was chosen.
            If cProps.ColumnFormatString = String.Empty Then
                MsgBox("Please insure PreSets have been selected.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' The one-minute and five-minute branches differ only in TimeFrame, the settings path
            ' and the ticker file. If neither radio button is checked nothing happens, though Load
            ' checks the one-minute button.
            If rbYahooOneMin.Checked Then
                cProps.TimeFrame = 1
                cProps.YahooPath = My.Settings.YahooOnePath
                If cProps.YahooPath = String.Empty Then
                    MsgBox("Unable to find the PreSets for Yahoo CSV downloader [1 min data]", MsgBoxStyle.OkOnly)
                    Exit Sub
                Else
                    ' A trailing backslash is needed because GetCsvOneMinute builds file names by
                    ' joining path, ticker and extension directly.
                    If Not cProps.YahooPath.EndsWith("\") Then cProps.YahooPath &= "\"
                    If Not Directory.Exists(cProps.YahooPath) Then
                        MsgBox("Unable to locate PATH set by the PreSets [1 min data]", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    ' The ticker file is looked for in the executable's folder, the same place
                    ' DoWork opens it from.
                    If Not File.Exists(Application.StartupPath & "\" & YahooOneMinuteTickers) Then
                        MsgBox("Unable to locate the Tickers file [" & YahooOneMinuteTickers & "]", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    ' The radio buttons are locked while a run is in progress; RunWorkerCompleted
                    ' unlocks them.
                    btnYahooDownload.Text = "CANCEL"
                    rbYahooFiveMin.Enabled = False
                    rbYahooOneMin.Enabled = False
                    bwYahooOne.RunWorkerAsync(cProps)
                End If
            ElseIf rbYahooFiveMin.Checked Then
                cProps.TimeFrame = 5
                cProps.YahooPath = My.Settings.YahooFivePath
                If cProps.YahooPath = String.Empty Then
                    MsgBox("Unable to find the PreSets for Yahoo CSV downloader [5 min data]", MsgBoxStyle.OkOnly)
                    Exit Sub
                Else
                    If Not cProps.YahooPath.EndsWith("\") Then cProps.YahooPath &= "\"
                    If Not Directory.Exists(cProps.YahooPath) Then
                        MsgBox("Unable to locate PATH set by the PreSets [5 min data]", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Not File.Exists(Application.StartupPath & "\" & YahooFiveMinuteTickers) Then
                        MsgBox("Unable to locate the Tickers file [" & YahooFiveMinuteTickers & "]", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    btnYahooDownload.Text = "CANCEL"
                    rbYahooFiveMin.Enabled = False
                    rbYahooOneMin.Enabled = False
                    bwYahooOne.RunWorkerAsync(cProps)
                End If
            End If
        ElseIf btnYahooDownload.Text = "CANCEL" Then
            ' The button is disabled so the request is not repeated. DoWork only checks for
            ' cancellation before each ticker line, so the ticker being downloaded finishes first.
            btnYahooDownload.Enabled = False
            bwYahooOne.CancelAsync()
        End If
    End Sub
    Private Sub frmYahooOneMinute_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This only requests cancellation and does not wait; the worker stops at its next check
        ' between tickers.
        If bwYahooOne.IsBusy Then bwYahooOne.CancelAsync()
    End Sub
    Private Sub frmYahooOneMinute_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.AppIcon
        rbYahooOneMin.Checked = True
    End Sub
    Private Sub bwYahooOne_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwYahooOne.DoWork
        ' The worker thread's culture comes from Helper.GetIndiaCurrentCulture, so the CType
        ' number parsing and the String.Format output done on this thread follow that culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        Dim cProps As clsYahooOneMinuteProperties = CType(e.Argument, clsYahooOneMinuteProperties)
        ' TimeFrame chooses the ticker file and the header count passed on: 13 for one minute, 18
        ' for five. Lines are trimmed and upper-cased, and blank lines are skipped. A pending
        ' cancel found before a line sets e.Cancel and ends the loop.
        If cProps.TimeFrame = 1 Then
            Dim srdrOne As New StreamReader(Application.StartupPath & "\" & YahooOneMinuteTickers)
            Dim dLine As String
            While Not srdrOne.EndOfStream
                If bwYahooOne.CancellationPending Then
                    e.Cancel = True
                    Exit While
                Else
                    dLine = srdrOne.ReadLine.Trim.ToUpper
                    If dLine <> String.Empty Then
                        GetCsvOneMinute(dLine, cProps, 13, e)
                    End If
                End If
            End While
            srdrOne.Close()
            srdrOne.Dispose()
        ElseIf cProps.TimeFrame = 5 Then
            Dim srdrFive As New StreamReader(Application.StartupPath & "\" & YahooFiveMinuteTickers)
            Dim dLine As String
            While Not srdrFive.EndOfStream
                If bwYahooOne.CancellationPending Then
                    e.Cancel = True
                    Exit While
                Else
                    dLine = srdrFive.ReadLine.Trim.ToUpper
                    If dLine <> String.Empty Then
                        GetCsvOneMinute(dLine, cProps, 18, e)
                    End If
                End If
            End While
            srdrFive.Close()
            srdrFive.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Fetches one ticker and writes its file. Any existing file is deleted first; then a fixed
    ''' number of header lines is read, followed by the bar rows. An exception goes to
    ''' Helper.HandleException with the ticker and is swallowed, so DoWork goes on to the next
    ''' ticker.
    ''' </summary>
    Private Sub GetCsvOneMinute(ByVal TickerSymbol As String, _
                                ByVal dProps As clsYahooOneMinuteProperties, _
                                ByVal HeaderLineCount As Integer, _
                                ByVal dE As System.ComponentModel.DoWorkEventArgs)
        ' The progress value is always 1; ProgressChanged shows only the ticker passed as
        ' UserState.
        bwYahooOne.ReportProgress(1, TickerSymbol)
        Dim _getQuotesResponse As HttpWebResponse = Nothing
        Dim srdrOne As StreamReader = Nothing
        Dim sWriter As StreamWriter = Nothing
        Try
            If File.Exists(dProps.YahooPath & TickerSymbol & dProps.FileExtention) Then File.Delete(dProps.YahooPath & TickerSymbol & dProps.FileExtention)
            Dim FirstBarTime As Date

            Dim _getQuotesHttpWebRequest As HttpWebRequest = DirectCast(WebRequest.Create("http://ichart.yahoo.com/table.csv?s=" & TickerSymbol & "&a=" & dProps.TimeFrame.ToString() & "&ignore=.csv"), HttpWebRequest)

            _getQuotesResponse = DirectCast(_getQuotesHttpWebRequest.GetResponse(), HttpWebResponse)

            srdrOne = New StreamReader(_getQuotesResponse.GetResponseStream())

            Dim _line As String = Nothing
            Dim _timeZoneOffset As Integer
            Dim _firstBarSeconds As Integer

            ' The loop runs 0 To HeaderLineCount, so it reads HeaderLineCount + 1 header lines: 14
            ' for the 1-minute call (13) and 19 for the 5-minute call (18).
            For count As Integer = 0 To HeaderLineCount

                ' If the response has fewer header lines than the loop expects, ReadLine returns
                ' Nothing and the Contains call throws, which the Catch reports for this ticker.
                _line = srdrOne.ReadLine()
                ' On a line containing x-gmtoffset, the first integer (possibly negative) becomes
                ' the offset, which is added to second counts below. A line without digits gives
                ' 0, and a response without such a line leaves the Integer default of 0.
                If _line.Contains("x-gmtoffset") Then
                    Dim r As New Regex("-?\d+")
                    Dim m As Match = r.Match(_line)

                    If IsNumeric(m.Value) Then
                        _timeZoneOffset = CType(m.Value, Integer)
                    Else
                        _timeZoneOffset = 0
                    End If
                ElseIf _line.StartsWith("Date") Then
                    Dim r As New Regex("\d+")
                    Dim m As Match = r.Match(_line)

                    If IsNumeric(m.Value) Then
                        _firstBarSeconds = CType(m.Value, Integer)
                    Else
                        _firstBarSeconds = 0
                    End If
                End If
                'count the lines from top...
            Next
            _firstBarSeconds += _timeZoneOffset
            ' Turns the Date line's time in seconds, taken to local time by the offset, into a time
            ' of day, e.g. 3600 / 86400 = 0.041666 gives 01:00:00. Only its hour, minute and second
            ' are used below.
            FirstBarTime = Date.FromOADate(_firstBarSeconds / 24 / 60 / 60)
            ' The file is opened in append mode, but it was deleted above, so each run starts it
            ' afresh. The header is written only when AppendHeader is set and HeaderString is not
            ' empty.
            sWriter = New StreamWriter(dProps.YahooPath & TickerSymbol & dProps.FileExtention, True)
            If dProps.AppendHeader = True AndAlso dProps.HeaderString <> String.Empty Then
                sWriter.WriteLine(dProps.HeaderString)
            End If
            While Not srdrOne.EndOfStream
                ' Each row is split on commas into timestamp, open, high, low, close and volume. A
                ' short row or a value that won't convert throws, and the Catch ends this ticker.
                Dim _getData As String() = srdrOne.ReadLine().Split(","c)
                Dim ocq As New clsOneMinuteQuote
                ' The row's seconds, plus the fixed constant and the offset, are divided by 86400
                ' to give an OLE Automation date. For example, a sum of 86400 gives one day after
                ' the OLE base date.
                ocq.TimeStamp = Date.FromOADate((CType(_getData(0), Integer) + 2209161600L + _timeZoneOffset) / 24 / 60 / 60)
                ocq.dOpen = CType(_getData(1), Decimal)
                ocq.dHigh = CType(_getData(2), Decimal)
                ocq.dLow = CType(_getData(3), Decimal)
                ocq.dClose = CType(_getData(4), Decimal)
                ocq.lVolume = CType(_getData(5), Int32)

                ' A bar later than Helper.GetNextWeeksFirstDayDate() aborts the whole run: the partial file is
                ' removed and cancellation is requested. DoWork then stops before the next ticker.
                If ocq.TimeStamp.CompareTo(Helper.GetNextWeeksFirstDayDate()) = 1 Then
                    sWriter.Close()
                    sWriter.Dispose()
                    If File.Exists(dProps.YahooPath & TickerSymbol & dProps.FileExtention) Then File.Delete(dProps.YahooPath & TickerSymbol & dProps.FileExtention)
                    _getQuotesResponse.Close()
                    srdrOne.Close()
                    srdrOne.Dispose()
                    MsgBox("Date and time setting are incorrect. Cancelling download.", MsgBoxStyle.OkOnly)
                    bwYahooOne.CancelAsync()
                    Exit Sub
                Else
                    ' Times of day are packed into HHMMSS integers so they compare in order; for
                    ' example, 09:30:05 becomes 93005. Bars earlier in the day than the first
                    ' bar's time are dropped, and only the time of day is compared, never the
                    ' date.
                    Dim _currentTime As Integer = (ocq.TimeStamp.Hour * 10000) + (ocq.TimeStamp.Minute * 100) + ocq.TimeStamp.Second
                    Dim _firstBarTimeOfDay As Integer = (FirstBarTime.Hour * 10000) + (FirstBarTime.Minute * 100) + FirstBarTime.Second
                    If _currentTime >= _firstBarTimeOfDay Then
                        sWriter.WriteLine(String.Format(dProps.ColumnFormatString, TickerSymbol, ocq.TimeStamp, ocq.dOpen, ocq.dHigh, ocq.dLow, ocq.dClose, ocq.lVolume))
                    End If
                End If
            End While
        Catch ex As Exception
            ' Because the exception is handled here, RunWorkerCompleted never sees it in e.Error
            ' for this ticker.
            Helper.HandleException(TickerSymbol, ex.Message)
        Finally
            ' Closed on every path, so a failure holds neither the file nor the connection.
            If sWriter IsNot Nothing Then sWriter.Close()
            If srdrOne IsNot Nothing Then srdrOne.Close()
            If _getQuotesResponse IsNot Nothing Then _getQuotesResponse.Close()
        End Try
    End Sub
    Private Sub bwYahooOne_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwYahooOne.ProgressChanged
        lblYahooOneMsg.Text = "Processing: " & e.UserState
    End Sub
    Private Sub bwYahooOne_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwYahooOne.RunWorkerCompleted
        ' An abort raised by GetCsvOneMinute for a late bar shows as cancelled only if DoWork
        ' checks again, which happens only when another ticker line remains. Otherwise the run
        ' reports that it completed.
        If e.Cancelled Then
            lblYahooOneMsg.Text = "Operations was cancelled by user."
        ElseIf (Not e.Error Is Nothing) OrElse (TypeOf e.Result Is Exception) Then
            lblYahooOneMsg.Text = "Error: Exception thrown."
        Else
            lblYahooOneMsg.Text = "Completed Operations..."
        End If
        ' Restores the idle state set by the click handler, including re-enabling a button that a
        ' cancel disabled.
        btnYahooDownload.Text = "Download"
        btnYahooDownload.Enabled = True
        rbYahooFiveMin.Enabled = True
        rbYahooOneMin.Enabled = True
        bwYahooOne.Dispose()
    End Sub
    ''' <summary>
    ''' Process.Start hands the address to the shell. If that fails, the exception is caught and
    ''' ignored; all five link handlers work the same way.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.help-pages.example")
        Catch ex As Exception
            'can not open a link.... hmm what to do?
        End Try
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.pinksheets.com/quote/quote_form.jsp")
        Catch ex As Exception
            'can not open a link.... hmm what to do?
        End Try
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.help-pages.example")
        Catch ex As Exception
            'can not open a link.... hmm what to do?
        End Try
    End Sub
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.help-pages.example")
        Catch ex As Exception
            'can not open a link.... hmm what to do?
        End Try
    End Sub
    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.help-pages.example")
        Catch ex As Exception
            'can not open a link.... hmm what to do?
        End Try
    End Sub

#End Region

End Class
