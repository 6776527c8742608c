' Sends a still picture, switches the form between broadcast, targeted, repeater and ID-1 video
' modes, and loads, overlays and saves pictures, with small serial port and checksum helpers. A
' picture from a file or the webcam is kept untouched in originalimage; overlaydraw draws text on
' a copy of it into tximage, and sendimagetotarget encodes whatever tximage shows as JPEG into
' imagestore before running the targetsend dialog. SerialPort1, mode, baudrate, oldbaud and the
' ID1 flag are shared by all the mode routines. The port is closed around the modal dialogs and
' reopened afterwards. setupid1 must capture oldbaud before it replaces baudrate, because
' disableid1 restores the rate from it.
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Imaging

Partial Public Class dstartvmainform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Encodes the displayed picture and hands it to targetsend. Afterwards it reopens the port if
    ''' it was connected before, restarts the webcam, clears realimage and turns the beacon back on
    ''' only when beacon is set.
    ''' </summary>
    Private Sub sendimagetotarget()
        Dim buffer() As Byte
        Dim done As Boolean
        Dim memstream As New System.IO.MemoryStream
        Dim myImageCodecInfo As Imaging.ImageCodecInfo
        Dim myEncoder As System.Drawing.Imaging.Encoder
        Dim myEncoderParameter As EncoderParameter
        Dim myEncoderParameters As EncoderParameters
        Dim senbmp As Bitmap
        Dim cambmp As Bitmap
        ' GetEncoder supplies the JPEG codec, which is given one Quality parameter taken from the
        ' quality field.
        myImageCodecInfo = GetEncoder(ImageFormat.Jpeg)
        myEncoder = System.Drawing.Imaging.Encoder.Quality
        myEncoderParameters = New EncoderParameters(1)
        myEncoderParameter = New EncoderParameter(myEncoder, quality)
        myEncoderParameters.Param(0) = myEncoderParameter
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        senbmp = tximage.Image
        cambmp = Nothing
        ' With the webcam on, a 240 by 240 frame replaces the displayed picture and the camera is
        ' closed for the duration of the send. The frame is kept in cambmp so it can still be
        ' shown if no overlay was drawn.
        If webcamon Then
            senbmp = mycam.copyFrame(tximage, New RectangleF(0, 0, 240, 240))
            cambmp = senbmp
            mycam.closeCam()
        End If
        '**store the original image for adding text overlays on without losing data**
        originalimage = senbmp
        overlaydraw()
        ' overlaydraw sets tximage only when overlay text is on, so the camera frame is put on
        ' display here to make sure it is what gets encoded.
        If tximage.Image Is Nothing And webcamon Then
            tximage.Image = cambmp
        End If
        ' The picture encoded is whatever is now on display: the overlaid copy, the camera frame
        ' or the loaded file.
        senbmp = tximage.Image
        sendbutton.Enabled = False
        senbmp.Save(memstream, myImageCodecInfo, myEncoderParameters)
        memstream.Seek(0, SeekOrigin.Begin)
        ' ReDim takes an upper bound, so the buffer holds Length + 1 bytes. For a 5000-byte JPEG
        ' that is 5001 elements ending in a zero, and imagesize, not the array length, gives the
        ' true JPEG size.
        ReDim buffer(memstream.Length)
        imagesize = memstream.Length
        memstream.Read(buffer, 0, imagesize)
        ' The read left the stream at its end, where no image can be read.
        memstream.Seek(0, SeekOrigin.Begin)
        ' A bitmap read with FromStream needs its stream kept open, so memstream is disposed only
        ' after targetsend has closed.
        realimage = Bitmap.FromStream(memstream)
        '*******get the fully compressed imaage to send*****
        imagestore = buffer
        '****remember if already connected so it is not forced closed if receiving while sending*****
        alreadyconnected = connected
        ' Any error from Close is ignored so the send goes ahead whatever state the port was in.
        Try
            SerialPort1.Close()
        Catch ex As Exception

        End Try

        ' The beacon is held off for the whole send.
        disablebeacon()
        ' The callsign is copied out of the text box before targetsend is shown.
        connecttocallsign = connectto.Text
        targetsend.ShowDialog()
        ' realimage was decoded from this stream and is dropped a few steps later, once the dialog
        ' no longer needs it.
        memstream.Dispose()
        done = False
        ' The port is reopened only if it was connected before the send. A port that will not
        ' open (unplugged or held elsewhere) leaves the program disconnected.
        Do Until done = True Or alreadyconnected = False
            ' A failed Open clears alreadyconnected, which ends the loop, so at most one failed
            ' attempt is made.
            Try
                SerialPort1.Open()
                done = True
            Catch ex As Exception
                alreadyconnected = False
                disconnect()
            End Try
        Loop
        If webcamon Then
            webcamstart()
        End If
        realimage = Nothing
        done = False
        ' The send button comes back only if a connection still exists.
        sendbutton.Enabled = connected
        If beacon = True Then
            enablebeacon()
        End If
    End Sub

    Private Sub connectto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connectto.TextChanged
    End Sub

    ''' <summary>
    ''' Runs a bitwise CRC-16 in reflected form: it starts at 65535, XORs each character code into
    ''' the low byte, then for each of 8 bits shifts right and XORs 40961 (hex A001) whenever the
    ''' bit shifted out was 1. An empty string returns 65535.
    ''' </summary>
    Public Function crc16(ByVal txt As String) As Long
        '***calculate the crc16 of txt****
        Dim lngpos As Integer
        Dim lngbit As Integer
        Dim lngcrc As Long = 65535
        Dim lngtmp As Long
        For lngbit = 1 To Len(txt)
            lngcrc = lngcrc Xor Asc(Mid(txt, lngbit, 1))
            For lngpos = 0 To 7
                lngtmp = lngcrc And 1
                ' Integer division by 2 is the right shift. The value stays within 16 bits because
                ' it starts at 65535 or less and is only XORed with 40961 and with character
                ' codes.
                lngcrc = lngcrc \ 2
                If lngtmp = 1 Then lngcrc = lngcrc Xor 40961
            Next lngpos
        Next lngbit
        ' The mask keeps the low 16 bits, which are returned as a Long.
        crc16 = Int(lngcrc And 65535)
    End Function

    ''' <summary>
    ''' Writes the string one character at a time and sleeps packetdelay milliseconds after each
    ''' one. A 100-character string therefore blocks the caller for at least 100 times packetdelay.
    ''' </summary>
    Public Sub senddata(ByVal txdata As String)
        '***send the txdata to serial port****
        Dim txlength As Integer
        Dim i As Integer
        txlength = Len(txdata)
        ' The port is opened on demand, and any error from Open is not caught here, so it reaches
        ' the caller.
        If Not SerialPort1.IsOpen Then
            SerialPort1.Open()
        End If
        For i = 1 To txlength
            ' A failed write loses only that character; the loop carries on with the next one.
            Try
                SerialPort1.Write(Mid(txdata, i, 1))
                Threading.Thread.Sleep(packetdelay)
            Catch exc As Exception
            End Try

        Next
    End Sub

    Private Sub rxprogress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rxprogress.Click
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        saveimage()
    End Sub

    Private Sub FAQS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAQS.Click
        webdialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Draws overlaytext on a new copy of originalimage each time, so calling it again replaces the
    ''' text rather than stacking it. With overlay text off or no original picture, tximage is left
    ''' as it is.
    ''' </summary>
    Private Sub overlaydraw()

        Dim linex As Integer
        Dim liney As Integer
        If overlaytextcheck = True And originalimage IsNot Nothing Then
            Dim modifiedbitmap As Bitmap
            modifiedbitmap = New Bitmap(originalimage)
            Dim textpaint As Drawing.Graphics
            textpaint = Graphics.FromImage(modifiedbitmap)
            ' Names that match no case leave black regular text.
            Dim brushcolour As Brush = Brushes.Black
            Dim fontstyle As FontStyle = FontStyle.Regular
            Select Case overlaytextfontstyle
                Case "Regular"
                    fontstyle = FontStyle.Regular
                Case "Bold"
                    fontstyle = FontStyle.Bold
                Case "Italic"
                    fontstyle = FontStyle.Italic
                Case "Underline"
                    fontstyle = FontStyle.Underline
                Case "Strikeout"
                    fontstyle = FontStyle.Strikeout
            End Select
            Select Case overlaytextfontcolour
                Case "Black"
                    brushcolour = Brushes.Black
                Case "Maroon"
                    brushcolour = Brushes.Maroon
                Case "Green"
                    brushcolour = Brushes.Green
                Case "Olive"
                    brushcolour = Brushes.Olive
                Case "Navy"
                    brushcolour = Brushes.Navy
                Case "Purple"
                    brushcolour = Brushes.Purple
                Case "Teal"
                    brushcolour = Brushes.Teal
                Case "Gray"
                    brushcolour = Brushes.Gray
                Case "Silver"
                    brushcolour = Brushes.Silver
                Case "Red"
                    brushcolour = Brushes.Red
                Case "Lime"
                    brushcolour = Brushes.Lime
                Case "Yellow"
                    brushcolour = Brushes.Yellow
                Case "Blue"
                    brushcolour = Brushes.Blue
                Case "Fushsia"
                    brushcolour = Brushes.Fuchsia
                Case "Aqua"
                    brushcolour = Brushes.Aqua
                Case "White"
                    brushcolour = Brushes.White
            End Select
            If overlaytextfontcolour = "Black" Then
                brushcolour = Brushes.Black
            End If
            Dim drawfont As Font
            Dim drawtext As SizeF

            ' The text is measured in the plain font; the font used to draw it adds the chosen
            ' style.
            drawfont = New Font(overlaytextfont, overlaytextsize)
            drawtext = textpaint.MeasureString(overlaytext, drawfont)
            ' The positions assume a 240 by 240 picture and centre the text on x = 120. For
            ' example, text 100 wide and 20 high at "bottom" gives y = 240 − 25 = 215 and x = 120
            ' − 50 = 70, and at "middle" gives y = 95. Any other position leaves both at 0, and
            ' the Single results are rounded to whole pixels when assigned.
            Select Case position
                Case "bottom"
                    liney = 240 - (drawtext.Height + 5)
                    linex = 120 - (drawtext.Width / 2)
                Case "middle"
                    liney = 120 - (drawtext.Height + 5)
                    linex = 120 - (drawtext.Width / 2)
                Case "top"
                    liney = 2
                    linex = 120 - (drawtext.Width / 2)
            End Select

            textpaint.DrawString(overlaytext, New Font(overlaytextfont, overlaytextsize, fontstyle), brushcolour, linex, liney)

            ' The displayed picture becomes the overlaid copy, and originalimage keeps the clean
            ' version.
            tximage.Image = modifiedbitmap
            textpaint.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Replaces every character outside the Base64 alphabet with "A", so the length is kept and the
    ''' text stays decodable. For example, "QU#=" becomes "QUA=", and an empty string stays empty.
    ''' The result is returned as Object holding a String.
    ''' </summary>
    Public Function checkrx(ByVal rxstring As String)
        '**check that no bad characters are in the input RX string****
        Dim i As Integer
        Dim rxdata As String
        Dim rxchar As String
        rxdata = ""
        For i = 1 To Len(rxstring)
            rxchar = Mid(rxstring, i, 1)
            ' InStr returns the position of the character, or 0 when it is absent, and only a
            ' non-zero position counts as true.
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/=", rxchar) Then
                rxdata = rxdata & rxchar
            Else
                rxdata = rxdata & "A"
            End If
        Next i
        checkrx = rxdata
    End Function
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LoadToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripButton.Click
        loadimage()
    End Sub
    ''' <summary>
    ''' Stops the webcam so that a picture from a file can take its place, then shows an open dialog
    ''' in thumbnail view through _extender. A cancelled dialog leaves FileName empty, and nothing
    ''' is loaded.
    ''' </summary>
    Private Sub loadimage()
        If webcamon Then
            webcamstop()
            WebcamToolStripMenuItem.Checked = False
        End If
        _extender.DialogViewType = FileDialogExtender.FileDialogExtender.DialogViewTypes.Thumbnails
        _extender.Enabled = True
        Dim inputdialog As OpenFileDialog
        Dim filename As String = ""
        Dim originalbmp As Bitmap = Nothing
        Dim bmpresize As Bitmap
        inputdialog = New OpenFileDialog
        ' Mono matches the patterns case by case, so the lower-case ones are listed too.
        inputdialog.Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.TIF)|*.BMP;*.JPG;*.GIF;*.TIF;*.bmp;*.jpg;*.gif;*.tif"
        inputdialog.Title = "Browse for Image"
        inputdialog.DereferenceLinks = True
        inputdialog.ShowDialog()
        filename = inputdialog.FileName
        If filename <> "" Then
            Try
                originalbmp = New Bitmap(filename)
                ' The picture is stretched to 240 by 240 whatever its aspect ratio, matching the
                ' size of a webcam frame.
                bmpresize = New Bitmap(originalbmp, 240, 240)
                ' The file stays locked while its bitmap is undisposed.
                originalbmp.Dispose()
                tximage.Image = bmpresize
                ' Both loaded flags are set. optionsrun relies on tximageloaded to put the clean
                ' picture back and redraw the overlay.
                tximageloaded = True
                imageloaded = True
                '**store the original image for adding text overlays on without losing data**
                originalimage = tximage.Image
                overlaydraw()
                ' Loading a picture enables sending only while connected.
                If connected Then
                    sendbutton.Enabled = True
                End If
            Catch ex As Exception
                MsgBox("Error with image", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the received picture as JPEG to a file the user picks, or warns when nothing has been
    ''' received yet.
    ''' </summary>
    Private Sub saveimage()
        '****save image from Rx window*****
        If receivebox.Image IsNot Nothing Then
            ' The save uses a copy, not the displayed image. A cancelled dialog saves nothing.
            Dim originalbmp As Bitmap = New Bitmap(receivebox.Image)
            Dim fileName As String = ""
            If originalbmp IsNot Nothing Then
                SaveFileDialog1.Filter = "Jpg files (*.jpg)|*.jpg"
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    fileName = SaveFileDialog1.FileName
                End If
                If fileName <> "" Then
                    Try
                        ' The save uses the encoder's default quality; the send path sets its own
                        ' quality.
                        originalbmp.Save(fileName, ImageFormat.Jpeg)
                    Catch ex As Exception
                        MsgBox("Error saving image", MsgBoxStyle.Exclamation, "Error")
                    End Try
                End If
            End If
        Else
            MsgBox("No received image to save", MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        webdialog.ShowDialog()
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        saveimage()
    End Sub

    Private Sub toolstripoptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolstripoptions.Click
        optionsrun()
    End Sub

    ''' <summary>
    ''' Releases the camera, the beacon and, in ID-1 mode, the port before the options dialog is
    ''' shown. Afterwards it applies the new settings and returns to ID-1 mode if it was active.
    ''' disableid1 leaves mode unchanged, so mode still reads "id1 video" afterwards and setupid1
    ''' re-enters the mode, capturing the possibly new baudrate as oldbaud.
    ''' </summary>
    Private Sub optionsrun()
        options.comport.Text = SerialPort1.PortName
        If webcamon Then
            mycam.closeCam()
        End If
        disablebeacon()
        If ID1 Then
            connectipaddress = connectto.Text
            disableid1()
            Try
                SerialPort1.Close()
            Catch ex As Exception

            End Try
        End If
        options.ShowDialog()
        ' The clean picture is put back first, so that if overlay text has been switched off the
        ' display ends up without text, and if it is on the text is redrawn with the new settings.
        If tximageloaded = True And webcamon = False Then
            '**set back to it's original image thout overlay text****
            tximage.Image = originalimage
        End If
        If webcamon = True Then
            webcamstart()
        End If
        SerialPort1.BaudRate = baudrate
        ' Any handshaking value other than "none" selects XOn/XOff.
        If handshaking = "none" Then
            SerialPort1.Handshake = Handshake.None
        Else
            SerialPort1.Handshake = Handshake.XOnXOff
        End If
        baudlabel.Text = baudrate
        If autosave Then
            '***set display to say save image automatically****
            autosavelabel.Text = "AUTOSAVE"
        Else
            autosavelabel.Text = ""
        End If
        If tximageloaded = True And webcamon = False Then
            '**set back with original text added**
            overlaydraw()
        End If

        ' An error from Open is ignored, leaving the port closed.
        Try
            SerialPort1.Open()
        Catch ex As Exception

        End Try
        If mode = "id1 video" Then

            setupid1()
            '***must wait for video to close before reopening serial port****
            If autotxinhibit = False Then
                settxinhibitoff()
            End If
        End If
    End Sub

    Private Sub connecttoolstrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connecttoolstrip.Click
        connect()
    End Sub

    Private Sub disconnectbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disconnectbutton.Click
        disconnect()
    End Sub
    ''' <summary>
    ''' Does nothing when broadcast is already selected. Otherwise it unchecks the other modes,
    ''' leaves ID-1 mode and closes the port.
    ''' </summary>
    Private Sub setbroadcast()
        If BroadcastToolStripMenuItem.Checked = False Then
            BroadcastToolStripMenuItem.Checked = True
            mode = "broadcast"
            modestrip.Text = UCase(mode)
            TargetedToolStripMenuItem.Checked = False
            RepeaterToolStripMenuItem.Checked = False
            disableid1()
            currentmode = mode
            SerialPort1.Close()
            cancelrxbutton.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Works like setbroadcast for targeted mode and likewise disables the cancel-receive button.
    ''' </summary>
    Private Sub settargeted()
        If TargetedToolStripMenuItem.Checked = False Then
            TargetedToolStripMenuItem.Checked = True
            mode = "targeted"
            modestrip.Text = UCase(mode)
            BroadcastToolStripMenuItem.Checked = False
            RepeaterToolStripMenuItem.Checked = False
            currentmode = mode
            disableid1()
            cancelrxbutton.Enabled = False
            SerialPort1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Works like the other two mode setters but leaves the cancel-receive button as it was.
    ''' </summary>
    Private Sub setrepeater()
        If RepeaterToolStripMenuItem.Checked = False Then
            RepeaterToolStripMenuItem.Checked = True
            mode = "repeater"
            modestrip.Text = UCase(mode)
            BroadcastToolStripMenuItem.Checked = False
            TargetedToolStripMenuItem.Checked = False
            currentmode = mode
            disableid1()
            SerialPort1.Close()
        End If
    End Sub

    Private Sub broadcastbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles broadcastbutton.Click
        setbroadcast()
    End Sub

    Private Sub targetedbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles targetedbutton.Click
        settargeted()
    End Sub

    Private Sub webcambutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles webcambutton.Click
        loadwebcam()
    End Sub
    ''' <summary>
    ''' Toggles the webcam. Whenever mycam.setCam returns False the webcam state is forced off
    ''' afterwards, even right after a start.
    ''' </summary>
    Private Sub loadwebcam()
        If webcamon = False Then
            webcamstart()
            WebcamToolStripMenuItem.Checked = True
        Else
            webcamstop()
            WebcamToolStripMenuItem.Checked = False
        End If
        If mycam.setCam = False Then
            webcamstop()
            webcamon = False
            WebcamToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub LicenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenceToolStripMenuItem.Click
        Licence.ShowDialog()
    End Sub

    Private Sub ID1VideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ID1VideoToolStripMenuItem.Click
        setupid1()
    End Sub

    ''' <summary>
    ''' The full switch to ID-1 mode runs only when the menu item is not yet checked. When it is
    ''' already checked, only the 19200 baud rate and the absence of handshaking are applied again.
    ''' </summary>
    Private Sub setupid1()
        hiddenpanel.Visible = True
        newrxcallsign = ""

        ' oldbaud must be captured before baudrate is overwritten, and only when entering ID-1
        ' mode; disableid1 restores from it. ID-1 mode always runs at 19200 baud with no
        ' handshaking.
        If Not ID1VideoToolStripMenuItem.Checked Then oldbaud = baudrate
        baudrate = 19200
        handshaking = "none"
        SerialPort1.Handshake = Handshake.None
        SerialPort1.BaudRate = baudrate
        baudlabel.Text = baudrate
        If Not ID1VideoToolStripMenuItem.Checked Then
            ' The existing connection is dropped and any loaded picture is cleared, because ID-1
            ' mode streams video rather than stills.
            disconnect()
            imageloaded = False
            tximage.Image = Nothing
            originalimage = Nothing
            tximageloaded = False
            If webcamon Then
                webcamstop()
            End If
            webcambutton.Enabled = False
            WebcamToolStripMenuItem.Enabled = False
            LoadToolStripButton.Enabled = False
            LoadToolStripMenuItem.Enabled = False

            SaveToolStripButton.Enabled = False
            SaveToolStripMenuItem.Enabled = False

            ConnectToolStripMenuItem.Enabled = False
            connecttoolstrip.Enabled = False
            DisconnectToolStripMenuItem.Enabled = False
            disconnectbutton.Enabled = False
            isconnected.BackColor = Color.Orange
            isconnected.Text = "ID-1 Control"
            ID1VideoToolStripMenuItem.Checked = True
            mode = "id1 video"
            modestrip.Text = UCase(mode)
            TargetedToolStripMenuItem.Checked = False
            RepeaterToolStripMenuItem.Checked = False
            BroadcastToolStripMenuItem.Checked = False
            currentmode = mode
            txvideo.Visible = True
            rxvideo.Visible = True

            ID1 = True
            sendbutton.Enabled = True
            cancelrxbutton.Enabled = True
            sendbutton.Text = "STREAM"
            cancelrxbutton.Text = "CONNECT"
            ' These ports are passed to the video and audio streaming calls in Preview.
            port = 9990
            audioport = 9991
            Try
                ' GetSetting returns the "" default when nothing is stored. Only an exception
                ' falls back to the loopback address.
                connectipaddress = GetSetting("DStarTV", "mainsettings", "connectipaddress", "")
            Catch ex As Exception
                connectipaddress = "127.0.0.1"
            End Try
            rxprogress.Visible = False
            ' The loopback option overrides any stored address.
            If options.loopbackbox.Checked Then
                connectipaddress = "127.0.0.1"
            End If
            lblconnect.Visible = False
            connectto.Visible = False
            ip.Text = connectipaddress
            ip.Visible = True
            iplbl.Visible = True
            tune.Visible = True
            tunefreq.Visible = True
            tuneupbutton.Visible = True
            tunedownbutton.Visible = True
            vfolbl.Visible = True
            options.ipaddress.Text = ip.Text
            receivewindow.Visible = False
            lbldatamonitor.Text = "ID-1 Monitor"
            Panel1.Visible = True
            radiomode.Visible = True
            powersetting.Visible = True
            txbox.Visible = True
            rxbox.Visible = True
            txlbl.Visible = True
            rxlbl.Visible = True
            txinhibit.Visible = True
            tssetting.Visible = True
            lblstep.Visible = True
            stepcombo.Visible = True
            VuMeter1.Visible = True
            id1freqdisplay.Visible = True

            ' The port is opened here, ignoring errors, before the radio is queried.
            Try
                SerialPort1.Open()
            Catch ex As Exception

            End Try
            If id1control Then
                idpoweron()
            End If
            If poweron Then
                ID1VersionToolStripMenuItem.Enabled = True
            End If
            ' The radio is queried in a fixed order, with delay(5) between requests. The data mode
            ' is set and the mode is requested again afterwards.
            requestmode()
            delay(5)
            requestfrequency()
            delay(5)
            requestfrequency()
            delay(5)
            requesttxinhibit()
            delay(5)
            requestvfo()
            delay(5)
            requestpowerlevel()
            delay(5)
            requestts()
            delay(5)
            setddmode()
            delay(5)
            requestmode()
            delay(5)
            ' TX inhibit is switched on unless the label already reads "TXINHIBIT".
            If txinhibit.Text <> "TXINHIBIT" Then
                settxinhibiton()
                delay(5)
            End If
            ' hiddenpanel was shown at the start and is hidden only at the end of a full entry
            ' into ID-1 mode.
            hiddenpanel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to still-picture operation, stops preview and video clients while ignoring
    ''' their errors, and finishes by calling disconnect. baudrate is reset to oldbaud on every
    ''' call, whether or not ID-1 mode was active, while handshaking is left as ID-1 set it.
    ''' </summary>
    Private Sub disableid1()
        sendbutton.Text = "SEND"
        cancelrxbutton.Text = "CANCEL RX"
        ID1 = False
        ID1VideoToolStripMenuItem.Checked = False
        sendbutton.Enabled = False
        originalimage = Nothing
        cancelrxbutton.Enabled = False
        webcambutton.Enabled = True
        WebcamToolStripMenuItem.Enabled = True
        LoadToolStripButton.Enabled = True
        LoadToolStripMenuItem.Enabled = True
        SaveToolStripButton.Enabled = True
        SaveToolStripMenuItem.Enabled = True
        ConnectToolStripMenuItem.Enabled = True
        connecttoolstrip.Enabled = True
        DisconnectToolStripMenuItem.Enabled = True
        disconnectbutton.Enabled = True

        stoppreview()
        stopstreaming.Enabled = False
        stopstreaming.Visible = False
        stopstreaming.SendToBack()
        id1disconnect.Enabled = False
        id1disconnect.Visible = False
        id1disconnect.SendToBack()
        rxvideo.Enabled = False
        txvideo.Enabled = False
        rxvideo.Visible = False
        txvideo.Visible = False
        record.Enabled = False
        stoprecord.Enabled = False
        capturebutton.Enabled = False
        tuneupbutton.Visible = False
        tunedownbutton.Visible = False
        vfolbl.Visible = False
        lblconnect.Text = "Connect To"
        connectto.Text = ""
        lblconnect.Visible = True
        connectto.Visible = True
        ip.Visible = False
        iplbl.Visible = False
        tune.Visible = False
        tunefreq.Visible = False
        lblstep.Visible = False
        stepcombo.Visible = False
        rxprogress.Visible = True
        VuMeter1.Visible = False
        powersetting.Visible = False
        txbox.Visible = False
        rxbox.Visible = False
        '**disconnect video*****
        Try
            rxvideo.avsClientDisconnect()

        Catch ex As Exception

        End Try
        Try
            txvideo.avsStopCamPreview()
            txvideo.avsDisconnectClient(0, True)

        Catch ex As Exception

        End Try

        If poweron Then
            ID1VersionToolStripMenuItem.Enabled = False
        End If
        baudrate = oldbaud
        baudlabel.Text = baudrate
        SerialPort1.BaudRate = baudrate

        '*****reset display to normal****
        lbldatamonitor.Text = "Data Monitor"
        receivewindow.Visible = True

        id1freqdisplay.Visible = False

        radiomode.Visible = False
        Panel1.Visible = False

        txlbl.Visible = False
        rxlbl.Visible = False

        txinhibit.Visible = False
        tssetting.Visible = False
        radiomode.Text = "  "
        id1freqdisplay.Text = "0000.00000"
        disconnect()
    End Sub

    Private Sub id1button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles id1button.Click
        setupid1()
    End Sub

    Private Sub ShowError(ByVal msg As String)
        '======================================================================================================
        ' Brief:	Show the error message 
        ' Args  :msg		: Message to be shown in the message box.
        ' Return: None
        '======================================================================================================
        MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' With enable set, starts the camera preview at the chosen video size on port, adds audio on
    ''' audioport when a device is selected and audio streaming is ticked, and returns True; a
    ''' failed start stops preview and audio and returns False. With enable cleared, it stops both
    ''' and returns True, and any exception shows a message and returns False.
    ''' </summary>
    Private Function Preview(ByVal enable As Boolean) As Boolean
        Try
            If enable Then
                If txvideo.avsStartCamPreview(options.cbVideoSizes.SelectedIndex, True, port) Then
                    If options.cbAudioInputDevices.SelectedIndex <> -1 AndAlso
                       options.streamaudio.Checked = True Then   '**run audio also**
                        txvideo.avsOpenAudioIn(options.cbAudioInputDevices.SelectedIndex, "0", audioport)
                    End If

                    Preview = True
                Else
                    txvideo.avsStopCamPreview()
                    txvideo.avsCloseAudioIn()
                    Preview = False
                End If
            Else
                txvideo.avsStopCamPreview()
                txvideo.avsCloseAudioIn()
                Preview = True
            End If

        Catch ex As Exception
            MessageBox.Show("unable to start Preview : " & ex.Message)
            Return False
        End Try
    End Function
    Sub resetdefaults()
        ' Only a Yes answer deletes the stored settings and restarts the program.
        If MsgBox("Are you really sure ?" & vbNewLine &
                  "ALL SETTINGS WILL BE RESET" & Chr(13) &
                  "DStar TV will restart", MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.Yes Then
            'Delete all setting for this application.
            Try
                ' DeleteSetting raises an error when no settings are stored yet, and that error is
                ' ignored here.
                DeleteSetting("DStarTV")
            Catch ex As Exception

            End Try
            Me.Dispose()
            Application.Restart()
            ' Mono's Restart ends only the Options dialog's loop, and this instance would go on
            ' unseen with the port open again, so it ends here.
            End
        End If
    End Sub
    Private Sub DStarTVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DStarTVToolStripMenuItem.Click
        webdialog.ShowDialog()
    End Sub

    Private Sub ToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolbarToolStripMenuItem.Click
        ' quit saves ToolStrip1.Visible under "toolbar" and Load reads it back.
        ToolStrip1.Visible = Not ToolStrip1.Visible
        ' The menu tick follows the toolbar's visibility.
        ToolbarToolStripMenuItem.Checked = ToolStrip1.Visible
    End Sub

    Private Sub capturebutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles capturebutton.Click
        ' A still of the received stream goes into the autosave folder, named by date and time as
        ' record_Click names its recording.
        Dim capturefile As String
        ' The name is the year, then month, day, hour, minute and second, each padded to two
        ' digits, so 3 becomes "03". It is joined to the folder with a backslash.
        capturefile = autosavefolder & "\" & CStr(System.DateTime.Now.Year) & CStr(System.DateTime.Now.Month).PadLeft(2, "0"c) & CStr(System.DateTime.Now.Day).PadLeft(2, "0"c) & CStr(System.DateTime.Now.Hour).PadLeft(2, "0"c) & _
                CStr(System.DateTime.Now.Minute).PadLeft(2, "0"c) & CStr(System.DateTime.Now.Second).PadLeft(2, "0"c) & ".jpg"
        rxvideo.avsClientCaptureImage(capturefile)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub txlbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txlbl.Click

    End Sub
End Class
