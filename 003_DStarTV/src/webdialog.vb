''' <summary>
''' The program's help: the FAQ shipped beside the program (FAQ.txt), shown as read-only text.
''' </summary>
Public Class webdialog

    Private Sub webdialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        textbox.Text = My.Computer.FileSystem.ReadAllText(IO.Path.Combine(Application.StartupPath, "FAQ.txt")).Replace(vbLf, vbCrLf)
    End Sub
End Class
