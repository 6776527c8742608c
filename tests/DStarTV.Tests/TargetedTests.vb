Imports System.Text.RegularExpressions

Public Class TargetedTests

    Private Shared Sub StartTargeted(ByVal ui As UiThread, ByVal settings As String)
        ' Start saves the pairs in order, so any key repeated in settings overwrites the default
        ' given here.
        Start(ui, "callsign=SEND;packetdelay=0;quality=10;" & settings)
        ui.Run(Sub()
                   MainForm().TargetedToolStripMenuItem.PerformClick()
                   MainForm().connect()
                   MainForm().WebcamToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub SendFollowsTheReceiversRepliesAndResendsABlockOnErr()
        Using station As New TestStation(), ui As New UiThread()
            StartTargeted(ui, "blocksize=200;retrydelay=3000;retries=3")
            ui.Run(Sub() MainForm().connectto.Text = "RECV")
            ' Begin runs the send on its own thread, so the test can answer while it runs.
            Dim sending As Threading.Thread = ui.Begin(Sub() MainForm().sendbutton.PerformClick())
            Assert.Contains("*RECV.SEND-", station.WaitHeard("*RECV.SEND-"))
            station.ClearHeard()
            station.Send("CONNECT-RECV")
            Assert.Contains("BZ 200.SEND-", station.WaitHeard("BZ 200.SEND-"))
            station.ClearHeard()
            station.Send("BZOK-RECV")
            ' The BC number is the last block index, so the loop below expects that many blocks
            ' plus one.
            Dim count As Match = Regex.Match(station.WaitHeard("-", 5000), "BC (\d+)\.SEND-")
            Assert.True(count.Success)
            station.ClearHeard()
            station.Send("BCOK-RECV")
            Dim picture As String = ""
            Dim errsent As Boolean = False
            For sequence As Integer = 0 To CInt(count.Groups(1).Value)
                ' Each frame is the sequence number, a backslash, exactly 200 characters of block,
                ' a dot, the CRC in uppercase hex and a dash.
                Dim frame As Match = Regex.Match(station.WaitHeard("-"), "^(\d+)\\(.{200})\.([0-9A-F]+)-")
                Assert.True(frame.Success, station.WaitHeard("-", 0))
                Assert.Equal(sequence.ToString(), frame.Groups(1).Value)
                Assert.Equal(Crc(frame.Groups(2).Value), frame.Groups(3).Value)
                station.ClearHeard()
                ' An ERR sent once, after block 0, must bring back exactly the same frame up to
                ' its first dash.
                If sequence = 0 And Not errsent Then
                    errsent = True
                    station.Send("ERR.RECV")
                    Assert.Equal(frame.Value, Regex.Match(station.WaitHeard("-"), "^.*?-").Value)
                    station.ClearHeard()
                End If
                picture &= frame.Groups(2).Value
                station.Send("OK.RECV")
            Next
            Assert.True(sending.Join(30000))
            Assert.True(ui.Get(Function() MainForm().sendbutton.Enabled))
            ' The last block is padded with '*', so that padding is trimmed before decoding.
            Using received As New Bitmap(New IO.MemoryStream(Convert.FromBase64String(picture.TrimEnd("*"c))))
                Assert.Equal(240, received.Height)
            End Using
            ' A transfer that completes sends no quit within 500 ms.
            Assert.DoesNotContain("*quit*", station.WaitHeard("*quit*", 500))
        End Using
    End Sub

    <Fact>
    Public Sub SendWithNoReplyRetriesThenQuitsAndTellsTheUser()
        Using station As New TestStation(), ui As New UiThread()
            ' With two retries the sender sends three connect requests in all (the first plus two)
            ' before it gives up.
            StartTargeted(ui, "retrydelay=300;retries=2")
            ui.Run(Sub() MainForm().connectto.Text = "RECV")
            ' The radio is unplugged while the transfer waits for its first reply: the port, open
            ' already, still sends, but the program cannot open it again afterwards.
            Dim unplug As New Threading.Thread(Sub()
                                                   station.WaitHeard("*RECV.SEND-")
                                                   IO.File.Delete(IO.Path.Combine(station.Folder, "COM1"))
                                               End Sub)
            unplug.Start()
            Dim sending As Threading.Thread = ui.Begin(Sub() MainForm().sendbutton.PerformClick())
            Assert.True(ui.WaitFor(Function() ui.Said("No reply from RECV after 2 retries.")), String.Join("/", ui.Messages) & "#" & station.WaitHeard("", 0))
            Dim heard As String = station.WaitHeard("*quit*SEND")
            Assert.Equal(3, Regex.Matches(heard, "\*RECV\.SEND-").Count)
            ' After giving up the sender sends *quit* followed by its own callsign.
            Assert.EndsWith("*quit*SEND", heard)
            Assert.True(sending.Join(30000))
            ' COM1 is gone, so the port cannot be opened again and the program stays disconnected.
            Assert.Equal("Disconnected False", ui.Get(Function() MainForm().isconnected.Text & " " & MainForm().sendbutton.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub SendWithoutACallsignAsksForOne()
        Using station As New TestStation(), ui As New UiThread()
            ' No extra settings are given and connectto stays empty, so sending asks for a
            ' callsign instead.
            StartTargeted(ui, "")
            ui.Run(Sub() MainForm().sendbutton.PerformClick())
            Assert.True(ui.Said("No callsign to connect to."))
        End Using
    End Sub

    <Fact>
    Public Sub ReceiveAnswersEachFrameChecksBlocksAndShowsThePicture()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "callsign=RECV;packetdelay=0")
            ui.Run(Sub() MainForm().connect())
            station.SendSlowly("*RECV.SEND-")
            Assert.Contains("CONNECT-RECV", station.WaitHeard("CONNECT-RECV"))
            ' A connect request addressed to the program's callsign switches it to Targeted mode.
            Assert.Equal("TARGETED", ui.Get(Function() MainForm().modestrip.Text))
            station.SendSlowly("BZ 100.SEND-")
            Assert.Contains("BZOK-RECV", station.WaitHeard("BZOK-RECV"))
            Dim picture As String = Convert.ToBase64String(Jpeg(Color.Green))
            ' The block count is the length divided by 100, rounded up: 1000 characters give 10
            ' blocks and 1001 give 11.
            Dim blocks As Integer = (picture.Length + 99) \ 100
            ' The count is sent as the last index, blocks - 1, as the sender does.
            station.SendSlowly("BC " & (blocks - 1) & ".SEND-")
            Assert.Contains("BCOK-RECV", station.WaitHeard("BCOK-RECV"))
            For sequence As Integer = 0 To blocks - 1
                ' The last block is padded with '*' to the full 100 characters.
                Dim block As String = Mid(picture, sequence * 100 + 1, 100).PadRight(100, "*"c)
                station.ClearHeard()
                If sequence = 1 Then
                    ' Block 1 is first sent with the wrong checksum 1234. The receiver answers ERR
                    ' and shows the bad value, and the correct block then gets OK.
                    station.SendSlowly(sequence & "\" & block & ".1234-")
                    Assert.Contains("ERR.RECV", station.WaitHeard("ERR.RECV"))
                    Assert.StartsWith("Checksum Error 1234 Expected", ui.Get(Function() MainForm().checksumoklabel.Text))
                    station.ClearHeard()
                End If
                station.SendSlowly(sequence & "\" & block & "." & Crc(block) & "-")
                Assert.Contains("OK.RECV", station.WaitHeard("OK.RECV"))
            Next
            Assert.True(ui.WaitFor(Function() MainForm().receivebox.Image IsNot Nothing))
            ' Once the picture is shown, the mode returns to Broadcast and the sender's callsign
            ' leads the received-callsign box.
            Assert.Equal("BROADCAST", ui.Get(Function() MainForm().modestrip.Text))
            Assert.StartsWith("SEND ", ui.Get(Function() MainForm().rxcallsignbox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub QuitFromTheSenderResetsTheReceiver()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui, "callsign=RECV;packetdelay=0")
            ui.Run(Sub() MainForm().connect())
            station.SendSlowly("*RECV.SEND-")
            station.WaitHeard("CONNECT-RECV")
            ' A quit is *quit* followed by the sender's callsign.
            station.SendSlowly("*quit*SEND")
            Assert.True(ui.WaitFor(Function() MainForm().modestrip.Text = "BROADCAST" And MainForm().rxcallsignbox.Text = "*Abort*"))
            ' The targeted flag, a shared field, is back at 0 after the abort.
            Assert.Equal(0, dstartvmainform.targetflag)
        End Using
    End Sub
End Class
