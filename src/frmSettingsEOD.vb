''' <summary>
''' Lets the user view and change output options held in My.Settings: whether to write a header line
''' and its text, date and time formats, delimiter, file extension, and which item each of eight
''' column slots shows. Load copies every stored value into the controls. Two separate save handlers
''' write back either the general options or the column choices and then call My.Settings.Save, so
''' saving one group leaves the other group's stored values as they were. Two restore handlers write
''' fixed defaults into settings, save them at once, and then set the matching controls. The header
''' checkbox decides whether the header text box can be edited.
''' </summary>
Public Class frmSettingsEOD

    ' --------------------------------------------------------------------------- 
    ' * Purpose    	: Load and configure stuff
    ' --------------------------------------------------------------------------- 
    Private Sub frmSettingsEOD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'set form icon
        Me.Icon = My.Resources.AppIcon

        'get settings from file
        If My.Settings.eAppendHeader Then
            ' Changing CheckState here raises CheckedChanged, which sets the same Enabled value.
            ' When the state doesn't change, no event fires, so the explicit Enabled line is still
            ' needed.
            Me.xEodAppendHeader.CheckState = CheckState.Checked
            txtEodHeaderString.Enabled = True
        Else
            Me.xEodAppendHeader.CheckState = CheckState.Unchecked
            txtEodHeaderString.Enabled = False
        End If

        Me.txtEodHeaderString.Text = My.Settings.eHeaderString
        Me.cbEodDateFormat.Text = My.Settings.eDateFormatString
        Me.cbEodTimeFormat.Text = My.Settings.eTimeFormatString
        Me.cbEodDelimiter.Text = My.Settings.eDelimiter
        Me.cbEodFileExtention.Text = My.Settings.eFileExtention
        ' Column slots are restored by index, not by text. A stored value outside -1 to the item
        ' count minus one makes this assignment throw, so stored values must fit each combo's item
        ' list.
        Me.cbEodColumn1.SelectedIndex = My.Settings.eColumn1
        Me.cbEodColumn2.SelectedIndex = My.Settings.eColumn2
        Me.cbEodColumn3.SelectedIndex = My.Settings.eColumn3
        Me.cbEodColumn4.SelectedIndex = My.Settings.eColumn4
        Me.cbEodColumn5.SelectedIndex = My.Settings.eColumn5
        Me.cbEodColumn6.SelectedIndex = My.Settings.eColumn6
        Me.cbEodColumn7.SelectedIndex = My.Settings.eColumn7
        Me.cbEodColumn8.SelectedIndex = My.Settings.eColumn8

    End Sub

    ' --------------------------------------------------------------------------- 
    ' * Purpose    	: Restore original
    ' --------------------------------------------------------------------------- 
    Private Sub btnEodOriginalSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEodGeneralRestore.Click
        My.Settings.eAppendHeader = False
        ' Defaults are saved before the controls are updated. The header text setting is not
        ' reset.
        My.Settings.eDateFormatString = "none"
        My.Settings.eTimeFormatString = "none"
        My.Settings.eDelimiter = ","
        My.Settings.eFileExtention = ".txt"
        My.Settings.Save()

        Me.xEodAppendHeader.CheckState = CheckState.Unchecked
        ' Index 0 of each list is assumed to match the defaults just saved; otherwise the screen
        ' and stored settings disagree until the next save. Unchecking above raises CheckedChanged
        ' when the box was checked, and that disables the header text box.
        Me.cbEodDateFormat.SelectedIndex = 0
        Me.cbEodTimeFormat.SelectedIndex = 0
        Me.cbEodDelimiter.SelectedIndex = 0
        Me.cbEodFileExtention.SelectedIndex = 0
    End Sub

    ' --------------------------------------------------------------------------- 
    ' * Purpose    	: Save
    ' --------------------------------------------------------------------------- 
    Private Sub btnEodSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEodGeneralSave.Click
        'error handling
        If Me.cbEodFileExtention.SelectedIndex = 1 AndAlso Me.cbEodDelimiter.Text <> "," Then
            ' With the second extension item selected, only a comma delimiter is accepted. For
            ' example, index 1 with ";" shows the message and returns before any setting is
            ' written, so all general options keep their previous stored values.
            MsgBox("Delimiter is incompatible with file extention. Program is resetting.")
            Exit Sub
        End If

        'save to file
        If Me.xEodAppendHeader.CheckState = CheckState.Checked Then
            My.Settings.eAppendHeader = True
        Else
            My.Settings.eAppendHeader = False
        End If
        ' The header text is stored even when the checkbox is unchecked, so it is kept for the
        ' next time the header is turned on.
        My.Settings.eHeaderString = Me.txtEodHeaderString.Text
        ' These four are saved as displayed text, not as indices, matching how Load assigns them
        ' back through Text.
        My.Settings.eDateFormatString = Me.cbEodDateFormat.Text
        My.Settings.eTimeFormatString = Me.cbEodTimeFormat.Text
        My.Settings.eDelimiter = Me.cbEodDelimiter.Text
        My.Settings.eFileExtention = Me.cbEodFileExtention.Text
        My.Settings.Save()
    End Sub

    ' --------------------------------------------------------------------------- 
    ' * Purpose    	: Enable or disable the header string textbox
    ' --------------------------------------------------------------------------- 
    Private Sub xEodAppendHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xEodAppendHeader.CheckedChanged
        If Me.xEodAppendHeader.CheckState = CheckState.Checked Then
            txtEodHeaderString.Enabled = True
        Else
            txtEodHeaderString.Enabled = False
        End If
    End Sub

    ' --------------------------------------------------------------------------- 
    ' * Purpose    	: Restore original
    ' --------------------------------------------------------------------------- 
    Private Sub btnEodOriginalColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEodColumnRestore.Click
        ' The defaults are 0, 1, 3, 4, 5, 6, 7, 8. Index 2 is not among them, and each slot gets a
        ' different item.
        My.Settings.eColumn1 = 0
        My.Settings.eColumn2 = 1
        My.Settings.eColumn3 = 3
        My.Settings.eColumn4 = 4
        My.Settings.eColumn5 = 5
        My.Settings.eColumn6 = 6
        My.Settings.eColumn7 = 7
        My.Settings.eColumn8 = 8
        My.Settings.Save()

        Me.cbEodColumn1.SelectedIndex = 0
        Me.cbEodColumn2.SelectedIndex = 1
        Me.cbEodColumn3.SelectedIndex = 3
        Me.cbEodColumn4.SelectedIndex = 4
        Me.cbEodColumn5.SelectedIndex = 5
        Me.cbEodColumn6.SelectedIndex = 6
        Me.cbEodColumn7.SelectedIndex = 7
        Me.cbEodColumn8.SelectedIndex = 8
    End Sub

    ' --------------------------------------------------------------------------- 
    ' * Purpose    	: save
    ' --------------------------------------------------------------------------- 
    Private Sub btnEodColumnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEodColumnSave.Click
        ' SelectedIndex is -1 when a slot has nothing selected. That -1 is stored, and Load later
        ' assigns it back, which leaves the slot empty.
        My.Settings.eColumn1 = Me.cbEodColumn1.SelectedIndex
        My.Settings.eColumn2 = Me.cbEodColumn2.SelectedIndex
        My.Settings.eColumn3 = Me.cbEodColumn3.SelectedIndex
        My.Settings.eColumn4 = Me.cbEodColumn4.SelectedIndex
        My.Settings.eColumn5 = Me.cbEodColumn5.SelectedIndex
        My.Settings.eColumn6 = Me.cbEodColumn6.SelectedIndex
        My.Settings.eColumn7 = Me.cbEodColumn7.SelectedIndex
        My.Settings.eColumn8 = Me.cbEodColumn8.SelectedIndex
        My.Settings.Save()
    End Sub

End Class
