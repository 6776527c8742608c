''' <summary>
''' These tests cover the serial line: opening and closing the port, beacons heard on the link,
''' beacons sent and the mode choice. Each test starts the program on a fresh store and reads the
''' form through ui.Get. station.Send feeds text to the program, and station.WaitHeard gives back
''' what the program sent.
''' </summary>
Public Class SerialLineTests

    <Fact>
    Public Sub ConnectAndDisconnectOpenThePortAndColourTheStatus()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            ui.Run(Sub() MainForm().ConnectToolStripMenuItem.PerformClick())
            ' Right after connecting the port is open, yet the send button stays disabled.
            Assert.Equal("Connected True False", ui.Get(Function() MainForm().isconnected.Text & " " & MainForm().SerialPort1.IsOpen & " " & MainForm().sendbutton.Enabled))
            Assert.Equal(Color.LightGreen, ui.Get(Function() MainForm().isconnected.BackColor))
            ui.Run(Sub() MainForm().disconnectbutton.PerformClick())
            Assert.Equal("Disconnected False", ui.Get(Function() MainForm().isconnected.Text & " " & MainForm().SerialPort1.IsOpen))
            Assert.Equal(Color.Red, ui.Get(Function() MainForm().isconnected.BackColor))
            ' With the radio unplugged the port does not open, and the program stays disconnected.
            IO.File.Delete(IO.Path.Combine(station.Folder, "COM1"))
            ' COM1 was deleted from the station's folder just above, so connecting fails and every
            ' status is left as it was.
            ui.Run(Sub() MainForm().ConnectToolStripMenuItem.PerformClick())
            Assert.Equal("Disconnected False", ui.Get(Function() MainForm().isconnected.Text & " " & MainForm().SerialPort1.IsOpen))
        End Using
    End Sub

    <Fact>
    Public Sub BeaconHeardOverTheLinkJoinsTheHeardListAndFillsConnectTo()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui)
            ui.Run(Sub() MainForm().connecttoolstrip.PerformClick())
            ' In a beacon the callsign sits between the leading dot and the dash.
            station.Send(".G4XYZ- D*TV on")
            ' The line arrives asynchronously, so the heard list is polled.
            Assert.True(ui.WaitFor(Function() MainForm().heardcallsigns.Items.Contains("G4XYZ")))
            Assert.Contains(".G4XYZ- D*TV on", ui.Get(Function() MainForm().receivewindow.Text))
            ' Choosing a heard callsign copies it into connectto.
            ui.Run(Sub() MainForm().heardcallsigns.SelectedIndex = 0)
            Assert.Equal("G4XYZ", ui.Get(Function() MainForm().connectto.Text))
        End Using
    End Sub

    <Fact>
    Public Sub BeaconButtonSendsTheCallsignOnlyWhenTheBeaconIsOn()
        Using station As New TestStation(), ui As New UiThread()
            ' A zero packet delay keeps the send prompt within the wait below.
            Start(ui, "callsign=G4DEF;packetdelay=0")
            ui.Run(Sub()
                       MainForm().connect()
                       MainForm().beaconbutton.PerformClick()
                   End Sub)
            ' The beacon flag starts off, because Start clears the form's shared fields, so the
            ' button sends nothing in 1500 ms.
            Assert.DoesNotContain("D*TV on", station.WaitHeard("D*TV on", 1500))
            ui.Run(Sub()
                       ' With the flag set directly, the button sends the callsign framed as
                       ' ".G4DEF- D*TV on".
                       dstartvmainform.beacon = True
                       MainForm().beaconbutton.PerformClick()
                   End Sub)
            Assert.Contains(".G4DEF- D*TV on", station.WaitHeard("D*TV on"))
        End Using
    End Sub

    <Fact>
    Public Sub RepeaterFromTheMenuAndBroadcastFromTheToolBarShowInTheStatusStrip()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            ui.Run(Sub() MainForm().RepeaterToolStripMenuItem.PerformClick())
            ' The mode items are exclusive: picking Repeater unchecks Broadcast, and the toolbar's
            ' Broadcast does the reverse.
            Assert.Equal("REPEATER True False", ui.Get(Function() MainForm().modestrip.Text & " " & MainForm().RepeaterToolStripMenuItem.Checked & " " & MainForm().BroadcastToolStripMenuItem.Checked))
            ui.Run(Sub() MainForm().broadcastbutton.PerformClick())
            Assert.Equal("BROADCAST False True", ui.Get(Function() MainForm().modestrip.Text & " " & MainForm().RepeaterToolStripMenuItem.Checked & " " & MainForm().BroadcastToolStripMenuItem.Checked))
        End Using
    End Sub
End Class
