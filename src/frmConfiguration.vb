''' <summary>
''' A settings dialog that loads the current base color, start-minimized flag, auto-backup flag and
''' backup time into its controls, lets the user edit them, and on update writes them with
''' SaveSetting and refreshes the backup form. LoadSw stays False through Load and turns True on
''' Shown, so change events raised by Load's own assignments are ignored. After that, any user edit
''' enables kosinBtn. The enabled state of kosinBtn doubles as the unsaved-changes flag: it is
''' checked on closing and cleared after a successful save.
''' </summary>
Friend Class frmConfiguration
    '**********************************************************************************
    '   Module Name     :   環境設定モジュール (frmConfiguration.frm)
    '
    '   Create          :   2010.01.27
    '**********************************************************************************
    Private LoadSw As Boolean

    Private Sub frmConfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As Integer, t As Integer
        ' Keeps the CheckStateChanged and SelectedIndexChanged handlers from marking the form
        ' dirty while the controls are filled below.
        LoadSw = False

        Label1.BackColor = BaseColor                              '基本カラー
        CheckBox1.Checked = MinimumFlag                          '起動時最小化
        CheckBox2.Checked = AutoBackupFlag                               '自動バックアップしない/する
        ComboBox1.Visible = AutoBackupFlag
        Label4.Visible = AutoBackupFlag

        ' The list gets one empty entry, then 24 hours × 12 five-minute steps, "00:00" to "23:55",
        ' giving 289 items in all.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("")
        For s = 0 To 23
            For t = 0 To 55 Step 5
                ComboBox1.Items.Add(s.ToString("00") & ":" & t.ToString("00"))
            Next t
        Next s

        ComboBox1.Text = AutoBackupTime
        TabControl1.SelectedIndex = 0
        toolTipSub() 'ToolTip設定

        ' Disabled last so the form opens with nothing pending.
        kosinBtn.Enabled = False
    End Sub

    Private Sub frmConfiguration_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown fires after Load, so only edits made from here on enable the update button.
        LoadSw = True
    End Sub

    Private Sub frmConfiguration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim msg As String
        ' An enabled update button means unsaved edits. Answering No cancels the close, and this
        ' applies to endBtn's Close call as well.
        If kosinBtn.Enabled Then
            msg = "更新されていない設定があります。終了してもいいですか？"
            If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Backup.NX") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ColorBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBtn1.Click
        Dim col As New TALNOREL_ClassLibrary.ColorDialogClass(Label1.BackColor) '基本色設定
        ' The picked color is taken only when ResultPro equals 1. This handler needs no LoadSw
        ' check because it runs only on a click.
        If col.ResultPro = 1 Then
            Label1.BackColor = col.newColorPro
            kosinBtn.Enabled = True
        End If
        col = Nothing
    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If Not LoadSw Then Exit Sub
        kosinBtn.Enabled = True
    End Sub

    Private Sub CheckBox2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        If Not LoadSw Then Exit Sub
        kosinBtn.Enabled = True
        ' The time picker and its label are shown only while auto-backup is checked, matching what
        ' Load does.
        ComboBox1.Visible = CheckBox2.Checked
        Label4.Visible = CheckBox2.Checked
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not LoadSw Then Exit Sub
        kosinBtn.Enabled = True
    End Sub

    Private Sub endBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles endBtn.Click
        Me.Close()
    End Sub

    Private Sub kosinbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kosinBtn.Click
        Dim err As Boolean

        err = False

        ' An empty time blocks saving only when automatic backup is on.
        If CheckBox2.Checked Then
            If ComboBox1.Text = "" Then
                MsgBox("バックアップ時刻が指定されていません。", MsgBoxStyle.Critical, "徒然Backup.NX")
                err = True
            End If
        End If
        If Not err Then
            ' ToWin32 stores the color as an RGB integer and drops alpha. The two flags below are
            ' stored as the strings "True" or "False".
            SaveSetting("ZenviRen.NX", "Startup", "MainBgColor", CStr(System.Drawing.ColorTranslator.ToWin32(Label1.BackColor)))
            SaveSetting("ZenviRen.NX", "Startup", "MinimumFlag", CStr(CheckBox1.Checked))
            SaveSetting("ZenviRen.NX", "Startup", "AutoBackupFlag", CStr(CheckBox2.Checked))
            SaveSetting("ZenviRen.NX", "Startup", "AutoBackupTime", ComboBox1.Text)

            ' fmBackup is refreshed only after the values are saved and the shared initialization
            ' has run with this form.
            registrySub()              'レジストリ情報を更新

            CommonInitializeSub(Me)

            fmBackup.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2 '基本カラー設定
            fmBackup.Invalidate()                                         'フォーム再描画
            '自動バックアップ設定
            fmBackup.AutoBackupReadySub()

            ' Clears the dirty flag so closing no longer prompts. On a validation error the button
            ' stays enabled.
            kosinBtn.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each tooltip describes the action of the control it is attached to.
    ''' </summary>
    Private Sub toolTipSub()        'チップツール説明
        ToolTip1.SetToolTip(ColorBtn1, "基本カラーを選択します")
        ToolTip1.SetToolTip(CheckBox1, "チェックすると起動時にタスクトレイに常駐します")
        ToolTip1.SetToolTip(CheckBox2, "チェックすると指定した時刻にバックアップが始まります")
        ToolTip1.SetToolTip(ComboBox1, "バックアップする時刻を指定します")
        ToolTip1.SetToolTip(kosinBtn, "指定した環境設定情報を保存します")
        ToolTip1.SetToolTip(endBtn, "保存せずにこのウィンドウを閉じます")
    End Sub


End Class
