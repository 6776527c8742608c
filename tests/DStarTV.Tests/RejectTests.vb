''' <summary>
''' A call answered No, in a test host of its own: after another test's call in the same host, Mono
''' was seen to show no question at all.
''' </summary>
Public Class RejectTests

    <Fact>
    Public Sub IncomingCallAnsweredNoIsRejectedAndPutsTheCallersButtonsBack()
        Using station As New TestStation(False), ui As New UiThread()
            VideoTests.StartVideo(ui, False, "")
            ui.Run(Sub() MainForm().sendbutton.PerformClick())
            ui.Answer = "No"
            ui.Run(Sub()
                       MainForm().ip.Text = "127.0.0.1"
                       MainForm().cancelrxbutton.PerformClick()
                   End Sub)
            Assert.True(ui.WaitFor(Function() ui.Said("Would you like to accept a call from")))
            Assert.True(ui.WaitFor(Function() Not MainForm().id1disconnect.Visible And Not MainForm().record.Enabled And MainForm().cancelrxbutton.Enabled))
            Assert.False(ui.Get(Function() MainForm().rxvideo.avsClientIsClientConnected()))
        End Using
    End Sub
End Class
