''' <summary>
''' Tests the Google intraday download by driving the main window's menu, as a user would. Download
''' opens the window, picks a day count, presses Start and pumps messages until the background
''' worker stops. Each test first points GoogleIntraPath at a new empty folder, because StartMain
''' resets every setting. Expected rebuilds the rows from google/bars.csv, and each symbol's file in
''' that folder must equal them line for line.
''' </summary>
Public Class GoogleTests

    ''' <summary>
    ''' Dates and numbers are parsed and formatted in en-IN, not the machine's culture, so the
    ''' expected text does not change with where the tests run.
    ''' </summary>
    Private Shared ReadOnly India As New Globalization.CultureInfo("en-IN")

    ''' <summary>Opens Download > Intraday Data > Google, picks the days, presses Start and waits.</summary>
    Friend Shared Function Download(ByVal main As frmMain, ByVal days As Integer) As frmGoogleIntraday
        main.GoogleToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim form As frmGoogleIntraday = Child(Of frmGoogleIntraday)(main)
        ' The index is days - 1, so Download(main, 2) selects index 1, the combo's second entry.
        form.cbGoogleIntraDays.SelectedIndex = days - 1
        form.btnGoogleIntraDownload.PerformClick()
        ' WaitFor pumps messages until the worker stops, so its completion handlers run before the
        ' form is returned; it throws after 60 seconds by default.
        WaitFor(Function() Not form.bwGoogleIntraday.IsBusy)
        Return form
    End Function

    ''' <summary>
    ''' The stand-in's bars (Symbol, Exchange, Date, Time, Open, High, Low, Close, Volume) of the
    ''' symbol's last days, earlier than the time given, as rows of the default intraday layout.
    ''' </summary>
    Private Shared Function Expected(ByVal symbol As String, ByVal days As Integer, ByVal before As TimeSpan) As String()
        ' The symbol match is ordinal and case-sensitive; field 2 is the date and field 3 the
        ' time.
        Dim bars = File.ReadAllLines(SiteData("google/bars.csv")).Skip(1).Select(Function(l) l.Split(","c)).Where(Function(f) f(0) = symbol).ToList()
        ' Dates are yyyy-MM-dd strings, so ordering the strings orders the days. For example, with
        ' five distinct dates and days = 2, the Skip below drops three and keeps the last two.
        Dim dates = bars.Select(Function(f) f(2)).Distinct().OrderBy(Function(d) d).ToList()
        Dim wanted = dates.Skip(dates.Count - days).ToList()
        Dim delimiter As String = AppSettings.iDelimiter
        ' Rows keep the order of bars.csv. The price fields go out as 7, 4, 5, 6 (close, open,
        ' high, low), so open 10, high 12, low 9, close 11 becomes "...,11,10,12,9,volume". The
        ' exchange field is not written. The time test is strict, so a bar at exactly `before` is
        ' dropped.
        Return bars.Where(Function(f) wanted.Contains(f(2))).
            Select(Function(f) Tuple.Create(Date.ParseExact(f(2) & " " & f(3), "yyyy-MM-dd HH:mm", India), f)).
            Where(Function(b) b.Item1.TimeOfDay < before).
            Select(Function(b) String.Join(delimiter, symbol, b.Item1.ToString(AppSettings.iDateFormatString, India), b.Item1.ToString(AppSettings.iTimeFormatString, India),
                                           CDec(b.Item2(7)).ToString(India), CDec(b.Item2(4)).ToString(India), CDec(b.Item2(5)).ToString(India), CDec(b.Item2(6)).ToString(India), CInt(b.Item2(8)).ToString(India))).
            ToArray()
    End Function

    ''' <summary>
    ''' A symbol is the first comma-separated field of each line of SymbolDirectory/NSEList.txt
    ''' beside the executable.
    ''' </summary>
    Private Shared Function Symbols() As String()
        Return File.ReadAllLines(Path.Combine(Application.StartupPath, "SymbolDirectory", "NSEList.txt")).Select(Function(l) l.Split(","c)(0)).ToArray()
    End Function

    <Fact>
    Public Sub DownloadsTheChosenDaysOfEachShippedSymbolInTheIntradayLayout()
        Using main As frmMain = StartMain()
            Dim folder As String = NewFolder()
            AppSettings.GoogleIntraPath = folder
            Dim form As frmGoogleIntraday = Download(main, 2)
            Assert.Equal("Idle...", form.lblGoogleIntraLabel.Text)
            ' This ties the test to the shipped list of three symbols; editing that list means
            ' editing this count.
            Assert.Equal(3, Symbols().Length)
            For Each symbol In Symbols()
                ' TimeSpan.MaxValue lets every bar of the chosen days through, so no time filter
                ' applies.
                Dim rows = Expected(symbol, 2, TimeSpan.MaxValue)
                ' A non-empty expectation keeps the comparison from passing on an empty file.
                Assert.NotEmpty(rows)
                Assert.Equal(rows, File.ReadAllLines(Path.Combine(folder, symbol & AppSettings.iFileExtention)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub WithTheFilterOnWritesOnlyBarsBeforeTheFilterTime()
        Using main As frmMain = StartMain()
            Dim folder As String = NewFolder()
            AppSettings.GoogleIntraPath = folder
            AppSettings.iFilterData = True
            ' Expected compares only the time of day, 10:30; the date part of this setting plays
            ' no part in the check.
            AppSettings.iFilterDataTime = New Date(2013, 3, 5, 10, 30, 0)
            Download(main, 3)
            For Each symbol In Symbols()
                Dim rows = Expected(symbol, 3, New TimeSpan(10, 30, 0))
                ' Requiring fewer rows proves the filter dropped bars; without it, data with
                ' nothing after 10:30 would pass unfiltered output.
                Assert.True(rows.Length < Expected(symbol, 3, TimeSpan.MaxValue).Length)
                Assert.Equal(rows, File.ReadAllLines(Path.Combine(folder, symbol & AppSettings.iFileExtention)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ASymbolTheSiteLacksIsLoggedAndPassedOver()
        ' WithFile writes the shipped symbol list back in a Finally, even when an assertion fails.
        WithFile(Path.Combine("SymbolDirectory", "NSEList.txt"), "NOSUCH,NSE" & vbCrLf & "INFY,NSE" & vbCrLf,
                 Sub()
                     Using main As frmMain = StartMain()
                         Dim folder As String = NewFolder()
                         AppSettings.GoogleIntraPath = folder
                         ' Only log lines added during the download are returned, so older entries
                         ' in ErrorLog.txt do not count.
                         Dim logged As String() = LoggedDuring(Sub() Download(main, 1))
                         Assert.Equal({"INFY.txt"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).ToArray())
                         Assert.Equal(Expected("INFY", 1, TimeSpan.MaxValue), File.ReadAllLines(Path.Combine(folder, "INFY.txt")))
                         ' Single requires exactly one new log line: the tab-delimited entry for
                         ' NOSUCH carrying 404.
                         Dim entry As String = logged.Single()
                         Assert.Contains(vbTab & "NOSUCH" & vbTab, entry)
                         Assert.Contains("404", entry)
                     End Using
                 End Sub)
    End Sub

End Class
