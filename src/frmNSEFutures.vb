' Builds one text file per day from the NSE derivatives bhav copy archives for a chosen date
' range. The download button checks the dates and settings, packs them into a files object and
' hands it to a BackgroundWorker. DoWork then walks the range one day at a time; for each day,
' DownloadProcess fetches the zip, ExtractFileStream unpacks the CSV into lines, and the kept rows
' are written through the format string from CreateColumnFormatString. The button's text holds the
' job state: "Download" starts a job, "Cancel" requests cancellation, and RunWorkerCompleted
' restores it. Cancellation is checked only between days, and the remaining handlers set the icon
' and launch external programs.
Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.ComponentModel
Imports Ionic.Zip

Public Class frmNSEFutures

#Region "NSE Futures Data..."

#Region "Common Functions"

    'this is a common funtion used to extract the bhav file from the zip data
    Private Function ExtractFileStream(ByVal streamData() As Byte, ByVal downloadDate As Date) As String()
        Using zip As ZipFile = ZipFile.Read(New MemoryStream(streamData))
            Dim e As ZipEntry = Nothing
            ' Looks up the entry named after the date, e.g. fo05MAR2012bhav.csv when the month
            ' abbreviation is Mar; if the archive has no such entry, e stays Nothing and the
            ' Extract call throws, which DownloadProcess's Catch reports for that day.
            e = zip("fo" & downloadDate.ToString("ddMMMyyyy").ToUpper & "bhav.csv")
            Dim m As New MemoryStream()
            e.Extract(m)
            zip.Dispose()
            Dim buffer As Byte() = m.ToArray()
            Dim s As String = System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length)
            ' Splitting only on line feed leaves any carriage return at the end of each line,
            ' which the callers' Trim removes; a trailing empty line becomes one field and fails
            ' the 16-field check in DownloadProcess.
            Dim strdata As String() = s.Split(New Char() {Chr(10)})
            m.Close()
            m.Dispose()
            Return strdata
        End Using
    End Function

    ''' <summary>
    ''' Copies the whole stream into memory in chunks of 32768 bytes (the array bound is 32767) and
    ''' returns once Read reports no more data; the stream itself is left open.
    ''' </summary>
    Public Shared Function ReadResponse(ByVal stream As Stream) As Byte()
        Dim buffer As Byte() = New Byte(32767) {}
        Using m As New MemoryStream()
            While True
                Dim len As Int32 = stream.Read(buffer, 0, buffer.Length)
                If len <= 0 Then
                    Return m.ToArray()
                End If
                m.Write(buffer, 0, len)
            End While
        End Using
    End Function
#End Region

    'thiis is the download functions for download section
#Region "Download Date selection"

    'declaration for formatting the file which appends the header and column selected
    Private Function CreateColumnFormatString() As String
        Dim builder As New StringBuilder
        ' Slots are read in order 1 to 8, so the output column order follows the slot order, and
        ' the same code in two slots gives that column twice. The indexes match the String.Format
        ' arguments in DownloadProcess: {0} trade date text, {1} instrument, {2} expiry, {3}
        ' option type, {4} to {7} open, high, low and last.
        AppendColumnName(My.Settings.eColumn1, builder)
        AppendColumnName(My.Settings.eColumn2, builder)
        AppendColumnName(My.Settings.eColumn3, builder)
        AppendColumnName(My.Settings.eColumn4, builder)
        AppendColumnName(My.Settings.eColumn5, builder)
        AppendColumnName(My.Settings.eColumn6, builder)
        AppendColumnName(My.Settings.eColumn7, builder)
        AppendColumnName(My.Settings.eColumn8, builder)
        ' When no slot holds a code from 0 to 8 the builder stays empty, and the click handler
        ' refuses the empty result.
        If builder.Length = 0 Then Return String.Empty
        ' Only the last character is dropped, so this assumes a one-character delimiter. With
        ' columns 5 and 8 and "," the result is "{4},{7}".
        Return builder.ToString.Substring(0, builder.Length - 1)
    End Function

    Private Sub AppendColumnName(ByVal columnCode As Integer, ByVal builder As StringBuilder)
        ' A value outside 0 to 8 adds nothing, so a column slot holding such a value is skipped.
        ' Codes 1 and 2 both use {1}, with the date and time format; a code n from 3 to 8 uses
        ' {n-1}.
        If columnCode = 0 Then
            builder.Append("{0}" & My.Settings.eDelimiter)
        ElseIf columnCode = 1 Then
            builder.Append("{1:" & My.Settings.eDateFormatString & "}" & My.Settings.eDelimiter)
        ElseIf columnCode = 2 Then
            builder.Append("{1:" & My.Settings.eTimeFormatString & "}" & My.Settings.eDelimiter)
        ElseIf columnCode = 3 Then
            builder.Append("{2}" & My.Settings.eDelimiter)
        ElseIf columnCode = 4 Then
            builder.Append("{3}" & My.Settings.eDelimiter)
        ElseIf columnCode = 5 Then
            builder.Append("{4}" & My.Settings.eDelimiter)
        ElseIf columnCode = 6 Then
            builder.Append("{5}" & My.Settings.eDelimiter)
        ElseIf columnCode = 7 Then
            builder.Append("{6}" & My.Settings.eDelimiter)
        ElseIf columnCode = 8 Then
            builder.Append("{7}" & My.Settings.eDelimiter)
        Else : End If
    End Sub

    Private Sub btnNseFuturesDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNseFuturesDownload.Click
        ' Culture is set per thread, so this affects only the UI thread; DoWork sets it again for
        ' the worker.
        System.Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        ' These checks run on every click, including the click meant to cancel, so the Cancel
        ' branch below is reached only while they pass.
        If dtpNseFuturesEnd.Value.CompareTo(Helper.Get_Current_Market_Time) = 1 Then
            MsgBox("End Date should always be smaller than Current date", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If dtpNseFuturesStart.Value.CompareTo(dtpNseFuturesEnd.Value) = 1 Then
            MsgBox("Start Date should always smaller than End Date", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim nseFuturesDataSet As New files
        With nseFuturesDataSet
            .append_header = My.Settings.eAppendHeader
            .file_path = My.Settings.NseFuturesPath
            .fileCreateEndDate = dtpNseFuturesEnd.Value
            .file_extension = My.Settings.eFileExtention
            .Column_string = CreateColumnFormatString()
            .header_string = My.Settings.eHeaderString
            .fileCreateStartDate = dtpNseFuturesStart.Value


            If .Column_string = String.Empty Then
                MsgBox("Select Atleast One Column for Report Creation", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If .file_path = String.Empty Then
                MsgBox("Select the Location of File to be Created", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            'this is to check if end \ exist or not
            If Not .file_path.EndsWith("\") Then .file_path += "\"
            If Not System.IO.Directory.Exists(.file_path) Then
                MsgBox("Path does not exist", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            'download process started from here using bacgroundworker jusr run worker async
            If btnNseFuturesDownload.Text = "Download" Then
                ' TimeSpan.Days drops any partial day: a start on the 1st and an end on the 11th
                ' at the same time gives 10 and shows the warning. Choosing Cancel leaves the
                ' button showing Download.
                If (dtpNseFuturesEnd.Value.Subtract(dtpNseFuturesStart.Value)).Days >= 10 Then
                    Dim reStart As DialogResult
                    reStart = MessageBox.Show("Please Select 1 or 2 Day's Range as Creating File with Huge Data Can Lead to Application to Close. Click Retry to Continue Else Cancel", Me.Text, MessageBoxButtons.OKCancel)
                    If reStart = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
                ' The button text is the only record of whether a job is running; the branches of
                ' this handler compare against these exact strings.
                btnNseFuturesDownload.Text = "Cancel"
                bwNseFutures.RunWorkerAsync(nseFuturesDataSet)
            ElseIf btnNseFuturesDownload.Text = "Cancel" Then
                btnNseFuturesDownload.Text = "Cancelling Operation..."
                btnNseFuturesDownload.Enabled = False
                bwNseFutures.CancelAsync()
            End If
        End With
    End Sub

    Private Sub bwNseFutures_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bwNseFutures.DoWork
        System.Threading.Thread.CurrentThread.CurrentCulture = Helper.GetIndiaCurrentCulture
        Dim settings As files = CType(e.Argument, files)
        Dim day As Date = settings.fileCreateStartDate

        ' Runs Days + 1 times, so both ends are included: a start on the 1st and an end on the 3rd
        ' at the same time gives Days 2 and three passes. If the end's time of day is earlier than
        ' the start's, Days loses one and the last date is not visited.
        For n As Integer = 0 To settings.fileCreateEndDate.Subtract(settings.fileCreateStartDate).Days
            ' Cancellation is seen only here, before each day, so a day already being downloaded
            ' finishes first.
            If bwNseFutures.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            Else
                bwNseFutures.ReportProgress(1, day.ToString("ddd, dd-MMM-yyyy"))
                ' DownloadProcess opens the day's file in append mode, so an older file for the
                ' same day is removed first to keep new rows from following its contents.
                If File.Exists(settings.file_path & day.ToString("dd-MMM-yyyy") & settings.file_extension) Then
                    File.Delete(settings.file_path & day.ToString("dd-MMM-yyyy") & settings.file_extension)
                End If
                ' DownloadProcess reports its own errors, so a failed day does not stop the loop.
                DownloadProcess(day, settings)
                day = day.AddDays(1)
            End If
        Next
    End Sub

    Private Sub DownloadProcess(ByVal day As Date, ByVal settings As files)
        Dim response As HttpWebResponse = Nothing
        Try
            ' The URL holds the year, the upper-cased month abbreviation and the same date stamp
            ' that ExtractFileStream expects inside the archive.
            Dim req As HttpWebRequest = DirectCast(HttpWebRequest.Create("http://www.nseindia.com/content/historical/DERIVATIVES/" & day.Year.ToString & "/" & day.ToString("MMM").ToUpper() & "/fo" & day.ToString("ddMMMyyyy").ToUpper() & "bhav.csv.zip"), HttpWebRequest)
            response = DirectCast(req.GetResponse(), HttpWebResponse)
            Dim resStream As Stream = response.GetResponseStream()
            Dim data As Byte() = ReadResponse(resStream)
            response.Close()
            resStream.Close()
            resStream.Dispose()


            Dim lines As String() = ExtractFileStream(data, day)
            Dim readData As New List(Of structFuturesData)
            ' Starts later than any expiry, so that it ends as the earliest one.
            Dim earliestExpiry As Date = Date.MaxValue
            ' Starts at 1 to skip the CSV header line.
            For n As Integer = 1 To lines.Length - 1

                Dim fields As String() = lines(n).Split(",")
                ' Lines without exactly 16 comma-separated fields are skipped. Fields used: 0
                ' instrument, 1 symbol, 2 expiry, 3 strike, 4 option type, 5 to 7 open, high and
                ' low, 9 last price, 10 and 12 contract counts, 14 trade date.
                If fields.Length = 16 Then
                    ' A non-numeric count in field 10 is reported as a holiday and stops the
                    ' reading, yet the file is still written below with the header and any rows
                    ' kept so far.
                    If Not IsNumeric(fields(10)) Then
                        Call Helper.HandleException(day, "Holiday")
                        Exit For
                    End If
                    ' Only rows with a positive count in field 10 are kept, and only they take
                    ' part in finding earliestExpiry.
                    If CInt(fields(10).Trim) > 0 Then
                        Dim row As New structFuturesData

                        row.trade_date = Date.Parse(fields(14).Trim)
                        row.symbol = fields(1).Trim
                        row.instrument = fields(0).Trim
                        ' CE and PE are kept as given, and both OPTSTK and OPTIDX become "OPTSTK";
                        ' any other value leaves option_typ unset.
                        If fields(4).Trim = "CE" OrElse fields(4).Trim = "PE" Then
                            row.option_typ = fields(4).Trim
                        ElseIf fields(4).Trim = "OPTSTK" OrElse fields(4).Trim = "OPTIDX" Then
                            row.option_typ = "OPTSTK"
                        End If
                        row.strike_prc = CDec(fields(3).Trim)
                        row.expiry_date = Date.Parse(fields(2).Trim)

                        row.open_price = CDec(fields(5).Trim)
                        row.high_price = CDec(fields(6).Trim)
                        row.low_price = CDec(fields(7).Trim)
                        row.last_price = CDec(fields(9).Trim)
                        row.no_of_contracts = CInt(fields(10).Trim)
                        row.no_of_traded_contracts = CInt(fields(12).Trim)

                        readData.Add(row)
                        ' CompareTo returns 1 when earliestExpiry is later, so this keeps the
                        ' minimum expiry over the kept rows of every symbol, not only those
                        ' written below.
                        If earliestExpiry.CompareTo(Date.Parse(fields(2).Trim)) = 1 Then
                            earliestExpiry = Date.Parse(fields(2).Trim)
                        End If
                    End If
                End If
            Next
            ' The second argument True opens the file in append mode; DoWork's delete is what
            ' makes each run start a fresh file.
            Dim writer As New StreamWriter(settings.file_path & day.ToString("dd-MMM-yyyy") & settings.file_extension, True)
            If settings.append_header AndAlso settings.header_string <> String.Empty Then
                writer.WriteLine(settings.header_string)
            End If

            For m As Integer = 0 To readData.Count - 1
                ' Example: with earliestExpiry on the 29th of one month and a row expiring 28 days
                ' later, DateDiff.Days is 28 and the row takes the ":30" branch. If no row was
                ' kept, the list is empty and only the header, if any, is written.
                Dim DateDiff As TimeSpan = readData(m).expiry_date.Subtract(earliestExpiry)
                ' Rows expiring on the day of earliestExpiry get the ":00" suffix. Rows 1 to 44 days
                ' after it get ":30". Rows before it, or 45 or more days after it, are not written.
                If DateDiff.Days = 0 Then
                    ' Only these four symbols are written, and rows of any other symbol are
                    ' dropped here. For option rows, the option type and strike are appended to
                    ' the {0} text as well.
                    If readData(m).symbol = "IDFUT" OrElse readData(m).symbol = "CNXNIFTY" Then
                        writer.WriteLine(String.Format(settings.Column_string, readData(m).trade_date.ToString & ":00:00:00.000", readData(m).instrument, readData(m).expiry_date, readData(m).option_typ, readData(m).open_price, readData(m).high_price, readData(m).low_price, readData(m).last_price))
                    ElseIf readData(m).symbol = "IDOPT" OrElse readData(m).symbol = "CNXOPT" Then

                        writer.WriteLine(String.Format(settings.Column_string, readData(m).trade_date.ToString & ":00:00:00.000" & readData(m).option_typ & "" & readData(m).strike_prc, readData(m).instrument, readData(m).expiry_date, readData(m).option_typ, readData(m).open_price, readData(m).high_price, readData(m).low_price, readData(m).last_price))
                    End If
                ElseIf readData(m).expiry_date.Subtract(earliestExpiry).Days > 0 AndAlso readData(m).expiry_date.Subtract(earliestExpiry).Days < 45 Then

                    If readData(m).symbol = "IDFUT" OrElse readData(m).symbol = "CNXNIFTY" Then

                        writer.WriteLine(String.Format(settings.Column_string, readData(m).trade_date.ToString & ":30:00:00.000", readData(m).instrument, readData(m).expiry_date, readData(m).option_typ, readData(m).open_price, readData(m).high_price, readData(m).low_price, readData(m).last_price))
                    ElseIf readData(m).symbol = "IDOPT" OrElse readData(m).symbol = "CNXOPT" Then

                        writer.WriteLine(String.Format(settings.Column_string, readData(m).trade_date.ToString & ":30:00:00.000" & readData(m).option_typ & "" & readData(m).strike_prc, readData(m).instrument, readData(m).expiry_date, readData(m).option_typ, readData(m).open_price, readData(m).high_price, readData(m).low_price, readData(m).last_price))
                    End If
                End If
            Next

            writer.Close()
            writer.Dispose()
        Catch ex As Exception
            ' Any failure for the day, such as a failed request when no archive exists for that
            ' date or a value that will not parse, goes to Helper.HandleException with the day,
            ' and DoWork then moves on to the next date.
            Call Helper.HandleException(day, ex.Message)
        Finally
            ' A failed read of the archive leaves no connection held.
            If response IsNot Nothing Then response.Close()
        End Try
    End Sub

    Private Sub bwNseFutures_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bwNseFutures.ProgressChanged
        ' Runs on the UI thread and shows the date text that DoWork passed as user state.
        lblNseFuturesLabel.Text = "Creating File for " & e.UserState
    End Sub

    Private Sub bwNseFutures_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwNseFutures.RunWorkerCompleted
        ' e.Cancelled is true only when DoWork set e.Cancel after seeing a pending cancellation.
        If e.Cancelled Then
            Me.lblNseFuturesLabel.Text = "Downaload Cancelled By User"
        Else
            Me.lblNseFuturesLabel.Text = "All Download Complete"
        End If
        ' Puts the button back to its starting state so that the next click starts a new job.
        Me.btnNseFuturesDownload.Enabled = True
        btnNseFuturesDownload.Text = "Download"
        bwNseFutures.Dispose()
    End Sub

    Private Sub frmNSEFutures_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' This only requests cancellation; the form closes without waiting, and the worker stops
        ' at its next check between days.
        If bwNseFutures.IsBusy = True Then
            bwNseFutures.CancelAsync()
        End If
    End Sub
#End Region

#End Region

#Region "Hyper Links"

    Private Sub frmNSEFutures_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Icon = My.Resources.AppIcon
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Launch failures are swallowed, so a missing program shows no message.
            System.Diagnostics.Process.Start("notepad.exe")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' The address is opened through the system's default handler, and failures are ignored
            ' as in the other links.
            System.Diagnostics.Process.Start("http://www.microsoft.com/en-in/download/details.aspx?id=3508")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            System.Diagnostics.Process.Start("excel.exe")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            System.Diagnostics.Process.Start("")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            System.Diagnostics.Process.Start("")
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
