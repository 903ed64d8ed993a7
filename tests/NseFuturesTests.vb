Imports System.Globalization

''' <summary>
''' Drives the NSE futures download from the main form's menu and compares each day's output file
''' with rows rebuilt from the bhav CSV in the site data. Download points the output path at a new
''' folder before the form opens, so each test sees only the files of its own run, and it blocks
''' until the form's background worker is idle. DayFile gives the name a day's file is looked up
''' under, and ExpectedRows builds that file's lines for the comparison. Both facts start the main
''' form with StartMain and dispose it at the end.
''' </summary>
Public Class NseFuturesTests

    ''' <summary>
    ''' en-IN culture used for every date and decimal parse and format here, so the expected text
    ''' and the looked-up file names all share one culture.
    ''' </summary>
    Private Shared ReadOnly India As New CultureInfo("en-IN")

    ' Download > EOD Data > NSE Futures into a new folder for the days picked; returns the folder.
    Private Shared Function Download(ByVal main As frmMain, ByVal first As Date, ByVal last As Date) As String
        Dim folder As String = NewFolder()
        ' Set before the menu click, so the run writes into the new folder that the caller then
        ' inspects.
        AppSettings.NseFuturesPath = folder
        main.NSEFuturesToolStripMenuItem.PerformClick()
        ' Processes pending messages so the child form opened by the click exists before Child
        ' looks for it.
        Application.DoEvents()
        Dim form As frmNSEFutures = Child(Of frmNSEFutures)(main)
        form.dtpNseFuturesStart.Value = first
        form.dtpNseFuturesEnd.Value = last
        form.btnNseFuturesDownload.PerformClick()
        ' The download runs on a background worker; polling IsBusy keeps the caller from reading
        ' files before they are written.
        WaitFor(Function() Not form.bwNseFutures.IsBusy)
        Return folder
    End Function

    Private Shared Function DayFile(ByVal folder As String, ByVal day As Date) As String
        ' The name is the day as dd-MMM-yyyy in en-IN followed by the EOD extension setting, e.g.
        ' 05-Mar-2013 plus that extension.
        Return Path.Combine(folder, day.ToString("dd-MMM-yyyy", India) & AppSettings.eFileExtention)
    End Function

    ' The stand-in's rows for the day that the form keeps, in the default EOD layout (columns 0,1,3..8):
    ' TIMESTAMP as en-IN text + ":00" for the nearest expiry of the traded rows, ":30" for 1-44 days
    ' later (+ type and strike for the option symbols), INSTRUMENT, EXPIRY_DT, type (CE or PE),
    ' OPEN, HIGH, LOW, SETTLE_PR. Untraded rows, later expiries and other symbols are dropped.
    Private Shared Function ExpectedRows(ByVal day As Date) As String()
        ' Skip(1) drops the CSV header; only rows whose column 14 date is the day and whose column
        ' 10 value is positive are kept.
        Dim traded = File.ReadAllLines(SiteData("nse-derivatives/fo-bhav.csv")).Skip(1).Select(Function(l) l.Split(","c)).
            Where(Function(f) Date.Parse(f(14), India) = day AndAlso CInt(f(10)) > 0).ToList()
        ' Min throws on an empty list, so a day with no traded rows fails here instead of giving
        ' an empty expectation.
        Dim nearest As Date = traded.Min(Function(f) Date.Parse(f(2), India))
        Dim rows As New List(Of String)
        For Each f In traded
            ' Worked example: nearest 28-Mar-2013 and expiry 25-Apr-2013 give 28 days, kept with
            ' ":30"; expiry 16-May-2013 gives 49 and is dropped by the 45-day check.
            Dim days As Integer = (Date.Parse(f(2), India) - nearest).Days
            Dim isOption As Boolean = f(1) = "IDOPT" OrElse f(1) = "CNXOPT"
            If days >= 45 OrElse Not (isOption OrElse f(1) = "IDFUT" OrElse f(1) = "CNXNIFTY") Then Continue For
            ' A type field other than CE or PE becomes empty, so non-option rows have a blank type
            ' column.
            Dim type As String = If(f(4) = "CE" OrElse f(4) = "PE", f(4), "")
            ' For options the type and the strike from column 3, reformatted as an en-IN decimal,
            ' follow the time, so option rows of one expiry get distinct stamps.
            Dim stamp As String = Date.Parse(f(14), India).ToString(India) & If(days = 0, ":00", ":30") & ":00:00.000" &
                If(isOption, type & Decimal.Parse(f(3), India).ToString(India), "")
            ' The price fields go through Decimal.Parse and back to en-IN text, so the expected
            ' text is the decimal's formatted form rather than the raw CSV field.
            rows.Add(String.Join(AppSettings.eDelimiter, {stamp, f(0), Date.Parse(f(2), India).ToString(India), type}.
                Concat({f(5), f(6), f(7), f(9)}.Select(Function(p) Decimal.Parse(p, India).ToString(India)))))
        Next
        Return rows.ToArray()
    End Function

    <Fact>
    Public Sub ATwoDayRangeWritesEachDaysNearestAndNextExpiryRows()
        Using main As frmMain = StartMain()
            Dim first As New Date(2013, 3, 5)
            Dim folder As String = Download(main, first, first.AddDays(1))
            For Each day In {first, first.AddDays(1)}
                Dim expected As String() = ExpectedRows(day)
                ' These checks guard the expectation itself: each day must have a nearest-expiry
                ' row without CE and a later-expiry CE row, so both stamp branches are compared.
                Assert.Contains(expected, Function(r) r.Contains(":00:00:00.000") AndAlso Not r.Contains("CE"))
                Assert.Contains(expected, Function(r) r.Contains(":30:00:00.000CE"))
                Assert.Equal(expected, File.ReadAllLines(DayFile(folder, day)))
            Next
            ' Two days were requested, so exactly two files may be written.
            Assert.Equal(2, Directory.GetFiles(folder).Length)
        End Using
    End Sub

    <Fact>
    Public Sub ADayWithNoArchiveIsLoggedAndPassedOver()
        Using main As frmMain = StartMain()
            Dim missing As New Date(2013, 3, 4)
            Dim folder As String = Nothing
            ' Download creates the folder inside the lambda, so folder is assigned there and read
            ' afterwards; added holds only the log lines written during the run.
            Dim added As String() = LoggedDuring(Sub() folder = Download(main, missing, missing.AddDays(1)))
            Assert.False(File.Exists(DayFile(folder, missing)))
            Assert.True(File.Exists(DayFile(folder, missing.AddDays(1))))
            Assert.Single(added)
            ' The single log line must carry the missing day in en-IN short date form between
            ' tabs, and the HTTP status 404.
            Assert.Contains(vbTab & missing.ToString("d", India) & vbTab, added(0))
            Assert.Contains("404", added(0))
        End Using
    End Sub

End Class
