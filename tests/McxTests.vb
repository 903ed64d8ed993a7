Imports System.Globalization
Imports System.Net

''' <summary>
''' Tests the MCX EOD window: a date range written as one file per day, a run ended by a connection
''' failure, and refusal to start when no EOD column is chosen.
''' </summary>
Public Class McxTests

    ''' <summary>Opens Download > EOD Data > MCX EOD and picks the dates.</summary>
    Private Shared Function OpenMcx(ByVal main As frmMain, ByVal first As Date, ByVal last As Date) As frmMCXEod
        main.MCXEODToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim form As frmMCXEod = Child(Of frmMCXEod)(main)
        ' Start and end are set on the date pickers before any run, so callers can still change
        ' settings before pressing Download.
        form.dtpMCXEodStart.Value = first
        form.dtpMCXEodEnd.Value = last
        Return form
    End Function

    <Fact>
    Public Sub ARangeOfDaysWritesTheNearestContractOfEachSymbolPerDayWithData()
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        ' The three-day range 26 to 28 March holds data for two of its days; the 27th has none.
        Dim first As New Date(2013, 3, 26)
        Dim last As New Date(2013, 3, 28)
        Using main As frmMain = StartMain()
            AppSettings.MCXEodPath = NewFolder()
            Dim form As frmMCXEod = OpenMcx(main, first, last)
            ' Both the click and the wait run inside LoggedDuring, so the run's log lines are
            ' captured.
            Dim logged As String() = LoggedDuring(Sub()
                                                      form.btnMCXEodDownload.PerformClick()
                                                      WaitFor(Function() Not form.bwMCXEod.IsBusy)
                                                  End Sub)
            Assert.Equal("Completed", form.lblMCXEodLabel.Text)

            ' Per day and symbol the contract of the nearest expiry, written only if it traded.
            Dim rows = File.ReadAllLines(SiteData("mcx/bhavcopy.csv")).Skip(1).Select(Function(l) l.Split(","c)).
                Select(Function(f) New With {.Day = Date.ParseExact(f(0), "dd-MMM-yyyy", inv), .Symbol = f(1),
                    .Expiry = Date.ParseExact(f(2), "dd-MMM-yyyy", inv), .Fields = f}).
                Where(Function(r) r.Day >= first AndAlso r.Day <= last).ToList()
            ' The dictionary maps a yyyyMMdd file name to its rows. Symbols are sorted ordinally,
            ' and each keeps only its earliest-expiry contract. The field-8 filter is applied
            ' after that choice, so if the nearest contract has 0 there, the symbol is left out
            ' even when a later contract is nonzero. Each row is symbol & ".MCX", the day, fields
            ' 3 to 6, field 8 and field 11.
            Dim expected = rows.GroupBy(Function(r) r.Day).ToDictionary(
                Function(g) g.Key.ToString("yyyyMMdd") & AppSettings.eFileExtention,
                Function(g) g.GroupBy(Function(r) r.Symbol).OrderBy(Function(s) s.Key, StringComparer.Ordinal).
                    Select(Function(s) s.OrderBy(Function(r) r.Expiry).First()).
                    Where(Function(r) CInt(r.Fields(8)) > 0).
                    Select(Function(r) String.Join(AppSettings.eDelimiter, {r.Symbol & ".MCX", r.Day.ToString(AppSettings.eDateFormatString),
                        r.Fields(3), r.Fields(4), r.Fields(5), r.Fields(6), r.Fields(8), r.Fields(11)})).ToArray())
            ' Two files are expected: the 26th and the 28th.
            Assert.Equal(2, expected.Count)

            Dim written = Directory.GetFiles(AppSettings.MCXEodPath).Select(Function(p) Path.GetFileName(p))
            ' Both sides are sorted, so the folder must hold exactly these file names and no
            ' others.
            Assert.Equal(expected.Keys.OrderBy(Function(k) k), written.OrderBy(Function(k) k))
            For Each day In expected
                Assert.Equal(day.Value, File.ReadAllLines(Path.Combine(AppSettings.MCXEodPath, day.Key)))
            Next

            ' The day without data (27 March) is logged by its date and passed over.
            Dim missing As String = New Date(2013, 3, 27).ToString("d", New CultureInfo("en-IN"))
            ' The missing day is looked for in the en-IN short-date form.
            Assert.Contains(logged, Function(l) l.Contains(missing))
        End Using
    End Sub

    <Fact>
    Public Sub WhenTheSiteCannotBeReachedTheRunEndsWithTheError()
        ' The default proxy is process-wide, so it is saved here and restored, leaving later tests
        ' unaffected.
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        Using main As frmMain = StartMain()
            AppSettings.MCXEodPath = NewFolder()
            Dim form As frmMCXEod = OpenMcx(main, New Date(2013, 3, 26), New Date(2013, 3, 26))
            ' A proxy on a closed port: every connection is refused.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:1")
            Try
                form.btnMCXEodDownload.PerformClick()
                WaitFor(Function() Not form.bwMCXEod.IsBusy)
            Finally
                ' The Finally restores the proxy even if WaitFor times out.
                WebRequest.DefaultWebProxy = proxy
            End Try
            ' A failed run leaves an "Error: " label and writes no file.
            Assert.StartsWith("Error: ", form.lblMCXEodLabel.Text)
            Assert.Empty(Directory.GetFiles(AppSettings.MCXEodPath))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoColumnChosenTheEodWindowsAskForOneInsteadOfStarting()
        Using main As frmMain = StartMain()
            AppSettings.MCXEodPath = NewFolder()
            AppSettings.NseEodPath = NewFolder()
            Dim settings As frmSettingsEOD = SettingsTests.OpenEod(main)
            settings.tbSettingsEOD.SelectedTab = settings.TabPage2
            For n As Integer = 1 To 8
                ' The same index 9 goes into all eight column boxes; under this choice both
                ' windows below must refuse to start.
                CType(settings.TabPage2.Controls("cbEodColumn" & n), ComboBox).SelectedIndex = 9
            Next
            settings.btnEodColumnSave.PerformClick()

            Dim mcx As frmMCXEod = OpenMcx(main, New Date(2013, 3, 26), New Date(2013, 3, 26))
            ' Exactly one message box is closed, and the button keeps its "Download" text.
            Assert.Equal(1, ClosingMessageBoxes(Sub() mcx.btnMCXEodDownload.PerformClick()))
            Assert.Equal("Download", mcx.btnMCXEodDownload.Text)

            main.NSEEODToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Dim nse As frmNseEod = Child(Of frmNseEod)(main)
            ' NSE needs its own dates; it is checked the same way as MCX above.
            nse.dtpNSEStartDate.Value = New Date(2013, 3, 5)
            nse.dtpNseEndDate.Value = New Date(2013, 3, 5)
            Assert.Equal(1, ClosingMessageBoxes(Sub() nse.btnDownload.PerformClick()))
            Assert.Equal("Download", nse.btnDownload.Text)
        End Using
    End Sub

End Class
