Imports AxAVSIconfClientLib
Imports AxDalteDor
Imports System.Net
Imports System.Threading
Imports System.IO
Imports System.Timers

Partial Public Class dstartvmainform
    Inherits System.Windows.Forms.Form

    Private Sub quit() 'The quit routine puts all variables into the registry and closes the application
        ' Preview and webcam are stopped before settings are saved and the port is closed.
        stoppreview() 'Turn off preview
        If webcamon Then webcamstop() 'Webcam stream is open then stop it
        ' Restores the baud rate in use before startup, so that rate, not the startup one, is
        ' saved below.
        If oldbaud <> Nothing Then baudrate = oldbaud 'If the baudrate has been changed on Icom startup then put back to original
        ' SaveSetting writes under the current user's VB and VBA Program Settings key. Registry
        ' key names ignore case, so "DStarTV" and "DstarTV" write to the same place.
        SaveSetting("DStarTV", "mainsettings", "comms", liveport) 'Saves the comm port setting that we were using last time we closed
        SaveSetting("DStarTV", "mainsettings", "callsign", callsign) 'Saves the callsign that we were using last time we closed
        SaveSetting("DstarTV", "mainsettings", "beacon", beacon) 'beacon on or off
        SaveSetting("DstarTV", "mainsettings", "beacontime", beacontime) 'Beacon time between beacons
        SaveSetting("DstarTV", "mainsettings", "quality", quality) 'Quality setting last used
        SaveSetting("DstarTV", "mainsettings", "baudrate", baudrate) 'Baudrate number
        SaveSetting("DstarTV", "mainsettings", "handshaking", handshaking) 'Handshaking - Note, needs to be "on" for the Ambe 2020 to work over the com port
        SaveSetting("DstarTV", "mainsettings", "beaconimage", bimage) 'File used to beacon if updated for the filename or just provide a blank image if it's built into the .exe
        SaveSetting("DstarTV", "mainsettings", "timeout", timeout) 'Timeout value until reconnect is allowed - not in this program yet
        SaveSetting("DstarTV", "mainsettings", "packetdelay", packetdelay) 'Packet delay between relay commands
        SaveSetting("DstarTV", "mainsettings", "blocksize", blocksize) 'Blocksize
        SaveSetting("DstarTV", "mainsettings", "retrydelay", retrydelay) 'Retry delay
        SaveSetting("DStarTV", "mainsettings", "retries", retries) 'Retries
        SaveSetting("DstarTV", "mainsettings", "autosave", autosave) 'Enable or disable autosave
        SaveSetting("DstarTV", "mainsettings", "autosavefolder", autosavefolder) 'Autosave folder (and patch and extension)
        SaveSetting("DStarTV", "mainsettings", "overlaytext", overlaytext) 'Overlay text
        SaveSetting("DStarTV", "mainsettings", "overlaytextcheck", overlaytextcheck) 'Overlay text on or off
        SaveSetting("DStarTV", "mainsettings", "overlaytextfont", overlaytextfont) 'Overlay text font
        SaveSetting("DStarTV", "mainsettings", "overlaytextsize", overlaytextsize) 'Overlay text size
        SaveSetting("DStarTV", "mainsettings", "overlaytextfontcolour", overlaytextfontcolour) 'Overlay text colour
        SaveSetting("DStarTV", "mainsettings", "overlaytextfontstyle", overlaytextfontstyle) 'Overlay text style
        SaveSetting("DStarTV", "mainsettings", "position", position) 'Overlay text position (top, centre, bottom)
        SaveSetting("DstarTV", "mainsettings", "toolbar", ToolStrip1.Visible) 'Toolbar showing ?

        ' Checkbox states are saved as the strings "True" and "False".
        id1reg() 'Goes to the routine that saves the ID1 registry variables
        If options.loopbackbox.Checked = True Then 'ID1 loopback
            SaveSetting("DStarTV", "ID1", "loopback", "True")
        Else
            SaveSetting("DStarTV", "ID1", "loopback", "False")
        End If
        If options.autoconnect.Checked = True Then 'cross connect streams?
            SaveSetting("DStarTV", "ID1", "autoconnect", "True")
        Else
            SaveSetting("DStarTV", "ID1", "autoconnect", "False")
        End If
        If options.streamaudio.Checked = True Then 'Any audio from the registered device
            SaveSetting("DStarTV", "ID1", "streamaudio", "True")
        Else
            SaveSetting("DStarTV", "ID1", "streamaudio", "False")
        End If
        If options.id1control.Checked = True Then 'Setting to allow control on or off
            SaveSetting("DStarTV", "ID1", "id1control", "True")
        Else
            SaveSetting("DStarTV", "ID1", "id1control", "False")
        End If
        SaveSetting("DStarTV", "ID1", "autotxinhibit", autotxinhibit) 'Auto TX inhibit setting
        ' ID1 control is turned off and broadcast set up before all IP connections are dropped.
        disableid1() 'Turns off ID1 control
        setbroadcast() 'Sets up the broadcast server
        disconnect() 'Disconnects all ip connections
        connectipaddress = ip.Text 'The last ip address that we called
        ' A blank address box is not saved, so the previously saved address survives.
        If connectipaddress <> "" Then SaveSetting("DStarTV", "mainsettings", "connectipaddress", connectipaddress) 'Save the ip if it isn't blank
        ' A close failure is ignored so exit always goes ahead.
        Try 'Tries to close the comms port
            SerialPort1.Close() 'Closes the comms port
        Catch ex As Exception 'Ignore any error on close
        End Try
        Application.Exit() 'Close the application completely
    End Sub

    Private Sub stoppreview() 'Stop the video preview
        Try
            ' The device and codec options are unlocked only when Preview(False) reports success;
            ' otherwise they stay disabled.
            If Preview(False) Then 'Stop the preview from the plugin and if that was OK
                options.cbDevices.Enabled = True 'Enable the ID1 options
                options.cbVideoSizes.Enabled = True 'Enable the ID1 options
                options.cbAudioInputDevices.Enabled = True 'Enable the ID1 options
                options.cbAudioOutputDevices.Enabled = True 'Enable the ID1 options
                options.btnSelectAudioCodec.Enabled = True 'Enable the ID1 options
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub stopstreaming_Click(ByVal sender As Object, ByVal e As EventArgs) Handles stopstreaming.Click 'Stop streaming from the ID1
        stoppreview() 'Stop the preview
        stopstreaming.Enabled = False 'Disable the button
        stopstreaming.Visible = False 'Make the button invisible
        ' TX inhibit goes back on as soon as streaming stops, before the send button and options
        ' are re-enabled.
        settxinhibiton() 'Set txinhibit on
        stopstreaming.SendToBack() 'Make the button go back behind the form
        sendbutton.Enabled = True 'Enable the send button
        optionson() 'Enable the options
    End Sub

    Private Sub id1connect() 'Routine used to connect to the ID1 rx stream
        connectipaddress = ip.Text 'Stores the connect ip address
        ' Validation comes first. If the call throws, the catch puts the buttons back to idle so a
        ' second attempt can be made.
        If IsValidIP(connectipaddress) Then 'Checks the ip address is valid, if it is then connects
            Try
                settxinhibitoff() 'Sets txinhibit off
                rxvideo.avsClientCall(connectipaddress, port, audioport, callsign, 0, 0, "0", "n", Convert.ToString(port), Convert.ToString(audioport)) 'See the avs help file for meanings
                record.Enabled = True 'Enables the end streaming button
                capturebutton.Enabled = True 'Enables the capture button
                cancelrxbutton.Enabled = False 'Disables the cancel RX button so that we can later disconnect
                id1disconnect.BringToFront() 'Brings the disconnect button to the front
                id1disconnect.Visible = True 'Makes the disconnect button visible
                id1disconnect.Enabled = True 'Enables the disconnect button
            Catch ex As Exception
                cancelrxbutton.Enabled = True 'If the connect was not succesful then go back into idle mode
                id1disconnect.SendToBack() 'Send the disconnect button to the back
                id1disconnect.Visible = False 'Make the button invisible
                id1disconnect.Enabled = False 'Disable the button
                MessageBox.Show("Error " & ex.Message) 'Show the error
            End Try
        Else 'Show the user that the ip entry was not valid
            MsgBox("IP Address is invalid.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ID1 Video")
        End If
    End Sub

    Private Sub rxvideo_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rxvideo.GotFocus

    End Sub

    Private Sub rxvideo_OnClientDisconnect(ByVal sender As Object, ByVal e As EventArgs) Handles rxvideo.OnClientDisconnect
        id1disconnected() 'Run the disconnect all routine
    End Sub

    Private Sub rxvideo_OnConnectionRequestResponse(ByVal sender As Object, ByVal e As AxAVSIconfClientLib.IAVSIconfClientEvents_OnConnectionRequestResponseEvent) Handles rxvideo.OnConnectionRequestResponse

    End Sub

    Private Sub txvideo_OnAuthorizationRequestReceived(ByVal sender As System.Object, ByVal e As AxDalteDor.IAVSIconfServerEvents_OnAuthorizationRequestReceivedEvent) Handles txvideo.OnAuthorizationRequestReceived
        ' With autoconnect ticked, every incoming request is accepted without asking.
        If options.autoconnect.Checked = False Then 'Get the user to accept a call if the autoconnect is not checked
            If MessageBox.Show("Would you like to accept a call from : " & e.authenticationdata & "?", "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then 'Accepts a call if user selects yes
                Dim res As Boolean
                txvideo.avsAcceptRequest(e.sockHandle, "")
                res = rxvideo.avsClientIsClientConnected()
                cancelrxbutton.Enabled = False 'Remove the cancel rx button (available during a call then it is the call disconnect button)
                cancelrxbutton.SendToBack() 'Send it to the back
                id1disconnect.Visible = True 'Make the disconnect button visible
                id1disconnect.Enabled = True 'Enable the disconnect button
                If e.callback = True Then
                    ' Calls back only when no receive stream is connected yet, so an accepted call
                    ' never starts a second receive call.
                    If res = False Then 'Tries to call back, if the ip address is the same then the callback will fail but then we would just reconnect with the other stream
                        rxvideo.avsClientCall(e.ip, e.callbackPort, e.callbackAudioPort, callsign, 0, 0, "0", "N", "0", "0") 'Tries to call back, see avs help file for more details
                    End If
                End If
            Else
                txvideo.avsRejectRequest(e.sockHandle) 'Reject the call
                txvideo.avsDisconnectClient(e.sockHandle, False) 'Disconnect the stream
            End If
        Else 'Accepts the call automatically if autoconnect is true
            Dim res As Boolean
            txvideo.avsAcceptRequest(e.sockHandle, "") 'Accepts the call to stream to us
            res = rxvideo.avsClientIsClientConnected() 'Tries to connect to the stream that they want to send us
            cancelrxbutton.Enabled = False 'Remove the cancel rx button (available during a call then it is the call disconnect button)
            cancelrxbutton.SendToBack() 'Send it to the back
            id1disconnect.Visible = True 'Make the disconnect button visible
            id1disconnect.Enabled = True 'Enable the disconnect button
            If e.callback = True Then 'Do we have to call back ?
                If res = False Then 'If we do then try it otherwise we would be just reconnected to the stream that we have just opened
                    rxvideo.avsClientCall(e.ip, e.callbackPort, e.callbackAudioPort, callsign, 0, 0, "0", "N", "0", "0") 'Call back, see avs help file for more details
                End If
            End If

        End If
    End Sub

    Private Sub id1disconnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles id1disconnect.Click
        id1disconnected() 'Route to disconnect all routine
    End Sub

    ''' <summary>
    ''' Runs both from the disconnect button and from the remote-disconnect event. It puts every
    ''' call, record and capture control back to idle with TX inhibit on.
    ''' </summary>
    Private Sub id1disconnected() 'Disconnect all stream
        rxvideo.avsClientDisconnect() 'Disconnects rx stream
        txvideo.avsDisconnectClient(0, True) 'Disconnects tx stream
        cancelrxbutton.Enabled = True 'Enables the call cancel which should not be needed but just in case
        id1disconnect.SendToBack() 'Disabled the call disconnect on call button
        id1disconnect.Visible = False 'Makes call disconnect on call button invisible
        id1disconnect.Enabled = False 'Disables the call disconnect on call button
        record.Enabled = False 'End streaming button is disabled because we have no stream to end
        stoprecord.Enabled = False 'End recording button is disabled because we have no stream to end
        capturebutton.Enabled = False 'Disable capture button becasue need a live stream to snapshot
        txbox.Level = 0 'Set VU meter to 0
        rxbox.Level = 0 'Set VU meter to 0
        settxinhibiton() 'Set TXINHIBIT on
    End Sub

    Private Sub optionsoff() 'Disable toolbar options when the toolbar is being used by the end user
        OptionsToolStripMenuItem.Enabled = False 'Disable options from main drop down toolbar
        toolstripoptions.Enabled = False 'Disabled options from tool bar
    End Sub

    Private Sub optionson() 'Allows the options button to be used again
        OptionsToolStripMenuItem.Enabled = True 'Enable options from main drop down toolbar
        toolstripoptions.Enabled = True 'Enable options from tool bar
    End Sub

    Private Sub record_Click(ByVal sender As Object, ByVal e As EventArgs) Handles record.Click 'Start the stream recording

        Dim recordingfile As String 'Recording file name
        recordingfile = autosavefolder & "\" 'Makes the autosave folder the destination for our recording
        ' The name is year, then month, day, hour, minute and second, each padded to two digits
        ' (month 3 becomes 03), so names sort in time order.
        recordingfile = recordingfile & CStr(System.DateTime.Now.Year) & CStr(System.DateTime.Now.Month).PadLeft(2, "0"c) & CStr(System.DateTime.Now.Day).PadLeft(2, "0"c) & CStr(System.DateTime.Now.Hour).PadLeft(2, "0"c) & _
                CStr(System.DateTime.Now.Minute).PadLeft(2, "0"c) & CStr(System.DateTime.Now.Second).PadLeft(2, "0"c) 'puts the date and time in to a useful format for filename
        recordingfile = recordingfile & ".avi" 'Add the file extension
        ' The codec is checked before any button changes, so a refused start leaves the record
        ' controls as they were.
        If options.cbRecCodec.SelectedIndex = -1 Then 'Prevents recording if no codec has been selected
            MessageBox.Show("Please select a recording codec") 'Shows that the codec needs to be selected in options
            Exit Sub
        End If

        stoprecord.Enabled = True 'Enables the stop record button
        record.Enabled = False 'Disables the start record button

        rxvideo.avsClientStartRecording(recordingfile, 60, options.cbRecCodec.Text, True, True, False, "240", "240") 'Start recording, see avs help file for codec options
    End Sub

    Private Sub stoprecord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles stoprecord.Click 'Stop record button
        rxvideo.avsClientStopRecording() 'Stop recording the stream (saved in autosave folder also)
        stoprecord.Enabled = False 'Disable the stop button
        record.Enabled = True 'Enable the start recording video
    End Sub

    Public Sub id1reg() 'Saves the details into the registry for the last id1 settings.
        If options.cbDevices.SelectedItem IsNot Nothing Then SaveSetting("DStarTV", "ID1", "cbdevices", options.cbDevices.SelectedItem)
        If options.cbAudioInputDevices.SelectedItem IsNot Nothing Then SaveSetting("DStarTV", "ID1", "cbaudioinputdevices", options.cbAudioInputDevices.SelectedItem)
        If options.cbAudioOutputDevices.SelectedItem IsNot Nothing Then SaveSetting("DStarTV", "ID1", "cbaudiooutputdevices", options.cbAudioOutputDevices.SelectedItem)
        If options.cbVideoSizes.SelectedItem IsNot Nothing Then SaveSetting("DStarTV", "ID1", "cbvideosizes", options.cbVideoSizes.SelectedItem)
        ' The codec is saved by index while the other lists are saved by item. Empty selections
        ' are skipped, so the earlier saved value stays.
        If options.cbRecCodec.SelectedItem IsNot Nothing Then SaveSetting("DStarTV", "ID1", "cbreccodec", options.cbRecCodec.SelectedIndex)
        SaveSetting("DStarTV", "ID1", "keyframe", options.keyframeIntervalScroll.Value)
        SaveSetting("DStarTV", "ID1", "compression", options.compressionscroll.Value)
        If currentAudioCodecString <> "" Then SaveSetting("DStarTV", "ID1", "currentaudiocodec", currentAudioCodecString)
    End Sub

    Public Function IsValidIP(ByVal IP As String) As Boolean 'Checks the ip address entered is a valid dotted decimal lock
        ' Empty input returns False before parsing.
        If IP.Length = 0 Then Return False

        Dim objTemp As System.Net.IPAddress = Nothing
        Dim bAns As Boolean

        bAns = System.Net.IPAddress.TryParse(IP, objTemp)
        If bAns Then
            If bAns And objTemp.ToString().CompareTo(IP) = 0 Then bAns = True Else bAns = False
            objTemp = Nothing
            Return bAns
        Else
            Return False
        End If
    End Function

    Public Sub id1datareceived() 'Now let's go get what data has come back from the ID1
        Dim id1kfreq As Double 'Current frequency as a number
        Dim complete As String 'This variable will get broken up into a frequency string e.g. 435.5000
        Dim numcalls As Integer 'Index into the mycall bytes
        Dim id1freqdim As String 'Frequency string being built up
        Dim buffer(1000) As Byte 'Define a buffer large enough to catch the reply from the i1
        Dim heardcall As String
        Try 'Start checking the comms port input
            Do While SerialPort1.BytesToRead > 0 'There's something to read then request it
                ' buffer is not cleared between frames, so any index past the end of a shorter
                ' frame still holds bytes from an earlier one.
                counter = 1 'Start the counter at 1
                Try
                    ' Reads one frame byte by byte until the byte just stored equals the
                    ' postamble, so the frame fills buffer(1) onward and buffer(0) is never
                    ' written. postamble must already hold FD, which every request routine
                    ' sets before writing. A read error ends the frame early and is swallowed
                    ' here.
                    Do While buffer(counter - 1) <> postamble 'Format needs to be tested against the preamble at the start and the end so when we see it then we can process the line
                        buffer(counter) = SerialPort1.ReadByte 'Read the byte from the comms port
                        counter += 1 'Increase the loop counter
                    Loop
                    counter = counter - 1 'Start the line from the second line of data (i.e. from the command)
                Catch ex As Exception
                End Try
                ' A frame is preamble, preamble, to-address, from-address, command, subcommand.
                ' With the first byte at index 1, the command lands at buffer(5) and the
                ' subcommand at buffer(6). For replies without a subcommand, buffer(6) is the
                ' first data byte.
                command = buffer(5) 'Set the Command from the data received
                subcommand = buffer(6) 'Set the subcommand from the data received
                ' While the init sequence runs, frames are still read off the port, but none is
                ' decoded or acknowledged.
                If initsequence = False Then 'If it's not in an init sequence from the ID1 then check what data we have and process it
                    If command = 28 Then 'check the Command
                        If buffer(7) = 2 Then txbox.Level = 1 'If the tx data audio is streaming then set the IF meter to be active
                        If buffer(7) = 0 Then rxbox.Level = 1 'If the rx data audio is streaming then set the IF meter to be active
                        okack() 'Tell the ID1 that we have received it OK
                    End If
                    ' This only clears the flag and shows the message; control is dropped after
                    ' the read loop finishes, below.
                    If command = 24 And subcommand = 0 Then 'As long as we don't lock up the event timer when we try to respond to the power off command
                        poweron = False 'Set the power on value if we are tryling to power off
                        MsgBox("ID-1 Power off", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ID-1 Control") 'Show that the ID1 is being turned off via the dial
                    End If
                    If command = 25 Then 'Check the Command
                        ' buffer(9), buffer(10) and buffer(11) are shown in decimal, while the
                        ' other fields are shown in hex.
                        firmware = "ID -" & Hex(buffer(6)) & "," & Hex(buffer(7)) & ",Rev-" & Hex(buffer(8)) & "-" & Convert.ToString(buffer(9)) & ",,Firmware-" & Hex(buffer(12)) & "-" & Hex(buffer(13)) & "-" & Hex(buffer(14)) 'Get the ID1 Firmware as a string
                        firmware = firmware & ", Version - " & Convert.ToString(buffer(10)) & Convert.ToString(buffer(11)) 'Adds the version number of the firmware ID1 to the firmware string
                        ' Values of buffer(11) other than 0 or 1 add no language tag.
                        If buffer(11) = 0 Then firmware = firmware & "(JPN)" 'Gets the firmware default language
                        If buffer(11) = 1 Then firmware = firmware & "(USA)" 'Gets the firmware alternative language
                        okack() 'OK
                    End If
                    Try
                        ' A malformed frequency reply throws inside this Try, so the remaining
                        ' checks for the frame still run.
                        If command = 0 Or command = 3 Then 'If the response is a frequency (0 being stack ram) (03 being from the regsiters) then get the frequency
                            okack()
                            ' Frequency bytes are read as hex digit pairs. The fraction comes from
                            ' buffer(8), buffer(7) and buffer(6), and the whole megahertz from
                            ' buffer(10) and buffer(9). Hex drops leading zeros, so a single-digit
                            ' buffer(8) gets its "0" back here, and buffer(7) is padded to its two
                            ' digits. The string is compared to 9 as a number; a letter digit
                            ' makes that throw, and the Try above leaves the display unchanged.
                            If Hex(buffer(8)) > 9 Then 'Unfortunately the ID1 divides the frequencies between registers if it's 10 or more. This makes the leading digits to contain an 0 (i.e. 40 to 039 yikes)
                                complete = Hex(buffer(8)) & Hex(buffer(7)).PadLeft(2, "0"c) & Hex(buffer(6)) 'If the leading digits do not contain 0 then simply read the data
                            Else
                                complete = "0" & Hex(buffer(8)) & Hex(buffer(7)).PadLeft(2, "0"c) & Hex(buffer(6)) 'If the first byte contains 0 in the leading digits then add it to correct the data
                            End If
                            ' Worked example: buffer(6)=&H00, buffer(7)=&H50 and buffer(8)=&H12
                            ' give "12500". This trim makes it "1250", and the next line makes it
                            ' "12500" again because buffer(6) is zero. With buffer(10)=&H12 and
                            ' buffer(9)=&H45 the result is "1245.12500".
                            If Mid(complete, Len(complete), 1) = "0" Then complete = Mid(complete, 1, Len(complete) - 1) 'The final 1kHz is ignored so this gets rid of it
                            If Hex(buffer(6)) = 0 Then complete = complete & "0" 'There is a 1khz wide band available between 1240 and 1300Mhz when set to 12.5kHz tuning steps
                            id1freqdim = Hex(buffer(10)) & Hex(buffer(9))
                            id1freqdim = id1freqdim & "." & complete 'Build up the real frequency string
                            id1kfreq = Convert.ToDouble(id1freqdim) 'Current frequency
                            ' frequency is always padded to ten characters, e.g. "1245.125"
                            ' becomes "1245.12500". It is updated even when the value is outside
                            ' the range checked below.
                            frequency = id1freqdim.PadRight(10, "0"c)
                            ' Only readings strictly between 1239 and 1301 reach the two displays;
                            ' anything else leaves them showing the last in-range frequency.
                            If id1kfreq > 1239 And id1kfreq < 1301 Then
                                id1freqdisplay.Text = frequency 'displays the frequency when the data comes back from the ID-1
                                tunefreq.Text = frequency
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    If command = 4 Or command = 1 Then 'If the frequency returned from the ID-1 relates to a frequency stored in the memory then show which memory channel we are using and get it to the display
                        ' Only the three listed values change id1mode; any other byte keeps the
                        ' previous mode on the display.
                        Select Case Hex(buffer(6)) 'Mode
                            Case "5"
                                id1mode = "FM"
                            Case "D0"
                                id1mode = "DV"
                            Case "D1"
                                id1mode = "DD"
                        End Select
                        radiomode.Text = id1mode 'FM, DV or DD (narrow mode)
                        okack() 'Tell the ID1 that we have received the response and let us go to the next command
                    End If
                    If command = 29 AndAlso subcommand = 3 Then 'We got the current mycall setting
                        okack() 'Tell the ID1 that we have received it OK
                        calls = "" 'Clear the string used to capture the mycall data
                        ' MYCALL is the nine bytes buffer(7) to buffer(15). Trailing spaces are
                        ' trimmed before the comparison with the saved callsign, so a padded
                        ' MYCALL still matches.
                        For numcalls = 7 To 15 'Going through buffer data bytes 7 to 15 inclusive
                            calls = calls & Chr(buffer(numcalls)) 'Build up the mycall string by adding each byte in ascii format
                        Next
                        mycallsign = RTrim(calls) 'Store the mycallsign (getting rid of any spaces at the end)
                        If mycallsign <> callsign Then
                            If MsgBox("MYCALL and callsign are different." & vbCrLf & "Synchronize MYCALL to Callsign ?", MsgBoxStyle.YesNo, "ID1 - MYCALL") = vbYes Then
                                setmycall(callsign)
                            End If
                        End If
                    End If
                    If command = 21 And subcommand = 2 Then 'We got the S meter return data so get the s meter value set in the VuMeter1
                        ' Two bytes form the level, high byte first: buffer(7)=1 and
                        ' buffer(8)=&H20 give 256 + 32 = 288.
                        smeter = buffer(7) * 256 + buffer(8)
                        VuMeter1.Level = smeter
                        okack() 'Tell the ID1 that we have received it OK
                    End If
                    If command = 20 And subcommand = 10 Then 'We got the tx power return data so set the tx power string and display if it's low power
                        If buffer(8) = 0 Then 'Show that it's low power
                            powersetting.Text = "LOW"
                        Else
                            powersetting.Text = "" 'Display nothing if not low power, HI is never displayed if no power is being set by the user
                        End If
                        okack() 'Tell the ID1 that we have received it OK
                    End If
                    If command = 20 And subcommand = 10 Then 'We got the tx power return data so set the tx power string and display if it's low power
                        If buffer(8) = 0 Then 'Show that it's low power
                            powersetting.Text = "LOW"
                        Else
                            powersetting.Text = "" 'Display nothing if not low power, HI is never displayed if no power is being set by the user
                        End If
                        okack() 'Tell the ID1 that we have received it OK
                    End If
                    If command = 26 And subcommand = 5 And buffer(7) = 0 Then 'We got the TXINHIBIT return data so set the short cut string and bypass the msgbox
                        If buffer(8) = 0 Then 'Get the TXINHIBIT on or off
                            txinhibit.Text = "TXINHIBIT"
                        Else
                            txinhibit.Text = "" 'Display nothing if not on
                        End If
                        okack() 'Tell the ID1 that we have received it OK
                    End If
                    If command = 26 And subcommand = 4 And buffer(7) = 3 Then 'We got the VFO/MEM return data so set the vfo mem string and bypass the msgbox
                        If buffer(8) = 0 Then 'display as required
                            vfolbl.Text = "VFO"
                        Else
                            vfolbl.Text = "MEM"
                        End If
                        okack() 'Tell the ID1 that we have received it OK
                    End If
                    If command = 16 Then 'Get the TS return data and set the tssetting.text string and bypass any message box for the user
                        ' Subcommand order and combo order differ. 6.25kHz is subcommand 7 but
                        ' sits at combo index 1, between 5kHz and 10kHz, so the step combo items
                        ' must keep this order. Unknown subcommands change nothing, and no
                        ' acknowledgement is sent for this reply.
                        Select Case subcommand
                            Case 0
                                tssetting.Text = "5kHz"
                                stepcombo.SelectedIndex = 0
                            Case 1
                                tssetting.Text = "10kHz"
                                stepcombo.SelectedIndex = 2
                            Case 2
                                tssetting.Text = "12.5kHz"
                                stepcombo.SelectedIndex = 3
                            Case 3
                                tssetting.Text = "20kHz"
                                stepcombo.SelectedIndex = 4
                            Case 4
                                tssetting.Text = "25kHz"
                                stepcombo.SelectedIndex = 5
                            Case 5
                                tssetting.Text = "50kHz"
                                stepcombo.SelectedIndex = 6
                            Case 6
                                tssetting.Text = "100kHz"
                                stepcombo.SelectedIndex = 7
                            Case 7
                                tssetting.Text = "6.25kHz"
                                stepcombo.SelectedIndex = 1
                        End Select
                    End If
                    ' The heard callsign is the eight bytes buffer(31) to buffer(38), kept with
                    ' any padding spaces. The list only gains callsigns not already in it, while
                    ' the text box shows every reception with its time.
                    If command = 29 And subcommand = 4 Then 'Get what callsign was last received and show it in the msgbox
                        heardcall = ""
                        heardcall = heardcall & Convert.ToChar(buffer(31))
                        heardcall = heardcall & Convert.ToChar(buffer(32))
                        heardcall = heardcall & Convert.ToChar(buffer(33))
                        heardcall = heardcall & Convert.ToChar(buffer(34))
                        heardcall = heardcall & Convert.ToChar(buffer(35))
                        heardcall = heardcall & Convert.ToChar(buffer(36))
                        heardcall = heardcall & Convert.ToChar(buffer(37))
                        heardcall = heardcall & Convert.ToChar(buffer(38)) 'Get the last shortcall that was sent to the ID1, show from where it was what mode (i.e TV or Data)
                        rxcallsignbox.Text = heardcall & " : " & DateTime.Now

                        'List box with all of the callsigns heard
                        If Not heardcallsigns.Items.Contains(heardcall) Then
                            heardcallsigns.BeginUpdate()
                            heardcallsigns.Items.Add(heardcall)
                            heardcallsigns.EndUpdate()
                        End If

                    End If
                End If
            Loop
            ' Checked after every drained batch, so once a power-off frame has been seen, ID1
            ' control is dropped and broadcast set up before this routine returns.
            If poweron = False Then 'If we lose power then kill com port and set broadcast
                disableid1()
                setbroadcast()
            End If

            ' The level of 1 set by command 28 lasts only until the end of this batch; the next
            ' streaming frame lights the meter again.
            rxbox.Level = 0 'If we get here then it means that the ID1 is idle again so stop monitoring the data stream meter, if another stream becomes active then it'll start the meter again
            txbox.Level = 0
        Catch ex As Exception 'Error handling for reading the comms port
        End Try
    End Sub

    'See the ID1 help pdf for a good list of the commands available and set them up here in the same format
    Public Sub requestfrequency() 'Request a frequency
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        ' id1k is used from index 1, so Write(id1k, 1, 6) sends indexes 1 to 6: FE FE 01 7F 03 FD.
        id1k(1) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        id1k(2) = preamble
        id1k(3) = txcvr
        id1k(4) = controller
        id1k(5) = &H3 'Get frequency
        id1k(6) = postamble
        SerialPort1.Write(id1k, 1, 6)
    End Sub

    Public Sub requestmode() 'Request a mode (FM, DV, DD)
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        id1k(2) = preamble
        id1k(3) = txcvr
        id1k(4) = controller
        id1k(5) = &H4 'Get mode
        id1k(6) = postamble
        SerialPort1.Write(id1k, 1, 6)
    End Sub

    Public Sub getid() 'Get the ID
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        ' Fifteen single preambles go out first. The second Write starts at index 2, so address,
        ' controller, command and postamble follow straight after the last of them.
        For counter As Integer = 1 To 15 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
            SerialPort1.Write(id1k, 1, 1)
        Next
        id1k(2) = txcvr
        id1k(3) = controller
        id1k(4) = &H19 'Get Firmware
        id1k(5) = postamble
        SerialPort1.Write(id1k, 2, 4)
        ' The acknowledgement is sent straight after the request without waiting for the reply.
        okack() 'We are done
    End Sub

    Public Sub getmycall() 'Get the MYCALL from the ID1
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        id1k(2) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        id1k(3) = txcvr
        id1k(4) = controller
        id1k(5) = &H1D 'DV cmd
        id1k(6) = &H3 'CSQ settings (to get/set the mycall)
        id1k(7) = postamble
        ' Each pass writes the frame from index 1, one byte longer than the last: 1+2+...+7 = 28
        ' bytes in all, with the complete frame last.
        For counter As Integer = 1 To 7
            SerialPort1.Write(id1k, 1, counter)
        Next
    End Sub


    Public Sub setpoweron() 'Set power on
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        ' Fifteen single preambles with a 17 ms pause each, about 255 ms in all, come before the
        ' power command.
        For counter As Integer = 1 To 15 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
            SerialPort1.Write(id1k, 1, 1) 'Power on is just a preamble to wake up the ID1
            delay(17)
        Next
        id1k(2) = txcvr
        id1k(3) = controller
        id1k(4) = &H18 'power
        id1k(5) = &H1
        id1k(6) = postamble
        ' Writes indexes 2 to 6, 01 7F 18 01 FD, after the last wake-up preamble.
        SerialPort1.Write(id1k, 2, 5)
    End Sub

    Public Sub setpoweroff() 'Power ID1 down.
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        ' The same wake-up run as power on, but with no pause between preambles.
        For counter As Integer = 1 To 15
            SerialPort1.Write(id1k, 1, 1) 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        Next
        id1k(2) = txcvr
        id1k(3) = controller
        id1k(4) = &H18 'power
        id1k(5) = &H0 'Power off
        id1k(6) = postamble
        SerialPort1.Write(id1k, 2, 5)
    End Sub

    Public Sub readpoweron() 'Get the state of the ID1 power
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        For counter As Integer = 1 To 15
            SerialPort1.Write(id1k, 1, 1) 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        Next
        id1k(2) = txcvr
        id1k(3) = controller
        ' With no data byte after &H18, this asks for the power state instead of setting it.
        id1k(4) = &H18 'power
        id1k(5) = postamble
        SerialPort1.Write(id1k, 2, 4)
    End Sub

    Public Sub allstatus() 'Get the status of different readouts (005, SM1 (antenna 1, antenna 2, tx power control, protection, awc, passedword lock, DC power, temperature)
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        id1k(2) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        id1k(3) = txcvr
        id1k(4) = controller
        id1k(5) = &H1A 'Command for the status change (SMeter, squelch)
        id1k(6) = &H9 'SM1
        id1k(7) = postamble
        ' Same pattern as getmycall: 28 bytes in all, with the complete frame last.
        For counter As Integer = 1 To 7
            SerialPort1.Write(id1k, 1, counter)
        Next
    End Sub

    Public Sub dcsreadout() 'Get the DCS readout
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        id1k(2) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        id1k(3) = txcvr
        id1k(4) = controller
        id1k(5) = &H17 'Command for DCS readout
        id1k(6) = postamble
        SerialPort1.Write(id1k, 1, 6)
    End Sub

    Public Sub okack() 'Kind of like saying thats fine to the ID1 and sends it on it's way.
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        id1k(2) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
        id1k(3) = txcvr
        id1k(4) = controller
        id1k(5) = &HFB 'This value will send ok ack to other device and let it know we are done.
        id1k(6) = postamble
        ' Write errors are swallowed so a failed acknowledgement never breaks out of the receive
        ' loop that calls this.
        Try
            SerialPort1.Write(id1k, 1, 6)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub getmemorychans() 'See if there are things in the memory chans of the ID1
        ' Reads 154 channels, 0 to 153. With a 20 ms pause per channel the loop takes at least
        ' about 3 seconds, and the progress bar advances 154 steps. The channel number in id1k(9)
        ' stays below 256.
        For counter As Integer = 0 To 153 Step 1 'Starts from 0 to 153 (which has the last channel saved in - e.g. D6 E6)
            preamble = &HFE 'Get the preamble
            postamble = &HFD 'Get the postamble
            controller = &H7F 'Get the address of the controller ("PC")
            txcvr = &H1 'Get the ID1 address
            id1k(1) = preamble
            id1k(2) = preamble 'ID1 commands are preamble, preamble, tcvr, controller, command, subcommand (if required), postamble
            id1k(3) = txcvr
            id1k(4) = controller
            id1k(5) = &H1A 'Memory channel read command
            id1k(6) = &H0 'Get the mem channel data
            id1k(7) = &H0
            id1k(8) = &H0
            id1k(9) = counter 'load the actual mem channel
            id1k(10) = postamble
            SerialPort1.Write(id1k, 1, 10)
            id1initdialog.id1progress.Increment(1) 'Initiates the progress bar increment
            delay(20) 'Delay of 20ms
            okack()
        Next
    End Sub

    Public Sub delay(ByVal ms As Integer) 'Wait for ms milliseconds while the form keeps handling events
        Dim waituntil As Date = DateTime.Now.AddMilliseconds(ms)
        Do While DateTime.Now < waituntil
            My.Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Public Sub idpoweron() 'Power the ID1 on and initialise it behind the init dialog
        initsequence = True 'Replies are read but not decoded until the init is done
        id1initdialog.id1progress.Value = 0
        id1initdialog.Show()
        setpoweron() 'Wake the ID1 up and power it on
        poweron = True 'It is powered from here on, so a reply batch does not drop back to broadcast
        id1initdialog.id1progress.Increment(1)
        delay(20)
        readpoweron() 'Read the power state back
        id1initdialog.id1progress.Increment(1)
        delay(20)
        allstatus() 'Get the status readouts
        id1initdialog.id1progress.Increment(1)
        delay(20)
        dcsreadout() 'Get the DCS readout
        id1initdialog.id1progress.Increment(1)
        delay(20)
        getid() 'Get the ID
        id1initdialog.id1progress.Increment(1)
        delay(20)
        getmemorychans() 'Read the memory channels, 154 steps of the progress bar
        id1initdialog.id1progress.Increment(2)
        delay(20)
        initsequence = False 'Decode replies again
        id1initdialog.Close()
        getmycall() 'The reply starts the MYCALL and callsign check
    End Sub

    Private Sub writeid1(ByVal ParamArray body() As Byte) 'Write one frame: preamble, preamble, tcvr, controller, the command and its data, postamble
        preamble = &HFE 'Get the preamble
        postamble = &HFD 'Get the postamble
        controller = &H7F 'Get the address of the controller ("PC")
        txcvr = &H1 'Get the ID1 address
        id1k(1) = preamble
        id1k(2) = preamble
        id1k(3) = txcvr
        id1k(4) = controller
        body.CopyTo(id1k, 5)
        id1k(5 + body.Length) = postamble
        SerialPort1.Write(id1k, 1, 5 + body.Length)
    End Sub

    Public Sub requesttxinhibit() 'Request the TX inhibit state
        writeid1(&H1A, &H5, &H0) 'Settings, TX inhibit
    End Sub

    Public Sub requestvfo() 'Request VFO or memory mode
        writeid1(&H1A, &H4, &H3) 'Settings, VFO/MEM
    End Sub

    Public Sub requestpowerlevel() 'Request the TX power level
        writeid1(&H14, &HA) 'Levels, TX power
    End Sub

    Public Sub requestts() 'Request the tuning step
        writeid1(&H10) 'Tuning step
    End Sub

    Public Sub setddmode() 'Set the mode to DD
        writeid1(&H6, &HD1) 'Set mode, DD
    End Sub

    Public Sub settxinhibiton() 'Set TX inhibit on
        settxinhibit(&H0)
    End Sub

    Public Sub settxinhibitoff() 'Set TX inhibit off
        settxinhibit(&H1)
    End Sub

    Private Sub settxinhibit(ByVal state As Byte) 'Set TX inhibit (0 on, 1 off) and read it back so the display follows the radio
        writeid1(&H1A, &H5, &H0, state) 'Settings, TX inhibit
        delay(5)
        requesttxinhibit()
    End Sub

    Public Sub setmycall(ByVal mycall As String) 'Write the callsign as the ID1's MYCALL, nine bytes padded with spaces as the reply reads them back
        Dim body(10) As Byte
        body(0) = &H1D 'DV cmd
        body(1) = &H3 'MYCALL
        mycall = Strings.Left(mycall, 9).PadRight(9, " "c)
        For numcalls As Integer = 1 To 9
            body(1 + numcalls) = Asc(Mid(mycall, numcalls, 1))
        Next
        writeid1(body)
    End Sub

    Public Sub setfrequency(ByVal mhz As Double) 'Tune the ID1: five BCD bytes, least significant first, as command 3 reads them
        Dim digits As String = Math.Round(mhz * 1000000).ToString("0000000000")
        Dim body(5) As Byte
        body(0) = &H5 'Set frequency
        For place As Integer = 0 To 4
            body(1 + place) = Convert.ToByte(Mid(digits, 9 - 2 * place, 2), 16)
        Next
        writeid1(body)
        delay(5)
        requestfrequency() 'So the display follows the radio
    End Sub

    Public Sub setts(ByVal stepcode As Byte) 'Set the tuning step (the codes of the command-16 reply)
        writeid1(&H10, stepcode) 'Tuning step
        delay(5)
        requestts() 'So the display follows the radio
    End Sub

    Private Sub tune_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tune.Click 'Tune to the MHz typed in
        Dim mhz As Double
        If Double.TryParse(tunefreq.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, mhz) AndAlso mhz > 0 Then
            setfrequency(mhz)
        End If
    End Sub

    Private Sub tuneupbutton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tuneupbutton.Click 'One step up
        tunebystep(1)
    End Sub

    Private Sub tunedownbutton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tunedownbutton.Click 'One step down
        tunebystep(-1)
    End Sub

    Private Sub tunebystep(ByVal direction As Integer) 'The frequency shown plus or minus the step chosen in stepcombo
        Dim stepskhz() As Double = {5, 6.25, 10, 12.5, 20, 25, 50, 100} 'In the order of stepcombo
        Dim mhz As Double
        If stepcombo.SelectedIndex < 0 Then Exit Sub
        If Double.TryParse(id1freqdisplay.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, mhz) AndAlso mhz > 0 Then
            setfrequency(mhz + direction * stepskhz(stepcombo.SelectedIndex) / 1000)
        End If
    End Sub

    Private Sub stepcombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles stepcombo.SelectedIndexChanged 'Set the ID1 tuning step
        Dim stepcodes() As Byte = {0, 7, 1, 2, 3, 4, 5, 6} 'The reverse of the command-16 table in id1datareceived
        If stepcombo.SelectedIndex >= 0 And SerialPort1.IsOpen Then
            setts(stepcodes(stepcombo.SelectedIndex))
        End If
    End Sub

    Private Sub id1freqdisplay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles id1freqdisplay.Click 'Read the frequency again
        requestfrequency()
    End Sub

    Private Sub ID1VersionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ID1VersionToolStripMenuItem.Click 'Show the ID1 firmware
        firmware = ""
        getid()
        Dim waituntil As Date = DateTime.Now.AddSeconds(2)
        Do While firmware = "" And DateTime.Now < waituntil
            delay(10)
        Loop
        MsgBox(firmware, MsgBoxStyle.Information, "ID-1 Version")
    End Sub

End Class
