<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class splashbox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(splashbox))
        Me.splashrprogressbar = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'splashrprogressbar
        '
        Me.splashrprogressbar.Location = New System.Drawing.Point(9, 198)
        Me.splashrprogressbar.Maximum = 24
        Me.splashrprogressbar.Name = "splashrprogressbar"
        Me.splashrprogressbar.Size = New System.Drawing.Size(305, 22)
        Me.splashrprogressbar.TabIndex = 1
        Me.splashrprogressbar.UseWaitCursor = True
        '
        'splashbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(319, 232)
        Me.ControlBox = False
        Me.Controls.Add(Me.splashrprogressbar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "splashbox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Initialising..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splashrprogressbar As System.Windows.Forms.ProgressBar

End Class
