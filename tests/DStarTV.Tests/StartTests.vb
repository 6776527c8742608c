''' <summary>
''' These tests cover starting and ending the program: the status strip on a fresh store, the
''' message when no port exists, and settings saved on Exit and shown at the next start. They also
''' check that About shows the assembly version.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartProbesTheStationPortAndShowsTheStatusStrip()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            Dim status As String = ui.Get(Function() MainForm().comportstatus.Text & " " & MainForm().baudlabel.Text & " " & MainForm().callsignstatus.Text & " " & MainForm().modestrip.Text & " " & MainForm().isconnected.Text)
            ' These are the defaults a fresh settings store gives: port COM1, 9600 baud, NOCALL,
            ' Broadcast mode and a closed port.
            Assert.Equal("COM1 9600 NOCALL BROADCAST Disconnected", status)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutAnyPortSaysSoAndEnds()
        ' An empty folder as the current directory leaves the program no port to find.
        Dim empty As String = TempFolder()
        IO.Directory.SetCurrentDirectory(empty)
        Using ui As New UiThread()
            ui.Post(Sub() MainForm().Show())
            ' The program ends the UI thread's loop after the message, so the test only watches it.
            Dim waituntil As Date = DateTime.Now.AddSeconds(15)
            ' Polls every 50 ms for up to 15 seconds.
            Do Until ui.Said("No Com ports!!") Or DateTime.Now > waituntil
                Threading.Thread.Sleep(50)
            Loop
            Assert.True(ui.Said("No Com ports!!"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesTheSettingsAndTheNextStartShowsThem()
        Using station As New TestStation(False)
            Using ui As New UiThread()
                ' autosave=True makes Exit save, and the toolbar click hides the toolbar so that
                ' its state is saved too.
                Start(ui, "callsign=G4ABC;autosave=True;baudrate=4800")
                ui.Run(Sub()
                           MainForm().ToolbarToolStripMenuItem.PerformClick()
                           MainForm().ExitToolStripMenuItem.PerformClick()
                       End Sub)
            End Using
            Using ui As New UiThread()
                ' keep:=True leaves the saved store in place. The form's shared fields are still
                ' cleared, so the values must come from the store.
                Start(ui, keep:=True)
                ' Callsign, baud, autosave and the hidden, unchecked toolbar all come back from
                ' the store.
                Assert.Equal("G4ABC 4800 AUTOSAVE False False", ui.Get(Function() MainForm().callsignstatus.Text & " " & MainForm().baudlabel.Text & " " & MainForm().autosavelabel.Text & " " & MainForm().ToolStrip1.Visible & " " & MainForm().ToolbarToolStripMenuItem.Checked))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            Dim shown As String = ""
            ui.RunWithDialog("about", Sub(dialog)
                                          shown = CType(dialog, about).version.Text
                                          CType(dialog, about).OK_Button.PerformClick()
                                      End Sub, Sub() MainForm().AboutToolStripMenuItem.PerformClick())
            ' The About box shows the assembly's full four-part version.
            Assert.Equal(GetType(about).Assembly.GetName().Version.ToString(), shown)
        End Using
    End Sub
End Class
