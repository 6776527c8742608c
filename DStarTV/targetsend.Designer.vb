<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class targetsend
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.progress = New System.Windows.Forms.ProgressBar
        Me.stopbutton = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.sendport = New System.IO.Ports.SerialPort(Me.components)
        Me.realtxpic = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.targetdatamonitor = New System.Windows.Forms.TextBox
        Me.statuslabel = New System.Windows.Forms.Label
        CType(Me.realtxpic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'progress
        '
        Me.progress.Location = New System.Drawing.Point(12, 420)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(268, 23)
        Me.progress.TabIndex = 0
        '
        'stopbutton
        '
        Me.stopbutton.Location = New System.Drawing.Point(108, 449)
        Me.stopbutton.Name = "stopbutton"
        Me.stopbutton.Size = New System.Drawing.Size(75, 23)
        Me.stopbutton.TabIndex = 1
        Me.stopbutton.Text = "Stop"
        Me.stopbutton.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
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
        Me.Label2.Location = New System.Drawing.Point(20, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data Monitor"
        '
        'targetdatamonitor
        '
        Me.targetdatamonitor.BackColor = System.Drawing.SystemColors.Control
        Me.targetdatamonitor.Location = New System.Drawing.Point(23, 280)
        Me.targetdatamonitor.Multiline = True
        Me.targetdatamonitor.Name = "targetdatamonitor"
        Me.targetdatamonitor.ReadOnly = True
        Me.targetdatamonitor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.targetdatamonitor.Size = New System.Drawing.Size(240, 110)
        Me.targetdatamonitor.TabIndex = 4
        '
        'statuslabel
        '
        Me.statuslabel.Location = New System.Drawing.Point(20, 398)
        Me.statuslabel.Name = "statuslabel"
        Me.statuslabel.Size = New System.Drawing.Size(260, 16)
        Me.statuslabel.TabIndex = 5
        '
        'targetsend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(292, 484)
        Me.ControlBox = False
        Me.Controls.Add(Me.statuslabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.targetdatamonitor)
        Me.Controls.Add(Me.realtxpic)
        Me.Controls.Add(Me.stopbutton)
        Me.Controls.Add(Me.progress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "targetsend"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sending Image to Station"
        CType(Me.realtxpic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents progress As System.Windows.Forms.ProgressBar
    Friend WithEvents stopbutton As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents sendport As System.IO.Ports.SerialPort
    Friend WithEvents realtxpic As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents targetdatamonitor As System.Windows.Forms.TextBox
    Friend WithEvents statuslabel As System.Windows.Forms.Label
End Class
