Imports System.Globalization

Public Class McxTests

    <Fact>
    Public Sub ARangeOfDaysWritesTheNearestContractOfEachSymbolPerDayWithData()
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim first As New Date(2013, 3, 26)
        Dim last As New Date(2013, 3, 28)
        Using main As frmMain = StartMain()
            AppSettings.MCXEodPath = NewFolder()
            main.MCXEODToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Dim form As frmMCXEod = Child(Of frmMCXEod)(main)
            form.dtpMCXEodStart.Value = first
            form.dtpMCXEodEnd.Value = last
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
            Dim expected = rows.GroupBy(Function(r) r.Day).ToDictionary(
                Function(g) g.Key.ToString("yyyyMMdd") & AppSettings.eFileExtention,
                Function(g) g.GroupBy(Function(r) r.Symbol).OrderBy(Function(s) s.Key, StringComparer.Ordinal).
                    Select(Function(s) s.OrderBy(Function(r) r.Expiry).First()).
                    Where(Function(r) CInt(r.Fields(8)) > 0).
                    Select(Function(r) String.Join(AppSettings.eDelimiter, {r.Symbol & ".MCX", r.Day.ToString(AppSettings.eDateFormatString),
                        r.Fields(3), r.Fields(4), r.Fields(5), r.Fields(6), r.Fields(8), r.Fields(11)})).ToArray())
            Assert.Equal(2, expected.Count)

            Dim written = Directory.GetFiles(AppSettings.MCXEodPath).Select(Function(p) Path.GetFileName(p))
            Assert.Equal(expected.Keys.OrderBy(Function(k) k), written.OrderBy(Function(k) k))
            For Each day In expected
                Assert.Equal(day.Value, File.ReadAllLines(Path.Combine(AppSettings.MCXEodPath, day.Key)))
            Next

            ' The day without data (27 March) is logged by its date and passed over.
            Dim missing As String = New Date(2013, 3, 27).ToString("d", New CultureInfo("en-IN"))
            Assert.Contains(logged, Function(l) l.Contains(missing))
        End Using
    End Sub

End Class
