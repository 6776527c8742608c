Public Class StartTests

    <Fact>
    Public Sub StartProbesTheStationPortAndShowsTheStatusStrip()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            Dim status As String = ui.Get(Function() MainForm().comportstatus.Text & " " & MainForm().baudlabel.Text & " " & MainForm().callsignstatus.Text & " " & MainForm().modestrip.Text & " " & MainForm().isconnected.Text)
            Assert.Equal("COM1 9600 NOCALL BROADCAST Disconnected", status)
        End Using
    End Sub
End Class
