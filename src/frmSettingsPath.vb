''' <summary>
''' Lets the user pick one folder for each of six data sources, shows each in a text box and keeps
''' it in My.Settings. Load copies the saved paths into the boxes. Each browse handler then opens
''' the one shared folder dialog and rejects a folder already shown in any of the other five boxes.
''' Otherwise it writes the box and the setting and saves at once. The duplicate checks read the
''' boxes, not the settings, so a path only counts as taken once it is shown in a box.
''' </summary>
Public Class frmSettingsPath

    ''' <summary>
    ''' Fills every box from My.Settings. The browse handlers check for duplicates against these
    ''' boxes, so the boxes must be filled before any browse button is used.
    ''' </summary>
    Private Sub frmSettingsPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.AppIcon

        ' Each box mirrors one setting, and the handlers below keep each pair in step by always
        ' writing both together.
        txtYahooOneMin.Text = My.Settings.YahooOnePath
        txtYahooFiveMin.Text = My.Settings.YahooFivePath
        txtGoogleIntraday.Text = My.Settings.GoogleIntraPath
        txtNSEBhavcopy.Text = My.Settings.NseEodPath
        txtNseFutures.Text = My.Settings.NseFuturesPath
        txtMCXEod.Text = My.Settings.MCXEodPath
    End Sub

    Private Sub btnBrowseYahooOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseYahooOne.Click

        ' All six handlers share this dialog, so each sets its own Description before showing it.
        ' The dialog also keeps its last SelectedPath, so it opens at whatever folder was picked
        ' last, for any source.
        fbdSettingsPath.Description = "Select YahooOneMin Folder"
        ' Any result other than OK, such as Cancel, leaves the box and the setting untouched.
        If fbdSettingsPath.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The comparison is exact, case-sensitive string equality, so "C:\Data" and "C:\data", or
        ' a path with an extra trailing backslash, count as different folders. The box's own value
        ' is not checked, so picking its current folder again just saves it anew.
        If txtGoogleIntraday.Text = fbdSettingsPath.SelectedPath OrElse txtNSEBhavcopy.Text = fbdSettingsPath.SelectedPath _
            OrElse txtYahooFiveMin.Text = fbdSettingsPath.SelectedPath OrElse txtNseFutures.Text = fbdSettingsPath.SelectedPath _
            OrElse txtMCXEod.Text = fbdSettingsPath.SelectedPath Then
            MsgBox("Folder already selected for other source", MsgBoxStyle.OkOnly)
        Else
            ' The box and the setting are updated together, and Save writes the setting right
            ' away, so the choice is kept even if the form is then closed.
            txtYahooOneMin.Text = fbdSettingsPath.SelectedPath
            My.Settings.YahooOnePath = fbdSettingsPath.SelectedPath
            My.Settings.Save()
        End If
    End Sub
    Private Sub btnBrowseYahooFive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseYahooFive.Click

        fbdSettingsPath.Description = "Select YahooFiveMin Folder"
        If fbdSettingsPath.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' This handler checks the other five boxes, with txtYahooOneMin taking the place of
        ' txtYahooFiveMin in the list.
        If txtGoogleIntraday.Text = fbdSettingsPath.SelectedPath OrElse txtNSEBhavcopy.Text = fbdSettingsPath.SelectedPath _
            OrElse txtYahooOneMin.Text = fbdSettingsPath.SelectedPath OrElse txtNseFutures.Text = fbdSettingsPath.SelectedPath _
            OrElse txtMCXEod.Text = fbdSettingsPath.SelectedPath Then
            MsgBox("Folder already selected for other source", MsgBoxStyle.OkOnly)
        Else
            txtYahooFiveMin.Text = fbdSettingsPath.SelectedPath
            My.Settings.YahooFivePath = fbdSettingsPath.SelectedPath
            My.Settings.Save()
        End If
    End Sub
    Private Sub btnBrowseGoogleIntraday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseGoogleIntraday.Click

        fbdSettingsPath.Description = "Select GoogleIntradayMin Folder"
        ' The check is nested in an If instead of exiting early, but the outcome for a non-OK
        ' result is the same.
        If fbdSettingsPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            If txtYahooFiveMin.Text = fbdSettingsPath.SelectedPath OrElse txtNSEBhavcopy.Text = fbdSettingsPath.SelectedPath _
                OrElse txtYahooOneMin.Text = fbdSettingsPath.SelectedPath OrElse txtNseFutures.Text = fbdSettingsPath.SelectedPath _
                OrElse txtMCXEod.Text = fbdSettingsPath.SelectedPath Then
                MsgBox("Folder already selected for other source", MsgBoxStyle.OkOnly)
            Else
                txtGoogleIntraday.Text = fbdSettingsPath.SelectedPath
                My.Settings.GoogleIntraPath = fbdSettingsPath.SelectedPath
                My.Settings.Save()
            End If
        End If
    End Sub
    Private Sub btnBrowseNSEBhavcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseNSEBhavcopy.Click
        fbdSettingsPath.Description = "Select NSE Bhavcopy Folder"

        If fbdSettingsPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            If txtYahooFiveMin.Text = fbdSettingsPath.SelectedPath OrElse txtGoogleIntraday.Text = fbdSettingsPath.SelectedPath _
                OrElse txtYahooOneMin.Text = fbdSettingsPath.SelectedPath OrElse txtNseFutures.Text = fbdSettingsPath.SelectedPath _
                OrElse txtMCXEod.Text = fbdSettingsPath.SelectedPath Then
                MsgBox("Folder already selected for other source", MsgBoxStyle.OkOnly)
            Else
                txtNSEBhavcopy.Text = fbdSettingsPath.SelectedPath
                My.Settings.NseEodPath = fbdSettingsPath.SelectedPath
                My.Settings.Save()
            End If
        End If
    End Sub
    Private Sub btnBrowseNseFutures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseNseFutures.Click

        fbdSettingsPath.Description = "Select NSE Futures Folder"
        If fbdSettingsPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' For example, if txtMCXEod already shows D:\Mcx and that folder is chosen here, the
            ' message appears, and txtNseFutures and NseFuturesPath keep their old values.
            If txtYahooFiveMin.Text = fbdSettingsPath.SelectedPath OrElse txtGoogleIntraday.Text = fbdSettingsPath.SelectedPath _
                OrElse txtYahooOneMin.Text = fbdSettingsPath.SelectedPath OrElse txtNSEBhavcopy.Text = fbdSettingsPath.SelectedPath _
                OrElse txtMCXEod.Text = fbdSettingsPath.SelectedPath Then
                MsgBox("Folder already selected for other source", MsgBoxStyle.OkOnly)
            Else
                txtNseFutures.Text = fbdSettingsPath.SelectedPath
                My.Settings.NseFuturesPath = fbdSettingsPath.SelectedPath
                My.Settings.Save()
            End If
        End If
    End Sub

    Private Sub btnBrowseMCXEod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseMCXEod.Click

        fbdSettingsPath.Description = "Select MCX EOD Folder"
        If fbdSettingsPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' This handler leaves out txtMCXEod, so across the six handlers each box is compared
            ' against exactly the other five.
            If txtYahooFiveMin.Text = fbdSettingsPath.SelectedPath OrElse txtGoogleIntraday.Text = fbdSettingsPath.SelectedPath _
                OrElse txtYahooOneMin.Text = fbdSettingsPath.SelectedPath OrElse txtNSEBhavcopy.Text = fbdSettingsPath.SelectedPath _
                OrElse txtNseFutures.Text = fbdSettingsPath.SelectedPath Then
                MsgBox("Folder already selected for other source", MsgBoxStyle.OkOnly)
            Else
                txtMCXEod.Text = fbdSettingsPath.SelectedPath
                My.Settings.MCXEodPath = fbdSettingsPath.SelectedPath
                ' Save runs only on the accepted branch, so a rejected or cancelled choice writes
                ' nothing to the settings.
                My.Settings.Save()
            End If
        End If
    End Sub
End Class
