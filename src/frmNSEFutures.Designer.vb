<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNSEFutures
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
        Me.btnNseFuturesDownload = New System.Windows.Forms.Button
        Me.bwNseFutures = New System.ComponentModel.BackgroundWorker
        Me.gbNseFuturesDownload = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNseFuturesLabel = New System.Windows.Forms.Label
        Me.dtpNseFuturesEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpNseFuturesStart = New System.Windows.Forms.DateTimePicker
        Me.gbNseFuturesVD = New System.Windows.Forms.GroupBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.gbNseFuturesDownload.SuspendLayout()
        Me.gbNseFuturesVD.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNseFuturesDownload
        '
        Me.btnNseFuturesDownload.Location = New System.Drawing.Point(94, 118)
        Me.btnNseFuturesDownload.Name = "btnNseFuturesDownload"
        Me.btnNseFuturesDownload.Size = New System.Drawing.Size(73, 27)
        Me.btnNseFuturesDownload.TabIndex = 0
        Me.btnNseFuturesDownload.Text = "Download"
        Me.btnNseFuturesDownload.UseVisualStyleBackColor = True
        '
        'bwNseFutures
        '
        Me.bwNseFutures.WorkerReportsProgress = True
        Me.bwNseFutures.WorkerSupportsCancellation = True
        '
        'gbNseFuturesDownload
        '
        Me.gbNseFuturesDownload.Controls.Add(Me.Label2)
        Me.gbNseFuturesDownload.Controls.Add(Me.Label1)
        Me.gbNseFuturesDownload.Controls.Add(Me.lblNseFuturesLabel)
        Me.gbNseFuturesDownload.Controls.Add(Me.dtpNseFuturesEnd)
        Me.gbNseFuturesDownload.Controls.Add(Me.dtpNseFuturesStart)
        Me.gbNseFuturesDownload.Controls.Add(Me.btnNseFuturesDownload)
        Me.gbNseFuturesDownload.Location = New System.Drawing.Point(172, 10)
        Me.gbNseFuturesDownload.Name = "gbNseFuturesDownload"
        Me.gbNseFuturesDownload.Size = New System.Drawing.Size(258, 214)
        Me.gbNseFuturesDownload.TabIndex = 1
        Me.gbNseFuturesDownload.TabStop = False
        Me.gbNseFuturesDownload.Text = "Download"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(134, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "End Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Start Date"
        '
        'lblNseFuturesLabel
        '
        Me.lblNseFuturesLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNseFuturesLabel.Location = New System.Drawing.Point(6, 183)
        Me.lblNseFuturesLabel.Name = "lblNseFuturesLabel"
        Me.lblNseFuturesLabel.Size = New System.Drawing.Size(246, 19)
        Me.lblNseFuturesLabel.TabIndex = 3
        '
        'dtpNseFuturesEnd
        '
        Me.dtpNseFuturesEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNseFuturesEnd.Location = New System.Drawing.Point(136, 53)
        Me.dtpNseFuturesEnd.Name = "dtpNseFuturesEnd"
        Me.dtpNseFuturesEnd.Size = New System.Drawing.Size(91, 20)
        Me.dtpNseFuturesEnd.TabIndex = 2
        '
        'dtpNseFuturesStart
        '
        Me.dtpNseFuturesStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNseFuturesStart.Location = New System.Drawing.Point(27, 53)
        Me.dtpNseFuturesStart.MinDate = New Date(2000, 6, 12, 0, 0, 0, 0)
        Me.dtpNseFuturesStart.Name = "dtpNseFuturesStart"
        Me.dtpNseFuturesStart.Size = New System.Drawing.Size(91, 20)
        Me.dtpNseFuturesStart.TabIndex = 1
        '
        'gbNseFuturesVD
        '
        Me.gbNseFuturesVD.Controls.Add(Me.LinkLabel5)
        Me.gbNseFuturesVD.Controls.Add(Me.LinkLabel4)
        Me.gbNseFuturesVD.Controls.Add(Me.LinkLabel1)
        Me.gbNseFuturesVD.Controls.Add(Me.LinkLabel3)
        Me.gbNseFuturesVD.Controls.Add(Me.LinkLabel2)
        Me.gbNseFuturesVD.Location = New System.Drawing.Point(5, 10)
        Me.gbNseFuturesVD.Name = "gbNseFuturesVD"
        Me.gbNseFuturesVD.Size = New System.Drawing.Size(161, 214)
        Me.gbNseFuturesVD.TabIndex = 2
        Me.gbNseFuturesVD.TabStop = False
        Me.gbNseFuturesVD.Text = "View Data"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(10, 170)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel5.TabIndex = 8
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Use CTRL+F to search Data"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(10, 135)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabel4.TabIndex = 7
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Download Now Free"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(55, 13)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "NotePad"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 100)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel3.TabIndex = 6
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Microsoft Excel 2007"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 65)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel2.TabIndex = 5
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "MS Excel 2003"
        '
        'frmNSEFutures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 238)
        Me.Controls.Add(Me.gbNseFuturesVD)
        Me.Controls.Add(Me.gbNseFuturesDownload)
        Me.Name = "frmNSEFutures"
        Me.Text = "NSE Futures"
        Me.gbNseFuturesDownload.ResumeLayout(False)
        Me.gbNseFuturesDownload.PerformLayout()
        Me.gbNseFuturesVD.ResumeLayout(False)
        Me.gbNseFuturesVD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNseFuturesDownload As System.Windows.Forms.Button
    Friend WithEvents bwNseFutures As System.ComponentModel.BackgroundWorker
    Friend WithEvents gbNseFuturesDownload As System.Windows.Forms.GroupBox
    Friend WithEvents gbNseFuturesVD As System.Windows.Forms.GroupBox
    Friend WithEvents dtpNseFuturesEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNseFuturesStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNseFuturesLabel As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
End Class
