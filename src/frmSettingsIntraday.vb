''' <summary>
''' Lets the user view, change and persist intraday export preferences held in
''' My.MySettings.Default: a header flag and header text, date and time format strings, delimiter,
''' file extension, a filter flag with a time, and eight column choices. On load, every control is
''' filled from the stored settings, and the header text box and filter picker are enabled to match
''' their check boxes; the two CheckedChanged handlers keep that pairing in step afterwards. Each
''' Save or Default button writes only its own group, general or column, and calls Save so the
''' values outlast the session. Column choices are stored by SelectedIndex, while the general combo
''' boxes are stored by their Text.
''' </summary>
Public Class frmSettingsIntraday

#Region "Private Event Handlers"

    'Save the column settings
    Private Sub btnIntraColumnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntraColumnSave.Click

        ' Each column setting holds the item's position, not its text, so reordering the combo box
        ' items changes what a saved number means; a box with nothing chosen stores -1.
        My.MySettings.Default.iColumn1 = cbIntraSettCol1.SelectedIndex
        My.MySettings.Default.iColumn2 = cbIntraSettCol2.SelectedIndex
        My.MySettings.Default.iColumn3 = cbIntraSettCol3.SelectedIndex
        My.MySettings.Default.iColumn4 = cbIntraSettCol4.SelectedIndex
        My.MySettings.Default.iColumn5 = cbIntraSettCol5.SelectedIndex
        My.MySettings.Default.iColumn6 = cbIntraSettCol6.SelectedIndex
        My.MySettings.Default.iColumn7 = cbIntraSettCol7.SelectedIndex
        My.MySettings.Default.iColumn8 = cbIntraSettCol8.SelectedIndex
        My.MySettings.Default.Save()

    End Sub

    Private Sub btnIntraColumnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntraColumnDefault.Click

        ' Column N defaults to item N-1, e.g. iColumn3 = 2, so the output follows the combo list
        ' order; the boxes are set to the same indexes below so they show what was just saved.
        My.MySettings.Default.iColumn1 = 0
        My.MySettings.Default.iColumn2 = 1
        My.MySettings.Default.iColumn3 = 2
        My.MySettings.Default.iColumn4 = 3
        My.MySettings.Default.iColumn5 = 4
        My.MySettings.Default.iColumn6 = 5
        My.MySettings.Default.iColumn7 = 6
        My.MySettings.Default.iColumn8 = 7
        My.MySettings.Default.Save()

        cbIntraSettCol1.SelectedIndex = 0
        cbIntraSettCol2.SelectedIndex = 1
        cbIntraSettCol3.SelectedIndex = 2
        cbIntraSettCol4.SelectedIndex = 3
        cbIntraSettCol5.SelectedIndex = 4
        cbIntraSettCol6.SelectedIndex = 5
        cbIntraSettCol7.SelectedIndex = 6
        cbIntraSettCol8.SelectedIndex = 7

    End Sub

    'Update settings to the default values
    Private Sub btnIntraGeneralDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntraGeneralDefault.Click

        ' iHeaderString is left unchanged here, so any earlier header text survives a reset.
        My.MySettings.Default.iAppendHeader = False
        My.MySettings.Default.iDateFormatString = "yyyyMMdd"
        My.MySettings.Default.iTimeFormatString = "HH:mm:ss"
        My.MySettings.Default.iDelimiter = "COMMA"
        My.MySettings.Default.iFileExtention = ".CSV"
        My.MySettings.Default.iFilterData = False
        ' The default filter is 18:30:00 on the date of the click.
        My.MySettings.Default.iFilterDataTime = New Date(Now.Year, Now.Month, Now.Day, 18, 30, 0)
        My.MySettings.Default.Save()

        ' The combo boxes are reset to index 0 rather than to the strings above, so item 0 of each
        ' list must equal the matching default string for the form to show what is stored.
        ' Unchecking raises CheckedChanged, which disables the header box and picker.
        xIntraSettAppendHeader.CheckState = CheckState.Unchecked
        cbIntraSettDateFormat.SelectedIndex = 0
        cbIntraSettTimeFormat.SelectedIndex = 0
        cbIntraSettDelimiter.SelectedIndex = 0
        cbIntraSettFileExt.SelectedIndex = 0
        xIntraFilterData.CheckState = CheckState.Unchecked
        dtpIntraSettFilter.Value = New Date(Now.Year, Now.Month, Now.Day, 18, 30, 0)

    End Sub

    'Save the settings
    Private Sub btnIntraGeneralSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntraGeneralSave.Click

        ' Index 1 of the extension list is treated as the TXT choice; that pairing with COMMA is
        ' rejected before anything is written, so no general setting is saved on that click.
        If cbIntraSettFileExt.SelectedIndex = 1 AndAlso cbIntraSettDelimiter.Text = "COMMA" Then
            MsgBox("File extension is set to TXT. Column delimiter cannot be COMMA", vbOKOnly)
            Exit Sub
        End If

        If xIntraSettAppendHeader.CheckState = CheckState.Checked Then
            My.MySettings.Default.iAppendHeader = True
        Else
            My.MySettings.Default.iAppendHeader = False
        End If
        ' The header text is stored even while the check box is off, so it is kept for when
        ' appending is turned on again.
        My.MySettings.Default.iHeaderString = txtIntraHeaderStr.Text
        My.MySettings.Default.iDateFormatString = cbIntraSettDateFormat.Text
        My.MySettings.Default.iTimeFormatString = cbIntraSettTimeFormat.Text
        My.MySettings.Default.iDelimiter = cbIntraSettDelimiter.Text
        My.MySettings.Default.iFileExtention = cbIntraSettFileExt.Text
        If xIntraFilterData.CheckState = CheckState.Checked Then
            My.MySettings.Default.iFilterData = True
        Else
            My.MySettings.Default.iFilterData = False
        End If
        My.MySettings.Default.iFilterDataTime = dtpIntraSettFilter.Value
        My.MySettings.Default.Save()

    End Sub

    'Update settings according to saved settings
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.AppIcon
        ' Enabled is set here as well because CheckedChanged fires only when the state really
        ' changes, e.g. not when a saved False meets an already unchecked box.
        If My.MySettings.Default.iAppendHeader Then
            xIntraSettAppendHeader.CheckState = CheckState.Checked
            txtIntraHeaderStr.Enabled = True
        Else
            xIntraSettAppendHeader.CheckState = CheckState.Unchecked
            txtIntraHeaderStr.Enabled = False
        End If
        txtIntraHeaderStr.Text = My.MySettings.Default.iHeaderString
        cbIntraSettDateFormat.Text = My.MySettings.Default.iDateFormatString
        cbIntraSettTimeFormat.Text = My.MySettings.Default.iTimeFormatString
        cbIntraSettDelimiter.Text = My.MySettings.Default.iDelimiter
        cbIntraSettFileExt.Text = My.MySettings.Default.iFileExtention
        If My.MySettings.Default.iFilterData Then
            xIntraFilterData.CheckState = CheckState.Checked
            dtpIntraSettFilter.Enabled = True
        Else
            xIntraFilterData.CheckState = CheckState.Unchecked
            dtpIntraSettFilter.Enabled = False
        End If
        dtpIntraSettFilter.Value = My.MySettings.Default.iFilterDataTime

        ' A stored index outside -1 to the item count minus one makes the SelectedIndex assignment
        ' throw.
        cbIntraSettCol1.SelectedIndex = My.MySettings.Default.iColumn1
        cbIntraSettCol2.SelectedIndex = My.MySettings.Default.iColumn2
        cbIntraSettCol3.SelectedIndex = My.MySettings.Default.iColumn3
        cbIntraSettCol4.SelectedIndex = My.MySettings.Default.iColumn4
        cbIntraSettCol5.SelectedIndex = My.MySettings.Default.iColumn5
        cbIntraSettCol6.SelectedIndex = My.MySettings.Default.iColumn6
        cbIntraSettCol7.SelectedIndex = My.MySettings.Default.iColumn7
        cbIntraSettCol8.SelectedIndex = My.MySettings.Default.iColumn8

    End Sub

    'Enable disable the date time picker according to filter data check box state
    Private Sub xIntraFilterData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xIntraFilterData.CheckedChanged

        ' This also runs when Load or the general Default button changes the box, keeping the
        ' picker in step.
        If xIntraFilterData.CheckState = CheckState.Checked Then
            dtpIntraSettFilter.Enabled = True
        Else
            dtpIntraSettFilter.Enabled = False
        End If

    End Sub

    'Enable disable the header text box according to append header check box state
    Private Sub xSettAppendHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xIntraSettAppendHeader.CheckedChanged

        If xIntraSettAppendHeader.CheckState = CheckState.Checked Then
            txtIntraHeaderStr.Enabled = True
        Else
            txtIntraHeaderStr.Enabled = False
        End If

    End Sub

#End Region

End Class
