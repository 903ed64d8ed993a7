''' <summary>
''' Acts as the main MDI window: on load it sets the icon, deletes a leftover old.tmp from the
''' program folder, and disables the download menu if the stored settings value is not a date. Each
''' form-opening menu handler keeps at most one live instance of its child form in a field. A click
''' brings that instance to the front, or builds a fresh maximized MDI child if the field is Nothing
''' or the form was disposed. The help and donate items hand a web address to the shell and ignore
''' any failure, while About opens a modal dialog.
''' </summary>
Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.AppIcon
        ' Clears a temporary file left in the startup folder by an earlier run, so each launch
        ' starts without it.
        If System.IO.File.Exists(Application.StartupPath & "\old.tmp") Then
            System.IO.File.Delete(Application.StartupPath & "\old.tmp")
        End If
        ' ReadSettingsDate's result goes through IsDate, so an empty or unparsable value such as
        ' "abc" disables downloading. Load runs once, and nothing in this class turns the menu
        ' item back on, so the user must restart after saving settings.
        If Not IsDate(ReadSettingsDate()) Then
            DownloadToolStripMenuItem.Enabled = False
            MsgBox("Please check the settings before downloading.", MsgBoxStyle.OkOnly)
        End If
    End Sub

    ''' <summary>
    ''' Each field holds the last child form built for one menu item. Keeping the reference is what
    ''' lets a second click reuse the open window instead of stacking a duplicate.
    ''' </summary>
    Private WithEvents YahooOne As frmYahooOneMinute
    Private WithEvents IntraSettings As frmSettingsIntraday
    Private WithEvents PathSettings As frmSettingsPath
    Private WithEvents GoogleIntraday As frmGoogleIntraday
    Private WithEvents NseEod As frmNseEod
    Private WithEvents NseFutures As frmNSEFutures
    Private WithEvents EodSettings As frmSettingsEOD
    Private WithEvents MCXEod As frmMCXEod

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub YahooToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YahooToolStripMenuItem.Click
        ' There are three cases. Nothing means the form was never opened. IsDisposed means the
        ' user closed it, and a disposed form cannot be shown again, so a new one replaces it.
        ' Otherwise the live window is brought forward. MdiParent and WindowState are set before
        ' Show, so the form first appears inside this window, already maximized.
        If IsNothing(YahooOne) = False Then
            If YahooOne.IsDisposed = False Then
                YahooOne.BringToFront()
            Else
                YahooOne = New frmYahooOneMinute()
                YahooOne.MdiParent = Me
                YahooOne.WindowState = FormWindowState.Maximized
                YahooOne.Show()
            End If
        Else
            YahooOne = New frmYahooOneMinute()
            YahooOne.MdiParent = Me
            YahooOne.WindowState = FormWindowState.Maximized
            YahooOne.Show()
        End If
    End Sub

    Private Sub FormatIntradayDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatIntradayDataToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule as the handler above, applied to the intraday
        ' settings form.
        If IsNothing(IntraSettings) = False Then
            If IntraSettings.IsDisposed = False Then
                IntraSettings.BringToFront()
            Else
                IntraSettings = New frmSettingsIntraday()
                IntraSettings.MdiParent = Me
                IntraSettings.WindowState = FormWindowState.Maximized
                IntraSettings.Show()
            End If
        Else
            IntraSettings = New frmSettingsIntraday()
            IntraSettings.MdiParent = Me
            IntraSettings.WindowState = FormWindowState.Maximized
            IntraSettings.Show()
        End If
    End Sub

    Private Sub SelectDataPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDataPathToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule for the data path settings form.
        If IsNothing(PathSettings) = False Then
            If PathSettings.IsDisposed = False Then
                PathSettings.BringToFront()
            Else
                PathSettings = New frmSettingsPath()
                PathSettings.MdiParent = Me
                PathSettings.WindowState = FormWindowState.Maximized
                PathSettings.Show()
            End If
        Else
            PathSettings = New frmSettingsPath()
            PathSettings.MdiParent = Me
            PathSettings.WindowState = FormWindowState.Maximized
            PathSettings.Show()
        End If
    End Sub

    Private Sub GoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule. A disposed instance is replaced rather than
        ' brought to the front.
        If IsNothing(GoogleIntraday) = False Then
            If GoogleIntraday.IsDisposed = False Then
                GoogleIntraday.BringToFront()
            Else
                GoogleIntraday = New frmGoogleIntraday()
                GoogleIntraday.MdiParent = Me
                GoogleIntraday.WindowState = FormWindowState.Maximized
                GoogleIntraday.Show()
            End If
        Else
            GoogleIntraday = New frmGoogleIntraday()
            GoogleIntraday.MdiParent = Me
            GoogleIntraday.WindowState = FormWindowState.Maximized
            GoogleIntraday.Show()
        End If
    End Sub

    Private Sub NSEEODToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NSEEODToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule for this end-of-day form.
        If IsNothing(NseEod) = False Then
            If NseEod.IsDisposed = False Then
                NseEod.BringToFront()
            Else
                NseEod = New frmNseEod()
                NseEod.MdiParent = Me
                NseEod.WindowState = FormWindowState.Maximized
                NseEod.Show()
            End If
        Else
            NseEod = New frmNseEod()
            NseEod.MdiParent = Me
            NseEod.WindowState = FormWindowState.Maximized
            NseEod.Show()
        End If
    End Sub

    Private Sub FormatEODDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatEODDataToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule for the end-of-day settings form.
        If IsNothing(EodSettings) = False Then
            If EodSettings.IsDisposed = False Then
                EodSettings.BringToFront()
            Else
                EodSettings = New frmSettingsEOD()
                EodSettings.MdiParent = Me
                EodSettings.WindowState = FormWindowState.Maximized
                EodSettings.Show()
            End If
        Else
            EodSettings = New frmSettingsEOD()
            EodSettings.MdiParent = Me
            EodSettings.WindowState = FormWindowState.Maximized
            EodSettings.Show()
        End If
    End Sub

    Private Sub NSEFuturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NSEFuturesToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule for the futures form.
        If IsNothing(NseFutures) = False Then
            If NseFutures.IsDisposed = False Then
                NseFutures.BringToFront()
            Else
                NseFutures = New frmNSEFutures()
                NseFutures.MdiParent = Me
                NseFutures.WindowState = FormWindowState.Maximized
                NseFutures.Show()
            End If
        Else
            NseFutures = New frmNSEFutures()
            NseFutures.MdiParent = Me
            NseFutures.WindowState = FormWindowState.Maximized
            NseFutures.Show()
        End If
    End Sub

    Private Sub MCXEODToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MCXEODToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule for this end-of-day form.
        If IsNothing(MCXEod) = False Then
            If MCXEod.IsDisposed = False Then
                MCXEod.BringToFront()
            Else
                MCXEod = New frmMCXEod()
                MCXEod.MdiParent = Me
                MCXEod.WindowState = FormWindowState.Maximized
                MCXEod.Show()
            End If
        Else
            MCXEod = New frmMCXEod()
            MCXEod.MdiParent = Me
            MCXEod.WindowState = FormWindowState.Maximized
            MCXEod.Show()
        End If
    End Sub

    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem.Click
        Try
            ' Process.Start with a web address opens it in the system's default handler. Any
            ' exception, for example when no handler is registered, is swallowed, so the click
            ' fails silently.
            System.Diagnostics.Process.Start("http://help.example/donate.html")
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows the default instance of the About form modally. The call blocks input to this
        ' window until the dialog is closed.
        frmAboutBox.ShowDialog()
    End Sub

    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineHelpToolStripMenuItem.Click
        Try
            ' Handles the address the same way as the donate item, so a failure to launch leaves
            ' no message.
            System.Diagnostics.Process.Start("http://help.example/user-manual.html")
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

End Class
