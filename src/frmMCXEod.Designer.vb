<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMCXEod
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
        Me.gbMCXEodVD = New System.Windows.Forms.GroupBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.gbMCXEodDownload = New System.Windows.Forms.GroupBox()
        Me.lblMCXEodLabel = New System.Windows.Forms.Label()
        Me.btnMCXEodDownload = New System.Windows.Forms.Button()
        Me.rbMCXEodArchive = New System.Windows.Forms.RadioButton()
        Me.rbMCXEodCurrent = New System.Windows.Forms.RadioButton()
        Me.dtpMCXEodEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpMCXEodStart = New System.Windows.Forms.DateTimePicker()
        Me.bwMCXEod = New System.ComponentModel.BackgroundWorker()
        Me.gbMCXEodVD.SuspendLayout()
        Me.gbMCXEodDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMCXEodVD
        '
        Me.gbMCXEodVD.Controls.Add(Me.LinkLabel5)
        Me.gbMCXEodVD.Controls.Add(Me.LinkLabel4)
        Me.gbMCXEodVD.Controls.Add(Me.LinkLabel3)
        Me.gbMCXEodVD.Controls.Add(Me.LinkLabel2)
        Me.gbMCXEodVD.Controls.Add(Me.LinkLabel1)
        Me.gbMCXEodVD.Location = New System.Drawing.Point(5, 10)
        Me.gbMCXEodVD.Name = "gbMCXEodVD"
        Me.gbMCXEodVD.Size = New System.Drawing.Size(161, 214)
        Me.gbMCXEodVD.TabIndex = 0
        Me.gbMCXEodVD.TabStop = False
        Me.gbMCXEodVD.Text = "Historical Data"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(10, 170)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel5.TabIndex = 4
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Agriculture Futures"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(10, 135)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Commodity Futures"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 100)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Commodity Options"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 65)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Index Futures"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(55, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "EOD File"
        '
        'gbMCXEodDownload
        '
        Me.gbMCXEodDownload.Controls.Add(Me.lblMCXEodLabel)
        Me.gbMCXEodDownload.Controls.Add(Me.btnMCXEodDownload)
        Me.gbMCXEodDownload.Controls.Add(Me.rbMCXEodArchive)
        Me.gbMCXEodDownload.Controls.Add(Me.rbMCXEodCurrent)
        Me.gbMCXEodDownload.Controls.Add(Me.dtpMCXEodEnd)
        Me.gbMCXEodDownload.Controls.Add(Me.dtpMCXEodStart)
        Me.gbMCXEodDownload.Location = New System.Drawing.Point(172, 10)
        Me.gbMCXEodDownload.Name = "gbMCXEodDownload"
        Me.gbMCXEodDownload.Size = New System.Drawing.Size(258, 214)
        Me.gbMCXEodDownload.TabIndex = 1
        Me.gbMCXEodDownload.TabStop = False
        Me.gbMCXEodDownload.Text = "Download"
        '
        'lblMCXEodLabel
        '
        Me.lblMCXEodLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMCXEodLabel.Location = New System.Drawing.Point(6, 183)
        Me.lblMCXEodLabel.Name = "lblMCXEodLabel"
        Me.lblMCXEodLabel.Size = New System.Drawing.Size(246, 19)
        Me.lblMCXEodLabel.TabIndex = 5
        '
        'btnMCXEodDownload
        '
        Me.btnMCXEodDownload.Location = New System.Drawing.Point(91, 133)
        Me.btnMCXEodDownload.Name = "btnMCXEodDownload"
        Me.btnMCXEodDownload.Size = New System.Drawing.Size(73, 27)
        Me.btnMCXEodDownload.TabIndex = 4
        Me.btnMCXEodDownload.Text = "Download"
        Me.btnMCXEodDownload.UseVisualStyleBackColor = True
        '
        'rbMCXEodArchive
        '
        Me.rbMCXEodArchive.AutoSize = True
        Me.rbMCXEodArchive.Location = New System.Drawing.Point(151, 31)
        Me.rbMCXEodArchive.Name = "rbMCXEodArchive"
        Me.rbMCXEodArchive.Size = New System.Drawing.Size(86, 17)
        Me.rbMCXEodArchive.TabIndex = 1
        Me.rbMCXEodArchive.TabStop = True
        Me.rbMCXEodArchive.Text = "Back Date"
        Me.rbMCXEodArchive.UseVisualStyleBackColor = True
        '
        'rbMCXEodCurrent
        '
        Me.rbMCXEodCurrent.AutoSize = True
        Me.rbMCXEodCurrent.Location = New System.Drawing.Point(31, 31)
        Me.rbMCXEodCurrent.Name = "rbMCXEodCurrent"
        Me.rbMCXEodCurrent.Size = New System.Drawing.Size(84, 17)
        Me.rbMCXEodCurrent.TabIndex = 0
        Me.rbMCXEodCurrent.TabStop = True
        Me.rbMCXEodCurrent.Text = "Past Week"
        Me.rbMCXEodCurrent.UseVisualStyleBackColor = True
        '
        'dtpMCXEodEnd
        '
        Me.dtpMCXEodEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMCXEodEnd.Location = New System.Drawing.Point(151, 82)
        Me.dtpMCXEodEnd.Name = "dtpMCXEodEnd"
        Me.dtpMCXEodEnd.Size = New System.Drawing.Size(85, 20)
        Me.dtpMCXEodEnd.TabIndex = 3
        '
        'dtpMCXEodStart
        '
        Me.dtpMCXEodStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMCXEodStart.Location = New System.Drawing.Point(19, 82)
        Me.dtpMCXEodStart.MinDate = New Date(2003, 11, 1, 0, 0, 0, 0)
        Me.dtpMCXEodStart.Name = "dtpMCXEodStart"
        Me.dtpMCXEodStart.Size = New System.Drawing.Size(85, 20)
        Me.dtpMCXEodStart.TabIndex = 2
        '
        'bwMCXEod
        '
        Me.bwMCXEod.WorkerReportsProgress = True
        Me.bwMCXEod.WorkerSupportsCancellation = True
        '
        'frmMCXEod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 238)
        Me.Controls.Add(Me.gbMCXEodDownload)
        Me.Controls.Add(Me.gbMCXEodVD)
        Me.Name = "frmMCXEod"
        Me.Text = "MCX EOD Downloader"
        Me.gbMCXEodVD.ResumeLayout(False)
        Me.gbMCXEodVD.PerformLayout()
        Me.gbMCXEodDownload.ResumeLayout(False)
        Me.gbMCXEodDownload.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbMCXEodVD As System.Windows.Forms.GroupBox
    Friend WithEvents gbMCXEodDownload As System.Windows.Forms.GroupBox
    Friend WithEvents lblMCXEodLabel As System.Windows.Forms.Label
    Friend WithEvents btnMCXEodDownload As System.Windows.Forms.Button
    Friend WithEvents rbMCXEodArchive As System.Windows.Forms.RadioButton
    Friend WithEvents rbMCXEodCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents dtpMCXEodEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpMCXEodStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents bwMCXEod As System.ComponentModel.BackgroundWorker
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel

End Class
