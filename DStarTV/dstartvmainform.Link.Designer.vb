Partial Class dstartvmainform
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Public WithEvents receivewindow As System.Windows.Forms.TextBox
    Private WithEvents beacontimer As System.Windows.Forms.Timer
    Public WithEvents connectto As System.Windows.Forms.TextBox

#End Region
End Class
