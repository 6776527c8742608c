''' <summary>The beacon and receive timeouts count in minutes, so each of these runs for one.</summary>
Public Class TimerTests

    <Fact>
    Public Sub BeaconTimerSendsThePictureAfterTheBeaconTimeWhenBeaconImageIsOn()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "callsign=G4BCN;packetdelay=0;quality=10;beacon=True;beacontime=1;beaconimage=True")
            ui.Run(Sub()
                       MainForm().connect()
                       MainForm().WebcamToolStripMenuItem.PerformClick()
                   End Sub)
            ' Nothing may reach the far station in the first 50 seconds: the picture goes out only
            ' after the one-minute beacon time, not at connect.
            Assert.DoesNotContain("DStarTV", station.WaitHeard("DStarTV", 50000))
            Dim heard As String = station.WaitHeard("*eof*", 40000)
            Assert.Contains("DStarTV G4BCN.", heard)
            Assert.Contains("*eof*", heard)
        End Using
    End Sub

    <Fact>
    Public Sub ReceiveThatStopsForTheTimeoutEndsWithTimeout()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "timeout=1")
            ui.Run(Sub() MainForm().connect())
            ' Only the first 300 characters of the frame are sent, so the receive never sees *eof*
            ' and can end only by the timeout.
            station.SendSlowly(BroadcastFrame("G4XYZ", Convert.ToBase64String(Jpeg(Color.Blue))).Substring(0, 300))
            ' At 45 seconds the one-minute timeout has not yet passed, so the receive must still
            ' be running.
            Threading.Thread.Sleep(45000)
            Assert.True(ui.Get(Function() MainForm().cancelrxbutton.Enabled))
            ' Up to 30 more seconds carries the wait past the minute.
            Assert.True(ui.WaitFor(Function() MainForm().rxcallsignbox.Text = "Timeout", 30000))
            Assert.False(ui.Get(Function() MainForm().cancelrxbutton.Enabled))
        End Using
    End Sub
End Class
