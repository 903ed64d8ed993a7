' Downloads intraday price bars for every symbol/exchange pair in the symbol list and writes each
' symbol's bars to its own text file. Column, header and filter settings shape each file. The
' Start click validates the settings and packs them into a GoogleFinanceData object, which it
' hands to the background worker as its argument. DoWork reads the list and calls DownloadSymbol
' for each line, and DownloadSymbol reads that object back from e.Argument. The button caption
' doubles as the run state ("Start" or "Cancel"), and RunWorkerCompleted restores it and the
' controls; cancellation is checked only between symbols.
#Region "Using statements"

Imports System.Text
Imports System.Net
Imports System.Threading
Imports System.IO


#End Region


Public Class frmGoogleIntraday

    ''' <summary>
    ''' Builds the String.Format pattern for each output row from the eight column settings, in
    ''' setting order. Example: settings 0, 1 and 3, with the rest holding codes outside 0 to 7 and
    ''' a "," delimiter, build "{0},{1:date},{2}," and then lose the last character, giving
    ''' "{0},{1:date},{2}". When no setting holds a code from 0 to 7, String.Empty is returned,
    ''' which the Start handler rejects.
    ''' </summary>
    Private Function CreateColumnFormatString() As String
        Dim vColumnFormatString As New StringBuilder

        AppendColumnName(My.Settings.iColumn1, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn2, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn3, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn4, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn5, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn6, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn7, vColumnFormatString)
        AppendColumnName(My.Settings.iColumn8, vColumnFormatString)

        ' Guards the Substring below, which would get a length of -1 on an empty builder.
        If vColumnFormatString.Length = 0 Then
            Return String.Empty
        End If

        ' Exactly one character is cut, the delimiter appended after the last column.
        Return (vColumnFormatString.ToString.Substring(0, (vColumnFormatString.Length - 1)))
    End Function

    ''' <summary>
    ''' Each code maps to a String.Format argument index in DownloadSymbol: 0 symbol, 1 bar
    ''' DateTime, 2 close, 3 open, 4 high, 5 low, 6 volume. Codes 1 and 2 both use {1}, with the
    ''' date and time format respectively. Any other code adds nothing.
    ''' </summary>
    Private Sub AppendColumnName(ByVal iColumn As Integer, ByVal sb As StringBuilder)
        If iColumn = 0 Then
            sb.Append("{0}" & IntradayDelimiter())
        ElseIf iColumn = 1 Then
            sb.Append("{1:" & My.Settings.iDateFormatString & "}" & IntradayDelimiter())
        ElseIf iColumn = 2 Then
            sb.Append("{1:" & My.Settings.iTimeFormatString & "}" & IntradayDelimiter())
        ElseIf iColumn = 3 Then
            sb.Append("{2}" & IntradayDelimiter())
        ElseIf iColumn = 4 Then
            sb.Append("{3}" & IntradayDelimiter())
        ElseIf iColumn = 5 Then
            sb.Append("{4}" & IntradayDelimiter())
        ElseIf iColumn = 6 Then
            sb.Append("{5}" & IntradayDelimiter())
        ElseIf iColumn = 7 Then
            sb.Append("{6}" & IntradayDelimiter())
        End If
    End Sub

    ''' <summary>
    ''' Each validation failure shows a message and returns before the caption changes, so the form
    ''' stays ready to start again.
    ''' </summary>
    Private Sub btnGoogleIntraDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoogleIntraDownload.Click
        If btnGoogleIntraDownload.Text = "Start" Then

            If System.IO.File.Exists(Application.StartupPath & "\SymbolDirectory\NSEList.txt") = False Then
                MsgBox("Symbol Directory Not Found")
                Exit Sub
            End If

            Dim GoogleFinance As New GoogleFinanceData

            GoogleFinance.AppendHeader = My.Settings.iAppendHeader
            GoogleFinance.OutputDirectory = My.Settings.GoogleIntraPath
            GoogleFinance.FileExtention = My.Settings.iFileExtention
            GoogleFinance.FilterData = My.Settings.iFilterData
            GoogleFinance.FilterDataTime = My.Settings.iFilterDataTime
            GoogleFinance.ColumnFormatString = CreateColumnFormatString()
            GoogleFinance.HeaderString = My.Settings.iHeaderString
            ' Index 0 in the days list requests one day; the value fills the request's period
            ' parameter, e.g. index 4 gives "p=5d".
            GoogleFinance.Days = cbGoogleIntraDays.SelectedIndex + 1

            If GoogleFinance.ColumnFormatString = String.Empty Then
                MsgBox("Please at least have one column selected in the options before running this selection.")
                Exit Sub
            End If

            If GoogleFinance.OutputDirectory = String.Empty Then
                MsgBox("Please specify a download directory in options.")
                Exit Sub
            End If

            ' DownloadSymbol joins this directory directly to the file name, so the trailing
            ' backslash has to be present.
            If GoogleFinance.OutputDirectory.EndsWith("\") = False Then
                GoogleFinance.OutputDirectory += "\"
            End If

            If System.IO.Directory.Exists(GoogleFinance.OutputDirectory) = False Then
                MsgBox("Output directory could not be found, please check to make sure current directory exists.")
                Exit Sub
            End If

            btnGoogleIntraDownload.Text = "Cancel"
            cbGoogleIntraDays.Enabled = False

            bwGoogleIntraday.RunWorkerAsync(GoogleFinance)

        ElseIf btnGoogleIntraDownload.Text = "Cancel" Then
            ' Stays disabled until RunWorkerCompleted re-enables it, so no second Cancel or new
            ' Start can be issued while the current symbol finishes.
            btnGoogleIntraDownload.Enabled = False
            bwGoogleIntraday.CancelAsync()
        End If
    End Sub

    Private Sub bwGoogleIntraday_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGoogleIntraday.DoWork
        ' This culture governs how CDec and CDbl parse the response and how String.Format writes
        ' numbers and dates on this worker thread.
        Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture

        Dim vReader As New System.IO.StreamReader((Application.StartupPath & "\SymbolDirectory\NSEList.txt"))

        While Not vReader.EndOfStream
            If bwGoogleIntraday.CancellationPending Then
                e.Cancel = True
                Exit While
            Else
                Dim line As String = vReader.ReadLine()
                ' Each list line is "symbol,exchange"; a line with fewer than two comma fields is
                ' skipped, and extra fields are ignored.
                Dim fields As String() = line.Split(","c)

                If fields.Length > 1 Then
                    bwGoogleIntraday.ReportProgress(1, fields(0).Trim().ToUpper())
                    ' DownloadSymbol catches its own exceptions, so one failed symbol does not
                    ' stop the loop.
                    DownloadSymbol(fields(0).Trim().ToUpper(), fields(1).Trim().ToUpper(), e)
                End If
            End If
        End While
        vReader.Close()
    End Sub

    ''' <summary>
    ''' Fetches one symbol's bars and rewrites its output file, named from the symbol with dots
    ''' replaced by underscores plus the configured extension, e.g. "M.M" with ".txt" becomes
    ''' "M_M.txt". Any exception, including one from a row with too few fields or a non-numeric
    ''' value, goes to Helper.HandleException. Rows written before the failure stay in the file.
    ''' </summary>
    Private Sub DownloadSymbol(ByVal sSymbol As String, ByVal sExchange As String, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim currentDateTime As DateTime

        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader = Nothing
        Dim writer As StreamWriter = Nothing
        Try
            ' The old file is removed before the request, so a symbol whose download fails leaves
            ' no stale file behind.
            If File.Exists(DirectCast(e.Argument, GoogleFinanceData).OutputDirectory & (sSymbol.Replace(".", "_") & DirectCast(e.Argument, GoogleFinanceData).FileExtention)) Then
                File.Delete(DirectCast(e.Argument, GoogleFinanceData).OutputDirectory & (sSymbol.Replace(".", "_") & DirectCast(e.Argument, GoogleFinanceData).FileExtention))
            End If

            Dim request As HttpWebRequest = CType(WebRequest.Create("http://www.google.com/finance/getprices?q=" & sSymbol & "&x=" & sExchange & "&i=60&p=" & _
                DirectCast(e.Argument, GoogleFinanceData).Days.ToString & "d&f=d,h,c,o,l,v"), HttpWebRequest)
            response = CType(request.GetResponse, HttpWebResponse)
            reader = New StreamReader(response.GetResponseStream)

            ' The first five response lines are skipped unread. If the sixth line is
            ' "TIMEZONE_OFFSET=n", n is the exchange's offset from UTC in minutes and one more line
            ' is skipped. The next line must then be "INTERVAL=n". A non-number there throws, and
            ' the catch below logs it.
            reader.ReadLine()
            reader.ReadLine()
            reader.ReadLine()
            reader.ReadLine()
            reader.ReadLine()
            Dim item As String = reader.ReadLine
            Dim iTimezoneOffsetInMinutes As Int32 = 0
            If item.Contains("TIMEZONE_OFFSET") Then
                iTimezoneOffsetInMinutes = CType(item.Trim.Replace("TIMEZONE_OFFSET=", String.Empty), Int32)
                reader.ReadLine()
            End If

            Dim iDurationInMinutes As Int32 = 0

            iDurationInMinutes = CType(reader.ReadLine.Trim.Replace("INTERVAL=", String.Empty), Int32)

            writer = New StreamWriter(DirectCast(e.Argument, GoogleFinanceData).OutputDirectory & (sSymbol.Replace(".", "_") & DirectCast(e.Argument, GoogleFinanceData).FileExtention))

            ' The header line is written only when it is enabled and the header text is not empty.
            If DirectCast(e.Argument, GoogleFinanceData).AppendHeader AndAlso Not DirectCast(e.Argument, GoogleFinanceData).HeaderString = String.Empty Then
                writer.WriteLine(DirectCast(e.Argument, GoogleFinanceData).HeaderString)
            End If

            While Not reader.EndOfStream

                Dim fields As String() = reader.ReadLine().Split(","c)

                ' A row whose first field starts with "a" holds an absolute Unix time in seconds,
                ' taken to the exchange's local time by the time zone offset. Every other row
                ' holds a count added as minutes to the last "a" row's time, which is why
                ' currentDateTime is declared outside the loop.
                If fields(0).StartsWith("a") Then


                    fields(0) = fields(0).Replace("a", String.Empty)

                    ' Example: with an offset of 330 and a row "a1000000000", the base becomes
                    ' 05:30 on 1 January 1970, and the bar time is that base plus 1,000,000,000
                    ' seconds.
                    Dim newBaseTime As DateTime = DateTime.Parse("1970-01-01 00:00:00")

                    newBaseTime = newBaseTime.AddMinutes(iTimezoneOffsetInMinutes)

                    currentDateTime = newBaseTime.AddSeconds(CDbl(fields(0)))

                    Dim objBar As New OHLC()

                    objBar.DateTime = currentDateTime

                    objBar.ClosePrice = CDec(fields(4).Trim())
                    objBar.OpenPrice = CDec(fields(2).Trim())
                    objBar.HighPrice = CDec(fields(3).Trim())
                    objBar.LowPrice = CDec(fields(1).Trim())
                    objBar.Volume = CInt(fields(5).Trim())

                    ' CompareTo returns 1 when the bar is later than the date from
                    ' Helper.GetNextWeeksFirstDayDate. Such a bar aborts this symbol, deletes its
                    ' partly written file and stops the whole run.
                    If objBar.DateTime.CompareTo(Helper.GetNextWeeksFirstDayDate()) = 1 Then
                        writer.Close()
                        writer.Dispose()
                        If File.Exists(DirectCast(e.Argument, GoogleFinanceData).OutputDirectory & (sSymbol.Replace(".", "_") & DirectCast(e.Argument, GoogleFinanceData).FileExtention)) Then
                            File.Delete(DirectCast(e.Argument, GoogleFinanceData).OutputDirectory & (sSymbol.Replace(".", "_") & DirectCast(e.Argument, GoogleFinanceData).FileExtention))
                        End If
                        response.Close()
                        reader.Close()
                        reader.Dispose()
                        MsgBox("Please make sure to use data from next weeks first date.  It seams your SYSTEM DATE is incorrect.")
                        ' DoWork sees CancellationPending before the next symbol and ends as
                        ' cancelled.
                        bwGoogleIntraday.CancelAsync() : Exit Sub
                    End If

                    If DirectCast(e.Argument, GoogleFinanceData).FilterData Then

                        ' Both times are packed as HHMMSS integers so only the time of day is
                        ' compared. Example: a filter of 15:30:00 gives 153000, so a bar at
                        ' 15:29:00 (152900) is written, while a bar at exactly 15:30:00 is not.
                        Dim filterToTime As Int32 = ((DirectCast(e.Argument, GoogleFinanceData).FilterDataTime.Hour * 10000) + (DirectCast(e.Argument, GoogleFinanceData).FilterDataTime.Minute * 100) + DirectCast(e.Argument, GoogleFinanceData).FilterDataTime.Second)
                        Dim currentTime As Int32 = ((objBar.DateTime.Hour * 10000) + (objBar.DateTime.Minute * 100) + objBar.DateTime.Second)

                        If (filterToTime > currentTime) Then
                            ' The arguments follow the index order described on AppendColumnName,
                            ' and the pattern chooses which of them appear and in what order.
                            writer.WriteLine(String.Format(DirectCast(e.Argument, GoogleFinanceData).ColumnFormatString, sSymbol, objBar.DateTime, objBar.ClosePrice, objBar.OpenPrice, objBar.HighPrice, objBar.LowPrice, objBar.Volume))
                        End If

                    Else
                        writer.WriteLine(String.Format(DirectCast(e.Argument, GoogleFinanceData).ColumnFormatString, sSymbol, objBar.DateTime, objBar.ClosePrice, objBar.OpenPrice, objBar.HighPrice, objBar.LowPrice, objBar.Volume))
                    End If
                Else




                    Dim objBar As New OHLC()

                    ' An offset row that comes before any "a" row is added to the DateTime default
                    ' value (year 1), because currentDateTime has not been set yet.
                    objBar.DateTime = currentDateTime.AddMinutes(CDbl(fields(0).Trim()))

                    ' The field positions mirror the "a" branch (low 1, open 2, high 3, close 4,
                    ' volume 5), so both branches have to change together.
                    objBar.ClosePrice = CDec(fields(4).Trim())
                    objBar.OpenPrice = CDec(fields(2).Trim())
                    objBar.HighPrice = CDec(fields(3).Trim())
                    objBar.LowPrice = CDec(fields(1).Trim())
                    objBar.Volume = CInt(fields(5).Trim())

                    If DirectCast(e.Argument, GoogleFinanceData).FilterData Then
                        Dim filterToTime As Int32 = ((DirectCast(e.Argument, GoogleFinanceData).FilterDataTime.Hour * 10000) + (DirectCast(e.Argument, GoogleFinanceData).FilterDataTime.Minute * 100) + DirectCast(e.Argument, GoogleFinanceData).FilterDataTime.Second)
                        Dim currentTime As Int32 = ((objBar.DateTime.Hour * 10000) + (objBar.DateTime.Minute * 100) + objBar.DateTime.Second)

                        If (filterToTime > currentTime) Then
                            writer.WriteLine(String.Format(DirectCast(e.Argument, GoogleFinanceData).ColumnFormatString, sSymbol, objBar.DateTime, objBar.ClosePrice, objBar.OpenPrice, objBar.HighPrice, objBar.LowPrice, objBar.Volume))
                        End If
                    Else
                        writer.WriteLine(String.Format(DirectCast(e.Argument, GoogleFinanceData).ColumnFormatString, sSymbol, objBar.DateTime, objBar.ClosePrice, objBar.OpenPrice, objBar.HighPrice, objBar.LowPrice, objBar.Volume))
                    End If
                End If

            End While
        Catch ex As Exception
            Helper.HandleException(sSymbol, ex.Message)
        Finally
            ' Closed on every path, so a failure holds neither the file nor the connection.
            If writer IsNot Nothing Then writer.Close()
            If reader IsNot Nothing Then reader.Close()
            If response IsNot Nothing Then response.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread; UserState is the symbol about to be downloaded.
    ''' </summary>
    Private Sub bwGoogleIntraday_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwGoogleIntraday.ProgressChanged
        lblGoogleIntraLabel.Text = "Working: " & e.UserState
    End Sub

    Private Sub bwGoogleIntraday_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwGoogleIntraday.RunWorkerCompleted
        ' e.Cancelled is true when DoWork set e.Cancel, which happens after a Cancel click and
        ' after the system-date abort.
        If e.Cancelled Then
            lblGoogleIntraLabel.Text = "Intra Download Canceled"
        Else
            lblGoogleIntraLabel.Text = "Idle..."
        End If
        ' Re-enables the button that a Cancel click disabled and restores the "Start" caption the
        ' click handler tests.
        btnGoogleIntraDownload.Enabled = True
        cbGoogleIntraDays.Enabled = True
        btnGoogleIntraDownload.Text = "Start"
    End Sub

    Private Sub frmGoogleIntraday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.AppIcon

        ' Setting SelectedIndex here raises SelectedIndexChanged, which saves the same value back
        ' to the settings.
        cbGoogleIntraDays.SelectedIndex = My.Settings.GoogleIntraSelectedDays
    End Sub

    Private Sub cbGoogleIntraDays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGoogleIntraDays.SelectedIndexChanged
        My.Settings.GoogleIntraSelectedDays = cbGoogleIntraDays.SelectedIndex
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Any exception from Process.Start is caught and dropped, so a click that cannot open the link
    ''' has no visible effect; each link handler below follows the same pattern.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Process.Start("http://www.microsoft.com/express/download/")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            Process.Start("http://www.charts-author.example/istl")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            Process.Start("http://www.dotnetfunda.net/codes/code.aspx?tutcode=57")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Process.Start("http://www.icsharpcode.net/opensource/sd/")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Process.Start("http://finance.google.com/finance/info?client=ig&q=NSE:RELIANCE")
        Catch ex As Exception

        End Try
    End Sub

End Class
