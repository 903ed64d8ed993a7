<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntradayDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YahooToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EodDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NSEEODToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NSEFuturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MCXEODToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectDataPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatIntradayDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatEODDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(495, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DownloadToolStripMenuItem
        '
        Me.DownloadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntradayDataToolStripMenuItem, Me.EodDataToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.DownloadToolStripMenuItem.Name = "DownloadToolStripMenuItem"
        Me.DownloadToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.DownloadToolStripMenuItem.Text = "Download"
        '
        'IntradayDataToolStripMenuItem
        '
        Me.IntradayDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleToolStripMenuItem, Me.YahooToolStripMenuItem})
        Me.IntradayDataToolStripMenuItem.Name = "IntradayDataToolStripMenuItem"
        Me.IntradayDataToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.IntradayDataToolStripMenuItem.Text = "Intraday Data"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.GoogleToolStripMenuItem.Text = "Google"
        '
        'YahooToolStripMenuItem
        '
        Me.YahooToolStripMenuItem.Name = "YahooToolStripMenuItem"
        Me.YahooToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.YahooToolStripMenuItem.Text = "Yahoo"
        '
        'EodDataToolStripMenuItem
        '
        Me.EodDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NSEEODToolStripMenuItem, Me.NSEFuturesToolStripMenuItem, Me.ToolStripSeparator2, Me.MCXEODToolStripMenuItem})
        Me.EodDataToolStripMenuItem.Name = "EodDataToolStripMenuItem"
        Me.EodDataToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.EodDataToolStripMenuItem.Text = "EOD Data"
        '
        'NSEEODToolStripMenuItem
        '
        Me.NSEEODToolStripMenuItem.Name = "NSEEODToolStripMenuItem"
        Me.NSEEODToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.NSEEODToolStripMenuItem.Text = "NSE EOD"
        '
        'NSEFuturesToolStripMenuItem
        '
        Me.NSEFuturesToolStripMenuItem.Name = "NSEFuturesToolStripMenuItem"
        Me.NSEFuturesToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.NSEFuturesToolStripMenuItem.Text = "NSE Futures"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(141, 6)
        '
        'MCXEODToolStripMenuItem
        '
        Me.MCXEODToolStripMenuItem.Name = "MCXEODToolStripMenuItem"
        Me.MCXEODToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.MCXEODToolStripMenuItem.Text = "MCX EOD"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectDataPathToolStripMenuItem, Me.FormatIntradayDataToolStripMenuItem, Me.FormatEODDataToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'SelectDataPathToolStripMenuItem
        '
        Me.SelectDataPathToolStripMenuItem.Name = "SelectDataPathToolStripMenuItem"
        Me.SelectDataPathToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SelectDataPathToolStripMenuItem.Text = "Data Path"
        '
        'FormatIntradayDataToolStripMenuItem
        '
        Me.FormatIntradayDataToolStripMenuItem.Name = "FormatIntradayDataToolStripMenuItem"
        Me.FormatIntradayDataToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.FormatIntradayDataToolStripMenuItem.Text = "Intraday"
        '
        'FormatEODDataToolStripMenuItem
        '
        Me.FormatEODDataToolStripMenuItem.Name = "FormatEODDataToolStripMenuItem"
        Me.FormatEODDataToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.FormatEODDataToolStripMenuItem.Text = "EOD"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHelpToolStripMenuItem, Me.DonateToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 286)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(495, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 308)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Data Downloader"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntradayDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EodDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YahooToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatEODDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatIntradayDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectDataPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NSEEODToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NSEFuturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MCXEODToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
