Imports System.IO
Imports System.Threading

''' <summary>
''' Reset defaults restarts the program as a new process, so this runs DStarTV.exe under mono as its
''' users run it and clicks through it with xdotool (its window, menu and dialogs at their places).
''' </summary>
Public Class ResetTests

    ''' <summary>
    ''' The output is read to the end before WaitForExit, so a full output pipe cannot stall the
    ''' tool. The result is returned trimmed.
    ''' </summary>
    Private Shared Function Run(ByVal command As String, ByVal arguments As String) As String
        Using tool As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>
    ''' Polls up to 60 times, 500 ms apart (about 30 seconds), for a visible window whose whole name
    ''' is title, using the ^ and $ anchors.
    ''' </summary>
    Private Shared Function Window(ByVal title As String) As String
        For wait As Integer = 1 To 60
            Dim found As String = Run("xdotool", "search --onlyvisible --name ""^" & title & "$""")
            If found <> "" Then
                ' After the window is found it waits 700 ms more, then returns the first window id
                ' that was listed.
                Thread.Sleep(700)
                Return found.Split(ControlChars.Lf)(0)
            End If
            Thread.Sleep(500)
        Next
        ' Thrown after about 30 seconds with no window.
        Throw New Exception("No window " & title)
    End Function

    Private Shared Sub Click(ByVal window As String, ByVal x As Integer, ByVal y As Integer)
        ' The x and y are relative to the given window, so the clicks do not depend on where the
        ' window lies on screen.
        Run("xdotool", "mousemove --window " & window & " " & x & " " & y & " click 1")
        ' The pause lets the menu or dialog that a click opens appear before the next click.
        Thread.Sleep(700)
    End Sub

    <Fact>
    Public Sub ResetDefaultsDeletesTheSettingsAndStartsTheProgramAgain()
        ' Mono keeps the SaveSetting store for DStarTV under this folder. The test ends by
        ' checking that the folder is gone.
        Dim settings As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "registry", "CurrentUser", "software", "vb and vba program settings", "dstartv")
        Dim exe As String = Path.Combine(TestStation.RepositoryRoot(), "DStarTV", "bin", "Release", "net48", "DStarTV.exe")
        Using station As New TestStation(False)
            ' Gives the reset something to delete.
            SaveSetting("DStarTV", "mainsettings", "callsign", "G4RST")
            Dim waituntil As Date = DateTime.Now.AddSeconds(15)
            ' Waits up to 15 seconds for the setting to reach values.xml on disk before the
            ' program starts.
            Do Until File.Exists(Path.Combine(settings, "mainsettings", "values.xml")) Or DateTime.Now > waituntil
                Thread.Sleep(200)
            Loop
            ' The working directory is the station's folder, which is how the restarted process is
            ' told apart later.
            Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = station.Folder})
            Dim restarted As String = ""
            Try
                Dim main As String = Window("DStarTV")
                ' Opens the menu, chooses its Options item, presses the reset button in Options
                ' and confirms the Warning, each by pixel position in its window.
                Click(main, 136, 14)
                Click(main, 176, 37)
                Click(Window("Options"), 181, 387)
                Click(Window("Warning"), 58, 79)
                ' Within 20 seconds the first process must end, because the reset restarts the
                ' program as a new process.
                Assert.True(program.WaitForExit(20000), "the first instance goes on running")
                waituntil = DateTime.Now.AddSeconds(20)
                Do Until restarted <> "" Or DateTime.Now > waituntil 'The program that runs in this station's folder, not a user's
                    ' pgrep -f lists the ids of processes whose command line holds the exe path.
                    ' readlink on /proc/id/cwd gives each one's working directory.
                    For Each id As String In Run("pgrep", "-f """ & exe & """").Split(ControlChars.Lf)
                        If id <> "" AndAlso Run("readlink", "/proc/" & id & "/cwd") = station.Folder Then restarted = id
                    Next
                    Thread.Sleep(200)
                Loop
                Assert.NotEqual("", restarted)
                ' The settings folder no longer exists after the reset.
                Assert.False(Directory.Exists(settings))
            Finally
                ' Both the first and the restarted instance are killed whatever the outcome, so no
                ' window stays open for later tests.
                If Not program.HasExited Then program.Kill()
                If restarted <> "" Then Process.GetProcessById(CInt(restarted)).Kill()
            End Try
        End Using
    End Sub
End Class
