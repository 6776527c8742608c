' Runs the main form's events. On load it probes the serial ports, restores saved settings through
' GetSetting with built-in fallbacks, and sets up the serial port and the status controls. The
' send button routes by state: ID1 starts a live preview, broadcast mode calls sendimage, and
' targeted mode calls sendimagetotarget. sendimage JPEG-encodes the transmit picture into
' imagestore, closes the port while the modal send dialog runs, then reopens it. Incoming serial
' data is moved to the UI thread and handed to Receivefromcomm or id1datareceived. Shared flags
' such as connected, beacon, rxing, webcamon and ID1 link the beacon timer, webcam, receive-cancel
' and connect paths.
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading
Imports System.Timers
Imports AxDalteDor
Imports System.Windows.Forms.Integration
Imports VU_MeterLibrary
Partial Public Class dstartvmainform
    Inherits System.Windows.Forms.Form

    '========================================================================
    '
    '=  form load procedure
    '
    '========================================================================

    Private Sub dstartvmainform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' a is the COM number being probed, from 1 to 24.
        Dim a As Integer
        ' The splash box is shown before the port scan so its progress bar can advance while each
        ' port is probed.
        splashbox.Show()
        ' The receive timeout timer runs from startup; its Elapsed handler only acts while the
        ' cancel-receive button is enabled.
        rxtimeouttimer.Enabled = True
        ' These defaults stay in force whenever a saved setting below is missing or its stored
        ' text cannot be converted, because several of the Try blocks have empty Catch parts.
        rxing = False
        overlaytext = ""
        overlaytextcheck = False
        overlaytextfont = "Arial"
        overlaytextfontcolour = "Black"
        overlaytextfontstyle = "Regular"
        overlaytextsize = 10
        position = "bottom"
        ID1 = False
        id1control = True
        autotxinhibit = True
        retries = 6
        DisconnectToolStripMenuItem.Checked = True
        tximageloaded = False
        protocoltype = "P1"
        quality = 25
        baudrate = 9600
        handshaking = "none"
        SerialPort1.Handshake = IO.Ports.Handshake.None
        protocolcheckstring = ""
        rxdata = ""
        imageloaded = False
        mode = "broadcast"
        currentmode = mode
        targetflag = 0
        modestrip.Text = UCase(mode)
        position = "bottom"
        connectipaddress = "127.0.0.1"
        beacontime = 3
        ' beacontime is in minutes, so the default of 3 gives 3 * 60 * 1000 = 180000 ms.
        beacontimer.Interval = beacontime * 60 * 1000
        sendbutton.Enabled = False
        portcount = 1
        ' Probes COM1 to COM24 and moves the splash bar one step per port. ports is filled from
        ' index 1, so with COM3 and COM5 free, ports(1) = "COM3", ports(2) = "COM5" and portcount ends at
        ' 3.
        For a = 1 To 24
            splashbox.splashrprogressbar.Increment(1)
            If IsPortAvailable(a) = True Then
                ports(portcount) = "COM" & a
                portcount = portcount + 1
            End If
        Next a
        splashbox.Close()
        ' portcount now holds the number of ports found (3 - 1 = 2 in the example), and ports(1) is the
        ' fallback used further down.
        portcount = portcount - 1
        ' With no free port the form closes and the application exits; Exit Sub stops the rest of
        ' the setup from running against an empty ports list.
        If portcount = 0 Then
            MsgBox("No Com ports!!", MsgBoxStyle.Critical, AcceptButton)
            Close()
            Dispose()
            Application.Exit()
            Exit Sub
        End If


        '------------ initialise settings ------------

        Try
            ' GetSetting returns the default "" when a key is absent. For non-text variables,
            ' converting "" throws, so the Catch supplies the value instead; for example, a
            ' missing beacon key leaves beacon False.
            beacon = GetSetting("DstarTV", "mainsettings", "beacon", "")
        Catch
            beacon = False
        End Try


        ' An empty Catch keeps the value assigned before the Try, so a missing beacontime stays 3
        ' minutes and a missing quality stays 25.
        Try
            beacontime = GetSetting("DstarTV", "mainsettings", "beacontime", "")
        Catch

        End Try


        Try
            quality = GetSetting("DstarTV", "mainsettings", "quality", "")
        Catch

        End Try

        ' baudrate is set to 9600 again just before the read, so a failed conversion leaves 9600
        ' in place.
        baudrate = 9600
        Try
            baudrate = GetSetting("DstarTV", "mainsettings", "baudrate", "")
        Catch

        End Try

        Try
            handshaking = GetSetting("DstarTV", "mainsettings", "handshaking", "")
        Catch

        End Try
        ' handshaking is text, so a missing key comes back as "" without an exception and has to
        ' be replaced here.
        If handshaking = "" Then
            handshaking = "none"
        End If


        Try
            bimage = GetSetting("DstarTV", "mainsettings", "beaconimage", "")
        Catch
            bimage = False
        End Try


        Try
            timeout = GetSetting("DstarTV", "mainsettings", "timeout", "")
        Catch
            timeout = 99
        End Try

        Try
            packetdelay = GetSetting("DstarTV", "mainsettings", "packetdelay", "")
        Catch
            packetdelay = 20
        End Try


        Try
            blocksize = GetSetting("DstarTV", "mainsettings", "blocksize", "")
        Catch
            blocksize = 256
        End Try

        ' portnumber receives the digits that follow "COM" in the chosen port name.
        Dim portnumber As String
        Try
            liveport = GetSetting("DStarTV", "mainsettings", "comms", "")
        Catch ex As Exception
            liveport = ""
        End Try

        Try
            callsign = GetSetting("DStarTV", "mainsettings", "callsign", "")
        Catch ex As Exception
            callsign = ""
        End Try

        Try
            retrydelay = GetSetting("DStarTV", "mainsettings", "retrydelay", "")
        Catch ex As Exception
            retrydelay = 2500
        End Try

        Try
            retries = GetSetting("DStarTV", "mainsettings", "retries", "")
        Catch ex As Exception
            retries = 6
        End Try


        Try
            autosave = GetSetting("DStarTV", "mainsettings", "autosave", "")
        Catch ex As Exception
            autosave = False
        End Try

        Try
            overlaytext = GetSetting("DStarTV", "mainsettings", "overlaytext", "")
        Catch ex As Exception
            overlaytext = ""
        End Try

        Try
            overlaytextcheck = GetSetting("DStarTV", "mainsettings", "overlaytextcheck", "")
        Catch ex As Exception
            overlaytextcheck = False
        End Try

        Try
            overlaytextfont = GetSetting("DStarTV", "mainsettings", "overlaytextfont", "")
        Catch ex As Exception
            overlaytextfont = "Arial"
        End Try
        If overlaytextfont = "" Then
            overlaytextfont = "Arial"
        End If

        Try
            overlaytextfontstyle = GetSetting("DStarTV", "mainsettings", "overlaytextfontstyle", "")
        Catch ex As Exception
            overlaytextfontstyle = "Regular"
        End Try
        If overlaytextfontstyle = "" Then
            overlaytextfontstyle = "Regular"
        End If

        Try
            overlaytextfontcolour = GetSetting("DStarTV", "mainsettings", "overlaytextfontcolour", "")
        Catch ex As Exception
            overlaytextfontcolour = "Black"
        End Try
        If overlaytextfontcolour = "" Then
            overlaytextfontcolour = "Black"
        End If

        Try
            overlaytextsize = GetSetting("DStarTV", "mainsettings", "overlaytextsize", "")
        Catch ex As Exception
            overlaytextsize = 10
        End Try

        Try
            position = GetSetting("DStarTV", "mainsettings", "position", "")
        Catch ex As Exception
            position = "bottom"
        End Try

        If position = "" Then
            position = "bottom"
        End If

        Try
            connectipaddress = GetSetting("DStarTV", "mainsettings", "connectipaddress", "")
        Catch ex As Exception
            connectipaddress = "127.0.0.1"
        End Try

        If connectipaddress = "" Then
            connectipaddress = "127.0.0.1"
        End If

        Try
            autosavefolder = GetSetting("DStarTV", "mainsettings", "autosavefolder", "")
        Catch ex As Exception
            autosavefolder = My.Computer.FileSystem.SpecialDirectories.MyPictures
        End Try

        If autosavefolder = "" Then
            autosavefolder = My.Computer.FileSystem.SpecialDirectories.MyPictures
        End If

        ' Only "none" and "xonxoff" are mapped; any other stored text leaves the Handshake as
        ' None, set earlier in this procedure.
        If handshaking = "none" Then
            SerialPort1.Handshake = IO.Ports.Handshake.None
        End If

        If handshaking = "xonxoff" Then
            SerialPort1.Handshake = IO.Ports.Handshake.XOnXOff
        End If

        ' These settings come from the ID1 section; on failure id1control and autotxinhibit keep
        ' their startup value of True.
        Try
            id1control = GetSetting("DStarTV", "ID1", "id1control", "")
        Catch ex As Exception

        End Try

        Try
            autotxinhibit = GetSetting("DStarTV", "ID1", "autotxinhibit", "")
        Catch ex As Exception

        End Try

        If autosave = True Then
            autosavelabel.Text = "AUTOSAVE"
        End If


        ' With no saved port, the first port found by the scan is used.
        If liveport = "" Then
            liveport = ports(1)
        End If

        ' Mid from character 4 strips "COM", so "COM12" gives "12", and Val turns that into 12 for
        ' the availability check.
        portnumber = Mid(liveport, 4)

        ' A saved port that is no longer free triggers a warning and falls back to the first port
        ' found by the scan.
        If IsPortAvailable(Val(portnumber)) = False Then
            MsgBox("Warning : Default COM port changed", MsgBoxStyle.Critical)
            liveport = ports(1)
        End If


        '=================================================

        If callsign = "" Then
            callsign = "NOCALL"
        End If

        ' The overlay text falls back to the callsign, so with nothing saved at all it becomes
        ' "NOCALL".
        If overlaytext = "" Then
            overlaytext = callsign
        End If


        callsignstatus.Text = callsign
        SerialPort1.PortName = liveport
        comportstatus.Text = liveport

        SerialPort1.BaudRate = baudrate
        DStarTVStubs.SerialEvents.Attach(SerialPort1)
        ' The program always starts disconnected, and the send button stays off until a connection
        ' is made.
        connected = False
        sendbutton.Enabled = False
        If connected = True Then
            isconnected.Text = "Connected"
            isconnected.BackColor = Color.LightGreen
            isconnected.ForeColor = Color.Black
        Else
            isconnected.Text = "Disconnected"
            isconnected.BackColor = Color.Red
            isconnected.ForeColor = Color.White
        End If
        baudlabel.Text = baudrate
        ' oldbaud records the baud rate that was applied at startup.
        oldbaud = baudrate

        options.initvideo()

        ToolStrip1.Visible = True
        ToolbarToolStripMenuItem.Checked = True
        ' If the toolbar key is missing, the conversion fails and both the toolbar and its menu
        ' tick stay at the True values set just above.
        Try
            ToolStrip1.Visible = GetSetting("DstarTV", "mainsettings", "toolbar", "")
            ToolbarToolStripMenuItem.Checked = GetSetting("DstarTV", "mainsettings", "toolbar", "")
        Catch

        End Try


    End Sub

    '=================================================================================================================


    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub


    '========================================================================

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Opens the options handling kept in optionsrun.
        optionsrun()
    End Sub

    Private Sub tximage_ChangeUICues(ByVal sender As System.Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles tximage.ChangeUICues

    End Sub

    Private Sub tximage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tximage.Click

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        quit()
    End Sub

    Private Sub comportstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comportstatus.Click

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        about.ShowDialog()
    End Sub

    Private Sub fileprogress_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles fileprogress.ItemClicked

    End Sub

    ''' <summary>
    ''' Encodes the picture in tximage as a JPEG and stores the bytes in imagestore, with their
    ''' count in imagesize. It closes the serial port and shows the modal send progress dialog.
    ''' Afterwards it reopens the port if it had been connected, restarts the webcam if it was
    ''' running, and re-enables the beacon.
    ''' </summary>
    Public Sub sendimage()
        Dim scan As IO.MemoryStream = New IO.MemoryStream()
        ' GetEncoder returns Nothing if no codec matches the JPEG format.
        Dim encoder As Imaging.ImageCodecInfo = GetEncoder(Imaging.ImageFormat.Jpeg)   ' Let's grab the Jpeg compression engine
        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality  ' This is the one I need for quality
        Dim myEncoderParameters As New Imaging.EncoderParameters(1) ' Only need one parameter because jpeg compression only has one quality perameter
        ' quality comes from the saved settings, with a default of 25, on the JPEG 0 to 100
        ' quality scale.
        Dim myEncoderParameter As New Imaging.EncoderParameter(myEncoder, quality) ' Use the quality value to set the compression amount in the parameter
        myEncoderParameters.Param(0) = myEncoderParameter  ' might want to note myEncoderParameters.Param(i) is extendable so can do more.  
        disablebeacon()

        ' A minimized form is restored before the send starts.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If



        Dim timagetmp As Drawing.Bitmap = tximage.Image
        Dim wcamim As System.Drawing.Bitmap = Nothing
        If webcamon Then
            ' When the webcam is live, a 240 by 240 frame is copied from the picture box and the
            ' camera is closed; webcamstart reopens it after the send.
            timagetmp = mycam.copyFrame(tximage, New RectangleF(0, 0, 240, 240))
            wcamim = timagetmp
            mycam.closeCam()
        End If


        originalimage = timagetmp
        overlaydraw()

        ' If the picture box is still empty after overlaydraw while the webcam was live, the
        ' captured frame is put back so there is an image to encode.
        If tximage.Image Is Nothing And webcamon Then
            tximage.Image = wcamim
        End If

        ' The encoded bitmap is whatever tximage shows at this point, after overlaydraw has run.
        Dim bitm As Drawing.Bitmap = tximage.Image
        sendbutton.Enabled = False


        bitm.Save(scan, encoder, myEncoderParameters)     'Saves the 24 bit image to a memory stream via JPG (8bit) compression
        scan.Seek(0, SeekOrigin.Begin)                    ' reset the stream read to start
        '-------------------------------------------------------------------------
        Dim bArr(scan.Length) As Byte
        imagesize = scan.Length                     ' Read the size of the image from the length of the stream
        scan.Read(bArr, 0, imagesize)        ' writes the image to a byte array The memory stream already contains the image
        scan.Seek(0, SeekOrigin.Begin)                    ' the read left the stream at its end, where no image can be read
        realimage = Bitmap.FromStream(scan)

        ' imagestore keeps the JPEG bytes in a field after this method returns, alongside
        ' imagesize.
        imagestore = bArr


        '-------------------------------------------------------------------------
        alreadyconnected = connected

        ' The connection state is recorded in alreadyconnected before the port is closed, so the
        ' loop below knows whether to reopen it.
        Try
            SerialPort1.Close()
        Catch ex As Exception

        End Try

        ' ShowDialog is modal, so the cleanup below only runs once the send dialog has closed.
        sendprogressdialog.ShowDialog()

        scan.Dispose()

        Dim success As Boolean = False

        ' The port is reopened only if it was connected before the send. A port that will not
        ' open (unplugged or held elsewhere) leaves the program disconnected.
        While success = False And alreadyconnected
            Try
                SerialPort1.Open()
                success = True
            Catch ex As Exception
                alreadyconnected = False
                ' Setting alreadyconnected to False ends the retry loop after a single failed
                ' open, and disconnect updates the program's state.
                disconnect()
            End Try
        End While

        realimage.Dispose()

        ' The camera was closed during capture, so it is restarted here if the webcam was in use.
        If webcamon Then
            webcamstart()
        End If
        realimage = Nothing
        success = False
        ' The send button is only re-enabled if the program is still connected after the reopen
        ' attempt.
        sendbutton.Enabled = connected
        ' enablebeacon also checks connected, so a failed reopen leaves the beacon timer stopped.
        If beacon = True Then
            enablebeacon()
        End If

    End Sub

    ''' <summary>
    ''' In ID1 mode the button starts the live video preview instead of an image send. Otherwise the
    ''' mode decides between a broadcast send and a targeted send, each wrapped in disablebeacon and
    ''' enablebeacon.
    ''' </summary>
    Private Sub sendbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendbutton.Click
        If ID1 = True Then
            startpreview()
        End If

        If ID1 = False Then
            If mode = "broadcast" Then
                disablebeacon()
                sendimage()
                enablebeacon()

            End If

            If mode = "targeted" Then
                disablebeacon()
                ' A targeted send needs a callsign in connectto; without one a message is shown,
                ' no image is sent, and the beacon is still re-enabled below.
                If connectto.Text = "" Then
                    MsgBox("No callsign to connect to." & Chr(10) & Chr(13) & "Please enter or select a callsign" & Chr(10) & Chr(13) & "from the heard list", MsgBoxStyle.Exclamation, "Sending Image")
                Else
                    sendimagetotarget()
                End If
                enablebeacon()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts the video preview only when a device and a video size have been chosen on the options
    ''' form. When Preview reports success, it locks the device and codec controls, disables
    ''' sending, brings the stop-streaming button forward, and calls settxinhibitoff and optionsoff.
    ''' Any exception is shown to the user in a message box.
    ''' </summary>
    Private Sub startpreview()
        Dim b As Boolean = False

        Try


            If options.cbDevices.SelectedIndex = -1 Then
                ShowError("Select a video device!")
                Exit Sub
            ElseIf options.cbVideoSizes.SelectedIndex = -1 Then
                ShowError("Select a video size!")
                Exit Sub
            End If

            ' b stays False unless Preview returns True, so a failed start leaves every control as
            ' it was.
            b = Preview(True)

            If b = True Then
                options.cbDevices.Enabled = False
                options.cbVideoSizes.Enabled = False
                options.cbAudioInputDevices.Enabled = False
                options.cbAudioOutputDevices.Enabled = False
                options.btnSelectAudioCodec.Enabled = False
                sendbutton.Enabled = False
                stopstreaming.Enabled = True
                stopstreaming.Visible = True
                stopstreaming.BringToFront()
                settxinhibitoff()
                optionsoff()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        connect()
    End Sub

    Private Sub ConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionToolStripMenuItem.Click

    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        disconnect()
    End Sub

    Private Sub receivewindow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' DataReceived is raised on a secondary thread, not the UI thread, so the handling, which
        ' updates the controls, is passed to the UI thread.
        If InvokeRequired Then
            BeginInvoke(New SerialDataReceivedEventHandler(AddressOf SerialPort1_DataReceived), sender, e)
            Exit Sub
        End If
        ' In ID1 mode, incoming data is passed on only when id1control is set; otherwise it is not
        ' handled here.
        If ID1 = False Then
            Receivefromcomm()
        Else
            If id1control = True Then
                id1datareceived()
            End If
        End If

    End Sub

    Private Sub beaconbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beaconbutton.Click
        Sendbeacon()
    End Sub

    ''' <summary>
    ''' Clears the beacon button colour; stopping the timer makes this happen once each time the
    ''' timer is started.
    ''' </summary>
    Private Sub colourtimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colourtimer.Tick
        beaconbutton.BackColor = Color.Empty
        colourtimer.Stop()
    End Sub


    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        loadimage()
    End Sub

    ''' <summary>
    ''' Each window message goes to the base form first and then to _extender.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        _extender.WndProc(m)
    End Sub


    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Walks the installed codec list and returns the first entry whose FormatID equals the
    ''' format's Guid, or Nothing when no entry matches.
    ''' </summary>
    Private Function GetEncoder(ByVal format As Imaging.ImageFormat) As Imaging.ImageCodecInfo
        'This enumerator is for finding out what codec (compression system) is used for a particular image format.

        Dim codecs As Imaging.ImageCodecInfo() = Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

    Private Sub ToolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsToolStripMenuItem.Click

    End Sub

    Private Sub WebcamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebcamToolStripMenuItem.Click
        loadwebcam()
    End Sub

    ''' <summary>
    ''' Starts the camera at 30 frames per second, giving it the picture box's window handle. It
    ''' marks both image flags as loaded and clears tximage.Image. Sending is allowed only while
    ''' connected.
    ''' </summary>
    Public Sub webcamstart()
        mycam.setFrameRate(30)
        mycam.initCam(tximage.Handle.ToInt32)

        ' The menu tick is cleared only when the webcam was not already running before this call.
        If webcamon = False Then
            WebcamToolStripMenuItem.Checked = False
        End If
        webcamon = True
        tximageloaded = True
        tximage.Image = Nothing
        webcam_toolstrip.Text = "WEBCAM"
        imageloaded = True

        If connected = True Then
            sendbutton.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reverses webcamstart: it closes the camera, clears the image flags and the picture, and
    ''' disables sending, since no image is left to send.
    ''' </summary>
    Public Sub webcamstop()
        mycam.closeCam()
        webcamon = False
        tximageloaded = False
        imageloaded = False
        tximage.Image = Nothing
        webcam_toolstrip.Text = ""
        sendbutton.Enabled = False
    End Sub

    Private Sub txlabel_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txlabel.HandleCreated
    End Sub

    Private Sub isconnected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles isconnected.Click

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
    End Sub

    Private Sub BroadcastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BroadcastToolStripMenuItem.Click
        setbroadcast()
    End Sub


    ''' <summary>
    ''' A Nothing array throws ArgumentNullException; any other array, even an empty one, is encoded
    ''' by Convert.
    ''' </summary>
    Public Function ToBase64(ByVal data() As Byte) As String
        If data Is Nothing Then Throw New ArgumentNullException("data")
        Return Convert.ToBase64String(data)
    End Function

    ''' <summary>
    ''' Besides the null check, Convert.FromBase64String throws FormatException when the text is not
    ''' valid Base64.
    ''' </summary>
    Public Function FromBase64(ByVal base64 As String) As Byte()
        If base64 Is Nothing Then Throw New ArgumentNullException("base64")
        Return Convert.FromBase64String(base64)
    End Function

    'This function converts the incoming array (image bytes) into an image & stream
    Public Function NewBitmapimage(ByVal imagestring As Array) As Bitmap
        ' imagestring must hold the raw bytes of an encoded image such as the received JPEG. A
        ' bitmap read from a stream needs that stream open for as long as it is used, so a copy
        ' is returned.
        Dim stream As New IO.MemoryStream(imagestring)
        ' The Using block disposes the bitmap that was read from the stream once it has been
        ' copied into the returned bitmap.
        Using streamimage As New Bitmap(stream)
            NewBitmapimage = New Bitmap(streamimage)
        End Using
        stream.Close()
        stream = Nothing
    End Function


    Private Sub ElementHost1_ChildChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.Integration.ChildChangedEventArgs)

    End Sub

    ''' <summary>
    ''' The same button cancels a receive in normal mode and calls id1connect in ID1 mode.
    ''' </summary>
    Private Sub cancelrxbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelrxbutton.Click
        If ID1 = False Then
            cancelreceive()
        Else
            id1connect()
        End If

    End Sub

    ''' <summary>
    ''' Resets every piece of receive state: the protocol buffer, received data, counters and
    ''' progress display. Clearing rxing lets beacontimer_Tick send beacons again, and enablebeacon
    ''' restarts the timer if the beacon is enabled and the program is connected.
    ''' </summary>
    Public Sub cancelreceive()
        protocolcheckstring = ""
        rxdata = ""
        validdata = 0
        strcount = 0
        rxdata = ""
        rxcallsignbox.Text = "*Abort*"
        cancelrxbutton.Enabled = False
        enablebeacon()
        rxing = False

        rxprogress.Value = 0
        blockcounterbox.Text = ""
        checksumoklabel.Text = ""
    End Sub

    Private Sub rxtimeouttimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The cancel button is enabled only during a receive, so an idle timeout changes nothing
        ' except stopping the timer.
        If cancelrxbutton.Enabled = True Then
            cancelreceive()
            rxcallsignbox.Text = "Timeout"
        End If
        rxtimeouttimer.Stop()
    End Sub

    ''' <summary>
    ''' This does nothing when beacons are turned off, so the timer and button are only touched when
    ''' beacon is True.
    ''' </summary>
    Public Sub disablebeacon()
        If beacon = True Then
            beacontimer.Stop()
            beaconbutton.Enabled = False

        End If
    End Sub
    Public Sub enablebeacon()


        ' Both beacon and connected must be True. The interval is recomputed from the current
        ' beacontime, so 5 minutes gives 300000 ms, and Start begins a fresh countdown.
        If beacon = True And connected = True Then
            beacontimer.Enabled = True
            beacontimer.Interval = beacontime * 60 * 1000
            beacontimer.Start()
            beaconbutton.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' This is the handler wired to the receive timeout timer. Stopping it after one firing means a
    ''' timeout is reported once per start.
    ''' </summary>
    Private Sub rxtimeouttimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles rxtimeouttimer.Elapsed
        If cancelrxbutton.Enabled = True Then
            cancelreceive()
            rxcallsignbox.Text = "Timeout"
        End If
        rxtimeouttimer.Stop()

    End Sub

    Private Sub isconnected_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles isconnected.DoubleClick
        ' Double-clicking the status label toggles the connection; in ID1 mode it does nothing.
        If ID1 = True Then

        Else
            If connected = True Then
                disconnect()
            Else
                connect()

            End If
        End If


    End Sub

    Private Sub beacontimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beacontimer.Tick
        ' Beacons are skipped while a receive is in progress, so a transmission never cuts into
        ' incoming data.
        If rxing = False Then
            Sendbeacon()
        End If

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub heardcallsigns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heardcallsigns.SelectedIndexChanged
        ' Copying the selected heard callsign into connectto supplies the target that a targeted
        ' send checks for.
        connectto.Text = heardcallsigns.SelectedItem
    End Sub

    Private Sub TargetedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TargetedToolStripMenuItem.Click
        settargeted()

    End Sub

    Private Sub RepeaterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepeaterToolStripMenuItem.Click
        setrepeater()
    End Sub


End Class
