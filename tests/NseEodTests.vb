Imports System.Globalization

''' <summary>
''' Tests the NSE EOD window in both modes, bhavcopy and per-symbol indices. Each test rebuilds the
''' expected rows from the nse-equities day files.
''' </summary>
Public Class NseEodTests

    Private Shared ReadOnly India As New CultureInfo("en-IN")
    ' The row layout of the default Settings > EOD columns (0,1,3,4,5,6,7,8).
    Private Const Layout As String = "{0},{1:yyyyMMdd},{2},{3},{4},{5},{6},{7}"

    ' Runs NSE EOD over the dates as a user does; returns the output folder.
    Private Shared Function Download(ByVal bhavcopy As Boolean, ByVal first As Date, ByVal last As Date, Optional ByVal header As String = "") As String
        ' The main window is disposed before the folder is returned; the files written in it stay.
        Using main As frmMain = StartMain()
            Dim folder As String = NewFolder()
            AppSettings.NseEodPath = folder
            ' The header option is turned on only when a non-empty header is given.
            AppSettings.eAppendHeader = header <> ""
            AppSettings.eHeaderString = header
            Run(main, bhavcopy, first, last)
            Return folder
        End Using
    End Function

    ' Opens Download > EOD Data > NSE EOD, picks the choice and the dates, presses Download and waits.
    Friend Shared Sub Run(ByVal main As frmMain, ByVal bhavcopy As Boolean, ByVal first As Date, ByVal last As Date)
        main.NSEEODToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim form As frmNseEod = Child(Of frmNseEod)(main)
        If bhavcopy Then form.rbNSEBhavcopy.Checked = True Else form.rbNseIndices.Checked = True
        form.dtpNSEStartDate.Value = first
        form.dtpNseEndDate.Value = last
        form.btnDownload.PerformClick()
        WaitFor(Function() Not form.bwNseEod.IsBusy)
        ' Run asserts the completion label itself, so each caller fails at once if the run did not
        ' finish.
        Assert.Equal("Operation Completed", form.lblNseEodLabel.Text)
    End Sub

    Private Shared Function Row(ByVal symbol As String, ByVal day As Date, ByVal o As Decimal, ByVal h As Decimal, ByVal l As Decimal, ByVal c As Decimal, ByVal volume As Integer) As String
        ' The eighth placeholder is always 0. For example, 5 March 2013 with prices 101.5 and
        ' volume 200 gives "SYM,20130305,101.5,...,200,0".
        Return String.Format(India, Layout, symbol, day, o, h, l, c, volume, 0)
    End Function

    Private Shared Function Num(ByVal s As String) As Decimal
        Return Decimal.Parse(s, India)
    End Function

    ' The stand-in's daily bhavcopies from first to last, split into fields.
    Private Shared Function Days(ByVal first As Date, ByVal last As Date) As List(Of Tuple(Of Date, String()()))
        Dim result As New List(Of Tuple(Of Date, String()()))
        ' Files are named yyyyMMdd.csv, so sorting by path puts them in date order.
        For Each f As String In Directory.GetFiles(SiteData("nse-equities"), "*.csv").OrderBy(Function(x) x)
            Dim d As Date = Date.ParseExact(Path.GetFileNameWithoutExtension(f), "yyyyMMdd", India)
            ' Both ends of the range are included, and each file's header row is skipped.
            If d >= first AndAlso d <= last Then result.Add(Tuple.Create(d, File.ReadAllLines(f).Skip(1).Select(Function(x) x.Split(","c)).ToArray()))
        Next
        Return result
    End Function

    <Fact>
    Public Sub BhavcopyWritesEachDayTheSiteHasWithItsCountsAndLogsTheMissingDay()
        ' The range is four days, 4 to 7 March.
        Dim first As New Date(2013, 3, 4), last As New Date(2013, 3, 7)
        Dim folder As String = Nothing
        Dim logged As String() = LoggedDuring(Sub() folder = Download(True, first, last))

        Dim have As List(Of Tuple(Of Date, String()())) = Days(first, last)
        Assert.Equal(have.Select(Function(d) d.Item1.ToString("yyyyMMdd") & ".txt"), Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        For Each day In have
            ' The worker sorts with the default (culture) comparer on its en-IN thread.
            Dim rows As New SortedList(Of String, String)(StringComparer.Create(India, False))
            Dim counts() As Integer = {0, 0, 0}
            ' Only EQ and BE rows are used. A symbol's first row is counted; a later EQ row
            ' replaces its text but is not counted again.
            For Each a As String() In day.Item2.Where(Function(x) x(1) = "EQ" OrElse x(1) = "BE")
                Dim r As String = Row(a(0), Date.Parse(a(10), India), Num(a(2)), Num(a(3)), Num(a(4)), Num(a(5)), CInt(a(8)))
                If Not rows.ContainsKey(a(0)) Then
                    rows.Add(a(0), r)
                    ' The index is 1 minus the sign of field 5 compared with field 7. For example,
                    ' 105 against 100 gives sign 1 and index 0, Advances; equal values give index
                    ' 1, and lower values give index 2.
                    counts(1 - Math.Sign(Num(a(5)).CompareTo(Num(a(7))))) += 1
                ElseIf a(1) = "EQ" Then
                    rows(a(0)) = r
                End If
            Next
            For Each c In {"Advances", "Unchanged", "Declines"}.Select(Function(n, i) Tuple.Create(n, counts(i)))
                ' Each count row carries the count in all four price columns, volume 0 and the
                ' file's date, and sorts among the symbols by name.
                rows.Add(c.Item1, Row(c.Item1, day.Item1, c.Item2, c.Item2, c.Item2, c.Item2, 0))
            Next
            ' The SortedList's values come out in key order, which is the order expected in the
            ' file.
            Assert.Equal(rows.Values, File.ReadAllLines(Path.Combine(folder, day.Item1.ToString("yyyyMMdd") & ".txt")))
        Next

        ' These are the days from 4 to 7 March that have no data file.
        Dim missing As List(Of Date) = Enumerable.Range(0, 4).Select(Function(i) first.AddDays(i)).Where(Function(d) Not have.Any(Function(h) h.Item1 = d)).ToList()
        Assert.NotEmpty(missing)
        ' Each missing day must appear in some new log line as dd-MM-yyyy.
        Assert.All(missing, Sub(d) Assert.Contains(logged, Function(l) l.Contains(d.ToString("dd-MM-yyyy"))))
    End Sub

    <Fact>
    Public Sub SymbolsWritesEachSymbolsHistoryForTheRangeWithTheHeader()
        Dim first As New Date(2013, 3, 5), last As New Date(2013, 3, 7)
        Const header As String = "Ticker,Date,Open,High,Low,Close,Volume,OI"
        Dim folder As String = Download(False, first, last, header)

        ' Symbols come from NseEod/Symbols.csv beside the executable, trimmed, with blank lines
        ' dropped.
        Dim symbols As String() = File.ReadAllLines(Path.Combine(Application.StartupPath, "NseEod", "Symbols.csv")).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToArray()
        Assert.Equal(symbols.Select(Function(s) s & ".txt").OrderBy(Function(s) s), Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        For Each symbol As String In symbols
            ' The header comes first, followed by the symbol's EQ rows day by day in date order.
            Dim expected As New List(Of String) From {header}
            For Each day In Days(first, last)
                For Each a As String() In day.Item2.Where(Function(x) x(0) = symbol AndAlso x(1) = "EQ")
                    Dim c As Decimal = Num(a(5))
                    ' A bar with no open is made flat at its close.
                    If Num(a(2)) = 0 Then
                        expected.Add(Row(symbol, Date.Parse(a(10), India), c, c, c, c, CInt(a(8))))
                    Else
                        expected.Add(Row(symbol, Date.Parse(a(10), India), Num(a(2)), Num(a(3)), Num(a(4)), c, CInt(a(8))))
                    End If
                Next
            Next
            ' Each symbol's file must match line for line, the header included.
            Assert.Equal(expected, File.ReadAllLines(Path.Combine(folder, symbol & ".txt")))
        Next
    End Sub

End Class
