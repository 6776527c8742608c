Imports DStarTV

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The program's own default forms, as its code reaches them (call on the UI thread).</summary>
Public Module Program
    Public Function MainForm() As dstartvmainform
        Return Global.DStarTV.My.MyProject.Forms.dstartvmainform
    End Function

    Public Function OptionsForm() As options
        Return Global.DStarTV.My.MyProject.Forms.options
    End Function

    ''' <summary>Starts the program's main window on a fresh settings store, as a new user would.</summary>
    Public Sub Start(ByVal ui As UiThread, Optional ByVal settings As String = "", Optional ByVal keep As Boolean = False)
        ui.Run(Sub()
                   Try
                       If Not keep Then DeleteSetting("DStarTV")
                   Catch ex As Exception
                   End Try
                   ' A new start is a new process: the form's Shared fields start empty again.
                   For Each field As Reflection.FieldInfo In GetType(dstartvmainform).GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public)
                       If Not field.FieldType.IsArray And field.Name <> "_extender" Then field.SetValue(Nothing, If(field.FieldType.IsValueType, Activator.CreateInstance(field.FieldType), Nothing))
                   Next
                   For Each pair As String In settings.Split(";"c)
                       If pair <> "" Then SaveSetting("DStarTV", "mainsettings", pair.Split("="c)(0), pair.Split("="c)(1))
                   Next
                   MainForm().Show()
               End Sub)
        ' A user's first click comes well after the window shows (the receive timeout timer
        ' first ticks 100 ms after it loads).
        Threading.Thread.Sleep(500)
    End Sub

    ''' <summary>A picture as the program sends it: JPEG bytes.</summary>
    Public Function Jpeg(ByVal colour As Color) As Byte()
        Using picture As New Bitmap(48, 48), stream As New IO.MemoryStream()
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(colour)
            End Using
            picture.Save(stream, Imaging.ImageFormat.Jpeg)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>The block checksum the receiver compares: CRC-16 (reflected 0x8005, start FFFF) as uppercase hex.</summary>
    Public Function Crc(ByVal block As String) As String
        Dim value As Integer = &HFFFF
        For Each c As Char In block
            value = value Xor AscW(c)
            For bit As Integer = 1 To 8
                value = If((value And 1) = 1, (value >> 1) Xor &HA001, value >> 1)
            Next
        Next
        Return value.ToString("X")
    End Function

    ''' <summary>A broadcast frame as sendprogressdialog builds it.</summary>
    Public Function BroadcastFrame(ByVal sender As String, ByVal base64 As String) As String
        Dim header As String = ("DStarTV " & sender & ".").PadRight(25 - Len(CStr(Len(base64))), "-"c)
        Return header & Len(base64) & "\" & base64 & "*eof*"
    End Function

    ''' <summary>In Mono's file dialog: the names it lists.</summary>
    Public Function Listed(ByVal dialog As Form) As String
        For Each view As Control In dialog.Controls
            If TypeOf view Is ListView Then Return String.Join("|", CType(view, ListView).Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))
        Next
        Return ""
    End Function

    ''' <summary>In Mono's file dialog: a name typed into its name box, then its button.</summary>
    Public Sub Choose(ByVal dialog As Form, ByVal name As String, ByVal button As String)
        For Each box As Control In dialog.Controls
            If box.GetType() Is GetType(ComboBox) AndAlso box.Text = "" Then box.Text = name
        Next
        For Each pressed As Control In dialog.Controls
            If TypeOf pressed Is Button AndAlso pressed.Text = button Then
                CType(pressed, Button).PerformClick()
                Exit For
            End If
        Next
    End Sub

    Public Function TempFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "dstartv-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
