' Holds shared buffers for the main form and tests whether a numbered COM port can be opened by
' briefly opening and closing SerialPort1.
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.IO.Ports
Imports AxDalteDor
Imports AxAVSIconfClientLib


Partial Public Class dstartvmainform
    Inherits System.Windows.Forms.Form

    Public Shared ports(256) As String
    Public Shared rgbValues(300000) As Byte
    Public Shared _extender As New FileDialogExtender.FileDialogExtender

    Public Shared id1k(1000) As Byte
    Private Function IsPortAvailable(ByVal check As Integer) As Boolean

        Try
            SerialPort1.PortName = "COM" & Convert.ToString(check)
            SerialPort1.Open()
            SerialPort1.Close()
            IsPortAvailable = True
        Catch
            IsPortAvailable = False
        End Try

    End Function


End Class
