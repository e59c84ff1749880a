' Sets the program up as its start does, against this run's settings store (HOME points at a
' temporary folder in the test command), and answers the dialogs a job opens.
Imports System.Reflection
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestEnv
    ''' <summary>
    ''' Runs the start's own steps (settings, then data-file paths) with no settings or data files
    ''' left from an earlier test, and returns a new empty temporary folder for the test's sources.
    ''' </summary>
    Function StartProgram() As String
        Dim app As New Global.ZenviRen.NX.My.MyApplication()
        If GetAllSettings("ZenviRen.NX", "Startup") IsNot Nothing Then DeleteSetting("ZenviRen.NX", "Startup")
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

    ''' <summary>An earlier backup generation, dated when (Mono reads the creation time from it).</summary>
    Function MakeGeneration(dest As String, name As String, [when] As Date) As String
        Dim folder As String = dest & "/" & name
        MakeFile(folder & "/old.txt")
        IO.Directory.SetCreationTime(folder, [when])
        IO.Directory.SetLastWriteTime(folder, [when])
        Return folder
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

    ''' <summary>Lets the forms run until the condition holds or the seconds pass.</summary>
    Function PumpUntil(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>Clicks a grid cell's content, as the grid does for a click on a cell button.</summary>
    Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
    End Sub

    Function AllControls(parent As Control) As IEnumerable(Of Control)
        Dim list As New List(Of Control)
        For Each c As Control In parent.Controls
            list.Add(c)
            list.AddRange(AllControls(c))
        Next
        Return list
    End Function

    Sub ClickButton(f As Form, text As String)
        AllControls(f).OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs that open while it lives, one step each, in order. A message box's
''' text (a form's title otherwise) goes into Seen. A dialog left without a step is closed and
''' noted as "unexpected", so that a test fails instead of waiting.
''' </summary>
Class DialogScript
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly steps As New Queue(Of Action(Of Form))
    Private ReadOnly busy As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 150, .Enabled = True}

    Sub New(ParamArray script() As Action(Of Form))
        For Each s In script
            steps.Enqueue(s)
        Next
    End Sub

    ReadOnly Property Done As Boolean
        Get
            Return steps.Count = 0
        End Get
    End Property

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If top Is Nothing OrElse busy.Contains(top) Then Exit Sub
        Dim field As FieldInfo = top.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Seen.Add(If(field Is Nothing, top.Text, CStr(field.GetValue(top))))
        busy.Add(top)
        Dim stepToRun As Action(Of Form) = If(steps.Count = 0, Sub(f)
                                                                   Seen.Add("unexpected")
                                                                   f.Close()
                                                               End Sub, steps.Dequeue())
        ' Run from the form's queue, not inside this tick, so that a dialog the step opens is
        ' answered by later ticks.
        top.BeginInvoke(Sub()
                            stepToRun(top)
                            busy.Remove(top)
                        End Sub)
    End Sub

    ''' <summary>Presses the dialog's button with this text ("OK", "Yes", "No"...).</summary>
    Shared Function Press(text As String) As Action(Of Form)
        Return Sub(f) ClickButton(f, text)
    End Function

    ''' <summary>Picks a file in the open-file dialog.</summary>
    Shared Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   ClickButton(f, "Open")
               End Sub
    End Function

    ''' <summary>Picks a folder in the folder dialog by opening its tree down to it.</summary>
    Shared Function ChooseFolder(path As String) As Action(Of Form)
        Return Sub(f)
                   Dim tree As TreeView = AllControls(f).OfType(Of TreeView)().First()
                   Dim node As TreeNode = tree.Nodes(0)
                   node.Expand()
                   Do Until CStr(node.Tag).TrimEnd("/"c) = path
                       node = node.Nodes.Cast(Of TreeNode)().First(
                           Function(n) TypeOf n.Tag Is String AndAlso (CStr(n.Tag).TrimEnd("/"c) = path OrElse path.StartsWith(CStr(n.Tag).TrimEnd("/"c) & "/")))
                       node.Expand()
                   Loop
                   tree.SelectedNode = node
                   ClickButton(f, "OK")
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
