Public Class JobTests
    <Fact>
    Sub Job01_StartShowsTheSourceListAndNeedsADestination()
        SaveSetting("ZenviRen.NX", "Startup", "BkupFolder", "")
        Dim root As String = StartProgram()
        Dim file As String = MakeFile(root & "/a.txt")
        WriteLines(SrcInfoFilePath, "1" & vbTab & file, "2" & vbTab & root)

        Using fm As frmBackup = ShowMain()
            Assert.Equal(2, fm.DataGridView1.RowCount)
            Assert.Equal(file, fm.DataGridView1.Item(1, 0).Value)
            Assert.Equal(root, fm.DataGridView1.Item(1, 1).Value)
            Assert.False(fm.BackupBtn.Enabled)
        End Using
    End Sub
End Class
