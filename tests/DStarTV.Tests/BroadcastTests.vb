''' <summary>
''' Drives the main form on a UiThread against a TestStation, with the test acting as the other
''' station at its end of the link: a sent webcam picture must arrive as one frame, a send without
''' the port must end disconnected, a received frame must be shown, listed and autosaved, and a
''' corrupt or cancelled one and an empty save must be reported.
''' </summary>
Public Class BroadcastTests

    <Fact>
    Public Sub SendGoesOutThroughTheProgressDialogAsOneFrame()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "callsign=G4DEF;packetdelay=0;quality=10")
            ui.Run(Sub()
                       MainForm().connect()
                       MainForm().WebcamToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.Equal("WEBCAM", ui.Get(Function() MainForm().webcam_toolstrip.Text))
            ui.Run(Sub() MainForm().sendbutton.PerformClick())
            Dim frame As String = station.WaitHeard("*eof*", 60000)
            ' The header is 26 characters, the length's digits taking their room from the dash
            ' run: a 4000-character picture pads "DStarTV G4DEF." to 21, adds "4000" to reach 25,
            ' and the backslash is the 26th.
            Dim header As String = frame.Substring(frame.IndexOf("DStarTV"), 26)
            ' The picture text runs from the first backslash heard up to *eof*.
            Dim base64 As String = frame.Substring(frame.IndexOf("\") + 1, frame.IndexOf("*eof*") - frame.IndexOf("\") - 1)
            Assert.Equal(("DStarTV G4DEF.".PadRight(25 - Len(CStr(Len(base64))), "-"c)) & Len(base64) & "\", header)
            Using picture As New Bitmap(New IO.MemoryStream(Convert.FromBase64String(base64)))
                Assert.Equal(240, picture.Width)
            End Using
            ' The send is over once its progress dialog has closed, leaving the main form as the
            ' only open form, and the send button is enabled again.
            Assert.True(ui.WaitFor(Function() MainForm().sendbutton.Enabled And Application.OpenForms.Count = 1))
        End Using
    End Sub

    <Fact>
    Public Sub SendWithTheRadioUnpluggedEndsDisconnected()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "packetdelay=0;quality=10")
            ui.Run(Sub()
                       MainForm().connect()
                       MainForm().WebcamToolStripMenuItem.PerformClick()
                   End Sub)
            ' Deleting the program's COM1 in the station folder takes the port away before the
            ' send.
            IO.File.Delete(IO.Path.Combine(station.Folder, "COM1"))
            ' Begin, not Run, so a message box shown during the send cannot hold up the test; Join
            ' checks that the click returned within 30 seconds.
            Dim sending As Threading.Thread = ui.Begin(Sub() MainForm().sendbutton.PerformClick())
            Assert.True(sending.Join(30000))
            Assert.Equal("Disconnected False", ui.Get(Function() MainForm().isconnected.Text & " " & MainForm().sendbutton.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ReceivedPictureIsShownWithTheSenderAndAutosaved()
        Dim folder As String = TempFolder()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "autosave=True;autosavefolder=" & folder)
            ui.Run(Sub() MainForm().connect())
            station.SendSlowly(BroadcastFrame("G4XYZ", Convert.ToBase64String(Jpeg(Color.Red))))
            Assert.True(ui.WaitFor(Function() MainForm().receivebox.Image IsNot Nothing))
            ' The caption starts with the sender's callsign and carries the current year after it.
            Assert.Matches("^G4XYZ .*" & Now.Year, ui.Get(Function() MainForm().rxcallsignbox.Text))
            Assert.True(ui.Get(Function() MainForm().heardcallsigns.Items.Contains("G4XYZ")))
            ' Single fails unless autosave wrote exactly one file, named by fourteen digits.
            Assert.Matches("^\d{14}\.jpg$", IO.Path.GetFileName(IO.Directory.GetFiles(folder).Single()))
        End Using
    End Sub

    <Fact>
    Public Sub CorruptPictureSaysDataErrorAndCancelRxAborts()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui)
            ui.Run(Sub() MainForm().connect())
            ' Four hundred @ characters are not valid Base64 picture data, which the form must
            ' report as a data error for that sender.
            station.SendSlowly(BroadcastFrame("G4XYZ", New String("@"c, 400)))
            Assert.True(ui.WaitFor(Function() MainForm().rxcallsignbox.Text = "Data error - G4XYZ"), ui.Get(Function() MainForm().rxcallsignbox.Text & "|" & MainForm().receivewindow.Text))
            Dim frame As String = BroadcastFrame("G4XYZ", Convert.ToBase64String(Jpeg(Color.Blue)))
            ' Only the first 300 characters of a good frame are sent, so the reception is still
            ' under way when Cancel Rx is pressed.
            station.SendSlowly(frame.Substring(0, 300))
            Assert.True(ui.WaitFor(Function() MainForm().cancelrxbutton.Enabled))
            ui.Run(Sub() MainForm().cancelrxbutton.PerformClick())
            Assert.Equal("*Abort* False", ui.Get(Function() MainForm().rxcallsignbox.Text & " " & MainForm().cancelrxbutton.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWithNoReceivedPictureSaysSo()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            ui.Run(Sub() MainForm().SaveToolStripButton.PerformClick())
            Assert.True(ui.Said("No received image to save"))
        End Using
    End Sub
End Class
