''' <summary>
''' These tests drive ID-1 mode through the main form's menu, buttons and boxes on the UI thread,
''' reading the radio's state back from the form's labels. Each test starts through StartId1, which
''' answers the MYCALL synchronize question before the menu click that asks it. Frequency and status
''' changes reach the form asynchronously, so the checks poll with ui.WaitFor rather than read once.
''' </summary>
Public Class Id1Tests

    ''' <summary>ID-1 mode on the station stand-in as the radio, the MYCALL question answered as given.</summary>
    Private Shared Sub StartId1(ByVal ui As UiThread, ByVal answer As String)
        Start(ui)
        ' The answer has to be in place before the click, because the question is asked while that
        ' click runs.
        ui.Answer = answer
        ui.Run(Sub() MainForm().ID1VideoToolStripMenuItem.PerformClick())
    End Sub

    <Fact>
    Public Sub Id1ModePowersTheRadioOnAndShowsItsState()
        Using station As New TestStation(False), ui As New UiThread()
            StartId1(ui, "No")
            Assert.True(ui.Said("Synchronize MYCALL to Callsign ?"))
            Assert.True(ui.WaitFor(Function() MainForm().id1freqdisplay.Text = "1245.12500"))
            ' The joined string is compared in one step. The double space between 12.5kHz and ID1
            ' shows that powersetting's text is empty here.
            Assert.True(ui.WaitFor(Function() String.Join(" ", MainForm().radiomode.Text, MainForm().txinhibit.Text, MainForm().vfolbl.Text, MainForm().tssetting.Text, MainForm().powersetting.Text, MainForm().modestrip.Text, MainForm().ID1VersionToolStripMenuItem.Enabled, MainForm().Panel1.Visible) = "DD TXINHIBIT VFO 12.5kHz  ID1 VIDEO True True"))
        End Using
    End Sub

    <Fact>
    Public Sub LeavingId1ChosenTwiceGoesBackToTheUsersBaudRate()
        Using station As New TestStation(False), ui As New UiThread()
            StartId1(ui, "No")
            ' This is ID-1 chosen a second time, and the port stays at the 19200 baud that ID-1
            ' uses.
            ui.Run(Sub() MainForm().id1button.PerformClick())
            Assert.Equal("19200", ui.Get(Function() MainForm().baudlabel.Text))
            ui.Run(Sub() MainForm().BroadcastToolStripMenuItem.PerformClick())
            ' 9600 is the rate a fresh settings store starts with (StartTests checks the same
            ' value), so leaving ID-1 restores the user's rate, not ID-1's.
            Assert.Equal("9600", ui.Get(Function() MainForm().baudlabel.Text))
        End Using
    End Sub

    <Fact>
    Public Sub YesSetsTheRadiosMycallSoTheNextReadMatches()
        Using station As New TestStation(False), ui As New UiThread()
            StartId1(ui, "Yes")
            ' Clearing the messages means only what the next MYCALL read says is counted.
            ui.Messages.Clear()
            ui.Run(Sub()
                       MainForm().getmycall()
                       MainForm().delay(1000)
                   End Sub)
            ' After Yes the radio's MYCALL matches the callsign, so reading it again raises no
            ' synchronize question.
            Assert.False(ui.Said("Synchronize"))
        End Using
    End Sub

    <Fact>
    Public Sub TuneStepsAndNewStepChangeTheRadioAndTheDisplayFollows()
        Using station As New TestStation(False), ui As New UiThread()
            StartId1(ui, "No")
            ui.Run(Sub()
                       MainForm().tunefreq.Text = "1250.5"
                       MainForm().tune.PerformClick()
                   End Sub)
            ' A typed frequency is shown with five decimals: 1250.5 becomes 1250.50000.
            Assert.True(ui.WaitFor(Function() MainForm().id1freqdisplay.Text = "1250.50000"))
            ui.Run(Sub() MainForm().tuneupbutton.PerformClick())
            ' One step up at the starting 12.5 kHz step: 1250.50000 + 0.01250 = 1250.51250.
            Assert.True(ui.WaitFor(Function() MainForm().id1freqdisplay.Text = "1250.51250"))
            ui.Run(Sub() MainForm().stepcombo.SelectedIndex = 7)
            ' Item 7 of the step list is 100 kHz, and the radio's reported step follows it.
            Assert.True(ui.WaitFor(Function() MainForm().tssetting.Text = "100kHz"))
            ui.Run(Sub() MainForm().tunedownbutton.PerformClick())
            ' One 100 kHz step down from 1250.51250 gives 1250.41250.
            Assert.True(ui.WaitFor(Function() MainForm().id1freqdisplay.Text = "1250.41250"))
            ui.Run(Sub()
                       MainForm().tunefreq.Text = "no frequency"
                       MainForm().tune.PerformClick()
                       MainForm().delay(300)
                   End Sub)
            ' Text that is not a number changes nothing, so the last frequency stays shown.
            Assert.Equal("1250.41250", ui.Get(Function() MainForm().id1freqdisplay.Text))
        End Using
    End Sub
End Class
