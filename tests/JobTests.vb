Imports System.Reflection

''' <summary>One test a job (numbered as in the jobs list), through the program's own forms.</summary>
Public Class JobTests
    ''' <summary>
    ''' The settings application name read with GetSetting; StartProgram clears the "Startup"
    ''' section under this same name before each test.
    ''' </summary>
    Const App As String = "ZenviRen.NX"

    <Fact>
    Sub Job01_StartShowsTheSourceListAndNeedsADestination()
        Dim root As String = StartProgram()
        Dim file As String = MakeFile(root & "/a.txt")
        ' Each source-list line is a kind and a path separated by a tab; 1 marks a file and 2 a
        ' folder, as Job03 and Job04 expect the form to save them.
        WriteLines(SrcInfoFilePath, "1" & vbTab & file, "2" & vbTab & root)

        Using fm As frmBackup = ShowMain()
            Assert.Equal(2, fm.DataGridView1.RowCount)
            ' Column 1 of the grid shows the path, in the order of the list file's lines.
            Assert.Equal(file, fm.DataGridView1.Item(1, 0).Value)
            Assert.Equal(root, fm.DataGridView1.Item(1, 1).Value)
            ' StartProgram removed the stored settings, so no destination is set and the run
            ' button stays off.
            Assert.False(fm.BackupBtn.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Job02_ChosenDestinationIsSavedShownAndEnablesTheRun()
        Dim dest As String = StartProgram()
        ' The Using list disposes in reverse order, so the script's timer stops before the form is
        ' disposed; the script answers the folder dialog the click opens.
        Using fm As frmBackup = ShowMain(), script As New DialogScript(DialogScript.ChooseFolder(dest))
            fm.SakiFolderSelBtn.PerformClick()
            Assert.Equal(dest, BkupFolder)
            ' The choice is held in three places at once: the shared BkupFolder, the stored
            ' "Startup" setting and the form's text box.
            Assert.Equal(dest, GetSetting(App, "Startup", "BkupFolder", ""))
            Assert.Equal(dest, fm.TextBox1.Text)
            Assert.True(fm.BackupBtn.Enabled)
            ' Choosing a destination also enables the tray menu's start item, not only the run
            ' button.
            Assert.True(fm.cmNotifyStart.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Job03_ChosenFileIsAddedAsAFileRow()
        Dim file As String = MakeFile(StartProgram() & "/a.txt")
        ' ChooseFile types the path into the open-file dialog's editable combo box and presses
        ' Open.
        Using fm As frmBackup = ShowMain(), script As New DialogScript(DialogScript.ChooseFile(file))
            fm.FileSelBtn.PerformClick()
            Assert.Equal(file, fm.DataGridView1.Item(1, 0).Value)
            ' The list was empty after StartProgram, so the saved file holds exactly this one file
            ' line.
            Assert.Equal({"1" & vbTab & file}, ReadLines(SrcInfoFilePath))
        End Using
    End Sub

    <Fact>
    Sub Job04_ChosenFolderIsAddedOnceAsAFolderRow()
        Dim folder As String = StartProgram()
        IO.Directory.CreateDirectory(folder & "/sub")
        Using fm As frmBackup = ShowMain(),
              script As New DialogScript(DialogScript.ChooseFolder(folder), DialogScript.ChooseFolder(folder), DialogScript.Press("OK"),
                                         DialogScript.ChooseFolder(folder & "/sub"), DialogScript.Press("OK"))
            ' The first click adds the folder. The second picks the same folder again and the
            ' third picks a subfolder of it; each of these two is refused with a message the
            ' script answers with OK.
            fm.FolderSelBtn.PerformClick()
            fm.FolderSelBtn.PerformClick()
            fm.FolderSelBtn.PerformClick()
            Assert.Equal(1, fm.DataGridView1.RowCount)
            Assert.Equal({"2" & vbTab & folder}, ReadLines(SrcInfoFilePath))
            ' Seen keeps each message text, so counting the refusal text shows that a nested
            ' folder is refused just like the same path.
            Assert.Equal(2, script.Seen.FindAll(Function(m) m = "他のフォルダのパスと重複しているため選択を無視します。").Count)
        End Using
    End Sub

    <Fact>
    Sub Job05_RemovedRowsShiftUpAndTakeTheirExclusionsAlong()
        Dim root As String = StartProgram()
        Dim a As String = MakeFile(root & "/a.txt"), b As String = MakeFile(root & "/b.txt")
        WriteLines(SrcInfoFilePath, "1" & vbTab & a, "2" & vbTab & root, "1" & vbTab & b)
        ' Exclusion lines pair a target path with a folder under it, tab separated; the /other
        ' line belongs to no listed row and must survive every removal.
        WriteLines(ExceptFolderPath, root & vbTab & root & "/x", "/other" & vbTab & "/other/y")

        ' One Yes per removal: the middle folder row, then the first row twice.
        Using fm As frmBackup = ShowMain(), script As New DialogScript(DialogScript.Press("Yes"), DialogScript.Press("Yes"), DialogScript.Press("Yes"))
            ' Column 2 is the remove button; removing row 1 (the folder) makes the later file row
            ' move up into its place.
            ClickCell(fm.DataGridView1, 2, 1)
            Assert.Equal({"1" & vbTab & a, "1" & vbTab & b}, ReadLines(SrcInfoFilePath))
            Assert.Equal(b, fm.DataGridView1.Item(1, 1).Value)
            ' Only the exclusion whose target is the removed folder goes with it.
            Assert.Equal({"/other" & vbTab & "/other/y"}, ReadLines(ExceptFolderPath))

            ClickCell(fm.DataGridView1, 2, 0)
            ClickCell(fm.DataGridView1, 2, 0)
            ' Removing the last remaining row deletes the list file instead of leaving it empty.
            Assert.False(IO.File.Exists(SrcInfoFilePath))
        End Using
    End Sub

    <Fact>
    Sub Job06_ExclusionsAreEditedPerTargetAndMarkTheRow()
        Dim root As String = StartProgram()
        IO.Directory.CreateDirectory(root & "/sub")
        WriteLines(SrcInfoFilePath, "2" & vbTab & root)
        WriteLines(ExceptFolderPath, "/other" & vbTab & "/other/y", root & vbTab & root & "/old")
        ' -1 shows the exclusion form never opened; the first script step overwrites it.
        Dim rowsShown As Integer = -1

        Using fm As frmBackup = ShowMain(),
              script As New DialogScript(
                  Sub(f)
                      ' The exclusion form lists only this target's exclusions, so one of the two
                      ' stored lines is expected.
                      rowsShown = CType(f, frmExcept).DataGridView1.RowCount
                      ' This opens a folder dialog from inside the step; later script ticks answer
                      ' it, because steps run from the form's message queue.
                      ClickButton(f, "フォルダ選択")
                  End Sub,
                  DialogScript.ChooseFolder(root & "/sub"),
                  DialogScript.Press("登録"))
            ' Column 3 opens the exclusion editor for the row's target.
            ClickCell(fm.DataGridView1, 3, 0)
            Assert.Equal(1, rowsShown)
            ' The new exclusion is appended after the existing lines, and the other target's line
            ' stays in place.
            Assert.Equal({"/other" & vbTab & "/other/y", root & vbTab & root & "/old", root & vbTab & root & "/sub"},
                         ReadLines(ExceptFolderPath))
            ' A row that now has exclusions is marked by a pink cell.
            Assert.Equal(Color.Pink, fm.DataGridView1.Item(3, 0).Style.BackColor)
        End Using
    End Sub

    ''' <summary>Shows the main form, hides it and lets the schedule start a run this minute.</summary>
    Private Function RunScheduledWhileHidden(generations As Integer) As frmBackup
        ' Waits into the next minute when fewer than five seconds remain, so the "HH:mm" time
        ' still matches when the timer checks; at second 57 it sleeps (61 - 57) = 4 seconds,
        ' landing at second 1.
        If Now.Second > 55 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
        AutoBackupFlag = True
        AutoBackupTime = Now.ToString("HH:mm")
        Dim fm As frmBackup = ShowMain()
        ' The generation count to keep is taken from the form's spinner.
        fm.NumericUpDown1.Value = generations
        fm.Hide()
        ' Arms the schedule timer, as Job09 shows; the form stays hidden while it runs.
        fm.AutoBackupReadySub()
        ' The run is taken as done once the log holds more than two lines; after 10 seconds
        ' PumpUntil gives up and the asserts decide.
        PumpUntil(Function() IO.File.Exists(LogFilePath) AndAlso ReadLines(LogFilePath).Length > 2, 10)
        Return fm
    End Function

    <Fact>
    Sub Job07_ScheduledRunBacksUpOnceAndKeepsTheGenerationCount()
        Dim root As String = StartProgram()
        BkupFolder = root & "/dest"
        ' Two earlier generations dated apart, so with two kept, the run must drop only the
        ' oldest.
        Dim oldest As String = MakeGeneration(BkupFolder, "Backup20200101_100000", #1/1/2020 10:00:00 AM#)
        Dim older As String = MakeGeneration(BkupFolder, "Backup20210101_100000", #1/1/2021 10:00:00 AM#)
        Dim file As String = MakeFile(root & "/src/a.txt")
        Dim folder As String = root & "/src/fold"
        MakeFile(folder & "/f1.txt")
        MakeFile(folder & "/sub/s1.txt")
        MakeFile(folder & "/skip/k.txt")
        WriteLines(SrcInfoFilePath, "1" & vbTab & file, "2" & vbTab & folder)
        WriteLines(ExceptFolderPath, folder & vbTab & folder & "/skip")

        Using fm As frmBackup = RunScheduledWhileHidden(2)
            ' The schedule must not start the same minute again once the run is over.
            PumpUntil(Function() False, 2.5)
            ' Stops the schedule so it cannot fire again while the form is being disposed.
            fm.Timer1.Stop()
            Assert.Contains("バックアップが終了しました", fm.ssLabel1.Text)
        End Using
        Assert.False(IO.Directory.Exists(oldest))
        Assert.True(IO.Directory.Exists(older))
        ' Single fails if more than one new generation exists, which is how a second start in the
        ' same minute would show.
        Dim made As String = IO.Directory.GetDirectories(BkupFolder).Single(Function(d) d <> older)
        ' Each source is copied under the generation by its full path, so the generation folder is
        ' simply put in front.
        Assert.True(IO.File.Exists(made & file))
        Assert.True(IO.File.Exists(made & folder & "/f1.txt"))
        Assert.True(IO.File.Exists(made & folder & "/sub/s1.txt"))
        Assert.False(IO.Directory.Exists(made & folder & "/skip"))
        ' Three files: a.txt, f1.txt and sub/s1.txt; skip/k.txt is excluded and not counted.
        Assert.Contains("バックアップが終了しました。（ﾌｧｲﾙ件数:3件", ReadLines(LogFilePath).Last())
    End Sub

    <Fact>
    Sub Job07_MissingDestinationIsReportedInTheStatusBar()
        Dim root As String = StartProgram()
        BkupFolder = root & "/missing"
        WriteLines(SrcInfoFilePath, "1" & vbTab & MakeFile(root & "/a.txt"))

        Using fm As frmBackup = RunScheduledWhileHidden(2)
            fm.Timer1.Stop()
            Assert.Equal("バックアップ先のフォルダが存在しません", fm.ssLabel1.Text)
            Assert.Equal(Color.Red, fm.ssLabel1.ForeColor)
        End Using
        ' A run aimed at a missing destination must not create it.
        Assert.False(IO.Directory.Exists(BkupFolder))
    End Sub

    <Fact>
    Sub Job07_EachRunCountsOnlyItsOwnFilesThatCouldNotBeCopied()
        ' A file whose copy in the generation would pass the system's longest path cannot be copied.
        Dim root As String = StartProgram()
        BkupFolder = root & "/dest"
        IO.Directory.CreateDirectory(BkupFolder)
        Dim deep As String = root
        ' Builds nested 200-character folder names until the path reaches at least 3800
        ' characters.
        Do While deep.Length < 3800
            deep &= "/" & New String("d"c, 200)
        Loop
        ' The file name takes 4050 - deep.Length characters, so the source path is 4051 long; its
        ' copy adds the generation folder in front.
        WriteLines(SrcInfoFilePath, "1" & vbTab & MakeFile(deep & "/" & New String("f"c, 4050 - deep.Length)))

        ' Two manual runs, each ending in a message box that the script answers with OK.
        Using fm As frmBackup = ShowMain(), script As New DialogScript(DialogScript.Press("OK"), DialogScript.Press("OK"))
            fm.BackupBtn.PerformClick()
            fm.BackupBtn.PerformClick()
            Assert.Equal(2, script.Seen.Count)
            ' Both messages report one file, so the second run's count does not include the first
            ' run's.
            Assert.All(script.Seen, Sub(m) Assert.Contains("バックアップできないファイルが 1件", m))
        End Using
    End Sub

    <Fact>
    Sub Job09_ScheduleStartsAndStopsTheTimer()
        StartProgram()
        Using fm As frmBackup = ShowMain()
            AutoBackupFlag = True
            AutoBackupTime = "07:05"
            ' With the flag on, the call starts Timer1 and shows the scheduled time in the second
            ' status label.
            fm.AutoBackupReadySub()
            Assert.True(fm.Timer1.Enabled)
            Assert.Equal("07:05にﾊﾞｯｸｱｯﾌﾟがｽｹｼﾞｭｰﾘﾝｸﾞされています", fm.ssLabel2.Text)

            AutoBackupFlag = False
            ' With the flag off, the same call stops the timer and clears the label.
            fm.AutoBackupReadySub()
            Assert.False(fm.Timer1.Enabled)
            Assert.Equal("", fm.ssLabel2.Text)
        End Using
    End Sub

    <Fact>
    Sub Job10_HistoryListsGenerationsNewestFirstAndSizesThem()
        BkupFolder = StartProgram()
        MakeGeneration(BkupFolder, "Backup1", #3/5/2023 2:30:00 PM#)
        Dim newest As String = MakeGeneration(BkupFolder, "Backup2", #3/5/2024 2:30:00 PM#)
        MakeGeneration(BkupFolder, "Backup3", #3/5/2022 2:30:00 PM#)

        ' The one Yes answers the dialog opened by the size button.
        Using fm As New frmHistory(), script As New DialogScript(DialogScript.Press("Yes"))
            fm.Show()
            Application.DoEvents()
            Dim top As DataGridViewRow = fm.DataGridView1.Rows(0)
            Assert.Equal(3, fm.DataGridView1.RowCount)
            ' Generations are sorted by their creation time, not by name, with the newest on top.
            Assert.Equal(newest, top.Cells(2).Value)
            ' The creation time is shown as two-digit year/month/day and hours:minutes.
            Assert.Equal("24/03/05 14:30", top.Cells(1).Value)
            ' The size columns show "-" until sizes are computed on request.
            Assert.Equal({"-", "-", "-"}, {top.Cells(3).Value, top.Cells(4).Value, top.Cells(5).Value})

            fm.SizeBtn.PerformClick()
            ' Each generation holds only old.txt containing the single character x, which the last
            ' two columns show as 1 and 1; the third is left blank.
            Assert.Equal({"", "1", "1"}, {top.Cells(3).Value, top.Cells(4).Value, top.Cells(5).Value})
        End Using
    End Sub

    <Fact>
    Sub Job11_LogIsTidiedToTheLastMonthThenDeleted()
        BkupFolder = StartProgram()
        Dim old As String = Today.AddMonths(-2).ToString("yyyy/MM/dd") & " 10:00:00 old"
        Dim recent As String = Today.AddDays(-3).ToString("yyyy/MM/dd") & " 10:00:00 recent"
        Using fm As frmBackup = ShowMain(),
              script As New DialogScript(DialogScript.Press("OK"), DialogScript.Press("Yes"), DialogScript.Press("OK"),
                                         DialogScript.Press("Yes"), DialogScript.Press("OK"))
            fm.mnLogView.PerformClick()
            ' With no log file, viewing shows only a message.
            Assert.Equal("ログはありません", script.Seen.Single())

            WriteLines(LogFilePath, old, "", recent, old)
            fm.mnLogMainte.PerformClick()
            ' Lines before the first one from the last month go, the blank line included;
            ' everything from that line on stays, even an older line after it.
            Assert.Equal({recent, old}, ReadLines(LogFilePath))
            ' The work file used in the destination while tidying is gone afterwards.
            Assert.False(IO.File.Exists(BkupFolder & "/WorkFile.txt"))

            fm.mnLogClear.PerformClick()
            Assert.False(IO.File.Exists(LogFilePath))
            ' Done shows that all five queued answers were used.
            Assert.True(script.Done)
        End Using
    End Sub

    <Fact>
    Sub Job12_SettingsAreSavedAndScheduleTheMainForm()
        StartProgram()
        Using fm As frmBackup = ShowMain(), config As New frmConfiguration()
            config.Show()
            Application.DoEvents()
            config.CheckBox1.CheckState = CheckState.Checked
            config.CheckBox2.CheckState = CheckState.Checked
            config.ComboBox1.SelectedItem = "07:05"
            config.kosinBtn.PerformClick()

            Assert.Equal("True", GetSetting(App, "Startup", "MinimumFlag"))
            Assert.Equal("True", GetSetting(App, "Startup", "AutoBackupFlag"))
            Assert.Equal("07:05", GetSetting(App, "Startup", "AutoBackupTime"))
            ' The main background color is stored as its Win32 integer in text form.
            Assert.Equal(CStr(ColorTranslator.ToWin32(config.Label1.BackColor)), GetSetting(App, "Startup", "MainBgColor"))
            ' Saving also updates the shared flags that the rest of the program reads.
            Assert.True(MinimumFlag And AutoBackupFlag)
            Assert.Equal("07:05にﾊﾞｯｸｱｯﾌﾟがｽｹｼﾞｭｰﾘﾝｸﾞされています", fm.ssLabel2.Text)
            ' The open main form is recolored at once from the saved base color.
            Assert.Equal(BaseMiddleColor2, fm.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor)
            ' The save button turns off once the settings are saved.
            Assert.False(config.kosinBtn.Enabled)
            ' The saved schedule started the timer, so it is stopped before the form is disposed.
            fm.Timer1.Stop()
        End Using
    End Sub

    <Fact>
    Sub Job12_BlankTimeIsRefusedWhileScheduledBackupIsOn()
        StartProgram()
        Using fm As frmBackup = ShowMain(), config As New frmConfiguration(), script As New DialogScript(DialogScript.Press("OK"))
            config.Show()
            Application.DoEvents()
            config.TabControl1.SelectedIndex = 1
            config.CheckBox2.CheckState = CheckState.Checked
            config.TabControl1.SelectedIndex = 0
            ' No time was chosen in ComboBox1, so saving with the schedule on must be refused.
            config.kosinBtn.PerformClick()

            Assert.Equal("バックアップ時刻が指定されていません。", script.Seen.Single())
            ' Nothing is stored when the save is refused.
            Assert.Equal("", GetSetting(App, "Startup", "AutoBackupFlag", ""))
            ' The button stays on so the settings can be corrected and saved again.
            Assert.True(config.kosinBtn.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Job13_MinimizingGoesToTheTrayAndAClickRestores()
        StartProgram()
        Using fm As frmBackup = ShowMain()
            fm.WindowState = FormWindowState.Minimized
            ' Minimizing hides the form and shows the tray icon; PumpUntil allows up to 5 seconds
            ' for that.
            PumpUntil(Function() Not fm.Visible, 5)
            Assert.True(fm.NotifyIcon1.Visible)

            ' The tray handler is private, so it is called through reflection with a left-button
            ' click.
            GetType(frmBackup).GetMethod("NotifyIcon1_MouseUp", BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(fm, {fm.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            ' Runs the forms for one second so the restore can take effect.
            PumpUntil(Function() False, 1)
            Assert.True(fm.Visible)
            Assert.False(fm.NotifyIcon1.Visible)
            Assert.Equal(FormWindowState.Normal, fm.WindowState)
        End Using
    End Sub

    <Fact>
    Sub Job13_RunFromTheTrayEndsItsAnimationWithABalloon()
        Dim root As String = StartProgram()
        BkupFolder = root & "/dest"
        IO.Directory.CreateDirectory(BkupFolder)
        WriteLines(SrcInfoFilePath, "1" & vbTab & MakeFile(root & "/a.txt"))

        Using fm As frmBackup = ShowMain(), script As New DialogScript(DialogScript.Press("OK"))
            fm.WindowState = FormWindowState.Minimized
            PumpUntil(Function() Not fm.Visible, 5)
            ' Starts a run from the tray menu; its finishing message box is answered with OK.
            fm.cmNotifyStart.PerformClick()
            Assert.Contains("にバックアップが終了しました。", script.Seen.Single())
            ' The balloon text begins with a line break.
            Assert.Equal(vbCrLf & "バックアップが終了しました。", fm.NotifyIcon1.BalloonTipText)
            ' Timer2, which drives the tray animation, is stopped once the run ends.
            Assert.False(fm.Timer2.Enabled)

            fm.cmNotifyReturn.PerformClick()
            PumpUntil(Function() False, 1)
            Assert.True(fm.Visible)
        End Using
    End Sub

    <Fact>
    Sub Job14_VersionShowsUnderTheHelpMenuAndAMissingHelpPageIsSaid()
        Dim root As String = StartProgram()
        Dim shownAt As Point
        Dim here As String = CurDir()
        Using fm As frmBackup = ShowMain(),
              script As New DialogScript(
                  Sub(f)
                      ' Records where the version form was placed, then closes it.
                      shownAt = f.Location
                      ClickButton(f, "OK")
                  End Sub,
                  DialogScript.Press("OK"))
            fm.mnVersion.PerformClick()
            Dim help As Point = fm.PointToScreen(fm.mnHelp.Bounds.Location)
            ' The version form appears 60 pixels below the help menu's top-left corner, in screen
            ' coordinates.
            Assert.Equal(New Point(help.X, help.Y + 60), shownAt)

            ' From an empty folder the help page cannot be found; Finally restores the working
            ' folder even if the click throws.
            ChDir(root)
            Try
                fm.mnOperation.PerformClick()
            Finally
                ChDir(here)
            End Try
            ' The version form is not a message box, so its title is recorded, followed by the
            ' missing-help message.
            Assert.Equal({"バージョン情報", "ヘルプファイルがありません"}, script.Seen)
        End Using
    End Sub

    <Fact>
    Sub Job15_CloseSavesTheGenerationCountButNotDuringARun()
        StartProgram()
        Dim fm As frmBackup = ShowMain()
        ' ControlEnabledSub is private; calling it with False puts the form in its during-a-run
        ' state.
        Dim controlsEnabled As MethodInfo = GetType(frmBackup).GetMethod("ControlEnabledSub", BindingFlags.Instance Or BindingFlags.NonPublic)
        fm.NumericUpDown1.Value = 7
        controlsEnabled.Invoke(fm, {False})
        fm.Close()
        ' A close during a run is refused, so the form stays undisposed and nothing is saved.
        Assert.False(fm.IsDisposed)
        Assert.Equal("", GetSetting(App, "Startup", "BkupLoop", ""))

        controlsEnabled.Invoke(fm, {True})
        fm.Close()
        ' Once controls are enabled again, closing saves the spinner's value both to the setting
        ' and to BkupLoop.
        Assert.Equal("7", GetSetting(App, "Startup", "BkupLoop", ""))
        Assert.Equal(7, BkupLoop)
    End Sub
End Class
