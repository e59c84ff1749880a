' Sets the program up as its start does, against this run's settings store (HOME points at a
' temporary folder in the test command), and answers the dialogs a job opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestEnv
    ''' <summary>
    ''' Runs the start's own steps (settings, then data-file paths) with no data files left from
    ''' an earlier test, and returns a new empty temporary folder for the test's sources.
    ''' </summary>
    Function StartProgram() As String
        Dim app As New Global.ZenviRen.NX.My.MyApplication()
        registrySub()
        app.fPathCreateSub()
        For Each f As String In {SrcInfoFilePath, ExceptFolderPath, LogFilePath}
            If IO.File.Exists(f) Then IO.File.Delete(f)
        Next
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), "zv" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(root)
        Return root
    End Function

    ''' <summary>Writes a file, creating its folder.</summary>
    Function MakeFile(path As String, Optional text As String = "x") As String
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    Sub WriteLines(path As String, ParamArray lines() As String)
        IO.File.WriteAllLines(path, lines, Text.Encoding.GetEncoding("shift_jis"))
    End Sub

    Function ReadLines(path As String) As String()
        Return IO.File.ReadAllLines(path, Text.Encoding.GetEncoding("shift_jis"))
    End Function

    ''' <summary>The main form, shown as the program shows it.</summary>
    Function ShowMain() As frmBackup
        Dim fm As New frmBackup()
        fm.Show()
        Application.DoEvents()
        Return fm
    End Function
End Module
