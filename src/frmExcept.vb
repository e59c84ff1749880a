' Edits the list of subfolders excluded from backup for the current target folder, held in a
' Shift_JIS file where each line is the target path, a tab, then one excluded path. When the form
' is shown it loads this target's lines into the grid. The folder dialog adds rows and the delete
' button column removes them, and either one enables Save. Save rewrites the file so that other
' targets' lines are kept and this target's lines are replaced by the grid rows.
Imports TALNOREL_ClassLibrary

Public Class frmExcept

    Dim LoadSw As Boolean = False
    Private Sub frmExcept_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2   'カラム背景色をゴーストグレーに変更

        ' Save starts disabled and only adding or deleting rows enables it, so CloseBtn treats an
        ' enabled Save button as a sign of unsaved edits.
        SaveBtn.Enabled = False
        Label2.Text = BkupTarFolderLink & "のサブフォルダを選択して下さい。"

        '-----ツールチップ--------------------------
        toolTipSub()

    End Sub
    Public Sub frmExcept_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'フォームのグラデーション
        Call New Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)

    End Sub

    Private Sub frmExcept_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The grid is filled only once the form is first shown, after Load has set the header
        ' style and label.
        DataGridView1DispSub() '除外情報の表示

        LoadSw = True

    End Sub

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Dim sw As System.IO.StreamWriter
        ' This target's old lines are dropped and the grid is written back in their place. For
        ' example, if the target is C:\A and the file holds a C:\A line and a C:\B line, only the
        ' C:\B line is kept.
        If System.IO.File.Exists(ExceptFolderPath) Then
            Dim strFileNames() As String = Nothing
            Dim xx As Integer = -1

            '-----ファイル有りの場合、対象フォルダデータ以外でファイルを上書き--------
            Dim sr As New System.IO.StreamReader(ExceptFolderPath, System.Text.Encoding.GetEncoding("shift_jis"))
            While sr.Peek() > -1
                Dim line As String = sr.ReadLine()
                Dim FileDataAry As String() = line.Split(vbTab)
                ' The match is exact and case-sensitive, and a line with no tab is compared as a
                ' whole.
                If FileDataAry(0) <> BkupTarFolderLink Then
                    xx = xx + 1
                    ReDim Preserve strFileNames(xx)
                    strFileNames(xx) = line
                End If
            End While
            sr.Close()

            '既存のログファイルを削除
            System.IO.File.Delete(ExceptFolderPath)

            ' If no other target's lines survive, the file stays deleted and the append writer
            ' below creates it again.
            If strFileNames IsNot Nothing Then
                System.IO.File.WriteAllLines(ExceptFolderPath, strFileNames, System.Text.Encoding.GetEncoding("shift_jis"))
            End If
        End If
        ' Append mode puts the grid rows after the kept lines, and an empty grid still leaves the
        ' file in place.
        sw = New System.IO.StreamWriter(ExceptFolderPath, True, System.Text.Encoding.GetEncoding("shift_jis"))

        For xx As Integer = 0 To DataGridView1.RowCount - 1
            ' Only column 1, the path, is saved, because the row numbers in column 0 are rebuilt
            ' on load.
            sw.WriteLine(BkupTarFolderLink & vbTab & DataGridView1.Item(1, xx).Value)
        Next

        sw.Close()

        Me.Close()
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        ' Asks for confirmation only when there are unsaved adds or deletes.
        If SaveBtn.Enabled = True Then
            If MsgBox("登録せずに閉じてもいいですか？", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    Private Sub FolderSelBtn_Click(sender As Object, e As EventArgs) Handles FolderSelBtn.Click
        '----フォルダ選択ダイアログ--------------------------------------------------------
        Using fodBrowser As New FolderBrowserDialog

            fodBrowser.RootFolder = Environment.SpecialFolder.MyComputer
            fodBrowser.SelectedPath = BkupTarFolderLink
            fodBrowser.ShowNewFolderButton = False
            fodBrowser.Description = "バックアップから除外するフォルダを指定して下さい"

            If fodBrowser.ShowDialog() = DialogResult.OK Then
                ' The picked path must be strictly longer than the target and start with it and a
                ' separator, so the target itself and a sibling whose name only begins with the
                ' target's are rejected. The same folder can be added more than once.
                If fodBrowser.SelectedPath.Length > BkupTarFolderLink.Length AndAlso fodBrowser.SelectedPath.StartsWith(BkupTarFolderLink.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar, StringComparison.Ordinal) Then
                    DataGridView1.Rows.Add()
                    ' The new row's number is the new row count, so with 3 rows already present
                    ' the added row shows 4.
                    DataGridView1.Item(0, DataGridView1.RowCount - 1).Value = DataGridView1.RowCount    '桁
                    DataGridView1.Item(1, DataGridView1.RowCount - 1).Value = fodBrowser.SelectedPath    'フォルダ名
                    DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
                    SaveBtn.Enabled = True
                Else
                    MsgBox(BkupTarFolderLink & "のサブフォルダでなければなりません", MsgBoxStyle.Critical, "徒然backup.NX")
                End If
            End If

            '---DatagridView1 選択エリア初期化-------------------------------------------------
            DataGridView1.ClearSelection()

        End Using

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicks on the header row report index -1 and are ignored.
        If e.RowIndex = -1 Then Return
        Select Case e.ColumnIndex

            Case 2 '除外フォルダしからの削除ボタン-----

                If MsgBox("除外フォルダから削除してもいいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Backup.NX") = MsgBoxResult.Yes Then
                    ' Paths are shifted up over the clicked row and then the last row is removed,
                    ' so the numbers in column 0 stay 1..n. For example, deleting the first of
                    ' three rows moves paths 2 and 3 up and removes row 3.
                    For row As Integer = e.RowIndex + 1 To DataGridView1.RowCount - 1
                        DataGridView1.Item(1, row - 1).Value = DataGridView1.Item(1, row).Value
                    Next
                    DataGridView1.Rows.RemoveAt(DataGridView1.RowCount - 1)
                    If DataGridView1.RowCount > 0 Then
                        DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
                    End If
                    SaveBtn.Enabled = True
                End If

        End Select
        '---DatagridView1 選択エリア初期化-------------------------------------------------
        DataGridView1.ClearSelection()

    End Sub

    Private Sub DataGridView1DispSub()

        DataGridView1.Rows.Clear()

        If System.IO.File.Exists(ExceptFolderPath) Then
            Dim xx As Integer = -1
            For Each line As String In System.IO.File.ReadAllLines(ExceptFolderPath, System.Text.Encoding.GetEncoding("shift_jis"))
                Dim DataAry() As String = line.Split(vbTab)
                ' Resizing to two fields makes a line with no tab give Nothing as its path instead
                ' of failing on the index, and any fields after the second are dropped.
                ReDim Preserve DataAry(1)

                If DataAry(0) = BkupTarFolderLink Then
                    xx = xx + 1
                    DataGridView1.Rows.Add()
                    ' xx counts only the matching lines, so numbering runs 1-based over this
                    ' target's rows alone.
                    DataGridView1.Item(0, xx).Value = xx + 1
                    DataGridView1.Item(1, xx).Value = DataAry(1)
                End If

            Next

        End If

        '---DatagridView1 選択エリア初期化-------------------------------------------------
        DataGridView1.ClearSelection()


    End Sub
    Private Sub toolTipSub()
        ToolTip1.SetToolTip(FolderSelBtn, "除外するフォルダを選択します")
        ToolTip1.SetToolTip(SaveBtn, "選択したフォルダ情報を保存します")
        ToolTip1.SetToolTip(CloseBtn, "保存せずにこのウィンドウを閉じます")
    End Sub
End Class
