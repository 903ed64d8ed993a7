<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsIntraday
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
        Me.tcSettingsIntraday = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.xIntraFilterData = New System.Windows.Forms.CheckBox
        Me.btnIntraGeneralDefault = New System.Windows.Forms.Button
        Me.btnIntraGeneralSave = New System.Windows.Forms.Button
        Me.dtpIntraSettFilter = New System.Windows.Forms.DateTimePicker
        Me.cbIntraSettFileExt = New System.Windows.Forms.ComboBox
        Me.cbIntraSettDelimiter = New System.Windows.Forms.ComboBox
        Me.cbIntraSettTimeFormat = New System.Windows.Forms.ComboBox
        Me.cbIntraSettDateFormat = New System.Windows.Forms.ComboBox
        Me.xIntraSettAppendHeader = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtIntraHeaderStr = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnIntraColumnDefault = New System.Windows.Forms.Button
        Me.btnIntraColumnSave = New System.Windows.Forms.Button
        Me.cbIntraSettCol8 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol7 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol6 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol5 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol4 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol3 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol2 = New System.Windows.Forms.ComboBox
        Me.cbIntraSettCol1 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tcSettingsIntraday.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcSettingsIntraday
        '
        Me.tcSettingsIntraday.Controls.Add(Me.TabPage1)
        Me.tcSettingsIntraday.Controls.Add(Me.TabPage2)
        Me.tcSettingsIntraday.Location = New System.Drawing.Point(1, 2)
        Me.tcSettingsIntraday.Name = "tcSettingsIntraday"
        Me.tcSettingsIntraday.SelectedIndex = 0
        Me.tcSettingsIntraday.Size = New System.Drawing.Size(441, 238)
        Me.tcSettingsIntraday.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.xIntraFilterData)
        Me.TabPage1.Controls.Add(Me.btnIntraGeneralDefault)
        Me.TabPage1.Controls.Add(Me.btnIntraGeneralSave)
        Me.TabPage1.Controls.Add(Me.dtpIntraSettFilter)
        Me.TabPage1.Controls.Add(Me.cbIntraSettFileExt)
        Me.TabPage1.Controls.Add(Me.cbIntraSettDelimiter)
        Me.TabPage1.Controls.Add(Me.cbIntraSettTimeFormat)
        Me.TabPage1.Controls.Add(Me.cbIntraSettDateFormat)
        Me.TabPage1.Controls.Add(Me.xIntraSettAppendHeader)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtIntraHeaderStr)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(433, 212)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'xIntraFilterData
        '
        Me.xIntraFilterData.AutoSize = True
        Me.xIntraFilterData.Location = New System.Drawing.Point(17, 183)
        Me.xIntraFilterData.Name = "xIntraFilterData"
        Me.xIntraFilterData.Size = New System.Drawing.Size(99, 17)
        Me.xIntraFilterData.TabIndex = 16
        Me.xIntraFilterData.Text = "Filter Below Time"
        Me.xIntraFilterData.UseVisualStyleBackColor = True
        '
        'btnIntraGeneralDefault
        '
        Me.btnIntraGeneralDefault.Location = New System.Drawing.Point(282, 143)
        Me.btnIntraGeneralDefault.Name = "btnIntraGeneralDefault"
        Me.btnIntraGeneralDefault.Size = New System.Drawing.Size(100, 26)
        Me.btnIntraGeneralDefault.TabIndex = 15
        Me.btnIntraGeneralDefault.Text = "Save"
        Me.btnIntraGeneralDefault.UseVisualStyleBackColor = True
        '
        'btnIntraGeneralSave
        '
        Me.btnIntraGeneralSave.Location = New System.Drawing.Point(282, 174)
        Me.btnIntraGeneralSave.Name = "btnIntraGeneralSave"
        Me.btnIntraGeneralSave.Size = New System.Drawing.Size(100, 26)
        Me.btnIntraGeneralSave.TabIndex = 13
        Me.btnIntraGeneralSave.Text = "Default"
        Me.btnIntraGeneralSave.UseVisualStyleBackColor = True
        '
        'dtpIntraSettFilter
        '
        Me.dtpIntraSettFilter.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpIntraSettFilter.Location = New System.Drawing.Point(132, 180)
        Me.dtpIntraSettFilter.Name = "dtpIntraSettFilter"
        Me.dtpIntraSettFilter.ShowUpDown = True
        Me.dtpIntraSettFilter.Size = New System.Drawing.Size(101, 20)
        Me.dtpIntraSettFilter.TabIndex = 12
        '
        'cbIntraSettFileExt
        '
        Me.cbIntraSettFileExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettFileExt.FormattingEnabled = True
        Me.cbIntraSettFileExt.Items.AddRange(New Object() {".CSV", ".TXT"})
        Me.cbIntraSettFileExt.Location = New System.Drawing.Point(132, 153)
        Me.cbIntraSettFileExt.Name = "cbIntraSettFileExt"
        Me.cbIntraSettFileExt.Size = New System.Drawing.Size(100, 21)
        Me.cbIntraSettFileExt.TabIndex = 11
        '
        'cbIntraSettDelimiter
        '
        Me.cbIntraSettDelimiter.FormattingEnabled = True
        Me.cbIntraSettDelimiter.Items.AddRange(New Object() {"COMMA", "SPACE"})
        Me.cbIntraSettDelimiter.Location = New System.Drawing.Point(131, 126)
        Me.cbIntraSettDelimiter.Name = "cbIntraSettDelimiter"
        Me.cbIntraSettDelimiter.Size = New System.Drawing.Size(101, 21)
        Me.cbIntraSettDelimiter.TabIndex = 10
        '
        'cbIntraSettTimeFormat
        '
        Me.cbIntraSettTimeFormat.FormattingEnabled = True
        Me.cbIntraSettTimeFormat.Items.AddRange(New Object() {"HH:mm:ss", "HH:mm"})
        Me.cbIntraSettTimeFormat.Location = New System.Drawing.Point(131, 99)
        Me.cbIntraSettTimeFormat.Name = "cbIntraSettTimeFormat"
        Me.cbIntraSettTimeFormat.Size = New System.Drawing.Size(101, 21)
        Me.cbIntraSettTimeFormat.TabIndex = 9
        '
        'cbIntraSettDateFormat
        '
        Me.cbIntraSettDateFormat.FormattingEnabled = True
        Me.cbIntraSettDateFormat.Items.AddRange(New Object() {"yyyyMMdd", "ddMMyy", "yyyyMMddHHmmssfff", "yyyyMMddHHmmss"})
        Me.cbIntraSettDateFormat.Location = New System.Drawing.Point(131, 72)
        Me.cbIntraSettDateFormat.Name = "cbIntraSettDateFormat"
        Me.cbIntraSettDateFormat.Size = New System.Drawing.Size(101, 21)
        Me.cbIntraSettDateFormat.TabIndex = 8
        '
        'xIntraSettAppendHeader
        '
        Me.xIntraSettAppendHeader.AutoSize = True
        Me.xIntraSettAppendHeader.Location = New System.Drawing.Point(17, 15)
        Me.xIntraSettAppendHeader.Name = "xIntraSettAppendHeader"
        Me.xIntraSettAppendHeader.Size = New System.Drawing.Size(101, 17)
        Me.xIntraSettAppendHeader.TabIndex = 7
        Me.xIntraSettAppendHeader.Text = "Append Header"
        Me.xIntraSettAppendHeader.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Date Time Format"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "File Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Time Stamp Format"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Column Delim"
        '
        'txtIntraHeaderStr
        '
        Me.txtIntraHeaderStr.Location = New System.Drawing.Point(17, 38)
        Me.txtIntraHeaderStr.Name = "txtIntraHeaderStr"
        Me.txtIntraHeaderStr.Size = New System.Drawing.Size(393, 20)
        Me.txtIntraHeaderStr.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnIntraColumnDefault)
        Me.TabPage2.Controls.Add(Me.btnIntraColumnSave)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol8)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol7)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol6)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol5)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol4)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol3)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol2)
        Me.TabPage2.Controls.Add(Me.cbIntraSettCol1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(433, 212)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Column"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnIntraColumnDefault
        '
        Me.btnIntraColumnDefault.Location = New System.Drawing.Point(282, 143)
        Me.btnIntraColumnDefault.Name = "btnIntraColumnDefault"
        Me.btnIntraColumnDefault.Size = New System.Drawing.Size(100, 26)
        Me.btnIntraColumnDefault.TabIndex = 17
        Me.btnIntraColumnDefault.Text = "Save"
        Me.btnIntraColumnDefault.UseVisualStyleBackColor = True
        '
        'btnIntraColumnSave
        '
        Me.btnIntraColumnSave.Location = New System.Drawing.Point(282, 174)
        Me.btnIntraColumnSave.Name = "btnIntraColumnSave"
        Me.btnIntraColumnSave.Size = New System.Drawing.Size(100, 26)
        Me.btnIntraColumnSave.TabIndex = 16
        Me.btnIntraColumnSave.Text = "Default"
        Me.btnIntraColumnSave.UseVisualStyleBackColor = True
        '
        'cbIntraSettCol8
        '
        Me.cbIntraSettCol8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol8.FormattingEnabled = True
        Me.cbIntraSettCol8.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol8.Location = New System.Drawing.Point(305, 47)
        Me.cbIntraSettCol8.Name = "cbIntraSettCol8"
        Me.cbIntraSettCol8.Size = New System.Drawing.Size(83, 21)
        Me.cbIntraSettCol8.TabIndex = 15
        '
        'cbIntraSettCol7
        '
        Me.cbIntraSettCol7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol7.FormattingEnabled = True
        Me.cbIntraSettCol7.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol7.Location = New System.Drawing.Point(305, 14)
        Me.cbIntraSettCol7.Name = "cbIntraSettCol7"
        Me.cbIntraSettCol7.Size = New System.Drawing.Size(83, 21)
        Me.cbIntraSettCol7.TabIndex = 14
        '
        'cbIntraSettCol6
        '
        Me.cbIntraSettCol6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol6.FormattingEnabled = True
        Me.cbIntraSettCol6.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol6.Location = New System.Drawing.Point(94, 179)
        Me.cbIntraSettCol6.Name = "cbIntraSettCol6"
        Me.cbIntraSettCol6.Size = New System.Drawing.Size(83, 21)
        Me.cbIntraSettCol6.TabIndex = 13
        '
        'cbIntraSettCol5
        '
        Me.cbIntraSettCol5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol5.FormattingEnabled = True
        Me.cbIntraSettCol5.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol5.Location = New System.Drawing.Point(94, 145)
        Me.cbIntraSettCol5.Name = "cbIntraSettCol5"
        Me.cbIntraSettCol5.Size = New System.Drawing.Size(83, 21)
        Me.cbIntraSettCol5.TabIndex = 12
        '
        'cbIntraSettCol4
        '
        Me.cbIntraSettCol4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol4.FormattingEnabled = True
        Me.cbIntraSettCol4.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol4.Location = New System.Drawing.Point(94, 111)
        Me.cbIntraSettCol4.Name = "cbIntraSettCol4"
        Me.cbIntraSettCol4.Size = New System.Drawing.Size(83, 21)
        Me.cbIntraSettCol4.TabIndex = 11
        '
        'cbIntraSettCol3
        '
        Me.cbIntraSettCol3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol3.FormattingEnabled = True
        Me.cbIntraSettCol3.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol3.Location = New System.Drawing.Point(94, 77)
        Me.cbIntraSettCol3.Name = "cbIntraSettCol3"
        Me.cbIntraSettCol3.Size = New System.Drawing.Size(83, 21)
        Me.cbIntraSettCol3.TabIndex = 10
        '
        'cbIntraSettCol2
        '
        Me.cbIntraSettCol2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol2.FormattingEnabled = True
        Me.cbIntraSettCol2.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol2.Location = New System.Drawing.Point(94, 47)
        Me.cbIntraSettCol2.Name = "cbIntraSettCol2"
        Me.cbIntraSettCol2.Size = New System.Drawing.Size(84, 21)
        Me.cbIntraSettCol2.TabIndex = 9
        '
        'cbIntraSettCol1
        '
        Me.cbIntraSettCol1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntraSettCol1.FormattingEnabled = True
        Me.cbIntraSettCol1.Items.AddRange(New Object() {"Trade Date", "Trade Time", "Symbol", "Exchange", "Contract Str", "Maturity", "Contract ID", "Price", "Other"})
        Me.cbIntraSettCol1.Location = New System.Drawing.Point(94, 14)
        Me.cbIntraSettCol1.Name = "cbIntraSettCol1"
        Me.cbIntraSettCol1.Size = New System.Drawing.Size(84, 21)
        Me.cbIntraSettCol1.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(229, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Column 7"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(229, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Column 8"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Column 6"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Column 5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Column 4"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Column 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Column 3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Column 1"
        '
        'frmSettingsIntraday
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 241)
        Me.Controls.Add(Me.tcSettingsIntraday)
        Me.Name = "frmSettingsIntraday"
        Me.Text = "Intraday Settings"
        Me.tcSettingsIntraday.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcSettingsIntraday As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIntraHeaderStr As System.Windows.Forms.TextBox
    Friend WithEvents cbIntraSettDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents xIntraSettAppendHeader As System.Windows.Forms.CheckBox
    Friend WithEvents dtpIntraSettFilter As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbIntraSettFileExt As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettTimeFormat As System.Windows.Forms.ComboBox
    Friend WithEvents btnIntraGeneralSave As System.Windows.Forms.Button
    Friend WithEvents btnIntraGeneralDefault As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbIntraSettCol8 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol7 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol6 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol5 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIntraSettCol1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnIntraColumnDefault As System.Windows.Forms.Button
    Friend WithEvents btnIntraColumnSave As System.Windows.Forms.Button
    Friend WithEvents xIntraFilterData As System.Windows.Forms.CheckBox
End Class
