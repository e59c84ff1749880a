' Shows the backup history in a grid, newest generation first, with one row for each generation
' that Module1.BkupFolderGet counts. When the form is shown, the folder, file and size columns are
' filled with "-". SizeBtn rebuilds the grid and computes those three values row by row.
' Application.DoEvents between the steps lets CancelBtn set CancelFlag while the loop runs, so the
' loop stops at its next check.
Imports TALNOREL_ClassLibrary
Public Class frmHistory
  ''' <summary>
  ''' Set by CancelBtn and read by the size loop after each computed cell; SizeBtn resets it before
  ''' each run.
  ''' </summary>
  Private CancelFlag As Boolean = False

  Private Sub frmHistory_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
    DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2
    Call toolTipSub()
    CancelBtn.Enabled = False
    Label1.Text = ""
  End Sub

  Private Sub frmHistory_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
    Call New Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
  End Sub

  Private Sub frmHistory_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    Call BkupHistoryReadAndDispSub(0)
  End Sub

  Private Sub SizeBtn_Click(sender As Object, e As EventArgs) Handles SizeBtn.Click
    If MsgBox("バックアップデータ量が多いと時間がかかる場合があります。" + vbCrLf + "それでも実行しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
      CancelFlag = False
      ' Close and Size stay disabled while the loop runs, so a DoEvents call cannot start a second
      ' run or close the form partway through.
      CancelBtn.Enabled = True
      SizeBtn.Enabled = False
      CloseBtn.Enabled = False
      Label1.Text = "ﾌｫﾙﾀﾞ数､ﾌｧｲﾙ数､ｻｲｽﾞを計算中です。" + vbCrLf + "中断ﾎﾞﾀﾝを押下して中断することもできますが、中断の準備に若干の時間を要する場合があります。"
      Call BkupHistoryReadAndDispSub(1)
      CancelBtn.Enabled = False
      SizeBtn.Enabled = True
      CloseBtn.Enabled = True
      ' CancelFlag is still true here only if the run was cut short.
      Label1.Text = IIf(CancelFlag, vbCrLf + "中断しました", "")
    End If
  End Sub

  Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
    CancelFlag = True
    CancelBtn.Enabled = False
    Label1.Text = vbCrLf + "中断の準備中です"
End Sub

  Private Sub CloseBtn_Click(eventSender As Object, eventArgs As EventArgs) Handles CloseBtn.Click
    Me.Close()
  End Sub
  Private Sub BkupHistoryReadAndDispSub(syori As Integer)
    Dim GenerationCount As Integer = Module1.BkupFolderGet
    Application.DoEvents()
    Me.Cursor = Cursors.WaitCursor

    Call bkupHistoryReadSub(syori, GenerationCount)

    Me.Cursor = Cursors.Default
  End Sub

  Private Sub bkupHistoryReadSub(syori As Integer, GenerationCount As Integer)
    If GenerationCount > 0 Then
      For ii1 = 0 To GenerationCount - 1
        DataGridView1.RowCount = ii1 + 1
        ' Reverses the table order: with 3 generations, grid row 0 shows table entry 2.
        Dim ii2 As Integer = GenerationCount - 1 - ii1
        Dim crDateStr As String = CStr(crDateTbl(ii2))
        DataGridView1.Rows(ii1).Cells(0).Value = (ii1 + 1)
        ' Drops the first two and the last three characters; a 10-character value keeps characters
        ' 2 through 6.
        DataGridView1.Rows(ii1).Cells(1).Value = crDateStr.Substring(2, crDateStr.Length - 5)
        DataGridView1.Rows(ii1).Cells(2).Value = dirPathTbl(ii2)
        If syori = 0 Then
          DataGridView1.Rows(ii1).Cells(3).Value = "-"
          DataGridView1.Rows(ii1).Cells(4).Value = "-"
          DataGridView1.Rows(ii1).Cells(5).Value = "-"
        Else
          DataGridView1.Rows(ii1).Cells(3).Value = ""
          DataGridView1.Rows(ii1).Cells(4).Value = ""
          DataGridView1.Rows(ii1).Cells(5).Value = ""
          Application.DoEvents()
          DataGridView1.Rows(ii1).Cells(3).Value = FolderCount(dirPathTbl(ii2)).ToString("##,###")
          ' An early exit leaves the rest of that row blank and skips the scroll reset at the end.
          If CancelFlag Then Exit Sub
          Application.DoEvents()
          DataGridView1.Rows(ii1).Cells(4).Value = FileCount(dirPathTbl(ii2)).ToString("##,###")
          If CancelFlag Then Exit Sub
          Application.DoEvents()
          ' Bytes become whole MiB and then get 0.9 added, so 3,500,000 bytes (about 3.34) gives
          ' 3.9 and displays as "4". With "##,###", a zero count displays as an empty cell.
          DataGridView1.Rows(ii1).Cells(5).Value = (Int(getFolderSize(dirPathTbl(ii2)) / 1048576.0) + 0.9).ToString("##,###")
          If CancelFlag Then Exit Sub
        End If
        DataGridView1.ClearSelection()
        Application.DoEvents()
        ' Scrolls as rows are added so the newest row stays in view.
        If DataGridView1.Rows(ii1).Displayed = False Then
          DataGridView1.FirstDisplayedScrollingRowIndex = ii1 - 1
        End If
      Next
      DataGridView1.FirstDisplayedScrollingRowIndex = 0
    End If
  End Sub

  Private Sub toolTipSub()
    ToolTip1.SetToolTip(SizeBtn, "フォルダ数、ファイル数、サイズを計算しながら履歴を表示し直します")
  End Sub

End Class
