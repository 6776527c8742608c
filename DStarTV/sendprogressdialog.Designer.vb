<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sendprogressdialog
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sendprogressdialog))
        Me.progress = New System.Windows.Forms.ProgressBar
        Me.abortbutton = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.sendport = New System.IO.Ports.SerialPort(Me.components)
        Me.realtxpic = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.broadcastdatamonitor = New System.Windows.Forms.TextBox
        CType(Me.realtxpic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'progress
        '
        Me.progress.Location = New System.Drawing.Point(12, 402)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(268, 23)
        Me.progress.TabIndex = 0
        '
        'abortbutton
        '
        Me.abortbutton.Location = New System.Drawing.Point(101, 431)
        Me.abortbutton.Name = "abortbutton"
        Me.abortbutton.Size = New System.Drawing.Size(75, 23)
        Me.abortbutton.TabIndex = 1
        Me.abortbutton.Text = "Abort"
        Me.abortbutton.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'sendport
        '
        '
        'realtxpic
        '
        Me.realtxpic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.realtxpic.Location = New System.Drawing.Point(23, 12)
        Me.realtxpic.Name = "realtxpic"
        Me.realtxpic.Size = New System.Drawing.Size(240, 240)
        Me.realtxpic.TabIndex = 2
        Me.realtxpic.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(20, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Data Monitor"
        '
        'broadcastdatamonitor
        '
        Me.broadcastdatamonitor.AcceptsReturn = True
        Me.broadcastdatamonitor.BackColor = System.Drawing.SystemColors.Control
        Me.broadcastdatamonitor.Location = New System.Drawing.Point(23, 280)
        Me.broadcastdatamonitor.Multiline = True
        Me.broadcastdatamonitor.Name = "broadcastdatamonitor"
        Me.broadcastdatamonitor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.broadcastdatamonitor.Size = New System.Drawing.Size(240, 116)
        Me.broadcastdatamonitor.TabIndex = 14
        '
        'sendprogressdialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(292, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.broadcastdatamonitor)
        Me.Controls.Add(Me.realtxpic)
        Me.Controls.Add(Me.abortbutton)
        Me.Controls.Add(Me.progress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sendprogressdialog"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sending Image"
        CType(Me.realtxpic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents progress As System.Windows.Forms.ProgressBar
    Friend WithEvents abortbutton As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents sendport As System.IO.Ports.SerialPort
    Friend WithEvents realtxpic As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents broadcastdatamonitor As System.Windows.Forms.TextBox
End Class
