''' <summary>
''' Sends the encoded picture to one station (connecttocallsign), in the frames that
''' Receivefromcomm answers: connect, block size, last sequence number, then each block with its
''' crc16, each frame waiting for its reply. The worker thread sends and reads the port; the dialog's
''' controls are touched only on the dialog's thread, through the worker's events.
''' </summary>
Public Class targetsend

    Dim stopping As Boolean
    Dim failed As String
    Dim received As String

    Private Sub targetsend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        realtxpic.Image = dstartvmainform.realimage
        sendport.BaudRate = dstartvmainform.baudrate
        If dstartvmainform.handshaking = "none" Then
            sendport.Handshake = IO.Ports.Handshake.None
        Else : sendport.Handshake = IO.Ports.Handshake.XOnXOff
        End If
        sendport.PortName = dstartvmainform.liveport
        stopping = False
        failed = ""
        received = ""
        BackgroundWorker1.RunWorkerAsync(dstartvmainform.ToBase64(dstartvmainform.imagestore))
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim sendlines As String = e.Argument
        Dim target As String = dstartvmainform.connecttocallsign
        Dim mycall As String = dstartvmainform.callsign
        Dim blocksize As Integer = dstartvmainform.blocksize
        Dim blocks As Integer = (Len(sendlines) + blocksize - 1) \ blocksize
        Dim block As String
        sendport.Open()
        Try
            BackgroundWorker1.ReportProgress(-blocks, "Connecting to " & target)
            If sendframe("*" & target & "." & mycall & "-", "CONNECT-" & target, Nothing) Is Nothing Then Exit Sub
            If sendframe("BZ " & blocksize & "." & mycall & "-", "BZOK-" & target, Nothing) Is Nothing Then Exit Sub
            If sendframe("BC " & (blocks - 1) & "." & mycall & "-", "BCOK-" & target, Nothing) Is Nothing Then Exit Sub
            For sequence As Integer = 0 To blocks - 1
                ' The last block is padded with "*" to the full block size; the receiver cuts it off.
                block = Mid(sendlines, sequence * blocksize + 1, blocksize).PadRight(blocksize, "*"c)
                If sendframe(sequence & "\" & block & "." & dstartvmainform.crc16(block).ToString("X") & "-", "OK." & target, "ERR." & target) Is Nothing Then Exit Sub
                BackgroundWorker1.ReportProgress(1, "Block " & (sequence + 1) & " of " & blocks)
            Next
        Finally
            ' A failed or stopped transfer tells the receiver to reset.
            If stopping Or failed <> "" Then senddata("*quit*" & mycall)
            sendport.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the frame and waits retrydelay milliseconds for the reply, sending it again at most
    ''' retries times (also after the error reply). Returns Nothing when the retries run out or the
    ''' user stops the transfer.
    ''' </summary>
    Private Function sendframe(ByVal frame As String, ByVal reply As String, ByVal errorreply As String) As String
        For attempt As Integer = 0 To dstartvmainform.retries
            If stopping Then Return Nothing
            senddata(frame)
            Dim waituntil As Date = DateTime.Now.AddMilliseconds(dstartvmainform.retrydelay)
            Do While DateTime.Now < waituntil And Not stopping
                If sendport.BytesToRead > 0 Then received = received & sendport.ReadExisting()
                If InStr(received, reply) Then
                    received = ""
                    Return reply
                End If
                If errorreply IsNot Nothing AndAlso InStr(received, errorreply) Then
                    received = ""
                    Exit Do
                End If
                Threading.Thread.Sleep(10)
            Loop
        Next
        If Not stopping Then failed = "No reply from " & dstartvmainform.connecttocallsign & " after " & dstartvmainform.retries & " retries."
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes one character at a time with packetdelay milliseconds after each, as the main form's
    ''' senddata does, and shows the frame in the data monitor.
    ''' </summary>
    Private Sub senddata(ByVal txdata As String)
        For i As Integer = 1 To Len(txdata)
            sendport.Write(Mid(txdata, i, 1))
            Threading.Thread.Sleep(dstartvmainform.packetdelay)
        Next
        BackgroundWorker1.ReportProgress(0, txdata)
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage < 0 Then
            progress.Maximum = -e.ProgressPercentage
            statuslabel.Text = e.UserState
        ElseIf e.ProgressPercentage > 0 Then
            progress.Increment(e.ProgressPercentage)
            statuslabel.Text = e.UserState
        Else
            ' The monitor keeps the last frames and is set whole: Mono can hang scrolling a text
            ' box (AppendText) while a dialog is still coming up.
            Dim lines As New List(Of String)(targetdatamonitor.Lines)
            lines.Add(e.UserState)
            If lines.Count > 6 Then lines.RemoveRange(0, lines.Count - 6)
            targetdatamonitor.Lines = lines.ToArray()
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then failed = e.Error.Message
        If stopping Then
            MsgBox("Transfer to " & dstartvmainform.connecttocallsign & " stopped.", MsgBoxStyle.Exclamation, "Sending Image")
        ElseIf failed <> "" Then
            MsgBox(failed, MsgBoxStyle.Exclamation, "Sending Image")
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub stopbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stopbutton.Click
        stopping = True
        stopbutton.Enabled = False
    End Sub
End Class
