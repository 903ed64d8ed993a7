<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYahooOneMinute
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
        Me.bwYahooOne = New System.ComponentModel.BackgroundWorker()
        Me.btnYahooDownload = New System.Windows.Forms.Button()
        Me.gbYahooDownload = New System.Windows.Forms.GroupBox()
        Me.lblYahooOneMsg = New System.Windows.Forms.Label()
        Me.rbYahooFiveMin = New System.Windows.Forms.RadioButton()
        Me.rbYahooOneMin = New System.Windows.Forms.RadioButton()
        Me.gbYahooVD = New System.Windows.Forms.GroupBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.gbYahooDownload.SuspendLayout()
        Me.gbYahooVD.SuspendLayout()
        Me.SuspendLayout()
        '
        'bwYahooOne
        '
        Me.bwYahooOne.WorkerReportsProgress = True
        Me.bwYahooOne.WorkerSupportsCancellation = True
        '
        'btnYahooDownload
        '
        Me.btnYahooDownload.Location = New System.Drawing.Point(93, 111)
        Me.btnYahooDownload.Name = "btnYahooDownload"
        Me.btnYahooDownload.Size = New System.Drawing.Size(74, 24)
        Me.btnYahooDownload.TabIndex = 0
        Me.btnYahooDownload.Text = "Download"
        Me.btnYahooDownload.UseVisualStyleBackColor = True
        '
        'gbYahooDownload
        '
        Me.gbYahooDownload.Controls.Add(Me.lblYahooOneMsg)
        Me.gbYahooDownload.Controls.Add(Me.rbYahooFiveMin)
        Me.gbYahooDownload.Controls.Add(Me.btnYahooDownload)
        Me.gbYahooDownload.Controls.Add(Me.rbYahooOneMin)
        Me.gbYahooDownload.Location = New System.Drawing.Point(172, 10)
        Me.gbYahooDownload.Name = "gbYahooDownload"
        Me.gbYahooDownload.Size = New System.Drawing.Size(258, 217)
        Me.gbYahooDownload.TabIndex = 2
        Me.gbYahooDownload.TabStop = False
        Me.gbYahooDownload.Text = "Download"
        '
        'lblYahooOneMsg
        '
        Me.lblYahooOneMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYahooOneMsg.Location = New System.Drawing.Point(6, 182)
        Me.lblYahooOneMsg.Name = "lblYahooOneMsg"
        Me.lblYahooOneMsg.Size = New System.Drawing.Size(246, 18)
        Me.lblYahooOneMsg.TabIndex = 6
        '
        'rbYahooFiveMin
        '
        Me.rbYahooFiveMin.AutoSize = True
        Me.rbYahooFiveMin.Location = New System.Drawing.Point(138, 41)
        Me.rbYahooFiveMin.Name = "rbYahooFiveMin"
        Me.rbYahooFiveMin.Size = New System.Drawing.Size(80, 17)
        Me.rbYahooFiveMin.TabIndex = 4
        Me.rbYahooFiveMin.TabStop = True
        Me.rbYahooFiveMin.Text = "5 Minutes"
        Me.rbYahooFiveMin.UseVisualStyleBackColor = True
        '
        'rbYahooOneMin
        '
        Me.rbYahooOneMin.AutoSize = True
        Me.rbYahooOneMin.Location = New System.Drawing.Point(34, 41)
        Me.rbYahooOneMin.Name = "rbYahooOneMin"
        Me.rbYahooOneMin.Size = New System.Drawing.Size(80, 17)
        Me.rbYahooOneMin.TabIndex = 3
        Me.rbYahooOneMin.TabStop = True
        Me.rbYahooOneMin.Text = "1 Minutes"
        Me.rbYahooOneMin.UseVisualStyleBackColor = True
        '
        'gbYahooVD
        '
        Me.gbYahooVD.Controls.Add(Me.LinkLabel5)
        Me.gbYahooVD.Controls.Add(Me.LinkLabel4)
        Me.gbYahooVD.Controls.Add(Me.LinkLabel3)
        Me.gbYahooVD.Controls.Add(Me.LinkLabel2)
        Me.gbYahooVD.Controls.Add(Me.LinkLabel1)
        Me.gbYahooVD.Location = New System.Drawing.Point(5, 10)
        Me.gbYahooVD.Name = "gbYahooVD"
        Me.gbYahooVD.Size = New System.Drawing.Size(161, 215)
        Me.gbYahooVD.TabIndex = 3
        Me.gbYahooVD.TabStop = False
        Me.gbYahooVD.Text = "Validations"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(10, 170)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel5.TabIndex = 4
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Advance Options (Beta)"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Location = New System.Drawing.Point(10, 135)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "5 Minutes Data Files"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 100)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "1 Minute Data Files"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 65)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "OTC BB Codes"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(55, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "HTML Tag"
        '
        'frmYahooOneMinute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 238)
        Me.Controls.Add(Me.gbYahooVD)
        Me.Controls.Add(Me.gbYahooDownload)
        Me.Name = "frmYahooOneMinute"
        Me.Text = "Yahoo CSV downloader"
        Me.gbYahooDownload.ResumeLayout(False)
        Me.gbYahooDownload.PerformLayout()
        Me.gbYahooVD.ResumeLayout(False)
        Me.gbYahooVD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bwYahooOne As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnYahooDownload As System.Windows.Forms.Button
    Friend WithEvents gbYahooDownload As System.Windows.Forms.GroupBox
    Friend WithEvents rbYahooOneMin As System.Windows.Forms.RadioButton
    Friend WithEvents rbYahooFiveMin As System.Windows.Forms.RadioButton
    Friend WithEvents gbYahooVD As System.Windows.Forms.GroupBox
    Friend WithEvents lblYahooOneMsg As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
End Class
