''' <summary>
''' A dialog whose OK and Cancel handlers set DialogResult to OK or Cancel and then close the form,
''' so a caller that used ShowDialog gets that result back. The load, timer tick and click handlers
''' have empty bodies and do nothing.
''' </summary>
Public Class splashbox


    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub splashbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Dim delay As Integer
    Private Sub delaytimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub splashrprogressbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles splashrprogressbar.Click

    End Sub
End Class
