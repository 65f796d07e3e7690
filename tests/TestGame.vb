<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Stand-in game folders and the program's forms, joined as the program joins them.
''' </summary>
Module TestGame
    Function Forms() As Global.TelvaLor.My.MyProject.MyForms
        Return Global.TelvaLor.My.MyProject.Forms
    End Function

    Function Patchers() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "Data", "Patchers"))
            folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
        Loop
        Return Path.Combine(folder, "Data", "Patchers")
    End Function

    ''' <summary>
    ''' A stand-in game folder; with_patchers copies the repository's patch files into its Data.
    ''' </summary>
    Function NewGame(Optional ByVal with_patchers As Boolean = True) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        StandInGame.StandInGame.Write(folder, Patchers())
        If with_patchers Then
            Directory.CreateDirectory(Path.Combine(folder, "Data", "Patchers"))
            For Each file As String In Directory.GetFiles(Patchers())
                IO.File.Copy(file, Path.Combine(folder, "Data", "Patchers", Path.GetFileName(file)))
            Next
        End If
        Return folder
    End Function

    ''' <summary>
    ''' Types the folder into Open_file and presses "Set settings".
    ''' </summary>
    Sub SetSettings(ByVal folder As String)
        Forms.Open_file.Show()
        Forms.Open_file.Path.Text = folder
        Forms.Open_file.go.PerformClick()
    End Sub

    Function OpenGame(ByVal folder As String) As Form1
        SetSettings(folder)
        Return Forms.Form1
    End Function

    ''' <summary>
    ''' Runs the action, closing each modal Dialog1 it shows; returns their titles and messages.
    ''' </summary>
    Function Dialogs(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       If Forms.Dialog1.Visible Then
                                           shown.Add(Forms.Dialog1.Text & "|" & Forms.Dialog1.error_lbl.Text)
                                           Forms.Dialog1.Close()
                                       End If
                                   End Sub
            timer.Start()
            action()
        End Using
        Return shown
    End Function

    Function Bytes(ByVal folder As String, ByVal file As String) As Byte()
        Return IO.File.ReadAllBytes(Path.Combine(folder, file))
    End Function

    Function Text(ByVal data() As Byte, ByVal offset As Integer) As String
        Return System.Text.Encoding.GetEncoding(28591).GetString(data, offset, Array.IndexOf(data, CByte(0), offset) - offset)
    End Function
End Module
