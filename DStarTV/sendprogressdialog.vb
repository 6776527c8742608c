''' <summary>
''' Sends the main form's stored image over a serial port as Base64 text, one character at a time,
''' and shows the progress. Load copies the port settings and preview image from dstartvmainform,
''' encodes imagestore into sendlines and starts the worker. The worker runs sendimage, which sends
''' a length header and then each character through senddata, and afterwards sends an end marker
''' unless the send was aborted. The bar moves only for image characters: senddata reports 0 per
''' character, while sendimage adds 1 after each image character, against a Maximum of the text
''' length. The abort button and the send loop share the quit and counter fields.
''' </summary>
Public Class sendprogressdialog

    Public Shared datalength As Integer

    Dim quit As Boolean
    Dim counter As Integer
    Dim sendlines As String

    Public Sub sendprogressdialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        realtxpic.Image = dstartvmainform.realimage
        sendport.BaudRate = dstartvmainform.baudrate
        realtxpic.Image = dstartvmainform.realimage

        sendport.BaudRate = dstartvmainform.baudrate


        If dstartvmainform.handshaking = "none" Then
            sendport.Handshake = IO.Ports.Handshake.None
        Else : sendport.Handshake = IO.Ports.Handshake.XOnXOff
        End If

        sendport.PortName = dstartvmainform.liveport
        sendlines = ""
        sendlines = dstartvmainform.ToBase64(dstartvmainform.imagestore)

        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Public Sub sendimage()
        sendport.Open()
        Dim fulllength As Integer = Len(sendlines)
        ' The bar is owned by the dialog's thread, so its Maximum is set through Invoke while
        ' sendimage runs on the worker.
        Me.Invoke(Sub() progress.Maximum = fulllength)
        Dim lengthstring As String
        Dim initstring As String = "DStarTV " + dstartvmainform.callsign + "."
        lengthstring = CType(fulllength, String)
        ' PadRight fills with dashes so the header plus the length digits is 25 characters before
        ' the backslash. For example, "DStarTV AB1CD." (14 characters) with length 12000 pads to
        ' 20 and gives "DStarTV AB1CD.------12000\". A longer prefix is not cut.
        initstring = initstring.PadRight(25 - Len(lengthstring), "-"c)
        initstring = initstring + lengthstring + "\"
        senddata(initstring)
        Dim finishdata As Integer = Len(sendlines)

        For counter = 1 To finishdata
            Dim charlen As String
            charlen = Mid(sendlines, counter, 1)
            Try
                senddata(charlen)
                ' senddata has shown the character in the monitor already.
                BackgroundWorker1.ReportProgress(1)
                If quit = True Then 'if we've pressed the cancel button...
                    ' Setting the shared counter to the last index ends the For loop at the next
                    ' step.
                    counter = finishdata
                    ' This marker is written straight to the port, so it skips the per-character
                    ' delay and is not shown in the monitor.
                    sendport.Write("*abort*")
                End If
            Catch ex As Exception
                ' Any exception ends the loop.
                counter = finishdata
            End Try
        Next
    End Sub

    Public Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        sendimage()
        BackgroundWorker1.CancelAsync()

        ' "*eof*" is sent only when the loop finished without abort.
        If quit = False Then
            senddata("*eof*")
        End If

        sendport.Close()

    End Sub

    ''' <summary>
    ''' The worker's progress and its end are handled here, on the dialog's thread, because Mono's
    ''' controls hang when the worker thread touches them. The monitor keeps the latest data and is
    ''' set whole: Mono can hang scrolling a text box (AppendText) while a dialog is coming up.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        broadcastdatamonitor.Text = Strings.Right(broadcastdatamonitor.Text & e.UserState, 300)
        progress.Increment(e.ProgressPercentage)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If IsDisposed Then Exit Sub
        progress.Value = 0
        realtxpic.Image.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub abortbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abortbutton.Click
        counter = Len(sendlines)
        BackgroundWorker1.CancelAsync()

        quit = True
        senddata("***********")
        sendport.Close()
        ' The dialog closes in RunWorkerCompleted, once the worker has stopped sending.

    End Sub


    Private Sub realtxpic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles realtxpic.Click

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub senddata(ByVal txdata As String)
        Dim lencouter As Integer
        Dim lenofdata As Integer = Len(txdata)
        If sendport.IsOpen = False Then
            sendport.Open()
        End If

        For lencouter = 1 To lenofdata
            Try
                sendport.Write(Mid(txdata, lencouter, 1))
                ' The pause of packetdelay milliseconds paces every character.
                Threading.Thread.Sleep(dstartvmainform.packetdelay)
                BackgroundWorker1.ReportProgress(0, Mid(txdata, lencouter, 1))
            Catch ex As Exception
            End Try
        Next

    End Sub


End Class
