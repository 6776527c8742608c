' Dialog that shows the application's assembly version when it loads and closes with an OK result
' from its OK button.
Imports System.Windows.Forms
Imports System

Public Class about

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A form shown with ShowDialog returns this value to its caller, and Close then dismisses
        ' it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub LabelVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the version label from the running assembly's version, for example 1.2.0.0.
        version.Text = My.Application.Info.Version.ToString()
    End Sub
End Class
