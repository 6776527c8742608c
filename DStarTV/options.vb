' Options dialog that copies the main form's shared settings into its controls on load and writes
' them back when the apply button is pressed. Several handlers write to the main form at once
' rather than waiting for apply: the baud buttons, the beacon box, ID1 control, keyframe interval
' and compression. oldbaudrate is captured on load so the cancel button can undo the baud change.
' Device choices, keyframe interval, loopback, autoconnect and audio streaming are kept with
' SaveSetting/GetSetting under "DStarTV"/"ID1". A JPEG preview shows the effect of the quality
' trackbar: createimage encodes at that quality and NewBitmapimage decodes the bytes back into a
' standalone bitmap.
Imports System.IO
Public Class options
    ''' <summary>
    ''' Baud rate in force when the dialog opened. The baud radio handlers change
    ''' dstartvmainform.baudrate as soon as a button's checked state changes, so Button2 needs this
    ''' value to restore it.
    ''' </summary>
    Public Shared oldbaudrate As Integer
    Private Sub comport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initvideo()
        oldbaudrate = dstartvmainform.baudrate
        comport.Items.Clear()
        comport.BeginUpdate()
        Dim i As Integer
        Dim selectedcomport As Integer
        ' The main form's ports array is read from index 1 to portcount.
        For i = 1 To dstartvmainform.portcount
            comport.Items.Add(dstartvmainform.ports(i))
            If dstartvmainform.ports(i) = dstartvmainform.liveport Then
                selectedcomport = i
            End If
        Next i
        ' The port is selected by value, so the entry equal to liveport is highlighted whatever
        ' its position in the list.
        comport.SelectedItem = dstartvmainform.liveport
        comport.EndUpdate()
        displaycallsign.Text = dstartvmainform.callsign
        beacon.Checked = dstartvmainform.beacon
        rxtimeout.Text = dstartvmainform.timeout
        packetdelay.Text = dstartvmainform.packetdelay
        beacontime.Text = dstartvmainform.beacontime
        retries.Text = dstartvmainform.retries
        ' A TrackBar throws ArgumentOutOfRangeException if quality lies outside its
        ' Minimum..Maximum, so the stored value must stay within the trackbar's range.
        qualitytrackbar.Value = dstartvmainform.quality
        qualityvalue.Text = qualitytrackbar.Value
        baud4800.Enabled = True
        baud9600.Enabled = True
        baud19200.Enabled = True
        baud38400.Enabled = True


        overlaytextcheckbox.Checked = dstartvmainform.overlaytextcheck
        Select Case dstartvmainform.position
            Case "top"
                toppostition.Checked = True
            Case "middle"
                middleposition.Checked = True
            Case "bottom"
                bottomposition.Checked = True
        End Select
        overlaytextbox.Text = dstartvmainform.overlaytext
        handshakenone.Enabled = True
        handshakexonxoff.Enabled = True
        If dstartvmainform.handshaking = "none" Then
            handshakenone.Checked = True
        Else
            handshakexonxoff.Checked = True
        End If

        ' Checking a button here raises its CheckedChanged handler, which writes the same rate
        ' back to the main form. If the stored rate is none of the four, no button is checked.
        If dstartvmainform.baudrate = 9600 Then
            baud9600.Checked = True
        End If
        If dstartvmainform.baudrate = 19200 Then
            baud19200.Checked = True
        End If
        If dstartvmainform.baudrate = 4800 Then
            baud4800.Checked = True
        End If
        If dstartvmainform.baudrate = 38400 Then
            baud38400.Checked = True
        End If

        beaconimage.Checked = dstartvmainform.bimage
        blocksize.Text = dstartvmainform.blocksize
        retrydelaybox.Text = dstartvmainform.retrydelay
        autosave.Checked = dstartvmainform.autosave
        autosavefolder.Text = dstartvmainform.autosavefolder
        ' With loopback saved as on, merely opening the dialog overwrites the main form's connect
        ' address with the loopback address.
        If loopbackbox.Checked = True Then
            dstartvmainform.connectipaddress = "127.0.0.1"
        End If
        ipaddress.Text = dstartvmainform.connectipaddress
        ' Called after the trackbar has its stored value, so the first preview uses the saved
        ' quality.
        createimage()

    End Sub

    ''' <summary>
    ''' Apply handler: pushes every edited value into the main form, saves some values to the
    ''' registry and closes the dialog. Values that fail to parse or fall outside their range leave
    ''' the previous setting in place.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim oldblocksize As Integer
        Dim oldretrydelay As Integer
        Dim oldretries As Integer

        dstartvmainform.SerialPort1.Close()
        dstartvmainform.beaconbutton.Enabled = False
        dstartvmainform.disconnect()
        dstartvmainform.SerialPort1.PortName = comport.SelectedItem
        dstartvmainform.liveport = dstartvmainform.SerialPort1.PortName
        dstartvmainform.comportstatus.Text = dstartvmainform.SerialPort1.PortName
        ' An empty callsign is stored as "NOCALL", so the main form never receives an empty
        ' callsign.
        If displaycallsign.Text = "" Then displaycallsign.Text = "NOCALL"
        dstartvmainform.callsign = displaycallsign.Text
        dstartvmainform.callsignstatus.Text = dstartvmainform.callsign
        Dim newbeacontime As Integer
        Try
            ' If parsing fails, newbeacontime keeps its default of 0. The test below then rejects
            ' it, so "abc" keeps the old time while "60" sets 60.
            newbeacontime = Convert.ToInt32(beacontime.Text)
        Catch ex As Exception
        End Try
        If newbeacontime > 0 Then dstartvmainform.beacontime = newbeacontime
        ' dstartvmainform.beacon already follows the checkbox through beacon_CheckedChanged, so
        ' this stops the beacon whenever the box is ticked.
        If dstartvmainform.beacon Then dstartvmainform.disablebeacon()


        dstartvmainform.quality = qualitytrackbar.Value
        ' Enabled here is the form's own Enabled property. The test therefore passes when this
        ' button is checked while the form is enabled, which it is while the user can click apply.
        If handshakenone.Checked = Enabled Then
            dstartvmainform.handshaking = "none"
            dstartvmainform.SerialPort1.Handshake = IO.Ports.Handshake.None
        End If

        If handshakexonxoff.Checked = Enabled Then
            dstartvmainform.handshaking = "xonxoff"
            dstartvmainform.SerialPort1.Handshake = IO.Ports.Handshake.XOnXOff
        End If

        ' The four baud buttons are read in turn, and the one that is checked sets the rate.
        If baud9600.Checked = True Then
            dstartvmainform.baudrate = 9600
        End If
        If baud19200.Checked = True Then
            dstartvmainform.baudrate = 19200
        End If
        If baud4800.Checked = True Then
            dstartvmainform.baudrate = 4800
        End If
        If baud38400.Checked = True Then
            dstartvmainform.baudrate = 38400
        End If
        dstartvmainform.oldbaud = dstartvmainform.baudrate
        dstartvmainform.bimage = beaconimage.Checked
        dstartvmainform.beacon = beacon.Checked

        ' A non-numeric entry throws inside Convert.ToInt32 before assignment, so the old timeout
        ' stays. Timeout and packet delay have no range check.
        Try
            dstartvmainform.timeout = Convert.ToInt32(rxtimeout.Text)
        Catch ex As Exception
        End Try


        Try
            dstartvmainform.packetdelay = Convert.ToInt32(packetdelay.Text)
        Catch ex As Exception
        End Try

        oldblocksize = dstartvmainform.blocksize
        Try
            ' The value is assigned first and then rolled back if out of range, so only 7 to 2049
            ' inclusive is kept. For example, 4096 restores the old size, 512 is kept, and text
            ' that is not a number throws before any assignment.
            dstartvmainform.blocksize = Convert.ToInt32(blocksize.Text)
            If Convert.ToInt32(blocksize.Text) > 2049 Or Convert.ToInt32(blocksize.Text) < 7 Then dstartvmainform.blocksize = oldblocksize

        Catch ex As Exception
        End Try

        oldretrydelay = dstartvmainform.retrydelay
        Try
            dstartvmainform.retrydelay = Convert.ToInt32(retrydelaybox.Text)
            ' Retry delays below 300 are rolled back. For example, 250 keeps the old delay and 300
            ' is accepted. There is no upper bound.
            If Convert.ToInt32(retrydelaybox.Text) < 300 Then dstartvmainform.retrydelay = oldretrydelay
        Catch ex As Exception
        End Try

        oldretries = dstartvmainform.retries
        Try
            dstartvmainform.retries = Convert.ToInt32(retries.Text)
            ' Retries are kept only in the range 1 to 32. For example, 0 or 40 restores the
            ' previous count.
            If Convert.ToInt32(retries.Text) > 32 Or Convert.ToInt32(retries.Text) < 1 Then dstartvmainform.retries = oldretries
        Catch ex As Exception
        End Try

        dstartvmainform.autosave = autosave.Checked
        ' The folder is accepted only if it already exists. Otherwise the old folder stays, though
        ' the autosave flag above is still applied.
        If My.Computer.FileSystem.DirectoryExists(autosavefolder.Text) = True Then
            dstartvmainform.autosavefolder = autosavefolder.Text
        End If
        ' Empty overlay text is ignored, so the box cannot clear a text set earlier.
        If overlaytextbox.Text = "" Then
        Else
            dstartvmainform.overlaytext = overlaytextbox.Text
        End If

        dstartvmainform.overlaytextcheck = overlaytextcheckbox.CheckState

        If toppostition.Checked = True Then
            dstartvmainform.position = "top"
        End If
        If bottomposition.Checked = True Then
            dstartvmainform.position = "bottom"
        End If
        If middleposition.Checked = True Then
            dstartvmainform.position = "middle"
        End If

        Try
            ' The keyframe interval is applied to the encoder live by its scroll handler but is
            ' saved only here, so cancelling keeps the live value without saving it.
            SaveSetting("DStarTV", "ID1", "keyframe", (keyframeIntervalScroll.Value))
        Catch ex As Exception

        End Try
        ' Runs after all the new values have been copied to the main form.
        dstartvmainform.id1reg()

        If (loopbackbox.Checked = True) Then
            ' Stored as the strings "True"/"False", which initvideo converts back to Boolean when
            ' the dialog next opens.
            SaveSetting("DStarTV", "ID1", "loopback", "True")
        Else : SaveSetting("DStarTV", "ID1", "loopback", "False")
        End If
        If (autoconnect.Checked = True) Then
            SaveSetting("DStarTV", "ID1", "autoconnect", "True")
        Else : SaveSetting("DStarTV", "ID1", "autoconnect", "False")
        End If
        If (streamaudio.Checked = True) Then
            SaveSetting("DStarTV", "ID1", "streamaudio", "True")
        Else : SaveSetting("DStarTV", "ID1", "streamaudio", "False")
        End If


        dstartvmainform.autotxinhibit = autotxinhibit.Checked
        Close()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If dstartvmainform.beacon = True Then dstartvmainform.enablebeacon()
        dstartvmainform.baudrate = oldbaudrate
        dstartvmainform.id1reg()
        Me.Close()

    End Sub

    Private Sub comport_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub comport_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub comport_SelectedIndexChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub beacon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beacon.CheckedChanged
        ' Writes the beacon flag to the main form immediately, before apply, which is why both
        ' Button1 and Button2 read that flag.
        If beacon.Checked Then dstartvmainform.beacon = True
        If (beacon.Checked = False) Then dstartvmainform.beacon = False
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub beacontime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beacontime.TextChanged
    End Sub

    Private Sub qualitybox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub comport_SelectedIndexChanged_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comport.SelectedIndexChanged

    End Sub

    Private Sub webcamoptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub baud9600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baud9600.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking, so the rate is written whichever
        ' way this button changes. The handler that fires last determines the value until apply
        ' reads the checked button.
        dstartvmainform.baudrate = 9600
    End Sub

    Private Sub baud4800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baud4800.CheckedChanged
        dstartvmainform.baudrate = 4800
    End Sub

    Private Sub Webcambtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Webcambtn.Click
        ' Both forms are hidden while the camera dialog runs, so a tray balloon tells the user the
        ' program is still running.
        OptionsNotify.Visible = True
        OptionsNotify.ShowBalloonTip(1000, "DStarTV", "DStarTV is still running!", ToolTipIcon.Info)
        campreview.Show()
        Me.Hide()
        dstartvmainform.Hide()
        ' The camera is opened onto the preview box's window handle before devicedlg and closed
        ' after it. Only then are the preview closed and both forms shown again.
        dstartvmainform.mycam.initCam(campreview.webcampreviewbox.Handle.ToInt32)
        dstartvmainform.mycam.devicedlg()
        dstartvmainform.mycam.closeCam()
        campreview.Close()
        dstartvmainform.Show()
        Me.Show()
        OptionsNotify.Visible = False
    End Sub

    Private Sub handshake_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles handshake.Enter

    End Sub

    Private Sub qualitytrackbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub packetdelay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles packetdelay.TextChanged

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub baud19200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baud19200.CheckedChanged
        dstartvmainform.baudrate = 19200
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub baud38400_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baud38400.CheckedChanged
        dstartvmainform.baudrate = 38400
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub blocksize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blocksize.TextChanged

    End Sub

    Private Sub Targeted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Targeted.Click

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub TabPage1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub
    ''' <summary>
    ''' Builds the quality preview by encoding the source picture as JPEG at the trackbar quality
    ''' into memory and decoding it again. The user therefore sees the compression artefacts. For
    ''' example, a trackbar value of 30 becomes an EncoderParameter of Quality 30L.
    ''' </summary>
    Sub createimage()
        Dim ms As New System.IO.MemoryStream
        Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        Dim myEncoder As System.Drawing.Imaging.Encoder
        Dim myEncoderParameter As System.Drawing.Imaging.EncoderParameter
        Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters
        Dim sourceimage As System.Drawing.Image

        myImageCodecInfo = GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
        ' Create an Encoder object based on the GUID
        ' for the Quality parameter category.
        myEncoder = System.Drawing.Imaging.Encoder.Quality

        ' Create an EncoderParameters object.
        ' An EncoderParameters object has an array of EncoderParameter
        ' objects. In this case, there is only one
        ' EncoderParameter object in the array.
        myEncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
        ' Encode as JPEG with the quality chosen on the trackbar.
        myEncoderParameter = New System.Drawing.Imaging.EncoderParameter(myEncoder, CLng(qualitytrackbar.Value))
        myEncoderParameters.Param(0) = myEncoderParameter
        ' The picture loaded for transmission is used if there is one; otherwise the built-in
        ' resource image is used.
        If dstartvmainform.imageloaded Then 'checked to see if user has image loaded
            sourceimage = dstartvmainform.tximage.Image
        Else
            sourceimage = My.Resources.Resources.milkandsugar
        End If
        ' While the webcam is on, the resource image is used even if a picture is loaded.
        If dstartvmainform.webcamon Then 'if webcam is on use the image file in resources
            sourceimage = My.Resources.Resources.milkandsugar
        End If
        sourceimage.Save(ms, myImageCodecInfo, myEncoderParameters)

        ' The preview it replaces is let go. NewBitmapimage returns a copy that does not need ms.
        If qualityimage.Image IsNot Nothing Then qualityimage.Image.Dispose()
        qualityimage.Image = NewBitmapimage(ms.ToArray()) 'load the variable image into picture box

        ms.Dispose() 'dispose of memory 

    End Sub
    ''' <summary>
    ''' Returns the first installed codec whose FormatID equals the format's Guid, or Nothing if
    ''' none matches.
    ''' </summary>
    Private Function GetEncoder(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo

        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function
    Private Sub qualityimage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qualityimage.Click

    End Sub

    Private Sub qualityvalue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qualityvalue.Click

    End Sub

    Private Sub qualitytrackbar_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qualitytrackbar.LocationChanged

    End Sub

    ''' <summary>
    ''' Each scroll step updates the label, rebuilds the preview and forces the picture box to
    ''' repaint.
    ''' </summary>
    Private Sub qualitytrackbar_Scroll_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qualitytrackbar.Scroll
        qualityvalue.Text = qualitytrackbar.Value
        createimage()
        qualityimage.Refresh()
    End Sub

    ''' <summary>
    ''' Builds a Bitmap from an encoded image held in a byte array. A bitmap read from a stream
    ''' needs that stream open for as long as it is used, so a copy is returned.
    ''' </summary>
    Public Function NewBitmapimage(ByVal imagestring As System.Array) As System.Drawing.Bitmap
        Dim ms As New MemoryStream(imagestring)
        Dim bm As System.Drawing.Bitmap
        ' The Bitmap copy constructor draws the pixels into a new bitmap. The stream-backed one
        ' can then be disposed and the stream closed without invalidating the returned image.
        Using streamimage As New System.Drawing.Bitmap(ms)
            bm = New System.Drawing.Bitmap(streamimage)
        End Using
        ms.Close()
        ms = Nothing
        Return bm
    End Function

    Private Sub autosavebrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autosavebrowse.Click
        ' The dialog's result is not checked, so only an empty SelectedPath leaves the folder text
        ' unchanged.
        browsetofolder.Description = "Browse to Autosave folder"
        browsetofolder.ShowDialog()
        Try
            If browsetofolder.SelectedPath <> "" Then
                autosavefolder.Text = browsetofolder.SelectedPath
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub browsetofolder_HelpRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles browsetofolder.HelpRequest

    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The font dialog's Font and Color are read once ShowDialog returns, whether the dialog
        ' was accepted or cancelled.
        FontDialog1.ShowColor = True
        FontDialog1.AllowScriptChange = False
        FontDialog1.ShowEffects = True
        FontDialog1.MaxSize = 36
        FontDialog1.MinSize = 6
        FontDialog1.ShowDialog()
        dstartvmainform.overlaytextsize = FontDialog1.Font.Size.ToString
        dstartvmainform.overlaytextfont = FontDialog1.Font.ToString
        dstartvmainform.overlaytextfontstyle = FontDialog1.Font.Style.ToString
        ' Font.ToString looks like "[Font: Name=Arial, Size=8.25, ...]". Starting at character 13
        ' skips "[Font: Name=", and the next line cuts at the first comma, leaving "Arial".
        dstartvmainform.overlaytextfont = Mid(dstartvmainform.overlaytextfont, 13)
        dstartvmainform.overlaytextfont = Mid(dstartvmainform.overlaytextfont, 1, InStr(dstartvmainform.overlaytextfont, ",") - 1)
        dstartvmainform.overlaytextfontcolour = FontDialog1.Color.ToString
        ' Color.ToString looks like "Color [Red]", 11 characters. Mid from 8 for 11-8=3 characters
        ' strips "Color [" and "]", leaving "Red".
        dstartvmainform.overlaytextfontcolour = Mid(dstartvmainform.overlaytextfontcolour, 8, Len(dstartvmainform.overlaytextfontcolour) - 8)

    End Sub

    Private Sub ipaddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipaddress.TextChanged

    End Sub

    Private Sub cbodevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Fills the device and codec lists from the capture objects, then restores saved choices. Each
    ''' GetSetting defaults to "", which CInt or a Boolean conversion rejects. The Try blocks
    ''' therefore leave a control as it was when a setting is missing or unreadable.
    ''' </summary>
    Public Sub initvideo()
        LoadVideoDevices(cbDevices)
        LoadAudioDevices(cbAudioInputDevices)
        LoadAudioOutDevices(cbAudioOutputDevices)
        LoadVideoRecordingCodecs(cbRecCodec)
        cbRecCodec.SelectedItem = GetSetting("DStarTV", "ID1", "cbreccodec", "")
        Try
            ' An out-of-range saved value also throws from the scroll bar's Value setter and is
            ' caught here.
            keyframeIntervalScroll.Value = CInt(GetSetting("DStarTV", "ID1", "keyframe", ""))
            lblKeyFrameInterval.Text = keyframeIntervalScroll.Value
        Catch ex As Exception

        End Try
        Try
            compressionscroll.Value = CInt(GetSetting("DStarTV", "ID1", "compression", ""))
            compressionlbl.Text = compressionscroll.Value
        Catch ex As Exception

        End Try
        Try
            dstartvmainform.txvideo.avsSetAudioCodec(GetSetting("DStarTV", "ID1", "currentaudiocodec", ""))
        Catch ex As Exception

        End Try

        lblAudioCodec.Text = "Audio Codec : " & dstartvmainform.txvideo.avsSetAudioCodec(dstartvmainform.currentAudioCodecString)
        Try
            ' The saved string "True"/"False" is converted implicitly to Boolean. Changing Checked
            ' raises loopbackbox_CheckStateChanged, which also sets the address box.
            loopbackbox.Checked = GetSetting("DStarTV", "ID1", "loopback", "")
        Catch ex As Exception

        End Try
        If loopbackbox.Checked = True Then
            ipaddress.Text = "127.0.0.1"
        End If
        Try
            autoconnect.Checked = GetSetting("DStarTV", "ID1", "autoconnect", "")
        Catch ex As Exception

        End Try
        Try
            streamaudio.Checked = CBool(GetSetting("DStarTV", "ID1", "streamaudio", ""))
        Catch ex As Exception

        End Try

        id1control.Checked = dstartvmainform.id1control
        autotxinhibit.Checked = dstartvmainform.autotxinhibit
    End Sub
    ''' <summary>
    ''' Called only with cbDevices, so cbDev and cbDevices are the same control.
    ''' </summary>
    Private Sub LoadVideoDevices(ByVal cbDev As ComboBox)
        'Loads video devices into combobox
        cbDev.Items.Clear()
        cbDevices.SelectedItem = GetSetting("DStarTV", "ID1", "cbdevices", "")
        Dim i As Integer
        For i = 0 To dstartvmainform.txvideo.avsGetVideoCaptureDeviceCount - 1
            cbDev.Items.Add(dstartvmainform.txvideo.avsGetVideoCaptureDeviceName(i))
        Next
        Try
            ' Selecting an item raises cbDevices_SelectedIndexChanged, which throws when the
            ' device cannot be selected. This Try catches that during load, and also a saved name
            ' that is no longer listed.
            cbDevices.SelectedItem = GetSetting("DStarTV", "ID1", "cbdevices", "")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub LoadVideoRecordingCodecs(ByVal cbDev As ComboBox)
        'Loads video recording codecs into combobox
        Dim value As String = ""
        Dim selectedItem As Integer
        cbDev.Items.Clear()

        Dim i As Integer
        ' Items are added in index order, so a list position matches the capture object's codec
        ' index.
        For i = 0 To dstartvmainform.txvideo.avsGetCompressionCodecCount - 1
            value = dstartvmainform.txvideo.avsGetCompressionCodecDesc(i)
            cbDev.Items.Add(value)
        Next
        Try
            selectedItem = CInt(GetSetting("DStarTV", "ID1", "cbreccodec", ""))
            ' The saved value is read as a list index. A non-number or an index past the list
            ' throws and is caught, leaving no codec selected.
            cbRecCodec.SelectedIndex = selectedItem
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LoadAudioDevices(ByVal cbAudioDev As ComboBox)
        'Loads audio devices into combobox
        Dim i As Integer

        cbAudioDev.Items.Clear()

        Try
            ' If enumeration throws part way, the entries already added stay, but the list is
            ' disabled.
            For i = 0 To dstartvmainform.txvideo.avsGetAudioInDeviceCount - 1
                cbAudioDev.Items.Add(dstartvmainform.txvideo.avsGetAudioInDeviceName(i))
            Next
        Catch
            cbAudioDev.Enabled = False
        End Try
        Try
            cbAudioDev.SelectedItem = GetSetting("DStarTV", "ID1", "cbaudioinputdevices", "")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LoadAudioOutDevices(ByVal cbAudioDev As ComboBox)
        'Loads audio out devices into combobox
        Dim i As Integer
        Dim value As Integer

        cbAudioOutputDevices.Items.Clear()

        Try
            ' Works on cbAudioOutputDevices directly, not the parameter.
            value = dstartvmainform.rxvideo.avsClientGetAudioOutDeviceCount
            For i = 0 To value - 1
                cbAudioOutputDevices.Items.Add(dstartvmainform.rxvideo.avsClientGetAudioOutDeviceName(i))
            Next
            ' Output device 0 is selected on the receive side every time the dialog loads. The
            ' saved name below only highlights a list entry.
            dstartvmainform.rxvideo.avsClientSetAudioOutDevice(0)
        Catch ex As Exception
            cbAudioOutputDevices.Enabled = False
            MessageBox.Show(ex.Message)
        End Try
        Try
            cbAudioOutputDevices.SelectedItem = GetSetting("DStarTV", "ID1", "cbaudiooutputdevices", "")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs after a device has been selected, so the sizes listed are read from the capture object
    ''' with that device active.
    ''' </summary>
    Private Sub LoadVideoSizes(ByVal cbSizes As ComboBox)
        'Load video sizes into comboBox
        Dim i As Integer

        cbSizes.Items.Clear()
        For i = 0 To dstartvmainform.txvideo.avsGetVideoSizeCount - 1
            cbSizes.Items.Add(dstartvmainform.txvideo.avsGetVideoSizeName(i))
        Next i
        Try
            cbSizes.SelectedItem = GetSetting("DStarTV", "ID1", "cbvideosizes", "")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub cbVideoSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVideoSizes.SelectedIndexChanged
    End Sub

    Private Sub cbDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDevices.SelectedIndexChanged
        ' When the user changes the device, this exception reaches the UI unhandled. During load
        ' it is caught in LoadVideoDevices.
        If Not (dstartvmainform.txvideo.avsSelectVideoDevice(cbDevices.SelectedIndex)) Then
            Throw New Exception("Unable to select video device " & cbDevices.Text & " for preview")
        End If
        LoadVideoSizes(cbVideoSizes)
    End Sub

    Private Sub btnSelectAudioCodec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAudioCodec.Click
        ' The codec string returned by avsSelectAudioCodec becomes the main form's current codec
        ' and is then applied. The label shows the result of applying it.
        dstartvmainform.currentAudioCodecString = dstartvmainform.txvideo.avsSelectAudioCodec
        lblAudioCodec.Text = "Audio Codec : " & dstartvmainform.txvideo.avsSetAudioCodec(dstartvmainform.currentAudioCodecString)
    End Sub

    Private Sub keyframeIntervalScroll_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles keyframeIntervalScroll.Scroll
        dstartvmainform.txvideo.avsSetKeyFrameInterval(keyframeIntervalScroll.Value)
        lblKeyFrameInterval.Text = keyframeIntervalScroll.Value.ToString
    End Sub

    Private Sub loopbackbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loopbackbox.CheckedChanged

    End Sub

    Private Sub compressionscroll_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles compressionscroll.Scroll
        ' The compression level is applied to the encoder immediately.
        dstartvmainform.txvideo.avsSetEncoderCompressionLevel(compressionscroll.Value)
        compressionlbl.Text = compressionscroll.Value
    End Sub

    Private Sub loopbackbox_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loopbackbox.CheckStateChanged
        ' Unticking loopback shows the main form's stored address again. Ticking it shows the
        ' loopback address. The text box is not written back by apply.
        If loopbackbox.Checked = False Then
            ipaddress.Text = dstartvmainform.connectipaddress
        Else : ipaddress.Text = "127.0.0.1"
        End If

    End Sub

    Private Sub id1control_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles id1control.CheckedChanged
        ' ID1 control is written to the main form immediately, so cancelling does not undo it.
        dstartvmainform.id1control = id1control.Checked
    End Sub

    Private Sub displaycallsign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displaycallsign.TextChanged

    End Sub

    Private Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label30.Click

    End Sub

    Private Sub resetdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetdefaults.Click
        ' The controls are not reloaded afterwards, so pressing apply next would write the
        ' dialog's current values back over the defaults.
        dstartvmainform.resetdefaults()
    End Sub

End Class
