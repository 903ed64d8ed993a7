<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsEOD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbSettingsEOD = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnEodGeneralSave = New System.Windows.Forms.Button()
        Me.btnEodGeneralRestore = New System.Windows.Forms.Button()
        Me.cbEodFileExtention = New System.Windows.Forms.ComboBox()
        Me.cbEodDelimiter = New System.Windows.Forms.ComboBox()
        Me.cbEodTimeFormat = New System.Windows.Forms.ComboBox()
        Me.cbEodDateFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEodHeaderString = New System.Windows.Forms.TextBox()
        Me.xEodAppendHeader = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnEodColumnSave = New System.Windows.Forms.Button()
        Me.btnEodColumnRestore = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbEodColumn8 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn7 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn2 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn6 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn5 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn4 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn3 = New System.Windows.Forms.ComboBox()
        Me.cbEodColumn1 = New System.Windows.Forms.ComboBox()
        Me.tbSettingsEOD.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbSettingsEOD
        '
        Me.tbSettingsEOD.Controls.Add(Me.TabPage1)
        Me.tbSettingsEOD.Controls.Add(Me.TabPage2)
        Me.tbSettingsEOD.Location = New System.Drawing.Point(1, 2)
        Me.tbSettingsEOD.Name = "tbSettingsEOD"
        Me.tbSettingsEOD.SelectedIndex = 0
        Me.tbSettingsEOD.Size = New System.Drawing.Size(438, 235)
        Me.tbSettingsEOD.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnEodGeneralSave)
        Me.TabPage1.Controls.Add(Me.btnEodGeneralRestore)
        Me.TabPage1.Controls.Add(Me.cbEodFileExtention)
        Me.TabPage1.Controls.Add(Me.cbEodDelimiter)
        Me.TabPage1.Controls.Add(Me.cbEodTimeFormat)
        Me.TabPage1.Controls.Add(Me.cbEodDateFormat)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtEodHeaderString)
        Me.TabPage1.Controls.Add(Me.xEodAppendHeader)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(430, 209)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnEodGeneralSave
        '
        Me.btnEodGeneralSave.Location = New System.Drawing.Point(282, 159)
        Me.btnEodGeneralSave.Name = "btnEodGeneralSave"
        Me.btnEodGeneralSave.Size = New System.Drawing.Size(100, 26)
        Me.btnEodGeneralSave.TabIndex = 12
        Me.btnEodGeneralSave.Text = "Save"
        Me.btnEodGeneralSave.UseVisualStyleBackColor = True
        '
        'btnEodGeneralRestore
        '
        Me.btnEodGeneralRestore.Location = New System.Drawing.Point(282, 127)
        Me.btnEodGeneralRestore.Name = "btnEodGeneralRestore"
        Me.btnEodGeneralRestore.Size = New System.Drawing.Size(100, 26)
        Me.btnEodGeneralRestore.TabIndex = 11
        Me.btnEodGeneralRestore.Text = "Restore"
        Me.btnEodGeneralRestore.UseVisualStyleBackColor = True
        '
        'cbEodFileExtention
        '
        Me.cbEodFileExtention.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodFileExtention.FormattingEnabled = True
        Me.cbEodFileExtention.Items.AddRange(New Object() {".txt", ".csv"})
        Me.cbEodFileExtention.Location = New System.Drawing.Point(131, 151)
        Me.cbEodFileExtention.Name = "cbEodFileExtention"
        Me.cbEodFileExtention.Size = New System.Drawing.Size(101, 21)
        Me.cbEodFileExtention.TabIndex = 10
        '
        'cbEodDelimiter
        '
        Me.cbEodDelimiter.FormattingEnabled = True
        Me.cbEodDelimiter.Items.AddRange(New Object() {",", ";"})
        Me.cbEodDelimiter.Location = New System.Drawing.Point(131, 124)
        Me.cbEodDelimiter.Name = "cbEodDelimiter"
        Me.cbEodDelimiter.Size = New System.Drawing.Size(101, 21)
        Me.cbEodDelimiter.TabIndex = 9
        '
        'cbEodTimeFormat
        '
        Me.cbEodTimeFormat.FormattingEnabled = True
        Me.cbEodTimeFormat.Items.AddRange(New Object() {"none", "hhmm"})
        Me.cbEodTimeFormat.Location = New System.Drawing.Point(131, 97)
        Me.cbEodTimeFormat.Name = "cbEodTimeFormat"
        Me.cbEodTimeFormat.Size = New System.Drawing.Size(101, 21)
        Me.cbEodTimeFormat.TabIndex = 8
        '
        'cbEodDateFormat
        '
        Me.cbEodDateFormat.FormattingEnabled = True
        Me.cbEodDateFormat.Items.AddRange(New Object() {"none", "dd-MM-yyyy", "yyyyMMdd", "dd-MMM-yyyy"})
        Me.cbEodDateFormat.Location = New System.Drawing.Point(131, 70)
        Me.cbEodDateFormat.Name = "cbEodDateFormat"
        Me.cbEodDateFormat.Size = New System.Drawing.Size(101, 21)
        Me.cbEodDateFormat.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "File Extention"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Delimiter"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Time date format"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Date date format"
        '
        'txtEodHeaderString
        '
        Me.txtEodHeaderString.Location = New System.Drawing.Point(19, 38)
        Me.txtEodHeaderString.Name = "txtEodHeaderString"
        Me.txtEodHeaderString.Size = New System.Drawing.Size(388, 20)
        Me.txtEodHeaderString.TabIndex = 1
        '
        'xEodAppendHeader
        '
        Me.xEodAppendHeader.AutoSize = True
        Me.xEodAppendHeader.Location = New System.Drawing.Point(19, 15)
        Me.xEodAppendHeader.Name = "xEodAppendHeader"
        Me.xEodAppendHeader.Size = New System.Drawing.Size(101, 17)
        Me.xEodAppendHeader.TabIndex = 0
        Me.xEodAppendHeader.Text = "Append header"
        Me.xEodAppendHeader.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnEodColumnSave)
        Me.TabPage2.Controls.Add(Me.btnEodColumnRestore)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.cbEodColumn8)
        Me.TabPage2.Controls.Add(Me.cbEodColumn7)
        Me.TabPage2.Controls.Add(Me.cbEodColumn2)
        Me.TabPage2.Controls.Add(Me.cbEodColumn6)
        Me.TabPage2.Controls.Add(Me.cbEodColumn5)
        Me.TabPage2.Controls.Add(Me.cbEodColumn4)
        Me.TabPage2.Controls.Add(Me.cbEodColumn3)
        Me.TabPage2.Controls.Add(Me.cbEodColumn1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(430, 209)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Columns"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnEodColumnSave
        '
        Me.btnEodColumnSave.Location = New System.Drawing.Point(282, 159)
        Me.btnEodColumnSave.Name = "btnEodColumnSave"
        Me.btnEodColumnSave.Size = New System.Drawing.Size(100, 26)
        Me.btnEodColumnSave.TabIndex = 17
        Me.btnEodColumnSave.Text = "Save"
        Me.btnEodColumnSave.UseVisualStyleBackColor = True
        '
        'btnEodColumnRestore
        '
        Me.btnEodColumnRestore.Location = New System.Drawing.Point(282, 127)
        Me.btnEodColumnRestore.Name = "btnEodColumnRestore"
        Me.btnEodColumnRestore.Size = New System.Drawing.Size(100, 26)
        Me.btnEodColumnRestore.TabIndex = 16
        Me.btnEodColumnRestore.Text = "Restore"
        Me.btnEodColumnRestore.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(227, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Column 8"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(227, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Column 7"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Column 6"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Column 5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Column 4"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Column 3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Column 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Column 1"
        '
        'cbEodColumn8
        '
        Me.cbEodColumn8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn8.FormattingEnabled = True
        Me.cbEodColumn8.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn8.Location = New System.Drawing.Point(304, 47)
        Me.cbEodColumn8.Name = "cbEodColumn8"
        Me.cbEodColumn8.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn8.TabIndex = 7
        '
        'cbEodColumn7
        '
        Me.cbEodColumn7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn7.FormattingEnabled = True
        Me.cbEodColumn7.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn7.Location = New System.Drawing.Point(304, 15)
        Me.cbEodColumn7.Name = "cbEodColumn7"
        Me.cbEodColumn7.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn7.TabIndex = 6
        '
        'cbEodColumn2
        '
        Me.cbEodColumn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn2.FormattingEnabled = True
        Me.cbEodColumn2.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn2.Location = New System.Drawing.Point(88, 47)
        Me.cbEodColumn2.Name = "cbEodColumn2"
        Me.cbEodColumn2.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn2.TabIndex = 5
        '
        'cbEodColumn6
        '
        Me.cbEodColumn6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn6.FormattingEnabled = True
        Me.cbEodColumn6.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn6.Location = New System.Drawing.Point(88, 175)
        Me.cbEodColumn6.Name = "cbEodColumn6"
        Me.cbEodColumn6.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn6.TabIndex = 4
        '
        'cbEodColumn5
        '
        Me.cbEodColumn5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn5.FormattingEnabled = True
        Me.cbEodColumn5.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn5.Location = New System.Drawing.Point(88, 143)
        Me.cbEodColumn5.Name = "cbEodColumn5"
        Me.cbEodColumn5.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn5.TabIndex = 3
        '
        'cbEodColumn4
        '
        Me.cbEodColumn4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn4.FormattingEnabled = True
        Me.cbEodColumn4.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn4.Location = New System.Drawing.Point(88, 112)
        Me.cbEodColumn4.Name = "cbEodColumn4"
        Me.cbEodColumn4.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn4.TabIndex = 2
        '
        'cbEodColumn3
        '
        Me.cbEodColumn3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn3.FormattingEnabled = True
        Me.cbEodColumn3.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn3.Location = New System.Drawing.Point(88, 81)
        Me.cbEodColumn3.Name = "cbEodColumn3"
        Me.cbEodColumn3.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn3.TabIndex = 1
        '
        'cbEodColumn1
        '
        Me.cbEodColumn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEodColumn1.FormattingEnabled = True
        Me.cbEodColumn1.Items.AddRange(New Object() {"None", "Ticker", "Date", "Open", "High", "Low", "Close", "Volume", "OpenInt", "TA"})
        Me.cbEodColumn1.Location = New System.Drawing.Point(88, 15)
        Me.cbEodColumn1.Name = "cbEodColumn1"
        Me.cbEodColumn1.Size = New System.Drawing.Size(94, 21)
        Me.cbEodColumn1.TabIndex = 0
        '
        'frmSettingsEOD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 238)
        Me.Controls.Add(Me.tbSettingsEOD)
        Me.Name = "frmSettingsEOD"
        Me.Text = "Settings"
        Me.tbSettingsEOD.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbSettingsEOD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtEodHeaderString As System.Windows.Forms.TextBox
    Friend WithEvents xEodAppendHeader As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbEodFileExtention As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodTimeFormat As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents btnEodGeneralSave As System.Windows.Forms.Button
    Friend WithEvents btnEodGeneralRestore As System.Windows.Forms.Button
    Friend WithEvents btnEodColumnSave As System.Windows.Forms.Button
    Friend WithEvents btnEodColumnRestore As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbEodColumn8 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn7 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn6 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn5 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbEodColumn1 As System.Windows.Forms.ComboBox
End Class
