Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class id1initdialog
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
        Me.id1progress = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'id1progress
        '
        Me.id1progress.Location = New System.Drawing.Point(12, 28)
        Me.id1progress.Maximum = 161
        Me.id1progress.Name = "id1progress"
        Me.id1progress.Size = New System.Drawing.Size(411, 23)
        Me.id1progress.TabIndex = 0
        Me.id1progress.UseWaitCursor = True
        '
        'id1initdialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 89)
        Me.ControlBox = False
        Me.Controls.Add(Me.id1progress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "id1initdialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Initialising ID1"
        Me.UseWaitCursor = True
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents id1progress As System.Windows.Forms.ProgressBar

End Class
