Imports System.Globalization

''' <summary>
''' Runs the Yahoo minute-bar download with the form's radio buttons and compares each written file
''' with rows that Expected rebuilds from the bar CSV in the site data. OpenYahoo opens the form
''' from the menu, and Download selects the interval, presses download, waits for the background
''' worker and then checks the completion message. The last two facts run inside WithFile with a
''' fixed ticker list and use LoggedDuring to get the log lines a run adds. Output paths are set to
''' new folders before each run, so directory listings hold only that run's files.
''' </summary>
Public Class YahooTests

    ''' <summary>
    ''' The rows expected for a ticker at 1 or 5 minutes, by the default intraday layout: the
    ''' stand-in's one-minute bars (exchange-local times) up to the first without a price, made
    ''' into bars of that many minutes. The program keeps only bars whose time of day is at least
    ''' that of the first bar, the one the stand-in names on its Date line.
    ''' </summary>
    Private Shared Function Expected(ByVal ticker As String, ByVal minutes As Integer) As String()
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        ' Skip(1) drops the header; TakeWhile stops at the ticker's first row that has N/A in any
        ' field, so no later row of that ticker is used, even a priced one.
        Dim bars = File.ReadAllLines(SiteData("yahoo/bars.csv")).Skip(1).Select(Function(l) l.Split(","c)).
            Where(Function(f) f(0) = ticker).TakeWhile(Function(f) Not f.Contains("N/A")).
            GroupBy(Function(f)
                        Dim t As Date = Date.ParseExact(f(1), "yyyy-MM-dd HH:mm", inv)
                        ' Floors each time to the interval: 10:37 with 5 minutes gives 10:35, so
                        ' 10:35 to 10:39 make one bar, and with 1 minute each row is its own
                        ' group.
                        Return t.AddMinutes(-(t.Minute Mod minutes))
                    End Function).ToList()
        ' GroupBy keeps the order in which keys first appear, so this is the first bar's time;
        ' First throws if the ticker has no usable rows.
        Dim earliest As TimeSpan = bars.First().Key.TimeOfDay
        ' Each bar takes the first row's open, the highest high, the lowest low, the last row's
        ' close and the summed volume, written with en-IN formatting.
        Return bars.Where(Function(g) g.Key.TimeOfDay >= earliest).
            Select(Function(g) String.Format(New CultureInfo("en-IN"), "{0},{1:yyyyMMdd},{1:HH:mm:ss},{2},{3},{4},{5},{6}", ticker, g.Key,
                                             Decimal.Parse(g.First()(2), inv), g.Max(Function(f) Decimal.Parse(f(3), inv)),
                                             g.Min(Function(f) Decimal.Parse(f(4), inv)), Decimal.Parse(g.Last()(5), inv),
                                             g.Sum(Function(f) Long.Parse(f(6))))).
            ToArray()
    End Function

    Private Shared Function OpenYahoo(ByVal main As frmMain) As frmYahooOneMinute
        main.YahooToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return Child(Of frmYahooOneMinute)(main)
    End Function

    Private Shared Sub Download(ByVal form As frmYahooOneMinute, ByVal button As RadioButton)
        ' The checked radio button chooses 1 or 5 minutes before download is pressed.
        button.Checked = True
        form.btnYahooDownload.PerformClick()
        WaitFor(Function() Not form.bwYahooOne.IsBusy)
        ' After the worker stops, the label must show the completion text, or the run counts as
        ' failed.
        Assert.Equal("Completed Operations...", form.lblYahooOneMsg.Text)
    End Sub

    <Fact>
    Public Sub OneAndFiveMinuteRunsWriteTheStandInsBarsOfEachListedTicker()
        Using main As frmMain = StartMain()
            AppSettings.YahooOnePath = NewFolder()
            AppSettings.YahooFivePath = NewFolder()
            Dim form As frmYahooOneMinute = OpenYahoo(main)
            ' Each tuple holds the radio button, the bar minutes, the output folder and the ticker
            ' list file in the application folder.
            For Each run In {Tuple.Create(form.rbYahooOneMin, 1, AppSettings.YahooOnePath, "YahooOneMinuteTickers.txt"),
                             Tuple.Create(form.rbYahooFiveMin, 5, AppSettings.YahooFivePath, "YahooFiveMinuteTickers.txt")}
                Download(form, run.Item1)
                Dim tickers As String() = File.ReadAllLines(Path.Combine(Application.StartupPath, run.Item4))
                ' Exactly one .txt file per listed ticker, compared as sorted names.
                Assert.Equal(tickers.Select(Function(t) t & ".txt").OrderBy(Function(n) n), Directory.GetFiles(run.Item3).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n))
                For Each ticker In tickers
                    Assert.Equal(Expected(ticker, run.Item2), File.ReadAllLines(Path.Combine(run.Item3, ticker & ".txt")))
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownTickerIsLoggedAndPassedOverAndTheHeaderLineLeadsEachFile()
        WithFile("YahooFiveMinuteTickers.txt", "NOSUCH" & vbLf & "MSFT" & vbLf,
                 Sub()
                     Using main As frmMain = StartMain()
                         AppSettings.YahooFivePath = NewFolder()
                         ' The header settings are set in memory, not saved through a form; the
                         ' written file's first line must equal this header string.
                         AppSettings.iAppendHeader = True
                         AppSettings.iHeaderString = "Ticker,Date,Time,Open,High,Low,Close,Volume"
                         ' Arguments are evaluated left to right, so OpenYahoo has opened the form
                         ' before Child looks it up for the radio button.
                         Dim logged As String() = LoggedDuring(Sub() Download(OpenYahoo(main), Child(Of frmYahooOneMinute)(main).rbYahooFiveMin))
                         Assert.Equal({Path.Combine(AppSettings.YahooFivePath, "MSFT.txt")}, Directory.GetFiles(AppSettings.YahooFivePath))
                         Assert.Equal({AppSettings.iHeaderString}.Concat(Expected("MSFT", 5)), File.ReadAllLines(Path.Combine(AppSettings.YahooFivePath, "MSFT.txt")))
                         ' Exactly one log line: two space-separated leading fields, a tab, the
                         ' unknown ticker, a tab, and a message containing 404.
                         Assert.Matches("^\S+ \S+\tNOSUCH\t.*404.*$", logged.Single())
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub ARowWithoutAPriceIsLoggedAndTheTickersFileKeepsTheRowsBeforeItAndIsReleased()
        WithFile("YahooOneMinuteTickers.txt", "ORCL" & vbLf & "MSFT" & vbLf,
                 Sub()
                     Using main As frmMain = StartMain()
                         AppSettings.YahooOnePath = NewFolder()
                         Dim logged As String() = LoggedDuring(Sub() Download(OpenYahoo(main), Child(Of frmYahooOneMinute)(main).rbYahooOneMin))
                         Dim orcl As String = Path.Combine(AppSettings.YahooOnePath, "ORCL.txt")
                         ' ORCL's file holds only the rows before its first N/A, matching
                         ' Expected's TakeWhile.
                         Assert.Equal(Expected("ORCL", 1), File.ReadAllLines(orcl))
                         ' Opening with FileShare.None fails while any handle to the file is still
                         ' open, so this proves the program closed it.
                         Using File.Open(orcl, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                         End Using
                         ' MSFT, listed after the ticker that was logged, is still written in
                         ' full.
                         Assert.Equal(Expected("MSFT", 1), File.ReadAllLines(Path.Combine(AppSettings.YahooOnePath, "MSFT.txt")))
                         Assert.Matches("^\S+ \S+\tORCL\t", logged.Single())
                     End Using
                 End Sub)
    End Sub

End Class
