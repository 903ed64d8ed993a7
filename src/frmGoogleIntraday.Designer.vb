<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoogleIntraday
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
        Me.gbGoogleVD = New System.Windows.Forms.GroupBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.gbGoogleIntraDownload = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblGoogleIntraLabel = New System.Windows.Forms.Label
        Me.cbGoogleIntraDays = New System.Windows.Forms.ComboBox
        Me.btnGoogleIntraDownload = New System.Windows.Forms.Button
        Me.bwGoogleIntraday = New System.ComponentModel.BackgroundWorker
        Me.gbGoogleVD.SuspendLayout()
        Me.gbGoogleIntraDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbGoogleVD
        '
        Me.gbGoogleVD.Controls.Add(Me.LinkLabel5)
        Me.gbGoogleVD.Controls.Add(Me.LinkLabel4)
        Me.gbGoogleVD.Controls.Add(Me.LinkLabel3)
        Me.gbGoogleVD.Controls.Add(Me.LinkLabel2)
        Me.gbGoogleVD.Controls.Add(Me.LinkLabel1)
        Me.gbGoogleVD.Location = New System.Drawing.Point(5, 10)
        Me.gbGoogleVD.Name = "gbGoogleVD"
        Me.gbGoogleVD.Size = New System.Drawing.Size(161, 214)
        Me.gbGoogleVD.TabIndex = 0
        Me.gbGoogleVD.TabStop = False
        Me.gbGoogleVD.Text = "Get Updated Versions"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(10, 170)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel5.TabIndex = 5
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Indian Stock Charts Code ++"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(10, 135)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Browser Source Code"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 100)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "SharpDevelop (Free)"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 65)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Google Finance"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(55, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "MicroSoft"
        '
        'gbGoogleIntraDownload
        '
        Me.gbGoogleIntraDownload.Controls.Add(Me.Label3)
        Me.gbGoogleIntraDownload.Controls.Add(Me.Label2)
        Me.gbGoogleIntraDownload.Controls.Add(Me.lblGoogleIntraLabel)
        Me.gbGoogleIntraDownload.Controls.Add(Me.cbGoogleIntraDays)
        Me.gbGoogleIntraDownload.Controls.Add(Me.btnGoogleIntraDownload)
        Me.gbGoogleIntraDownload.Location = New System.Drawing.Point(172, 10)
        Me.gbGoogleIntraDownload.Name = "gbGoogleIntraDownload"
        Me.gbGoogleIntraDownload.Size = New System.Drawing.Size(258, 214)
        Me.gbGoogleIntraDownload.TabIndex = 1
        Me.gbGoogleIntraDownload.TabStop = False
        Me.gbGoogleIntraDownload.Text = "Get Google Intra Day -"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(163, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Days Past"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Get Last"
        '
        'lblGoogleIntraLabel
        '
        Me.lblGoogleIntraLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGoogleIntraLabel.Location = New System.Drawing.Point(6, 183)
        Me.lblGoogleIntraLabel.Name = "lblGoogleIntraLabel"
        Me.lblGoogleIntraLabel.Size = New System.Drawing.Size(246, 19)
        Me.lblGoogleIntraLabel.TabIndex = 2
        '
        'cbGoogleIntraDays
        '
        Me.cbGoogleIntraDays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGoogleIntraDays.FormattingEnabled = True
        Me.cbGoogleIntraDays.Items.AddRange(New Object() {"1 Day", "2 Days", "3 Days", "4 Days", "5 Days", "6 Days", "7 Days", "8 Days", "9 Days", "10 Days"})
        Me.cbGoogleIntraDays.Location = New System.Drawing.Point(103, 50)
        Me.cbGoogleIntraDays.Name = "cbGoogleIntraDays"
        Me.cbGoogleIntraDays.Size = New System.Drawing.Size(54, 21)
        Me.cbGoogleIntraDays.TabIndex = 1
        '
        'btnGoogleIntraDownload
        '
        Me.btnGoogleIntraDownload.Location = New System.Drawing.Point(89, 120)
        Me.btnGoogleIntraDownload.Name = "btnGoogleIntraDownload"
        Me.btnGoogleIntraDownload.Size = New System.Drawing.Size(80, 27)
        Me.btnGoogleIntraDownload.TabIndex = 0
        Me.btnGoogleIntraDownload.Text = "Start"
        Me.btnGoogleIntraDownload.UseVisualStyleBackColor = True
        '
        'bwGoogleIntraday
        '
        Me.bwGoogleIntraday.WorkerReportsProgress = True
        Me.bwGoogleIntraday.WorkerSupportsCancellation = True
        '
        'frmGoogleIntraday
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 238)
        Me.Controls.Add(Me.gbGoogleIntraDownload)
        Me.Controls.Add(Me.gbGoogleVD)
        Me.Name = "frmGoogleIntraday"
        Me.Text = "Google Intraday"
        Me.gbGoogleVD.ResumeLayout(False)
        Me.gbGoogleVD.PerformLayout()
        Me.gbGoogleIntraDownload.ResumeLayout(False)
        Me.gbGoogleIntraDownload.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbGoogleVD As System.Windows.Forms.GroupBox
    Friend WithEvents gbGoogleIntraDownload As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblGoogleIntraLabel As System.Windows.Forms.Label
    Friend WithEvents cbGoogleIntraDays As System.Windows.Forms.ComboBox
    Friend WithEvents btnGoogleIntraDownload As System.Windows.Forms.Button
    Friend WithEvents bwGoogleIntraday As System.ComponentModel.BackgroundWorker
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
End Class
