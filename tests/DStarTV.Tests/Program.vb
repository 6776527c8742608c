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
    Public Sub Start(ByVal ui As UiThread, Optional ByVal settings As String = "")
        ui.Run(Sub()
                   Try
                       DeleteSetting("DStarTV")
                   Catch ex As Exception
                   End Try
                   For Each pair As String In settings.Split(";"c)
                       If pair <> "" Then SaveSetting("DStarTV", "mainsettings", pair.Split("="c)(0), pair.Split("="c)(1))
                   Next
                   MainForm().Show()
               End Sub)
    End Sub
End Module
