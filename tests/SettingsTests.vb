''' <summary>
''' Opens the intraday, EOD and data path settings forms from the main form's menus, sets their
''' controls, presses their buttons and then checks AppSettings after Reload, so the asserts read
''' stored values rather than form state. Both settings forms save and restore each tab with its own
''' buttons, and the tests select the second tab before pressing its buttons. Browse answers the
''' modal folder dialog from a timer, so the test thread is not left waiting on it. The last
''' settings fact runs a Google and an NSE EOD download to check that chosen formats reach the
''' written files.
''' </summary>
Public Class SettingsTests

    Private Shared Function OpenIntraday(ByVal main As frmMain) As frmSettingsIntraday
        main.FormatIntradayDataToolStripMenuItem.PerformClick()
        ' Processes pending messages so the child form opened by the click can be found.
        Application.DoEvents()
        Return Child(Of frmSettingsIntraday)(main)
    End Function

    Friend Shared Function OpenEod(ByVal main As frmMain) As frmSettingsEOD
        main.FormatEODDataToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return Child(Of frmSettingsEOD)(main)
    End Function

    <Fact>
    Public Sub IntradaySavesWhatIsEnteredAndRestoresItsDefaults()
        Using main As frmMain = StartMain()
            Dim form As frmSettingsIntraday = OpenIntraday(main)
            form.xIntraSettAppendHeader.Checked = True
            form.txtIntraHeaderStr.Text = "Ticker,Date"
            ' Selections are positions in the combo lists; the asserts after Reload show what they
            ' store: date 1 as ddMMyy, time 1 as HH:mm, delimiter 0 as COMMA, extension 0 as .CSV.
            form.cbIntraSettDateFormat.SelectedIndex = 1
            form.cbIntraSettTimeFormat.SelectedIndex = 1
            form.cbIntraSettDelimiter.SelectedIndex = 0
            form.cbIntraSettFileExt.SelectedIndex = 0
            form.xIntraFilterData.Checked = True
            ' Only the time of day of this value is checked after saving.
            form.dtpIntraSettFilter.Value = New Date(2013, 3, 5, 15, 30, 0)
            ' Saves the general tab before the column tab is selected; the column choices below
            ' are stored only by the column save button.
            form.btnIntraGeneralSave.PerformClick()
            form.tcSettingsIntraday.SelectedTab = form.TabPage2
            form.cbIntraSettCol1.SelectedIndex = 2
            form.cbIntraSettCol8.SelectedIndex = 8
            form.btnIntraColumnSave.PerformClick()
            ' Reload rereads the stored settings, so each assert proves a value was persisted, not
            ' only held in memory.
            AppSettings.Reload()
            Assert.True(AppSettings.iAppendHeader)
            Assert.Equal("Ticker,Date", AppSettings.iHeaderString)
            Assert.Equal("ddMMyy", AppSettings.iDateFormatString)
            Assert.Equal("HH:mm", AppSettings.iTimeFormatString)
            Assert.Equal("COMMA", AppSettings.iDelimiter)
            Assert.Equal(".CSV", AppSettings.iFileExtention)
            Assert.True(AppSettings.iFilterData)
            Assert.Equal(New TimeSpan(15, 30, 0), AppSettings.iFilterDataTime.TimeOfDay)
            Assert.Equal(2, AppSettings.iColumn1)
            Assert.Equal(8, AppSettings.iColumn8)

            ' Defaults are restored per tab: the column tab first while it is selected, then the
            ' general tab after switching back.
            form.btnIntraColumnDefault.PerformClick()
            form.tcSettingsIntraday.SelectedTab = form.TabPage1
            form.btnIntraGeneralDefault.PerformClick()
            AppSettings.Reload()
            Assert.False(AppSettings.iAppendHeader)
            Assert.Equal("yyyyMMdd", AppSettings.iDateFormatString)
            Assert.Equal("HH:mm:ss", AppSettings.iTimeFormatString)
            Assert.False(AppSettings.iFilterData)
            Assert.Equal(New TimeSpan(18, 30, 0), AppSettings.iFilterDataTime.TimeOfDay)
            ' The intraday default columns are 0 to 7 in order.
            Assert.Equal({0, 1, 2, 3, 4, 5, 6, 7}, {AppSettings.iColumn1, AppSettings.iColumn2, AppSettings.iColumn3, AppSettings.iColumn4, AppSettings.iColumn5, AppSettings.iColumn6, AppSettings.iColumn7, AppSettings.iColumn8})
            ' The form's controls are reset as well, and the header text box is disabled once the
            ' append box is cleared.
            Assert.False(form.xIntraSettAppendHeader.Checked)
            Assert.False(form.txtIntraHeaderStr.Enabled)
            Assert.Equal(0, form.cbIntraSettCol1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub IntradayRefusesATxtFileWithTheCommaDelimiterWithoutSavingAndSavesItWithSpace()
        Using main As frmMain = StartMain()
            Dim form As frmSettingsIntraday = OpenIntraday(main)
            form.xIntraSettAppendHeader.Checked = True
            form.cbIntraSettFileExt.SelectedIndex = 1
            form.cbIntraSettDelimiter.SelectedIndex = 0
            ' A .txt extension with the comma delimiter raises one message box and stores nothing,
            ' so Reload below still shows the earlier values.
            Assert.Equal(1, ClosingMessageBoxes(Sub() form.btnIntraGeneralSave.PerformClick()))

            AppSettings.Reload()
            Assert.False(AppSettings.iAppendHeader)
            ' Values not yet saved by the form read "," and ".txt", while a save through the form
            ' stores "SPACE" and ".TXT" as checked below.
            Assert.Equal(",", AppSettings.iDelimiter)
            Assert.Equal(".txt", AppSettings.iFileExtention)

            form.cbIntraSettDelimiter.SelectedIndex = 1
            ' The space delimiter with .txt passes the check and saves without any message box.
            Assert.Equal(0, ClosingMessageBoxes(Sub() form.btnIntraGeneralSave.PerformClick()))
            AppSettings.Reload()
            Assert.Equal("SPACE", AppSettings.iDelimiter)
            Assert.Equal(".TXT", AppSettings.iFileExtention)
        End Using
    End Sub

    <Fact>
    Public Sub EodSavesWhatIsEnteredAndRestoresItsDefaults()
        Using main As frmMain = StartMain()
            Dim form As frmSettingsEOD = OpenEod(main)
            form.xEodAppendHeader.Checked = True
            form.txtEodHeaderString.Text = "Ticker;Date"
            ' EOD list positions store different values: date 3 as dd-MMM-yyyy, time 1 as hhmm,
            ' delimiter 1 as ";", extension 0 as .txt.
            form.cbEodDateFormat.SelectedIndex = 3
            form.cbEodTimeFormat.SelectedIndex = 1
            form.cbEodDelimiter.SelectedIndex = 1
            form.cbEodFileExtention.SelectedIndex = 0
            form.btnEodGeneralSave.PerformClick()
            form.tbSettingsEOD.SelectedTab = form.TabPage2
            ' Each column box has the label of its own number on its left.
            For n As Integer = 1 To 8
                Dim box As Control = form.TabPage2.Controls("cbEodColumn" & n)
                ' The nearest label to the left of each box, with a top within 10 pixels of the
                ' box's top, must read "Column n", so a box placed beside the wrong label fails
                ' here.
                Assert.Equal("Column " & n, form.TabPage2.Controls.OfType(Of Label)().Where(Function(l) l.Right <= box.Left AndAlso Math.Abs(l.Top - box.Top) < 10).OrderBy(Function(l) box.Left - l.Right).First().Text)
            Next
            form.cbEodColumn2.SelectedIndex = 2
            ' EOD column boxes accept 9, one past the highest intraday value set above.
            form.cbEodColumn8.SelectedIndex = 9
            form.btnEodColumnSave.PerformClick()

            AppSettings.Reload()
            Assert.True(AppSettings.eAppendHeader)
            Assert.Equal("Ticker;Date", AppSettings.eHeaderString)
            Assert.Equal("dd-MMM-yyyy", AppSettings.eDateFormatString)
            Assert.Equal("hhmm", AppSettings.eTimeFormatString)
            Assert.Equal(";", AppSettings.eDelimiter)
            Assert.Equal(".txt", AppSettings.eFileExtention)
            Assert.Equal(2, AppSettings.eColumn2)
            Assert.Equal(9, AppSettings.eColumn8)

            ' After the restore the EOD columns skip 2 (0, 1, 3 to 8), and the date and time
            ' formats are the literal text "none".
            form.btnEodColumnRestore.PerformClick()
            form.tbSettingsEOD.SelectedTab = form.TabPage1
            form.btnEodGeneralRestore.PerformClick()
            AppSettings.Reload()
            Assert.False(AppSettings.eAppendHeader)
            Assert.Equal("none", AppSettings.eDateFormatString)
            Assert.Equal("none", AppSettings.eTimeFormatString)
            Assert.Equal(",", AppSettings.eDelimiter)
            Assert.Equal(".txt", AppSettings.eFileExtention)
            Assert.Equal({0, 1, 3, 4, 5, 6, 7, 8}, {AppSettings.eColumn1, AppSettings.eColumn2, AppSettings.eColumn3, AppSettings.eColumn4, AppSettings.eColumn5, AppSettings.eColumn6, AppSettings.eColumn7, AppSettings.eColumn8})
            Assert.False(form.txtEodHeaderString.Enabled)
            ' Column 2's box shows index 1 again, matching the restored eColumn2.
            Assert.Equal(1, form.cbEodColumn2.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub EodRefusesACsvFileWithoutTheCommaDelimiterWithoutSaving()
        Using main As frmMain = StartMain()
            Dim form As frmSettingsEOD = OpenEod(main)
            form.txtEodHeaderString.Text = "Ticker;Date"
            form.cbEodFileExtention.SelectedIndex = 1
            form.cbEodDelimiter.SelectedIndex = 1
            ' A .csv extension without the comma delimiter raises one message box and the whole
            ' save is dropped, so the typed header text is not stored either.
            Assert.Equal(1, ClosingMessageBoxes(Sub() form.btnEodGeneralSave.PerformClick()))

            AppSettings.Reload()
            Assert.Equal("", AppSettings.eHeaderString)
            Assert.Equal(",", AppSettings.eDelimiter)
            Assert.Equal(".txt", AppSettings.eFileExtention)
        End Using
    End Sub

    <Fact>
    Public Sub TheListedDelimiterWritesACommaAndTheListedDateFormatsWriteTheMonth()
        Using main As frmMain = StartMain()
            AppSettings.GoogleIntraPath = NewFolder()
            ' Intraday defaults are restored before downloading, so the Google file must use the
            ' default layout: ticker, yyyyMMdd date, HH:mm:ss time and five numbers, separated by
            ' commas.
            OpenIntraday(main).btnIntraGeneralDefault.PerformClick()
            GoogleTests.Download(main, 1)
            Assert.All(File.ReadAllLines(Path.Combine(AppSettings.GoogleIntraPath, "INFY.CSV")), Sub(r) Assert.Matches("^INFY,2013\d{4},\d\d:\d\d:\d\d(,[\d.]+){5}$", r))

            AppSettings.NseEodPath = NewFolder()
            Dim settings As frmSettingsEOD = OpenEod(main)
            ' EOD date format 1 must write day-month-year with two-digit numbers, seen as
            ' 05-03-2013 in the rows of 20130305.txt.
            settings.cbEodDateFormat.SelectedIndex = 1
            settings.btnEodGeneralSave.PerformClick()
            NseEodTests.Run(main, True, New Date(2013, 3, 5), New Date(2013, 3, 5))
            Assert.All(File.ReadAllLines(Path.Combine(AppSettings.NseEodPath, "20130305.txt")), Sub(r) Assert.Matches("^\w+,05-03-2013,", r))
        End Using
    End Sub

    ''' <summary>
    ''' Presses the browse button with the folder dialog set on the folder, presses the dialog's OK
    ''' from a timer, and returns how many message boxes the choice raised.
    ''' </summary>
    Private Shared Function Browse(ByVal form As frmSettingsPath, ByVal button As Button, ByVal folder As String) As Integer
        ' The dialog opens on this path, so pressing its OK button picks it without any
        ' navigation.
        form.fbdSettingsPath.SelectedPath = folder
        Using timer As New Windows.Forms.Timer()
            ' A Windows Forms timer ticks on the UI thread, and the modal dialog's message loop
            ' keeps it ticking, which is what lets the handler press OK.
            timer.Interval = 200
            AddHandler timer.Tick, Sub()
                                       ' Finds the dialog by its caption; ToList copies the
                                       ' matches before clicking, since closing a form changes
                                       ' OpenForms while it is being enumerated.
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Browse For Folder").ToList()
                                           CType(dialog.AcceptButton, Button).PerformClick()
                                       Next
                                   End Sub
            timer.Start()
            Return ClosingMessageBoxes(Sub() button.PerformClick())
        End Using
    End Function

    <Fact>
    Public Sub DataPathSavesEachBrowsedFolderAndRefusesOneChosenForAnotherSource()
        Using main As frmMain = StartMain()
            main.SelectDataPathToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Dim form As frmSettingsPath = Child(Of frmSettingsPath)(main)
            Dim yahoo As String = NewFolder(), google As String = NewFolder()
            Assert.Equal(0, Browse(form, form.btnBrowseYahooOne, yahoo))
            Assert.Equal(0, Browse(form, form.btnBrowseGoogleIntraday, google))
            ' Choosing the Yahoo folder again for MCX raises one message box, and the MCX path
            ' stays empty.
            Assert.Equal(1, Browse(form, form.btnBrowseMCXEod, yahoo))

            AppSettings.Reload()
            ' The form's text boxes and the stored settings must both hold the paths, in the order
            ' Yahoo, Google, MCX.
            Assert.Equal({yahoo, google, ""}, {form.txtYahooOneMin.Text, form.txtGoogleIntraday.Text, form.txtMCXEod.Text})
            Assert.Equal({yahoo, google, ""}, {AppSettings.YahooOnePath, AppSettings.GoogleIntraPath, AppSettings.MCXEodPath})
        End Using
    End Sub

End Class
