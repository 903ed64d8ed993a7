<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNseEod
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
        Me.gbNseEodVD = New System.Windows.Forms.GroupBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.gbNseEodDownload = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpNseEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtpNSEStartDate = New System.Windows.Forms.DateTimePicker
        Me.rbNseIndices = New System.Windows.Forms.RadioButton
        Me.rbNSEBhavcopy = New System.Windows.Forms.RadioButton
        Me.lblNseEodLabel = New System.Windows.Forms.Label
        Me.btnDownload = New System.Windows.Forms.Button
        Me.bwNseEod = New System.ComponentModel.BackgroundWorker
        Me.gbNseEodVD.SuspendLayout()
        Me.gbNseEodDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNseEodVD
        '
        Me.gbNseEodVD.Controls.Add(Me.LinkLabel5)
        Me.gbNseEodVD.Controls.Add(Me.LinkLabel4)
        Me.gbNseEodVD.Controls.Add(Me.LinkLabel3)
        Me.gbNseEodVD.Controls.Add(Me.LinkLabel2)
        Me.gbNseEodVD.Controls.Add(Me.LinkLabel1)
        Me.gbNseEodVD.Location = New System.Drawing.Point(5, 10)
        Me.gbNseEodVD.Name = "gbNseEodVD"
        Me.gbNseEodVD.Size = New System.Drawing.Size(161, 214)
        Me.gbNseEodVD.TabIndex = 0
        Me.gbNseEodVD.TabStop = False
        Me.gbNseEodVD.Text = "View Data"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(10, 170)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel5.TabIndex = 4
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Indices Base Date (11/06/06)"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(10, 135)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "NSE Equity Symbols"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 100)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "NSE Error Symbols"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 65)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Example File"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(55, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Bhavcopy"
        '
        'gbNseEodDownload
        '
        Me.gbNseEodDownload.Controls.Add(Me.Label2)
        Me.gbNseEodDownload.Controls.Add(Me.Label1)
        Me.gbNseEodDownload.Controls.Add(Me.dtpNseEndDate)
        Me.gbNseEodDownload.Controls.Add(Me.dtpNSEStartDate)
        Me.gbNseEodDownload.Controls.Add(Me.rbNseIndices)
        Me.gbNseEodDownload.Controls.Add(Me.rbNSEBhavcopy)
        Me.gbNseEodDownload.Controls.Add(Me.lblNseEodLabel)
        Me.gbNseEodDownload.Controls.Add(Me.btnDownload)
        Me.gbNseEodDownload.Location = New System.Drawing.Point(172, 10)
        Me.gbNseEodDownload.Name = "gbNseEodDownload"
        Me.gbNseEodDownload.Size = New System.Drawing.Size(258, 214)
        Me.gbNseEodDownload.TabIndex = 1
        Me.gbNseEodDownload.TabStop = False
        Me.gbNseEodDownload.Text = "Download"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(149, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "End Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Start Date"
        '
        'dtpNseEndDate
        '
        Me.dtpNseEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNseEndDate.Location = New System.Drawing.Point(151, 82)
        Me.dtpNseEndDate.Name = "dtpNseEndDate"
        Me.dtpNseEndDate.Size = New System.Drawing.Size(84, 20)
        Me.dtpNseEndDate.TabIndex = 5
        '
        'dtpNSEStartDate
        '
        Me.dtpNSEStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNSEStartDate.Location = New System.Drawing.Point(19, 82)
        Me.dtpNSEStartDate.Name = "dtpNSEStartDate"
        Me.dtpNSEStartDate.Size = New System.Drawing.Size(85, 20)
        Me.dtpNSEStartDate.TabIndex = 4
        '
        'rbNseIndices
        '
        Me.rbNseIndices.AutoSize = True
        Me.rbNseIndices.Location = New System.Drawing.Point(151, 31)
        Me.rbNseIndices.Name = "rbNseIndices"
        Me.rbNseIndices.Size = New System.Drawing.Size(59, 17)
        Me.rbNseIndices.TabIndex = 1
        Me.rbNseIndices.TabStop = True
        Me.rbNseIndices.Text = "Indices"
        Me.rbNseIndices.UseVisualStyleBackColor = True
        '
        'rbNSEBhavcopy
        '
        Me.rbNSEBhavcopy.AutoSize = True
        Me.rbNSEBhavcopy.Location = New System.Drawing.Point(31, 31)
        Me.rbNSEBhavcopy.Name = "rbNSEBhavcopy"
        Me.rbNSEBhavcopy.Size = New System.Drawing.Size(73, 17)
        Me.rbNSEBhavcopy.TabIndex = 0
        Me.rbNSEBhavcopy.TabStop = True
        Me.rbNSEBhavcopy.Text = "BhavCopy"
        Me.rbNSEBhavcopy.UseVisualStyleBackColor = True
        '
        'lblNseEodLabel
        '
        Me.lblNseEodLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNseEodLabel.Location = New System.Drawing.Point(6, 183)
        Me.lblNseEodLabel.Name = "lblNseEodLabel"
        Me.lblNseEodLabel.Size = New System.Drawing.Size(246, 19)
        Me.lblNseEodLabel.TabIndex = 7
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(91, 133)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(73, 27)
        Me.btnDownload.TabIndex = 6
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'bwNseEod
        '
        Me.bwNseEod.WorkerReportsProgress = True
        Me.bwNseEod.WorkerSupportsCancellation = True
        '
        'frmNseEod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 238)
        Me.Controls.Add(Me.gbNseEodDownload)
        Me.Controls.Add(Me.gbNseEodVD)
        Me.Name = "frmNseEod"
        Me.Text = "Nse Eod"
        Me.gbNseEodVD.ResumeLayout(False)
        Me.gbNseEodVD.PerformLayout()
        Me.gbNseEodDownload.ResumeLayout(False)
        Me.gbNseEodDownload.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbNseEodVD As System.Windows.Forms.GroupBox
    Friend WithEvents gbNseEodDownload As System.Windows.Forms.GroupBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpNseEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNSEStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbNseIndices As System.Windows.Forms.RadioButton
    Friend WithEvents rbNSEBhavcopy As System.Windows.Forms.RadioButton
    Friend WithEvents lblNseEodLabel As System.Windows.Forms.Label
    Friend WithEvents bwNseEod As System.ComponentModel.BackgroundWorker
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
End Class
