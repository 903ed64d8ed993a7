<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsPath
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
        Me.btnBrowseYahooOne = New System.Windows.Forms.Button
        Me.btnBrowseYahooFive = New System.Windows.Forms.Button
        Me.btnBrowseGoogleIntraday = New System.Windows.Forms.Button
        Me.btnBrowseNSEBhavcopy = New System.Windows.Forms.Button
        Me.txtYahooOneMin = New System.Windows.Forms.TextBox
        Me.txtYahooFiveMin = New System.Windows.Forms.TextBox
        Me.txtGoogleIntraday = New System.Windows.Forms.TextBox
        Me.txtNSEBhavcopy = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.fbdSettingsPath = New System.Windows.Forms.FolderBrowserDialog
        Me.gbPathSettings = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnBrowseNseFutures = New System.Windows.Forms.Button
        Me.txtNseFutures = New System.Windows.Forms.TextBox
        Me.btnBrowseMCXEod = New System.Windows.Forms.Button
        Me.txtMCXEod = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.gbPathSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBrowseYahooOne
        '
        Me.btnBrowseYahooOne.Location = New System.Drawing.Point(410, 38)
        Me.btnBrowseYahooOne.Name = "btnBrowseYahooOne"
        Me.btnBrowseYahooOne.Size = New System.Drawing.Size(27, 20)
        Me.btnBrowseYahooOne.TabIndex = 0
        Me.btnBrowseYahooOne.Text = "..."
        Me.btnBrowseYahooOne.UseVisualStyleBackColor = True
        '
        'btnBrowseYahooFive
        '
        Me.btnBrowseYahooFive.Location = New System.Drawing.Point(410, 73)
        Me.btnBrowseYahooFive.Name = "btnBrowseYahooFive"
        Me.btnBrowseYahooFive.Size = New System.Drawing.Size(27, 20)
        Me.btnBrowseYahooFive.TabIndex = 1
        Me.btnBrowseYahooFive.Text = "..."
        Me.btnBrowseYahooFive.UseVisualStyleBackColor = True
        '
        'btnBrowseGoogleIntraday
        '
        Me.btnBrowseGoogleIntraday.Location = New System.Drawing.Point(410, 104)
        Me.btnBrowseGoogleIntraday.Name = "btnBrowseGoogleIntraday"
        Me.btnBrowseGoogleIntraday.Size = New System.Drawing.Size(27, 20)
        Me.btnBrowseGoogleIntraday.TabIndex = 2
        Me.btnBrowseGoogleIntraday.Text = "..."
        Me.btnBrowseGoogleIntraday.UseVisualStyleBackColor = True
        '
        'btnBrowseNSEBhavcopy
        '
        Me.btnBrowseNSEBhavcopy.Location = New System.Drawing.Point(410, 136)
        Me.btnBrowseNSEBhavcopy.Name = "btnBrowseNSEBhavcopy"
        Me.btnBrowseNSEBhavcopy.Size = New System.Drawing.Size(27, 20)
        Me.btnBrowseNSEBhavcopy.TabIndex = 3
        Me.btnBrowseNSEBhavcopy.Text = "..."
        Me.btnBrowseNSEBhavcopy.UseVisualStyleBackColor = True
        '
        'txtYahooOneMin
        '
        Me.txtYahooOneMin.Enabled = False
        Me.txtYahooOneMin.Location = New System.Drawing.Point(103, 38)
        Me.txtYahooOneMin.Name = "txtYahooOneMin"
        Me.txtYahooOneMin.Size = New System.Drawing.Size(301, 20)
        Me.txtYahooOneMin.TabIndex = 5
        '
        'txtYahooFiveMin
        '
        Me.txtYahooFiveMin.Enabled = False
        Me.txtYahooFiveMin.Location = New System.Drawing.Point(103, 73)
        Me.txtYahooFiveMin.Name = "txtYahooFiveMin"
        Me.txtYahooFiveMin.Size = New System.Drawing.Size(301, 20)
        Me.txtYahooFiveMin.TabIndex = 6
        '
        'txtGoogleIntraday
        '
        Me.txtGoogleIntraday.Enabled = False
        Me.txtGoogleIntraday.Location = New System.Drawing.Point(103, 104)
        Me.txtGoogleIntraday.Name = "txtGoogleIntraday"
        Me.txtGoogleIntraday.Size = New System.Drawing.Size(301, 20)
        Me.txtGoogleIntraday.TabIndex = 7
        '
        'txtNSEBhavcopy
        '
        Me.txtNSEBhavcopy.Enabled = False
        Me.txtNSEBhavcopy.Location = New System.Drawing.Point(103, 136)
        Me.txtNSEBhavcopy.Name = "txtNSEBhavcopy"
        Me.txtNSEBhavcopy.Size = New System.Drawing.Size(301, 20)
        Me.txtNSEBhavcopy.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Yahoo 1 Min Folder"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Yahoo 5 Min Folder"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Google Intraday"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "NSE EOD"
        '
        'gbPathSettings
        '
        Me.gbPathSettings.Controls.Add(Me.Label6)
        Me.gbPathSettings.Controls.Add(Me.txtMCXEod)
        Me.gbPathSettings.Controls.Add(Me.btnBrowseMCXEod)
        Me.gbPathSettings.Controls.Add(Me.Label5)
        Me.gbPathSettings.Controls.Add(Me.btnBrowseNseFutures)
        Me.gbPathSettings.Controls.Add(Me.txtNseFutures)
        Me.gbPathSettings.Controls.Add(Me.Label1)
        Me.gbPathSettings.Controls.Add(Me.btnBrowseGoogleIntraday)
        Me.gbPathSettings.Controls.Add(Me.btnBrowseNSEBhavcopy)
        Me.gbPathSettings.Controls.Add(Me.Label4)
        Me.gbPathSettings.Controls.Add(Me.txtYahooOneMin)
        Me.gbPathSettings.Controls.Add(Me.btnBrowseYahooFive)
        Me.gbPathSettings.Controls.Add(Me.txtNSEBhavcopy)
        Me.gbPathSettings.Controls.Add(Me.Label3)
        Me.gbPathSettings.Controls.Add(Me.btnBrowseYahooOne)
        Me.gbPathSettings.Controls.Add(Me.Label2)
        Me.gbPathSettings.Controls.Add(Me.txtGoogleIntraday)
        Me.gbPathSettings.Controls.Add(Me.txtYahooFiveMin)
        Me.gbPathSettings.Location = New System.Drawing.Point(8, 2)
        Me.gbPathSettings.Name = "gbPathSettings"
        Me.gbPathSettings.Size = New System.Drawing.Size(449, 245)
        Me.gbPathSettings.TabIndex = 14
        Me.gbPathSettings.TabStop = False
        Me.gbPathSettings.Text = "Paths"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "NSE Futures"
        '
        'btnBrowseNseFutures
        '
        Me.btnBrowseNseFutures.Location = New System.Drawing.Point(410, 170)
        Me.btnBrowseNseFutures.Name = "btnBrowseNseFutures"
        Me.btnBrowseNseFutures.Size = New System.Drawing.Size(27, 20)
        Me.btnBrowseNseFutures.TabIndex = 15
        Me.btnBrowseNseFutures.Text = "..."
        Me.btnBrowseNseFutures.UseVisualStyleBackColor = True
        '
        'txtNseFutures
        '
        Me.txtNseFutures.Enabled = False
        Me.txtNseFutures.Location = New System.Drawing.Point(103, 170)
        Me.txtNseFutures.Name = "txtNseFutures"
        Me.txtNseFutures.Size = New System.Drawing.Size(301, 20)
        Me.txtNseFutures.TabIndex = 14
        '
        'btnBrowseMCXEod
        '
        Me.btnBrowseMCXEod.Location = New System.Drawing.Point(410, 205)
        Me.btnBrowseMCXEod.Name = "btnBrowseMCXEod"
        Me.btnBrowseMCXEod.Size = New System.Drawing.Size(27, 20)
        Me.btnBrowseMCXEod.TabIndex = 17
        Me.btnBrowseMCXEod.Text = "..."
        Me.btnBrowseMCXEod.UseVisualStyleBackColor = True
        '
        'txtMCXEod
        '
        Me.txtMCXEod.Enabled = False
        Me.txtMCXEod.Location = New System.Drawing.Point(103, 205)
        Me.txtMCXEod.Name = "txtMCXEod"
        Me.txtMCXEod.Size = New System.Drawing.Size(301, 20)
        Me.txtMCXEod.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "MCX EOD"
        '
        'frmSettingsPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 255)
        Me.Controls.Add(Me.gbPathSettings)
        Me.Name = "frmSettingsPath"
        Me.Text = "Paths"
        Me.gbPathSettings.ResumeLayout(False)
        Me.gbPathSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBrowseYahooOne As System.Windows.Forms.Button
    Friend WithEvents btnBrowseYahooFive As System.Windows.Forms.Button
    Friend WithEvents btnBrowseGoogleIntraday As System.Windows.Forms.Button
    Friend WithEvents btnBrowseNSEBhavcopy As System.Windows.Forms.Button
    Friend WithEvents txtYahooOneMin As System.Windows.Forms.TextBox
    Friend WithEvents txtYahooFiveMin As System.Windows.Forms.TextBox
    Friend WithEvents txtGoogleIntraday As System.Windows.Forms.TextBox
    Friend WithEvents txtNSEBhavcopy As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fbdSettingsPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gbPathSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseNseFutures As System.Windows.Forms.Button
    Friend WithEvents txtNseFutures As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMCXEod As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseMCXEod As System.Windows.Forms.Button
End Class
