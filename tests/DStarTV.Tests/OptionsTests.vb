''' <summary>
''' These tests open Options through InOptions, change its boxes and close it with OK or Cancel.
''' They then read the main form's shared fields and status strip to see which values were taken.
''' </summary>
Public Class OptionsTests

    ''' <summary>Opens Options from the menu and, once it shows, runs the user's steps in it.</summary>
    Private Shared Sub InOptions(ByVal ui As UiThread, ByVal steps As Action)
        ' The click that opens Options is passed last, and the steps run on the dialog named
        ' options once it shows.
        ui.RunWithDialog("options", Sub(dialog) steps(), Sub() MainForm().OptionsToolStripMenuItem.PerformClick())
    End Sub

    <Fact>
    Public Sub OkTakesInRangeValuesKeepsOutOfRangeOnesAndAnEmptyCallsignIsNocall()
        Using station As New TestStation(False), ui As New UiThread()
            ' The test starts with a callsign, so clearing it shows the empty-callsign rule rather
            ' than the default.
            Start(ui, "callsign=G4ABC")
            InOptions(ui, Sub()
                              OptionsForm().displaycallsign.Text = ""
                              OptionsForm().retries.Text = "40"
                              OptionsForm().blocksize.Text = "512"
                              OptionsForm().retrydelaybox.Text = "200"
                              OptionsForm().packetdelay.Text = "7"
                              OptionsForm().baud19200.Checked = True
                              ' Button1 acts as OK. Retries 40 and retry delay 200 are rejected
                              ' and keep their values of 6 and 2500. Block size 512, packet delay
                              ' 7 and 19200 baud are taken. The empty callsign becomes NOCALL.
                              OptionsForm().Button1.PerformClick()
                          End Sub)
            Assert.Equal("NOCALL 6 512 2500 7 19200", ui.Get(Function() String.Join(" ", MainForm().callsignstatus.Text, dstartvmainform.retries, dstartvmainform.blocksize, dstartvmainform.retrydelay, dstartvmainform.packetdelay, MainForm().baudlabel.Text)))
        End Using
    End Sub

    <Fact>
    Public Sub CancelPutsTheBaudRateBack()
        Using station As New TestStation(False), ui As New UiThread()
            Start(ui)
            InOptions(ui, Sub()
                              OptionsForm().baud38400.Checked = True
                              ' Button2 acts as Cancel, so checking 38400 before it leaves the
                              ' 9600 from the fresh store.
                              OptionsForm().Button2.PerformClick()
                          End Sub)
            Assert.Equal("9600", ui.Get(Function() MainForm().baudlabel.Text))
        End Using
    End Sub
End Class
