''' <summary>
''' The program's help: the FAQ shipped beside the program (FAQ.txt), shown as read-only text.
''' Licence shows its own file in this same dialog.
''' </summary>
Public Class webdialog

    ''' <summary>The text file beside the program that the dialog shows.</summary>
    Protected Overridable ReadOnly Property shownfile As String
        Get
            Return "FAQ.txt"
        End Get
    End Property

    Private Sub webdialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        textbox.Text = My.Computer.FileSystem.ReadAllText(IO.Path.Combine(Application.StartupPath, shownfile)).Replace(vbLf, vbCrLf)
    End Sub
End Class
