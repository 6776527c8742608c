''' <summary>
''' Shows the licence text shipped beside the program (Licence.txt), read-only, in the help dialog.
''' </summary>
Public Class Licence
    Inherits webdialog

    Public Sub New()
        Text = "Licence"
        OK_Button.Text = "OK"
    End Sub

    Protected Overrides ReadOnly Property shownfile As String
        Get
            Return "Licence.txt"
        End Get
    End Property
End Class
