''' <summary>
''' Tests for ID-1 video mode in the main and options forms, run on a UiThread beside a TestStation:
''' device lists, error messages, an accepted call with capture and remote hang-up, and recording.
''' StartVideo is the shared setup; each test applies settings first and then drives buttons through
''' ui.Run. One test skips the forms and joins the server and client COM objects directly through
''' their event providers. Captures and recordings go to a fresh TempFolder, so the folder holds
''' only that test's output and the file names can be checked against a pattern.
''' </summary>
Public Class VideoTests

    ''' <summary>ID-1 video with the radio control off, a camera and size chosen in Options.</summary>
    Friend Shared Sub StartVideo(ByVal ui As UiThread, ByVal autoconnect As Boolean, ByVal settings As String)
        Start(ui, settings)
        ui.Run(Sub()
                   ' Cleared before the menu click, so the switch to ID-1 video already sees the
                   ' radio control off.
                   dstartvmainform.id1control = False
                   OptionsForm().autoconnect.Checked = autoconnect
                   MainForm().ID1VideoToolStripMenuItem.PerformClick()
                   ' Index 0 picks the first camera and size, so later sendbutton clicks have a
                   ' device to stream from.
                   OptionsForm().cbDevices.SelectedIndex = 0
                   OptionsForm().cbVideoSizes.SelectedIndex = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsListTheStandInDevices()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            ' The first entry of each device list and the codec count are joined with "|", so one
            ' assertion checks all four values.
            Assert.Equal("Stand-in camera|Stand-in microphone|Stand-in speaker|2", ui.Get(Function() OptionsForm().cbDevices.Items(0) & "|" & OptionsForm().cbAudioInputDevices.Items(0) & "|" & OptionsForm().cbAudioOutputDevices.Items(0) & "|" & OptionsForm().cbRecCodec.Items.Count))
        End Using
    End Sub

    <Fact>
    Public Sub ControlEventsReachHandlersAddedThroughTheEventInterfaces()
        ' As the runtime joins a handler to a control's events: through the provider that the
        ' event interface names, made on the control object.
        Dim provider As Func(Of Type, Object, Object) = Function(events, control) Activator.CreateInstance(CType(events.GetCustomAttributes(GetType(Runtime.InteropServices.ComEventInterfaceAttribute), False).Single(), Runtime.InteropServices.ComEventInterfaceAttribute).EventProvider, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic, Nothing, {control}, Nothing)
        Dim server As DalteDor.IAVSIconfServer = CreateObject("DalteDor.AVSIconfServer")
        Dim client As AVSIconfClientLib.IAVSIconfClient = CreateObject("AVSIconfClientLib.AVSIconfClient")
        Dim serverevents As DalteDor.IAVSIconfServerEvents_Event = provider(GetType(DalteDor.IAVSIconfServerEvents_Event), server)
        Dim clientevents As AVSIconfClientLib.IAVSIconfClientEvents_Event = provider(GetType(AVSIconfClientLib.IAVSIconfClientEvents_Event), client)
        Dim connectedto As String = Nothing
        ' Each authorization request is accepted at once by returning its handle with an empty
        ' string, so the call goes ahead without a prompt.
        AddHandler serverevents.OnAuthorizationRequestReceived, Sub(ip, port, data, callback, handle, callbackport, callbackaudioport) server.avsAcceptRequest(handle, "")
        AddHandler clientevents.OnClientConnect, Sub(address) connectedto = address
        ' The client below calls port 9987, the port the preview is started on here.
        server.avsStartCamPreview(0, True, 9987)
        Try
            client.avsClientCall("127.0.0.1", 9987, 9988, "G4ABC", 0, 0, "0", "n", "0", "0")
            ' OnClientConnect arrives asynchronously, so this polls every 50 ms for up to 10
            ' seconds; if the event never fires, connectedto stays Nothing and the Equal fails.
            Dim waituntil As Date = DateTime.Now.AddSeconds(10)
            Do While connectedto Is Nothing And DateTime.Now < waituntil
                Threading.Thread.Sleep(50)
            Loop
            Assert.Equal("127.0.0.1", connectedto)
        Finally
            ' Runs even when the assertion fails, so neither the call nor the preview is left
            ' running.
            client.avsClientDisconnect()
            server.avsStopCamPreview()
        End Try
    End Sub

    <Fact>
    Public Sub StreamWithoutADeviceOrABadAddressSaysSo()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            ui.Run(Sub()
                       dstartvmainform.id1control = False
                       MainForm().ID1VideoToolStripMenuItem.PerformClick()
                       ' With no device selected, sendbutton must give "Select a video device!";
                       ' "300.1.1" has only three parts and one over 255, so placing the call must
                       ' give "IP Address is invalid.".
                       OptionsForm().cbDevices.SelectedIndex = -1
                       MainForm().sendbutton.PerformClick()
                       MainForm().ip.Text = "300.1.1"
                       MainForm().cancelrxbutton.PerformClick()
                   End Sub)
            Assert.True(ui.Said("Select a video device!"), String.Join("/", ui.Messages))
            ' The failure text adds the button's state and ID1 to the shown messages, to help tell
            ' why the call was not refused.
            Assert.True(ui.Said("IP Address is invalid."), String.Join("/", ui.Messages) & ui.Get(Function() MainForm().cancelrxbutton.Enabled & MainForm().cancelrxbutton.Text & dstartvmainform.ID1))
        End Using
    End Sub

    <Fact>
    Public Sub IncomingCallIsAcceptedAndARemoteHangUpPutsTheButtonsBack()
        Dim folder As String = TempFolder()
        Using station As New TestStation(False), ui As New UiThread()
            StartVideo(ui, True, "autosavefolder=" & folder)
            ' stopstreaming becomes visible once streaming has started, which the next line
            ' checks.
            ui.Run(Sub() MainForm().sendbutton.PerformClick())
            Assert.True(ui.Get(Function() MainForm().stopstreaming.Visible))
            ui.Run(Sub()
                       ' The call goes to the local machine, and autoconnect is on, so this test's
                       ' own streaming side takes the call.
                       MainForm().ip.Text = "127.0.0.1"
                       MainForm().cancelrxbutton.PerformClick()
                   End Sub)
            ' Both the client connection and the disconnect button must be true before capture is
            ' tried.
            Assert.True(ui.WaitFor(Function() MainForm().rxvideo.avsClientIsClientConnected() And MainForm().id1disconnect.Visible), String.Join("/", ui.Messages) & ui.Get(Function() MainForm().rxvideo.avsClientIsClientConnected() & " " & MainForm().id1disconnect.Visible))
            ui.Run(Sub() MainForm().capturebutton.PerformClick())
            Assert.True(ui.WaitFor(Function() IO.Directory.GetFiles(folder).Length = 1), "capture " & ui.Get(Function() MainForm().capturebutton.Enabled & dstartvmainform.autosavefolder))
            ' The saved picture's name must be exactly fourteen digits followed by .jpg.
            Assert.Matches("^\d{14}\.jpg$", IO.Path.GetFileName(IO.Directory.GetFiles(folder)(0)))
            ' The sending side drops client 0, which acts as the remote end hanging up.
            ui.Run(Sub() MainForm().txvideo.avsDisconnectClient(0, True))
            Assert.True(ui.WaitFor(Function() Not MainForm().id1disconnect.Visible And Not MainForm().record.Enabled And MainForm().cancelrxbutton.Enabled), "hangup " & ui.Get(Function() MainForm().id1disconnect.Visible & " " & MainForm().record.Enabled & " " & MainForm().cancelrxbutton.Enabled & MainForm().rxvideo.avsClientIsClientConnected()))
        End Using
    End Sub

    <Fact>
    Public Sub RecordNeedsACodecThenRecordsIntoTheAutosaveFolder()
        Dim folder As String = TempFolder()
        Using station As New TestStation(False), ui As New UiThread()
            StartVideo(ui, True, "autosavefolder=" & folder)
            ui.Run(Sub()
                       OptionsForm().cbRecCodec.SelectedIndex = -1
                       ' Record is enabled by hand because no call is up; with no codec chosen,
                       ' the click must only show the prompt.
                       MainForm().record.Enabled = True
                       MainForm().record.PerformClick()
                   End Sub)
            Assert.True(ui.Said("Please select a recording codec"))
            ui.Run(Sub()
                       OptionsForm().cbRecCodec.SelectedIndex = 0
                       MainForm().record.PerformClick()
                   End Sub)
            ' Single fails unless exactly one file exists, so the first click must have written
            ' nothing.
            Assert.Matches("^\d{14}\.avi$", IO.Path.GetFileName(IO.Directory.GetFiles(folder).Single()))
            Assert.True(ui.Get(Function() MainForm().stoprecord.Enabled And Not MainForm().record.Enabled))
        End Using
    End Sub
End Class
