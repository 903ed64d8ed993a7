''' <summary>
''' Tests the main MDI window: its top menu, the rule that each menu item shows at most one child
''' window of its type, and the About box. Each test starts a fresh main window with settings reset
''' and disposes it at the end.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowStartsWithItsDownloadMenuEnabled()
        Using main As frmMain = StartMain()
            Assert.True(main.Visible)
            Assert.True(main.IsMdiContainer)
            Assert.True(main.DownloadToolStripMenuItem.Enabled)
            ' Top-level menu texts, compared in order.
            Assert.Equal({"Download", "Settings", "Help"}, main.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub EachMenuItemOpensOneWindowAndAClosedOneIsOpenedAnew()
        Using main As frmMain = StartMain()
            Dim items As New List(Of Tuple(Of ToolStripMenuItem, Type)) From {
                Tuple.Create(main.GoogleToolStripMenuItem, GetType(frmGoogleIntraday)),
                Tuple.Create(main.YahooToolStripMenuItem, GetType(frmYahooOneMinute)),
                Tuple.Create(main.NSEEODToolStripMenuItem, GetType(frmNseEod)),
                Tuple.Create(main.NSEFuturesToolStripMenuItem, GetType(frmNSEFutures)),
                Tuple.Create(main.MCXEODToolStripMenuItem, GetType(frmMCXEod)),
                Tuple.Create(main.SelectDataPathToolStripMenuItem, GetType(frmSettingsPath)),
                Tuple.Create(main.FormatIntradayDataToolStripMenuItem, GetType(frmSettingsIntraday)),
                Tuple.Create(main.FormatEODDataToolStripMenuItem, GetType(frmSettingsEOD))}
            ' Each item is clicked three times: to open, to reopen while open, and to open after
            ' closing.
            For Each item In items
                item.Item1.PerformClick()
                Application.DoEvents()
                Dim first As Form = main.MdiChildren.Single(Function(f) f.GetType() Is item.Item2)
                Assert.True(first.Visible)
                ' A second click while the window is open must not add another; Single would throw
                ' on two, and Same requires the existing instance.
                item.Item1.PerformClick()
                Application.DoEvents()
                Assert.Same(first, main.MdiChildren.Single(Function(f) f.GetType() Is item.Item2))

                ' After Close, the next click must make a new window; NotSame rules out the closed
                ' instance being reused.
                first.Close()
                Application.DoEvents()
                item.Item1.PerformClick()
                Application.DoEvents()
                Dim second As Form = main.MdiChildren.Single(Function(f) f.GetType() Is item.Item2)
                Assert.NotSame(first, second)
                Assert.True(second.Visible)
            Next
            ' After the loop, exactly one window of each of the eight types remains open.
            Assert.Equal(items.Count, main.MdiChildren.Length)
        End Using
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheProgramsTitleAndClosesOnOK()
        Using main As frmMain = StartMain()
            Dim title As String = Nothing
            ' The timer ticks while the About box is up, reads its title and presses OK. If the
            ' box never showed, title stays Nothing and the assertion below fails.
            Using timer As New Windows.Forms.Timer()
                timer.Interval = 200
                AddHandler timer.Tick, Sub()
                                           For Each about As frmAboutBox In Application.OpenForms.OfType(Of frmAboutBox)().ToList()
                                               title = about.lblTitle.Text
                                               about.btnOK.PerformClick()
                                           Next
                                       End Sub
                timer.Start()
                main.AboutToolStripMenuItem.PerformClick()
            End Using
            ' The title must equal the entry assembly's name.
            Assert.Equal(Reflection.Assembly.GetEntryAssembly().GetName().Name, title)
        End Using
    End Sub

End Class
