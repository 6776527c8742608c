Imports System.Collections.Generic
Imports System.IO
Imports System.Threading

''' <summary>
''' A thread that runs the program's forms the way the program does: its own message loop, its own
''' default form instances (My.Forms keeps one set a thread), and message boxes answered as the
''' test says while their texts are kept.
''' </summary>
Public Class UiThread
    Implements IDisposable

    Private ReadOnly worker As Thread
    Private host As Form
    Public ReadOnly Messages As New List(Of String)
    Public Answer As String = "OK"

    Public Sub New()
        Dim ready As New ManualResetEvent(False)
        worker = New Thread(
            Sub()
                host = New Form()
                Dim handle As IntPtr = host.Handle
                Dim watcher As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler watcher.Tick, AddressOf AnswerMessageBoxes
                watcher.Start()
                ready.Set()
                Application.Run()
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.IsBackground = True
        worker.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs the step on the UI thread and returns its result; its exception is the test's.</summary>
    Public Function [Get](Of T)(ByVal steps As Func(Of T)) As T
        Dim result As T
        Dim failure As Exception = Nothing
        host.Invoke(New MethodInvoker(
            Sub()
                Try
                    ' Mono's context for Windows Forms posts through one control, made on the
                    ' first UI thread the process had, which has ended by the next test.
                    GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).SetValue(Nothing, host)
                    result = steps()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
        Return result
    End Function

    ''' <summary>Starts the step on the UI thread without waiting, for steps that open a modal dialog.</summary>
    Public Function Begin(ByVal steps As Action) As Thread
        ' Invoke from a helper thread: Mono runs no further BeginInvoke calls while one is in a
        ' modal dialog's loop, but it does run Invoke calls.
        Dim helper As New Thread(
            Sub()
                Try
                    Run(steps)
                Catch ex As Exception
                End Try
            End Sub)
        helper.IsBackground = True
        helper.Start()
        Return helper
    End Function

    ''' <summary>Posts the step to the UI thread, for a step after which the thread's loop ends.</summary>
    Public Sub Post(ByVal steps As Action)
        host.BeginInvoke(New MethodInvoker(Sub() steps()))
    End Sub

    Public Sub Run(ByVal steps As Action)
        [Get](Function()
                  steps()
                  Return True
              End Function)
    End Sub

    ''' <summary>
    ''' Runs the user's action on the UI thread and, once the dialog it opens (a window whose type
    ''' has that name) shows, the user's steps in it.
    ''' </summary>
    Public Sub RunWithDialog(ByVal dialog As String, ByVal steps As Action(Of Form), ByVal action As Action)
        Run(Sub()
                Dim user As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler user.Tick, Sub()
                                          For Each shown As Form In Application.OpenForms
                                              If shown.GetType().Name = dialog AndAlso shown.Visible Then
                                                  user.Stop()
                                                  steps(shown)
                                                  Exit For
                                              End If
                                          Next
                                      End Sub
                user.Start()
                action()
            End Sub)
    End Sub

    ''' <summary>Waits, with the UI thread free to work, until the condition holds there.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 15000) As Boolean
        Dim waituntil As Date = DateTime.Now.AddMilliseconds(ms)
        Do
            If [Get](condition) Then Return True
            Thread.Sleep(50)
        Loop While DateTime.Now < waituntil
        Return False
    End Function

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            ' Mono lists every thread's forms: a box shown on another test's thread, whose loop may
            ' still run, is that thread's to answer.
            If box.GetType().Name <> "MessageBoxForm" OrElse box.InvokeRequired Then Continue For
            Dim said As String = ""
            For Each field As Reflection.FieldInfo In box.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If field.FieldType Is GetType(String) AndAlso field.GetValue(box) IsNot Nothing Then said &= field.GetValue(box) & "|"
            Next
            SyncLock Messages
                Messages.Add(said)
            End SyncLock
            Dim pressed As Button = Nothing
            For Each button As Control In box.Controls
                If TypeOf button Is Button AndAlso (button.Text.Replace("&", "") = Answer Or (pressed Is Nothing And button.Text.Replace("&", "") = "OK")) Then pressed = CType(button, Button)
            Next
            If pressed IsNot Nothing Then pressed.PerformClick()
        Next
    End Sub

    Public Function Said(ByVal part As String) As Boolean
        SyncLock Messages
            Return Messages.Exists(Function(m) m.Contains(part))
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If worker.IsAlive Then
            ' Not Invoke: the program may have ended the thread's loop itself (Application.Exit).
            Try
                host.BeginInvoke(New MethodInvoker(
                    Sub()
                        For Each form As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                            form.Dispose()
                        Next
                        Application.ExitThread()
                    End Sub))
            Catch ex As Exception
            End Try
            worker.Join(5000)
        End If
    End Sub
End Class

''' <summary>
''' The station stand-in (stubs/station.py) for one test: the program's COM1 in Folder, made the
''' working folder as the start command does, and, when linked, the other station's end of the
''' radio link, which the test reads and writes as the other station would.
''' </summary>
Public Class TestStation
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly FarFolder As String
    Private ReadOnly station As Process
    Private ReadOnly farport As FileStream
    Private ReadOnly heard As New Text.StringBuilder()

    Public Sub New(Optional ByVal linked As Boolean = True)
        Folder = Path.Combine(Path.GetTempPath(), "dstartv-" & Guid.NewGuid().ToString("N"))
        FarFolder = Folder & "-far"
        Directory.CreateDirectory(Folder)
        Directory.CreateDirectory(FarFolder)
        Dim script As String = Path.Combine(RepositoryRoot(), "stubs", "station.py")
        station = Process.Start(New ProcessStartInfo("python3", """" & script & """ """ & Folder & """" & If(linked, " """ & FarFolder & """", "")) With {.UseShellExecute = False})
        Dim last As String = Path.Combine(If(linked, FarFolder, Folder), "radio.in")
        Dim waituntil As Date = DateTime.Now.AddSeconds(10)
        Do Until File.Exists(last) Or DateTime.Now > waituntil
            Thread.Sleep(50)
        Loop
        Thread.Sleep(200)
        Directory.SetCurrentDirectory(Folder)
        If linked Then
            farport = New FileStream(Path.Combine(FarFolder, "COM1"), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Dim reader As New Thread(
                Sub()
                    Dim buffer(4095) As Byte
                    Try
                        Do
                            Dim count As Integer = farport.Read(buffer, 0, buffer.Length)
                            If count <= 0 Then Exit Do
                            SyncLock heard
                                heard.Append(Text.Encoding.GetEncoding(28591).GetString(buffer, 0, count))
                            End SyncLock
                        Loop
                    Catch ex As Exception
                    End Try
                End Sub)
            reader.IsBackground = True
            reader.Start()
        End If
    End Sub

    Public Shared Function RepositoryRoot() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "stubs", "station.py"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    ''' <summary>What the other station sends over the radio link.</summary>
    Public Sub Send(ByVal data As String)
        Dim bytes As Byte() = Text.Encoding.GetEncoding(28591).GetBytes(data)
        farport.Write(bytes, 0, bytes.Length)
        farport.Flush()
    End Sub

    ''' <summary>What the other station sends, in pieces and at about the pace a radio link delivers it.</summary>
    Public Sub SendSlowly(ByVal data As String)
        For start As Integer = 0 To data.Length - 1 Step 8
            Send(data.Substring(start, Math.Min(8, data.Length - start)))
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Waits until what reached the other station holds the text; returns all that reached it.</summary>
    Public Function WaitHeard(ByVal part As String, Optional ByVal ms As Integer = 15000) As String
        Dim waituntil As Date = DateTime.Now.AddMilliseconds(ms)
        Do
            SyncLock heard
                If heard.ToString().Contains(part) Then Return heard.ToString()
            End SyncLock
            Thread.Sleep(20)
        Loop While DateTime.Now < waituntil
        SyncLock heard
            Return heard.ToString()
        End SyncLock
    End Function

    Public Sub ClearHeard()
        SyncLock heard
            heard.Clear()
        End SyncLock
    End Sub

    ''' <summary>What the radio sends on its own: a line of hex bytes into radio.in.</summary>
    Public Sub Radio(ByVal hexbytes As String)
        Dim writer As Process = Process.Start(New ProcessStartInfo("sh", "-c 'echo " & hexbytes & " > radio.in'") With {.UseShellExecute = False, .WorkingDirectory = Folder})
        writer.WaitForExit(5000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If farport IsNot Nothing Then farport.Dispose()
        If Not station.HasExited Then station.Kill()
        station.WaitForExit(5000)
    End Sub
End Class
