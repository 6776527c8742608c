Imports System.IO

Public Class FileTests

    <Fact>
    Public Sub LoadListsThePicturesStretchesTheChosenOneWithItsOverlayAndRefusesOtherFiles()
        Using station As New TestStation(False), ui As New UiThread()
            ' A plain white 320 by 200 picture, so any dark pixel seen later can only come from
            ' the overlay.
            Using picture As New Bitmap(320, 200)
                Using g As Graphics = Graphics.FromImage(picture)
                    g.Clear(Color.White)
                End Using
                picture.Save(Path.Combine(station.Folder, "pic.jpg"), Imaging.ImageFormat.Jpeg)
            End Using
            ' A text file with a picture's extension, which loading must refuse with an error box.
            File.WriteAllText(Path.Combine(station.Folder, "notes.jpg"), "no picture")
            ' Overlay text G4TXT is turned on and placed at the top.
            Start(ui, "overlaytext=G4TXT;overlaytextcheck=True;position=top")
            ' RunWithDialog waits for the open dialog, a window of type DialogForm, then types the
            ' path and presses Open.
            ui.RunWithDialog("DialogForm", Sub(dialog) Choose(dialog, Path.Combine(station.Folder, "notes.jpg"), "Open"), Sub() MainForm().LoadToolStripMenuItem.PerformClick())
            Assert.True(ui.Said("Error with image"))
            Dim names As String = ""
            ui.RunWithDialog("DialogForm", Sub(dialog)
                                               ' The dialog opens where the last one was: the user goes to the folder, and
                                               ' picks the picture once the dialog lists what is there.
                                               Choose(dialog, station.Folder, "Open")
                                               ' The listing fills in only after the folder is
                                               ' opened, so a timer reads it every 200 ms and picks
                                               ' the picture once anything is listed, or after 25
                                               ' ticks, about five seconds.
                                               Dim waits As Integer = 0
                                               Dim user As New Timer With {.Interval = 200}
                                               AddHandler user.Tick, Sub()
                                                                         names = Listed(dialog)
                                                                         waits += 1
                                                                         If names = "" And waits < 25 Then Exit Sub
                                                                         user.Stop()
                                                                         Choose(dialog, "pic.jpg", "Open")
                                                                     End Sub
                                               user.Start()
                                           End Sub, Sub() MainForm().LoadToolStripButton.PerformClick())
            ' names holds the listing as read on the timer's last tick.
            Assert.Contains("pic.jpg", names)
            Using shown As New Bitmap(ui.Get(Function() MainForm().tximage.Image))
                ' The loaded picture is shown at 240 by 240 whatever its own 320 by 200 size.
                Assert.Equal(New Size(240, 240), shown.Size)
                ' The overlay text is drawn in black at the top; the rest stays white.
                Dim dark As Func(Of Integer, Integer, Integer) = Function(top, bottom) Enumerable.Range(top, bottom - top).Sum(Function(y) Enumerable.Range(0, 240).Count(Function(x) shown.GetPixel(x, y).GetBrightness() < 0.5))
                Assert.True(dark(0, 30) > 0)
                Assert.Equal(0, dark(30, 240))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheReceivedPictureAsJpeg()
        Using station As New TestStation(), ui As New UiThread()
            Start(ui)
            ui.Run(Sub() MainForm().connect())
            station.SendSlowly(BroadcastFrame("G4XYZ", Convert.ToBase64String(Jpeg(Color.Red))))
            Assert.True(ui.WaitFor(Function() MainForm().receivebox.Image IsNot Nothing))
            ui.RunWithDialog("DialogForm", Sub(dialog) Choose(dialog, Path.Combine(station.Folder, "saved.jpg"), "Save"), Sub() MainForm().SaveToolStripMenuItem.PerformClick())
            Using saved As Image = Image.FromFile(Path.Combine(station.Folder, "saved.jpg"))
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, saved.RawFormat.Guid)
                ' The saved file keeps the received picture's 48 by 48 size.
                Assert.Equal(New Size(48, 48), saved.Size)
            End Using
            ' A later save that the user cancels leaves the saved picture as it was.
            station.SendSlowly(BroadcastFrame("G4XYZ", Convert.ToBase64String(Jpeg(Color.Blue))))
            ' Waits until the blue picture has replaced the red one, judged by its centre pixel.
            Assert.True(ui.WaitFor(Function() CType(MainForm().receivebox.Image, Bitmap).GetPixel(24, 24).B > 200))
            ' An empty name and Cancel leave the save dialog without choosing a file.
            ui.RunWithDialog("DialogForm", Sub(dialog) Choose(dialog, "", "Cancel"), Sub() MainForm().SaveToolStripMenuItem.PerformClick())
            Using saved As New Bitmap(Path.Combine(station.Folder, "saved.jpg"))
                ' The centre pixel is still red, so the cancelled save wrote nothing.
                Assert.True(saved.GetPixel(24, 24).R > 200)
            End Using
        End Using
    End Sub
End Class
