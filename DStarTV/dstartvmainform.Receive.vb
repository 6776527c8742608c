' Manages the serial link to the radio and decodes everything that arrives over it. connect and
' disconnect open and close SerialPort1 and keep the menu checks, send button, beacon and status
' label in step with the shared connected flag. Receivefromcomm drains the port into
' protocolcheckstring, which is kept between calls, and runs two state machines over it. The
' validdata state follows a broadcast that starts with a DStarTV header and ends with *eof*. The
' targetflag state steps through a handshake: CONNECT, a BZ block size, a BC block count, then
' CRC-checked blocks, each answered with OK or ERR. Both paths decode the collected Base64 text,
' write it to a temp JPEG, optionally copy it to the autosave folder, show it in receivebox, then
' clear their buffers and turn the beacon back on.
Imports AVSIconfClientLib
Imports DalteDor
Imports System
Imports System.Drawing.Bitmap
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic


Partial Public Class dstartvmainform
    Inherits System.Windows.Forms.Form

    Public Sub connect()

        ' The port is opened only on the first call while disconnected; later calls just refresh
        ' the send button and the status label. connected is set before Open, so a failed Open
        ' relies on disconnect() to clear it again.
        If connected = False Then
            connected = True
            Try
                ' The port is closed first so that Open starts from a closed port. An error from
                ' Close is ignored.
                SerialPort1.Close()
            Catch ex As Exception

            End Try

            Try
                SerialPort1.Open()
            Catch ex As Exception
                ' A port that will not open (missing or held elsewhere) leaves the program
                ' disconnected.
                disconnect()
                Exit Sub
            End Try
            ConnectToolStripMenuItem.Checked = True
            ' The beacon is restarted only if the user has it switched on.
            If beacon Then
                enablebeacon()
            End If
            If DisconnectToolStripMenuItem.Checked Then
                DisconnectToolStripMenuItem.Checked = False
            End If
        End If
        ' The send button depends on both a live link and a loaded image; disconnect turns it off
        ' again.
        If imageloaded = True Then
            sendbutton.Enabled = True
        End If

        If connected Then
            isconnected.Text = "Connected"
            isconnected.BackColor = Color.LightGreen
            isconnected.ForeColor = Color.Black
        Else
            isconnected.Text = "Disconnected"
            isconnected.BackColor = Color.Red
            isconnected.ForeColor = Color.White
        End If
    End Sub

    Public Sub disconnect()

        If connected = True Then
            Try
                SerialPort1.Close()
            Catch ex As Exception

            End Try

        End If
        ' These steps run whether or not the port was open, so calling disconnect while
        ' disconnected still resets the menus, the beacon and the label.
        connected = False
        disablebeacon()
        DisconnectToolStripMenuItem.Checked = True
        If ConnectToolStripMenuItem.Checked Then
            ConnectToolStripMenuItem.Checked = False
        End If
        sendbutton.Enabled = False
        If connected Then
            isconnected.Text = "Connected"
            isconnected.ForeColor = Color.Black
            isconnected.BackColor = Color.LightGreen
        Else
            isconnected.Text = "Disconnected"
            isconnected.ForeColor = Color.White
            isconnected.BackColor = Color.Red
        End If
    End Sub

    Private Sub Sendbeacon()

        Dim beacontext As String
        ' Other stations recognise this beacon text: the receive code below takes the callsign
        ' from between the '.' and "- D*TV on".
        beacontext = "." + callsign + "- D*TV on"
        Try
            ' Nothing is sent unless the beacon is switched on and the port is connected. With
            ' bimage set, the loaded transmit image is sent in place of the text, and the text
            ' beacon is the fallback when no image is loaded.
            If beacon And connected Then
                colourtimer.Start()
                beaconbutton.BackColor = Color.Red
                If bimage = False Then
                    senddata(beacontext)
                End If
                If bimage Then
                    If tximageloaded Then
                        sendimage()
                    Else
                        senddata(beacontext)
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failed send clears the red highlight that was set just above.
            beaconbutton.BackColor = Color.Empty
            colourtimer.Stop()
        End Try
    End Sub

    Public Sub Receivefromcomm()

        Dim crcerror As Boolean
        Dim indexc As Integer
        Dim endindexc As Integer
        Dim counter As Integer
        Dim crcreceived As String

        Dim index1n As Integer
        Dim endindex1n As Integer
        Dim newcallsign As String

        'Declare checking variables
        Dim crccheck As String
        Dim sequence As Integer
        Dim newimage As String
        Dim rximagebytes() As Byte
        Dim bufferarray As String
        Dim rxbitmap As System.Drawing.Bitmap
        Dim counter3 As Integer

        rxdata = ""
        Try
            ' Every waiting byte is read now, and each one becomes one character through Chr.
            ' DoEvents keeps the form responsive during long bursts. A read error ends the loop,
            ' and whatever was already read is kept.
            While (SerialPort1.BytesToRead > 0)
                rxchar = SerialPort1.ReadByte
                rxdata = rxdata + Chr(rxchar)
                My.Application.DoEvents()
            End While
        Catch ex As Exception

        End Try
        receivewindow.AppendText(rxdata)
        ' protocolcheckstring holds text from earlier calls as well, so a marker split across two
        ' reads is still found. Each branch below clears it once it has used what it found.
        protocolcheckstring = protocolcheckstring + rxdata

        ' Only a quit that names the station we are linked with ends a targeted session. It
        ' restores the mode that was saved when the session began and sets targetflag back to
        ' idle.
        If InStr(protocolcheckstring, "*quit*" + rxcallsign) Then
            cancelrxbutton.Enabled = False
            rxing = False
            mode = currentmode
            modestrip.Text = UCase(mode)
            targetflag = 0
            rximage = ""
            protocolcheckstring = ""
            rxheader = ""
            rximagebytes = Nothing
            bufferarray = ""
            protocolcheckstring = ""
            cancelrxbutton.Enabled = False
            rxdata = Nothing
            cancelreceive()
            enablebeacon()
            rxprogress.Value = 0
            blockcounterbox.Text = ""
        End If

        ' Unlike quit, any "*abort" ends reception, whoever sent it.
        If InStr(protocolcheckstring, "*abort") Then
            rxdata = Nothing
            rxing = False
            cancelreceive()
            rxprogress.Value = 0
            blockcounterbox.Text = ""
            checksumoklabel.Text = ""
            enablebeacon()
        End If

        ' targetflag = 0 means no targeted session is running. A line of the form "*<our
        ' callsign>.<their callsign>-" starts one.
        If targetflag = 0 Then
            Try
                If InStr(protocolcheckstring, "*" + callsign + ".") Then
                    targetflag = 1
                    disablebeacon()
                    index1n = InStr(protocolcheckstring, ".") + 1
                    endindex1n = InStr(protocolcheckstring, "-")
                    ' The sender is the text between the first '.' and the first '-'. For example,
                    ' "*AAA.BBB-" gives index1n 6 and endindex1n 9, so Mid returns "BBB". If '-'
                    ' comes before '.', the length is negative, Mid throws, and the Catch shows
                    ' "Corrupted data".
                    rxcallsign = Mid(protocolcheckstring, index1n, endindex1n - index1n)
                    rxcallsignbox.Text = rxcallsign
                    If heardcallsigns.Items.Contains(rxcallsign) = False Then
                        heardcallsigns.BeginUpdate()
                        heardcallsigns.Items.Add(rxcallsign)
                        heardcallsigns.EndUpdate()
                    End If
                    protocolcheckstring = ""
                    TargetedToolStripMenuItem.Checked = True
                    ' The current mode is saved so that the quit branch or the end of the transfer
                    ' can restore it.
                    currentmode = mode
                    mode = "targeted"
                    modestrip.Text = UCase(mode)
                    BroadcastToolStripMenuItem.Checked = False
                    RepeaterToolStripMenuItem.Checked = False
                    sendbutton.Enabled = False
                    cancelrxbutton.Enabled = True
                    cancelrxbutton.Enabled = False


                End If
            Catch ex As Exception
                rxcallsignbox.Text = "Corrupted data"
                targetflag = 0
            End Try
        End If

        ' State 2 waits for the block size. For example, "BZ 512.BBB-" yields "512.BBB-"; because
        ' that contains rxcallsign, the text before '.' gives rxblocksize 512. A reply for another
        ' station is ignored and stays in the buffer.
        If targetflag = 2 Then
            Try
                If InStr(protocolcheckstring, "BZ") Then
                    newcallsign = Mid(protocolcheckstring, InStr(protocolcheckstring, "BZ ") + 3, InStr(protocolcheckstring, "-") - 2)
                    If InStr(newcallsign, rxcallsign) Then
                        newcallsign = Mid(newcallsign, 1, InStr(newcallsign, ".") - 1)
                        rxblocksize = Convert.ToInt32(newcallsign)
                        targetflag = 3
                        protocolcheckstring = ""
                        rxcallsignbox.Text = rxcallsign + " " & rxblocksize & " byte block"
                    End If
                End If
            Catch ex As Exception

            End Try

        End If

        ' State 4 parses "BC <n>.<callsign>-" the same way. n is the index of the last block, so n
        ' = 9 means ten blocks numbered 0 to 9, and that is why the progress maximum is n + 1.
        If targetflag = 4 Then
            Try
                If InStr(protocolcheckstring, "BC") Then
                    newcallsign = Mid(protocolcheckstring, InStr(protocolcheckstring, "BC ") + 3, InStr(protocolcheckstring, "-") - 2)
                    If InStr(newcallsign, rxcallsign) Then
                        newcallsign = Mid(newcallsign, 1, InStr(newcallsign, ".") - 1)
                        rxblockcounter = Convert.ToInt32(newcallsign)
                        targetflag = 5
                        protocolcheckstring = ""
                        rxcallsignbox.Text = rxcallsign + " " & rxblocksize & " bytes " & (rxblockcounter + 1) & " blocks"
                        rxprogress.Maximum = rxblockcounter + 1
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        ' A block is handled only once its terminating '-' has arrived. Its layout is
        ' "<sequence>\<rxblocksize characters of data>.<crc>-". The Base64 alphabet has neither
        ' '.' nor '-', so the first of each, after the data, bounds the CRC. This assumes no '.'
        ' sits before the '\'.
        If targetflag = 6 And InStr(protocolcheckstring, "-") Then
            Try
                sequence = Convert.ToInt32(Mid(protocolcheckstring, 1, InStr(protocolcheckstring, "\") - 1))
                newimage = Mid(protocolcheckstring, InStr(protocolcheckstring, "\") + 1, rxblocksize)
                index1n = InStr(protocolcheckstring, ".") + 1
                endindex1n = InStr(protocolcheckstring, "-")
                crcreceived = Mid(protocolcheckstring, index1n, endindex1n - index1n)
                ' The local CRC is formatted as uppercase hex without padding, so the sender's
                ' text must match that form exactly. Only a matching block is appended to rximage;
                ' a bad one is dropped and asked for again through state 8.
                crccheck = crc16(newimage).ToString("X")
                If crccheck = crcreceived Then
                    rximage = rximage + newimage
                    targetflag = 7
                    checksumoklabel.Text = "Checksum OK " + crcreceived
                End If
                If crccheck <> crcreceived Then
                    targetflag = 8
                    ' At most five characters of the received CRC are shown.
                    checksumoklabel.Text = "Checksum Error " + Mid(crcreceived, 1, 5) + " Expected " + crccheck
                End If

                protocolcheckstring = ""
            Catch ex As Exception
                rxcallsignbox.Text = "Corrupted data"
                targetflag = 0


            End Try
        End If

        If targetflag = 0 Then
            ' A beacon from another station adds its callsign to the heard list. For example,
            ' ".AAA- D*TV on" gives indexc 1 and endindexc 5, so Mid(s, 2, 3) returns "AAA".
            If InStr(protocolcheckstring, "- D*TV on") Then
                indexc = InStr(protocolcheckstring, ".")
                endindexc = InStr(protocolcheckstring, "- D*TV on")
                If indexc < endindexc Then
                    newcallsign = Mid(protocolcheckstring, indexc + 1, endindexc - indexc - 1)
                    If heardcallsigns.Items.Contains(newcallsign) = False Then
                        heardcallsigns.BeginUpdate()
                        heardcallsigns.Items.Add(newcallsign)
                        heardcallsigns.EndUpdate()
                    End If
                End If

                protocolcheckstring = ""
                enablebeacon()
            End If

            'Normal operation
            If validdata = 1 Then
                ' strcount counts characters that arrived after the DStarTV header was seen. The
                ' header is parsed only after at least 25 have arrived.
                strcount = strcount + Len(rxdata)
                If strcount >= 25 Then
                    cancelrxbutton.Enabled = True
                    disablebeacon()

                    ' timeout is in minutes and the timer interval is in milliseconds, so a
                    ' timeout of 2 gives 120000.
                    rxtimeouttimer.Interval = timeout * 60 * 1000
                    rxtimeouttimer.Start()
                    rxtimeouttimer.Enabled = True
                    rxing = True
                    validdata = 2

                    Try
                        Dim callsignendindex As Integer


                        ' The callsign starts one character after "DStarTV" and runs up to the
                        ' first '.'. Mid from position 2 yields "StarTV" plus a separator, and
                        ' dropping the first seven characters leaves the callsign. The file size
                        ' is the text after the last '-' within these 25 characters, found by
                        ' reversing the string, cutting at the first '-' and reversing back. If
                        ' that text is not a whole number, ToInt32 throws and the header is
                        ' rejected.
                        rxheader = Mid(rxheader, 1, 25)
                        callsignendindex = InStr(rxheader, ".")

                        rxcallsign = Mid(rxheader, 2, callsignendindex - 2)

                        rxcallsign = Mid(rxcallsign, 8, Len(rxcallsign))
                        tempstring = Mid(rxheader, Len(rxcallsign) + 1, Len(rxheader))
                        tempstring = StrReverse(tempstring)
                        tempstring = Mid(tempstring, 1, InStr(tempstring, "-") - 1)
                        tempstring = StrReverse(tempstring)
                        rxfilesize = Convert.ToInt32(tempstring)
                        rxcallsignbox.Text = rxcallsign + " " + Convert.ToString(rxfilesize) + " bytes"
                        ' The progress bar follows the length of protocolcheckstring, which
                        ' includes header text as well as the image. The extra 30 gives room above
                        ' the file size, and the update at the end of this method skips lengths
                        ' beyond the maximum.
                        rxprogress.Maximum = rxfilesize + 30
                        If heardcallsigns.Items.Contains(rxcallsign) = False Then
                            heardcallsigns.BeginUpdate()
                            heardcallsigns.Items.Add(rxcallsign)
                            heardcallsigns.EndUpdate()
                        End If

                        counter = 1
                        counter3 = 1
                    Catch ex As Exception
                        ' A bad header resets every piece of broadcast state, so the next DStarTV
                        ' header starts clean.
                        validdata = 0
                        rxcallsignbox.Text = "Corrupt Header"
                        crcerror = False
                        rxheader = ""
                        rxdata = ""
                        rximagebytes = Nothing
                        bufferarray = ""
                        protocolcheckstring = ""
                        strcount = 0
                        cancelrxbutton.Enabled = False
                        enablebeacon()
                        rxing = False
                        blockcounterbox.Text = ""
                        rxprogress.Value = 0


                    End Try


                End If


            End If

            'Receive image
            If InStr(protocolcheckstring, "*eof*") And validdata = 2 Then
                ' The image is the text between the first '\' and the first '*' after it, which is
                ' where "*eof*" begins.
                rximage = Mid(protocolcheckstring, InStr(protocolcheckstring, "\") + 1, Len(protocolcheckstring))
                rximage = Strings.Left(rximage, InStr(rximage, "*") - 1)
                bufferarray = ""
                rxprogress.Value = 0
                validdata = 0

                enablebeacon()
                rxing = False

                Try

                    rximage = checkrx(rximage)
                    ' FromBase64String throws on text that is not valid Base64. That sets
                    ' crcerror, and the crcerror branch below then cancels and resets.
                    rximagebytes = Convert.FromBase64String(rximage)
                    crcerror = False
                Catch ex As Exception
                    crcerror = True
                    rximagebytes = Nothing

                End Try


                If crcerror = False Then
                    protocolcheckstring = ""
                    Dim rximagefolder As String
                    rximagefolder = My.Computer.FileSystem.SpecialDirectories.Temp
                    ' Each reception overwrites the same temp file. The autosave copy gets a name
                    ' built from the current time: year, then two-digit month, day, hour, minute
                    ' and second. An autosave failure is ignored, so the image is still shown.
                    My.Computer.FileSystem.WriteAllBytes(rximagefolder + "\rximage.jpg", rximagebytes, False)
                    autosavefilename = DateTime.Now.Year & DateTime.Now.Month.ToString.PadLeft(2, "0") & DateTime.Now.Day.ToString.PadLeft(2, "0") & DateTime.Now.Hour.ToString.PadLeft(2, "0") & DateTime.Now.Minute.ToString.PadLeft(2, "0") & DateTime.Now.Second.ToString.PadLeft(2, "0")
                    autosavefilename = autosavefilename + ".jpg"
                    Try
                        If autosave Then
                            My.Computer.FileSystem.CopyFile(rximagefolder + "\rximage.jpg", autosavefolder + "\" + autosavefilename, True)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        rxbitmap = NewBitmapimage(rximagebytes)
                        receivebox.Image = rxbitmap
                        dateTimeInfo = DateTime.Now
                        rxcallsignbox.Text = rxcallsign + " " + CStr(dateTimeInfo)


                    Catch ex As Exception
                        ' Bytes that do not form a valid image also count as an error and trigger
                        ' the same reset as bad Base64.
                        crcerror = True
                    End Try

                    protocolcheckstring = ""
                    validdata = 0
                    strcount = 0
                    rxheader = ""
                    rxdata = ""
                    rximagebytes = Nothing
                    bufferarray = ""
                    protocolcheckstring = ""
                    cancelrxbutton.Enabled = False
                    rxing = False
                    rximage = ""
                    enablebeacon()
                    blockcounterbox.Text = ""
                    rxprogress.Value = 0
                End If
            End If

            ' Text containing "$GP", the prefix of GPS NMEA sentences, is thrown away so that it
            ' never reaches the image parser.
            If InStr(protocolcheckstring, "$GP") Then
                protocolcheckstring = ""
                rxing = False

            End If

            ' rxheader is set again on every call while "DStarTV" is still in the buffer, so it
            ' takes in newer characters until the buffer is cleared.
            If InStr(protocolcheckstring, "DStarTV") Then

                rxheader = Mid(protocolcheckstring, InStr(protocolcheckstring, "DStarTV"), Len(protocolcheckstring))
                validdata = 1

            End If

            ' A decode or image error resets everything, so the next header starts from an empty
            ' buffer.
            If crcerror Then

                cancelreceive()
                rxcallsignbox.Text = "Data error - " + rxcallsign
                crcerror = False
                rxheader = ""
                rxdata = ""
                rximagebytes = Nothing
                bufferarray = ""
                protocolcheckstring = ""
                validdata = 0
                strcount = 0
                cancelrxbutton.Enabled = False
                enablebeacon()
                rxing = False
                blockcounterbox.Text = ""
                rxprogress.Value = 0
                rxprogress.Value = 0

            End If

        End If

        ' Replies are sent after the parsing above, so a state reached in this call gets its
        ' acknowledgment before the method returns.
        If targetflag = 1 Then
            senddata("CONNECT-" + callsign)
            targetflag = 2
            cancelrxbutton.Enabled = True
        End If

        If targetflag = 3 Then
            senddata("BZOK-" + callsign)
            targetflag = 4

        End If

        If targetflag = 5 Then
            senddata("BCOK-" + callsign)
            targetflag = 6

        End If

        If targetflag = 7 Then
            ' sequence is zero-based, so block 0 shows as "Block - 1". After OK the state returns
            ' to 6 to wait for the next block. Once the block whose index equals rxblockcounter
            ' arrives, any text from the first '*' on is cut before decoding.
            rxprogress.Value = sequence + 1
            blockcounterbox.Text = "Block - " & (sequence + 1)
            senddata("OK." + callsign)

            targetflag = 6
            If sequence = rxblockcounter Then
                targetflag = 9
                If InStr(rximage, "*") Then
                    rximage = Mid(rximage, 1, InStr(rximage, "*") - 1)
                End If
            End If
        End If

        ' ERR asks for the block again. rximage is unchanged because the failed block was never
        ' appended.
        If targetflag = 8 Then
            targetflag = 6
            senddata("ERR." + callsign)
        End If

        If targetflag = 9 Then
            cancelrxbutton.Enabled = False
            Try
                ' Any failure while decoding, writing the temp file or building the bitmap jumps
                ' to the outer Catch and shows "Too many crc errors". The autosave copy failing is
                ' ignored.
                rximage = checkrx(rximage)

                rximagebytes = Convert.FromBase64String(rximage)
                protocolcheckstring = ""
                Dim rximagefolder As String
                rximagefolder = My.Computer.FileSystem.SpecialDirectories.Temp
                My.Computer.FileSystem.WriteAllBytes(rximagefolder + "\rximage.jpg", rximagebytes, False)
                rxbitmap = NewBitmapimage(rximagebytes)
                autosavefilename = DateTime.Now.Year & DateTime.Now.Month.ToString.PadLeft(2, "0") & DateTime.Now.Day.ToString.PadLeft(2, "0") & DateTime.Now.Hour.ToString.PadLeft(2, "0") & DateTime.Now.Minute.ToString.PadLeft(2, "0") & DateTime.Now.Second.ToString.PadLeft(2, "0")
                autosavefilename = autosavefilename + ".jpg"
                Try
                    If autosave Then
                        My.Computer.FileSystem.CopyFile(rximagefolder + "\rximage.jpg", autosavefolder + "\" + autosavefilename, True)
                    End If
                Catch ex As Exception

                End Try

                Try
                    receivebox.Image = rxbitmap
                Catch ex As Exception
                    rxcallsign = "Sequence error"
                End Try
                dateTimeInfo = DateTime.Now
                rxcallsignbox.Text = rxcallsign + " " + CStr(dateTimeInfo)

            Catch ex As Exception
                rxcallsignbox.Text = "Too many crc errors"
            End Try
            protocolcheckstring = ""
            validdata = 0
            strcount = 0
            rxheader = ""
            rxdata = ""
            rximagebytes = Nothing
            bufferarray = ""
            protocolcheckstring = ""
            cancelrxbutton.Enabled = False
            rxing = False
            ' The mode saved when the session began is restored, and the three menu checks are set
            ' to match it.
            mode = currentmode
            modestrip.Text = UCase(mode)
            If mode = "broadcast" Then
                BroadcastToolStripMenuItem.Checked = True
                RepeaterToolStripMenuItem.Checked = False
                TargetedToolStripMenuItem.Checked = False


            End If

            If mode = "repeater" Then
                BroadcastToolStripMenuItem.Checked = False
                RepeaterToolStripMenuItem.Checked = True
                TargetedToolStripMenuItem.Checked = False


            End If

            If mode = "targeted" Then
                BroadcastToolStripMenuItem.Checked = False
                RepeaterToolStripMenuItem.Checked = False
                TargetedToolStripMenuItem.Checked = True

            End If

            ' Returning to state 0 lets new beacons, headers and connection requests be recognised
            ' again.
            targetflag = 0
            rximage = ""
            rxprogress.Value = 0
            blockcounterbox.Text = ""
            checksumoklabel.Text = ""
            If imageloaded Then
                sendbutton.Enabled = True
            End If
            enablebeacon()
        End If

        ' While a broadcast header is waiting to be parsed, the counter shows how much text is
        ' buffered. The progress bar moves only while that length fits within its maximum.
        If validdata = 1 Then
            blockcounterbox.Text = Len(protocolcheckstring) & " bytes"
            If Len(protocolcheckstring) <= rxprogress.Maximum Then
                rxprogress.Value = Len(protocolcheckstring)
            End If
        End If

    End Sub

    Private Sub dstartvmainform_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    Private Sub dstartvmainform_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

    End Sub

    ''' <summary>
    ''' Closing the form hands shutdown to quit().
    ''' </summary>
    Private Sub dstartvmainform_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        quit()
    End Sub


    Private Sub dstartvmainform_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub
End Class
