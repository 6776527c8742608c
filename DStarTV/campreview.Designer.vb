<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class campreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(campreview))
        Me.webcampreviewbox = New System.Windows.Forms.PictureBox()
        CType(Me.webcampreviewbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'webcampreviewbox
        '
        Me.webcampreviewbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.webcampreviewbox.Location = New System.Drawing.Point(0, 0)
        Me.webcampreviewbox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.webcampreviewbox.Name = "webcampreviewbox"
        Me.webcampreviewbox.Size = New System.Drawing.Size(319, 295)
        Me.webcampreviewbox.TabIndex = 0
        Me.webcampreviewbox.TabStop = False
        '
        'campreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(315, 289)
        Me.ControlBox = False
        Me.Controls.Add(Me.webcampreviewbox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "campreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Webcam Preview"
        Me.TopMost = True
        CType(Me.webcampreviewbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents webcampreviewbox As System.Windows.Forms.PictureBox

End Class
