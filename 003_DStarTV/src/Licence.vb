''' <summary>
''' Shows the licence text shipped beside the program (Licence.txt), read-only.
''' </summary>
Public Class Licence

    Private Sub Licence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        textbox.Text = My.Computer.FileSystem.ReadAllText(IO.Path.Combine(Application.StartupPath, "Licence.txt")).Replace(vbLf, vbCrLf)
    End Sub
End Class
