' Runs a backup screen: the grid lists sources saved as tab-separated lines in SrcInfoFilePath,
' and doBackupSub copies them into a new time-stamped folder under BkupFolder, then deletes
' surplus generation folders beyond BkupLoop. A run starts from the button, the tray menu, or
' Timer1 when the clock's HH:mm equals AutoBackupTime. MsgFlag records which of these started it,
' so MessageOutputSub either shows a message box or writes to the status bar while the form sits
' hidden in the tray. ControlEnabledSub disables the controls, mnExit included, for the length of
' a run, and Closing, Resize and Timer1_Tick read mnExit.Enabled as the sign that no backup is
' running. Per-run counters in the fields are reset by doBackupSub and BackupSub and fed by the
' copy routines into the progress bar and the log.
Imports TALNOREL_ClassLibrary
''' <summary>
''' Grid columns are used by index: 0 holds a display row number, 1 the source path with Tag 1 for a
''' file or 2 for a folder, 2 the delete button, and 3 the exclusion button, whose pink background
''' marks a folder that has exclusions.
''' </summary>
Public Class frmBackup
    Dim LoadSw As Boolean = False           'フォーム再表示用のフラグ
    '----------------
    Dim SoKensu1 As Long        'ファイルの総件数
    ''' <summary>
    ''' Files processed so far in the whole run, counted even when a copy fails; ProgressBarDraw
    ''' divides it by SoKensu1.
    ''' </summary>
    Dim flCtr1 As Long          'ファイル件数のカウント
    ''' <summary>
    ''' Reset to zero for each grid row, so the per-row log line reports only that row's files.
    ''' </summary>
    Dim flCtr2 As Long          'フォルダー内のファイル件数のカウント
    ''' <summary>
    ''' Summed from the sizes read back at the destination, so a file that is missing there after a
    ''' failed copy adds nothing.
    ''' </summary>
    Dim flSize1 As Long         'バックアップファイルの総サイズ
    Dim flSize2 As Long         'フォルダー内のファイルサイズのカウント
    ''' <summary>
    ''' Reset at the start of each run; it counts copies that threw, and a non-zero value adds a
    ''' notice to the closing message.
    ''' </summary>
    Dim InvKensu As Integer     '処理時にスキップしたファイルの件数

    ''' <summary>
    ''' Toggled by Timer2 to alternate the tray icon between two images.
    ''' </summary>
    Dim iconFlag As Boolean
    Dim MsgFlag As Boolean      'メッセージを表示すべきかどうかのフラグ（通常操作による時はTrue、自動運用時はFalse）
    ''' <summary>
    ''' Set when doBackupSub starts; the closing message reports the elapsed hours and minutes from
    ''' it.
    ''' </summary>
    Dim startTime As Date

    Private Sub frmBackup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        fmBackup = Me '参照を設定

        Call CommonInitializeSub(Me)    '基本情報の取得

        '以下、バックアップ先情報の表示
        TextBox1.Text = New CompactPath(BkupFolder, TextBox1, Me).CompactPathStringPro
        ' The tooltip carries the full BkupFolder path, whatever text the box itself displays.
        Call ToolTip1.SetToolTip(TextBox1, BkupFolder)
        ' NumericUpDown1 holds the generation count; doBackupSub copies it back into BkupLoop at
        ' each run, and Closing saves it.
        NumericUpDown1.Text = CStr(BkupLoop)
        ssLabel1.Text = ""
        Label1.Text = ""
        Label12.Text = ""

        InvKensu = 0
        '以下、データグリッドビュー初期設定
        Me.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2

        ' With no destination configured, both start commands stay off until
        ' SakiFolderSelBtn_Click sets one.
        If BkupFolder = "" Then BackupBtn.Enabled = False
        If BkupFolder = "" Then cmNotifyStart.Enabled = False


        ' Starts or stops the schedule poll according to AutoBackupFlag.
        Call AutoBackupReadySub()

        Call NotifyIconInitializeSub()
        Call toolTipSub()
        ' Once the form is minimized, frmBackup_Resize moves it to the tray.
        If MinimumFlag Then WindowState = FormWindowState.Minimized

    End Sub
#Region "画面生成処理（背景や配色、その他）"
    '背景生成
    Public Sub frmBackup_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Call New Gradation().ControlGradation(Me, e.Graphics,
                                BaseColor, BaseLightColor, SystemColors.Control, 3)

    End Sub

    Private Sub frmBackup_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        'フォームサイズの変更のチェック
        ' While the icon shows, the window is already in the tray: showing it again may still
        ' report the minimized state (Mono does), which is no new minimize.
        If WindowState = FormWindowState.Minimized And Not NotifyIcon1.Visible Then
            '最小化されたら

            Me.Visible = False          'NICの非表示時と比べてこの瞬間は表示するのが望ましい。トレイアイコンのクリックができない場合の予防策
            NotifyIcon1.Visible = True  'タスクトレイアイコンの表示
            ' mnExit is disabled only while a backup runs, so minimizing in the middle of a run
            ' starts the blinking icon instead of showing the restore hint.
            If mnExit.Enabled Then
                ' When Timer1 is running, the tooltip gets a second line holding the schedule text
                ' from ssLabel2.
                NotifyIcon1.Text = Me.Text & IIf(Timer1.Enabled, vbCrLf & ssLabel2.Text, "")

                NotifyIcon1.BalloonTipTitle = "徒然Backup.NXからのお知らせ"
                NotifyIcon1.BalloonTipText = "ウィンドウサイズが最小化されました。" & vbCrLf &
                    "このアイコンをクリックすると元のサイズに戻ります。"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.ShowBalloonTip(5000)
            Else
                Call AnimeStartStopSub("start")
            End If

        Else
            '最小化のもと以外の場合

            Timer2.Stop()
            ' Outside the minimized state, the icon animation is stopped and the whole form is
            ' repainted so the gradient fits the new size.
            Me.Invalidate()

        End If
    End Sub
    Private Sub frmBackup_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TextBox1.SelectionLength = 0 '上記対策でもダメだったので規模を縮小

    End Sub
    Private Sub frmBackup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' When the tray icon is already up, the form is hidden again after Show has made it
        ' visible, which keeps a minimized start in the tray.
        If NotifyIcon1.Visible Then Me.Visible = False
        ' The grid is filled here from SrcInfoFilePath.
        Call DataGridView1DispSub()
        TextBox1.SelectionLength = 0 '上記対策でもダメだったので規模を縮小
        LoadSw = True

    End Sub
    Private Sub frmBackup_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Because mnExit is disabled during a run, closing from the window, the menu or the tray
        ' is refused until the backup ends.
        If mnExit.Enabled = False Then
            '自動バックアップでの起動など、プログラムの終了が許可されていない場合
            e.Cancel = True
            Exit Sub
        End If
        'レジストリ登録（閉じる処理はしない）
        SaveSetting("ZenviRen.NX", "Startup", "BkupLoop", NumericUpDown1.Value)
        registrySub()

        ' The icon is removed explicitly so that it is gone from the tray when the form closes.
        NotifyIcon1.Visible = False

    End Sub
#End Region
#Region "タスクトレイアイコンに関する処理全般（初期処理やその他）"
    '初期処理（設定）
    Private Sub NotifyIconInitializeSub()
        NotifyIcon1.Text = Me.Text & IIf(Timer1.Enabled, vbCrLf & ssLabel2.Text, "")
        NotifyIcon1.Icon = Me.Icon
        NotifyIcon1.ContextMenuStrip = ContextMenuStrip1
        ' The icon stays hidden until the form is minimized.
        NotifyIcon1.Visible = False
    End Sub
    'タスクトレイアイコンマウスアップ時処理（起動）
    Private Sub NotifyIcon1_MouseUp(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseUp


        ' Only the left button restores the window; the right button is left to the context menu
        ' attached in NotifyIconInitializeSub.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call NotifyReturnSub()
        End If

    End Sub
    'タスクトレイコンテキストメニュー処理（起動）※単にクリック処理(MouseUp)だとクリック2連発で発動する

    '1.バックアップを開始する（起動）
    Private Sub cmNotifyStart_Click(sender As Object, e As EventArgs) Handles cmNotifyStart.Click
        ' A manual start, so results appear as message boxes even while the form is hidden.
        MsgFlag = True
        Call doBackupSub()
    End Sub
    'cmLogView：ログ参照（起動）
    Private Sub cmLogView_Click(sender As Object, e As EventArgs) Handles cmLogView.Click
        If System.IO.File.Exists(LogFilePath) Then
            System.Diagnostics.Process.Start(LogFilePath)
        Else
            MsgBox("ログはありません", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")
        End If
    End Sub
    '2.元のサイズに戻す（起動）
    Private Sub cmNotifyReturn_Click(sender As Object, e As EventArgs) Handles cmNotifyReturn.Click
        Call NotifyReturnSub()
    End Sub
    '3.徒然Backup.NXを閉じる（起動）
    Private Sub cmNotifyClose_Click(sender As Object, e As EventArgs) Handles cmNotifyClose.Click
        Me.Close()
    End Sub

    'タスクトレイの各要素起動時の処理（共通処理）
    Public Sub NotifyReturnSub()

        '以下はフォーム可視化に必要な処理
        Me.Visible = True
        NotifyIcon1.Visible = False
        ' Restoring the Normal state raises Resize, whose non-minimized branch stops the icon
        ' animation.
        WindowState = FormWindowState.Normal
    End Sub
    'アニメーションの開始・停止
    Public Sub AnimeStartStopSub(ByVal StartStop As String)
        ' Only the exact strings "start" and "stop" act; any other value does nothing.
        Select Case StartStop
            Case "start"
                NotifyIcon1.Text = "徒然Backup.NXはバックアップを実行中です"
                NotifyIcon1.BalloonTipTitle = "徒然Backup.NXからのお知らせ"
                NotifyIcon1.BalloonTipText = vbCrLf & "バックアップを実行中です。"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.ShowBalloonTip(5000)

                ' From here, each Timer2 tick swaps the icon once a second.
                iconFlag = False
                Timer2.Interval = 1000
                Timer2.Start()

            Case "stop"
                NotifyIcon1.Text = Me.Text & IIf(Timer1.Enabled, vbCrLf & ssLabel2.Text, "")
                NotifyIcon1.BalloonTipTitle = "徒然Backup.NXからのお知らせ"
                NotifyIcon1.BalloonTipText = vbCrLf & "バックアップが終了しました。"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.ShowBalloonTip(5000)
                ' Stopping the timer and then resetting the icon leaves the tray showing the
                ' normal image, whatever phase the blink had reached.
                Timer2.Stop()
                NotifyIcon1.Icon = My.Resources.backup
        End Select

    End Sub
#End Region
#Region "自動バックアップに関する処理（Timer処理含む）"
    '自動バックアップのタイマー処理
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Ticks come every second until the clock reaches second 0; after that the interval
        ' becomes one minute, so later ticks land near the start of each minute and each HH:mm is
        ' checked about once.
        If DateAndTime.Now.Second = 0 Then Timer1.Interval = 60000

        ' AutoBackupTime must be stored as zero-padded "HH:mm"; at 7:05:00 this builds "07:05".
        Dim nowTime As String = Now().Hour.ToString("00") & ":" & Now().Minute.ToString("00")   '秒を無くす
        If AutoBackupTime = nowTime Then

            ' A disabled mnExit means a run is still in progress, so the scheduled minute is
            ' logged and reported as skipped instead of starting a second run.
            If mnExit.Enabled Then
                ' The timer stops before the run so the matching minute cannot fire again mid-run.
                ' AutoBackupReadySub then restarts the polling, a minute later so that the minute
                ' just run cannot fire again either.
                Timer1.Stop()

                '通知バーの情報をクリア
                ssLabel2.Text = ""

                MsgFlag = False     'メッセージを表示すべきでない
                doBackupSub()
                AutoBackupReadySub()
                Timer1.Interval = 60000
            Else
                ' The skip notice goes through MessageOutputSub with the MsgFlag of the run in
                ' progress, so it becomes a box or a status line accordingly.
                LogFileOutputSub("バックアップ中のため新たなバックアップは実行できません")
                MessageOutputSub("バックアップ中のため新たにバックアップは実行できません", Color.Red)
                ssLabel1.ForeColor = Color.Red
            End If
        End If
    End Sub
    '自動バックアップのタイマー処理に関する処理
    '※自動バックアップの設定状況に応じて、タイマーのスタート/ストップとステータスラベル（通知バー）の文字列設定をする（起動）
    Public Sub AutoBackupReadySub()

        If AutoBackupFlag Then

            ' A one-second interval restarts the alignment to second 0 that Timer1_Tick performs.
            Timer1.Interval = 1000
            Timer1.Start()

            ssLabel2.Text = AutoBackupTime & "にﾊﾞｯｸｱｯﾌﾟがｽｹｼﾞｭｰﾘﾝｸﾞされています"

        Else
            ' With scheduling off, the timer stops and the schedule text, which the tray tooltip
            ' also uses, is cleared.
            Timer1.Stop()
            ssLabel2.Text = ""

        End If
    End Sub
    'タスクトレイアイコンのアニメーション
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        iconFlag = Not iconFlag
        ' IIf evaluates both resource images on every tick before choosing one.
        NotifyIcon1.Icon = IIf(iconFlag, My.Resources.backup_nobg, My.Resources.backup)
    End Sub
#End Region
#Region "バックアップ先の選択（起動）"

    Private Sub SakiFolderSelBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SakiFolderSelBtn.Click

        Using cfd As New FolderBrowserDialog()
            '自分のPC上に存在するフォルダのみを選択できるようにする
            cfd.RootFolder = Environment.SpecialFolder.MyComputer
            '新しいフォルダを作成ボタンを表示する（デフォルトTrue）
            cfd.ShowNewFolderButton = True
            'ダイアログのタイトルを指定する
            cfd.Description = "バックアップ先のフォルダを指定して下さい"

            'ダイアログを表示する
            If cfd.ShowDialog() = DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたフォルダを表示する
                BkupFolder = cfd.SelectedPath
                TextBox1.Text = New CompactPath(cfd.SelectedPath, TextBox1, Me).CompactPathStringPro
                Call ToolTip1.SetToolTip(TextBox1, BkupFolder)
                ' The destination is saved with SaveSetting, the per-user VB registry store, so it
                ' persists across starts.
                SaveSetting("ZenviRen.NX", "Startup", "BkupFolder", BkupFolder)

                'レジストリ登録（閉じる処理はしない）
                registrySub()
                ' A chosen folder turns on the start commands that Load disables when BkupFolder
                ' is empty.
                BackupBtn.Enabled = True
                cmNotifyStart.Enabled = True
            End If
        End Using
    End Sub
#End Region
#Region "メニュー処理（一部を除く）"
    'メインメニュー-閉じる、履歴表示、設定
    'メインメニュー-ヘルプ除く（messageBox、リンク開始）
    'メインメニュー-ログ（リンク開始、メッセージ表示、はい/いいえダイアログ表示）
    '順に処理（起動）
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        ' Items are told apart by control name; only the three top-level items named here react,
        ' while drop-down items go to the mnLog and mnHelp handlers.
        Dim lvName As String = e.ClickedItem.Name
        Select Case lvName
            Case "mnExit"
                '閉じる
                Me.Close()
            Case "mnHistory"
                '履歴表示
                fmHistory = New frmHistory

                ' Each dialog is shown modally, built anew on every click and disposed as soon as
                ' it closes.
                fmHistory.ShowDialog()
                fmHistory.Dispose()

            Case "mnConfiguration"
                '環境設定
                Dim fm As New frmConfiguration

                fm.ShowDialog()
                fm.Dispose()
        End Select
    End Sub
    'メインメニュー-ログに関する下部メニュー（起動）
    Private Sub mnLog_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnLog.DropDownItemClicked

        Dim lvName As String = e.ClickedItem.Name
        Select Case lvName
            Case "mnLogView"
                'ログ参照

                If System.IO.File.Exists(LogFilePath) Then
                    System.Diagnostics.Process.Start(LogFilePath)
                Else
                    MsgBox("ログはありません", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")
                End If

            Case "mnLogClear"
                'ログのクリア

                Select Case MsgBox("ログをクリアしてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Backup.NX")
                    Case vbYes
                        '「はい」が選択されたとき
                        System.IO.File.Delete(LogFilePath)
                        MsgBox("終了しました", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")
                End Select

            Case "mnLogMainte"
                'ログの整理
                If System.IO.File.Exists(LogFilePath) Then
                    Select Case MsgBox("ログを整理してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Backup.NX")
                        Case vbYes
                            '「はい」が選択されたとき

                            Dim KeepFlag As Boolean = False
                            ' The temporary copy lives in BkupFolder, so maintenance needs a
                            ' destination folder that is set and writable.
                            Dim WorkFilePath As String = BkupFolder & "\" & "WorkFile.txt"

                            ' The work file is opened first, so that a failure to create it leaves
                            ' no reader holding the log open.
                            Dim sw As New System.IO.StreamWriter(WorkFilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
                            Dim sr As New System.IO.StreamReader(LogFilePath, System.Text.Encoding.GetEncoding("shift_jis"))

                            Do While sr.Peek() > -1
                                Dim buff As String = sr.ReadLine
                                ' Keeping starts at the first line whose first ten characters
                                ' parse as a date no older than one month, and then stays on.
                                ' Every later line is kept whatever its date, while all earlier
                                ' lines, including blank run separators, are dropped.
                                If KeepFlag = False Then
                                    '基本的にまだ最初の行の場合

                                    If buff.Length >= 10 Then

                                        ' The age test compares strings, so it orders correctly
                                        ' when the line starts in the same yyyy/MM/dd layout as
                                        ' the cutoff; a line dated five weeks back sorts below the
                                        ' cutoff and is dropped.
                                        If IsDate(buff.Substring(0, 10)) Then
                                            '行頭10文字が日付の場合

                                            If buff.Substring(0, 10) < Today.AddMonths(-1).ToString("yyyy/MM/dd") Then
                                                'ログ開始日が過去1か月より古い:ここでは処理を行わない
                                            Else
                                                'ログ開始日が過去1か月以内:ここでKeepFlag=True
                                                KeepFlag = True

                                            End If
                                        End If
                                    End If
                                End If

                                If KeepFlag = True Then
                                    'フラグonの行以降を書き込む

                                    sw.WriteLine(buff)

                                End If
                            Loop

                            sr.Close()
                            sw.Close()
                            '正式なログファイルに書き込み
                            sr = New System.IO.StreamReader(WorkFilePath, System.Text.Encoding.GetEncoding("shift_jis"))
                            ' If no line qualified, the work file is empty and the log is
                            ' rewritten as an empty file.
                            Dim TxtStr As String = sr.ReadToEnd
                            sr.Close()
                            System.IO.File.WriteAllText(LogFilePath, TxtStr, System.Text.Encoding.GetEncoding("shift_jis"))
                            System.IO.File.Delete(WorkFilePath)

                            MsgBox("終了しました", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")

                    End Select
                Else
                    MsgBox("ログはありません", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")
                End If

        End Select
    End Sub
    'メインメニュー-ヘルプ
    Private Sub mnHelp_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnHelp.DropDownItemClicked

        ' The parent menu item's bounds are converted through the form's PointToScreen, and the
        ' About form is placed 60 pixels below that point.
        Dim mnPoint = Me.PointToScreen(New Point(e.ClickedItem.OwnerItem.Bounds.X, e.ClickedItem.OwnerItem.Bounds.Y))

        Dim lvName As String = e.ClickedItem.Name
        Select Case lvName
            Case "mnOperation"
                ' Resolved against the process's current directory. It is joined to it so that a
                ' platform that maps "\" only in full paths finds it too.
                Dim HelpPath As String = CurDir() & "\Html\Help.html"
                If System.IO.File.Exists(HelpPath) Then

                    System.Diagnostics.Process.Start(HelpPath)

                Else
                    MsgBox("ヘルプファイルがありません", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")
                End If
            Case "mnVersion"
                With frmAbout
                    .LocationXLink = mnPoint.X
                    .LocationYLink = mnPoint.Y + 60
                    .ShowDialog()
                End With
        End Select
    End Sub

    'メニューエンター時の処理（メニューを対象として設定することでメニュー配下の小項目にも対応）
    Private Sub MenuStrip1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnExit.MouseEnter,
                mnHistory.MouseEnter, mnConfiguration.MouseEnter,
                mnHelp.MouseEnter, mnLog.MouseEnter

        ' The hand cursor is set on the form itself and restored by the matching MouseLeave
        ' handler.
        Me.Cursor = Cursors.Hand

    End Sub
    Private Sub MenuStrip1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnExit.MouseLeave,
                mnHistory.MouseLeave, mnConfiguration.MouseLeave,
                mnHelp.MouseLeave, mnLog.MouseLeave

        Me.Cursor = Cursors.Default

    End Sub
#End Region

    Private Sub BackupBtn_Click(sender As Object, e As EventArgs) Handles BackupBtn.Click
        MsgFlag = True
        Call doBackupSub()

    End Sub

    '以下、メインのバックアップ処理開始（起動）
    Private Sub doBackupSub()

        ' Any early Exit Sub inside the Try still runs Finally, so a failed check re-enables the
        ' controls and resets the cursor.
        Try
            '変数初期化
            startTime = Now()
            InvKensu = 0

            ' The blank line written first separates this run from the previous one in the log.
            Call LogFileOutputSub("")
            Call LogFileOutputSub("バックアップが始まりました。")

            ' Disabling mnExit here is what Closing, Resize and Timer1_Tick read as a run in
            ' progress.
            ControlEnabledSub(False)    'コントロールの非有効化

            Label12.Text = ""           '下側ラベルのクリア

            ssLabel1.Text = ""
            Me.Cursor = Cursors.WaitCursor
            ' The spinner's current text becomes the generation limit used by the cleanup after
            ' the copy.
            BkupLoop = NumericUpDown1.Text
            If TarFolderCheck() = False Then Exit Sub       'バックアップ元ファイルフォルダのチェック

            ' Exclusions are read once per run, so edits made in the exclusion dialog take effect
            ' from the next run.
            Call ExceptFolderGetSub()                       '除外フォルダの取得

            If BackupReady() = False Then Exit Sub          '空き容量のチェック

            ' The blinking icon starts here only when the form is already minimized; minimizing
            ' later in the run starts it from Resize.
            If WindowState = FormWindowState.Minimized Then
                Call AnimeStartStopSub("start")
            End If

            Call BackupSub()

            Dim FolderCount As Integer = BkupFolderGet()

            ' Surplus folders are the first FolderCount − BkupLoop entries of dirPathTbl. With 5
            ' folders and a limit of 3, entries 0 and 1 have their attributes reset, are deleted
            ' with their contents, and are logged.
            If FolderCount > BkupLoop Then
                ssLabel1.Text = "後処理を実行中です"
                ' DoEvents lets the status text paint before the deletes block the UI thread.
                Application.DoEvents()
                '世代数を超える古いフォルダをすべて削除
                For ii = 0 To FolderCount - BkupLoop - 1
                    Call FileAttrResetSub(dirPathTbl(ii))
                    Call System.IO.Directory.Delete(dirPathTbl(ii), True)
                    Call LogFileOutputSub(dirPathTbl(ii) & "を削除しました。")

                Next
            End If
            ssLabel1.Text = ""

            If WindowState = FormWindowState.Minimized Then
                Call AnimeStartStopSub("stop")

            End If
            Dim vSzStr As String

            '後処理
            vSzStr = IIf(flSize1 > 1048576, CLng(flSize1 / 1048576).ToString("#,#") & "MB" _
                                          , CLng(flSize1 / 1024).ToString("#,#") & "KB")
            ' Sizes over 1,048,576 bytes print in MB, others in KB, rounded by CLng: 3,670,016
            ' bytes gives "4MB" and 512,000 bytes gives "500KB". With the "#,#" format a zero
            ' prints as nothing, so an empty run logs "件" and "KB" without digits.
            Call LogFileOutputSub("バックアップが終了しました。（ﾌｧｲﾙ件数:" & flCtr1.ToString("#,#") & "件､ｻｲｽﾞ:" & vSzStr & "）")
            Dim nowDate As Date = Now
            Dim elapse As TimeSpan = nowDate.Subtract(startTime)
            Dim MsgStr As String = nowDate.ToShortTimeString & "にバックアップが終了しました。" & vbCrLf & vbCrLf
            ' Only the hours and minutes parts of the span appear and seconds are dropped: 1 h 5
            ' min 40 s reads "1時間5分", and a run under a minute reads "0分".
            MsgStr &= "所要時間は " &
                        IIf(elapse.Hours > 0, CStr(elapse.Hours) & "時間", "") & elapse.Minutes & "分でした。"

            ' Skipped files only add a pointer to the log, where each one was recorded by its
            ' path.
            If InvKensu > 0 Then

                MsgStr &= vbCrLf & vbCrLf
                MsgStr &= "何らかの理由によりバックアップできないファイルが " & CStr(InvKensu) & "件 存在しました。" &
                            "詳細はログファイルを参照して下さい。"

            End If
            ' Blue marks success; under a hidden scheduled run this lands in the status bar, which
            ' Finally then leaves in place.
            MessageOutputSub(MsgStr, Color.Blue)


        Catch ex As Exception
            ' On failure the animation is stopped here, because the normal stop call after the
            ' copy was never reached.
            Me.Cursor = Cursors.Default
            ssLabel1.Text = ""
            If WindowState = FormWindowState.Minimized Then
                Call AnimeStartStopSub("stop")
            End If
            ' The log gets both the message and the full exception text, stack trace included,
            ' while the user sees only the time.
            LogFileOutputSub("バックアップ中に異常が発生しました。" & vbCrLf & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            MessageOutputSub(DateAndTime.Now.ToShortTimeString & "に異常が発生しました。" &
                  "詳細はﾛｸﾞﾌｧｲﾙを参照して下さい。", Color.Red)

        Finally
            ' Controls come back in every outcome, including the early exits from the checks.
            ControlEnabledSub(True)    'コントロールの状態を解除
            ProgressBar1.Value = 0      'プログレスバーのクリア
            Label12.Text = ""           '下側ラベルのクリア
            ' A scheduled run while hidden leaves its report in the status bar (MessageOutputSub).
            If Me.Visible Or MsgFlag Then ssLabel1.Text = ""
            Me.Cursor = Cursors.Default

        End Try


    End Sub
    'バックアップ元ファイル/フォルダのチェック
    Private Function TarFolderCheck() As Boolean

        ssLabel1.Text = "バックアップの準備中です"
        ssLabel1.ForeColor = Color.Blue

        Application.DoEvents()

        ' Checks run in order, and the first failing one reports its reason and stops the run:
        ' empty list, no destination, missing destination, overlap, and finally a missing source.
        If DataGridView1.RowCount = 0 Then
            MessageOutputSub("バックアップ対象のファイルもフォルダも指定されていません", Color.Red)
            Return False

        ElseIf BkupFolder = "" Then
            MessageOutputSub("バックアップ先のフォルダが指定されていません", Color.Red)
            Return False

        ElseIf System.IO.Directory.Exists(BkupFolder) = False Then
            MessageOutputSub("バックアップ先のフォルダが存在しません", Color.Red)
            Return False

        ElseIf WrapCheck() = False Then
            '前提としてバックアップ先は存在するため、ここでは存在チェックをする必要はない

            MessageOutputSub("バックアップ先と重なっているバックアップ元があります", Color.Red)
            Return False

        ElseIf MotoExistCheck() = False Then
            MessageOutputSub("存在しないバックアップ元ファイル、又はフォルダがあります", Color.Red)
            Return False
        End If

        Return True

    End Function
    'バックアップ先とバックアップ元のパスが重なっていないか
    Private Function WrapCheck() As Boolean

        For ii = 0 To DataGridView1.RowCount - 1
            Dim DgvStr As String = DataGridView1.Item(1, ii).Value

            ' Overlap is a case-insensitive comparison up to the shorter length, in either
            ' direction. A destination D:\Backup therefore collides with sources D:\Backup\Data,
            ' D:\Backup2 and D:\ alike.
            If BkupFolder.Length = DgvStr.Length Then
                '文字数が同じ場合

                If BkupFolder.ToLower = DgvStr.ToLower Then
                    '一致した場合

                    Return False

                End If

            ElseIf BkupFolder.Length < DgvStr.Length Then
                '文字数がDGV文字数より小さい場合

                If DgvStr.ToLower.Substring(0, BkupFolder.Length) = BkupFolder.ToLower Then
                    '重なっている場合

                    Return False

                End If
            Else
                'DGV文字数より文字数が多い場合

                If BkupFolder.ToLower.Substring(0, DgvStr.Length) = DgvStr.ToLower Then
                    '重なっている場合

                    Return False

                End If

            End If
        Next

        Return True

    End Function
    'バックアップ元が存在するかの存否チェック
    Private Function MotoExistCheck() As Boolean

        For ii = 0 To DataGridView1.RowCount - 1
            ' Tag 1 means a file, and any other tag is checked as a folder; the first missing path
            ' fails the whole check.
            If DataGridView1.Item(1, ii).Tag = 1 Then   'ファイルの場合

                If System.IO.File.Exists(DataGridView1.Item(1, ii).Value) = False Then
                    Return False
                End If
            Else
                If System.IO.Directory.Exists(DataGridView1.Item(1, ii).Value) = False Then
                    Return False
                End If
            End If
        Next
        Return True

    End Function
    '除外フォルダ一覧の取得（メインのバックアップ処理開始時1回）
    Private Sub ExceptFolderGetSub()
        ' Cleared first so that a deleted exclusion file leaves no list from the previous run;
        ' each whole line is later matched against "root<Tab>folder".
        ExceptFolder = Nothing
        If System.IO.File.Exists(ExceptFolderPath) Then

            ExceptFolder = System.IO.File.ReadAllLines(ExceptFolderPath, System.Text.Encoding.GetEncoding("shift_jis"))


        End If
    End Sub
    'バックアップの準備（容量チェック）
    Private Function BackupReady() As Boolean

        'バックアップ先の容量が十分かを確認する
        ssLabel1.Text = "空き容量を確認中です"
        ssLabel1.ForeColor = Color.Blue

        Application.DoEvents()

        Dim result As Long = 0

        ' The estimate sums each source in whole kilobytes, truncating per item, so three files of
        ' 1,500 bytes count as 3 KB though they hold about 4.4 KB; folders add
        ' getFolderSizeWithException's result.
        For ii As Integer = 0 To DataGridView1.RowCount - 1  'ファイル数 -1 の数だけループ

            If DataGridView1.Item(1, ii).Tag = 1 Then
                Dim BkupTar As New System.IO.FileInfo(DataGridView1.Item(1, ii).Value)

                result += Int(BkupTar.Length / 1024)

            Else
                result += Int(getFolderSizeWithException(DataGridView1.Item(1, ii).Value, DataGridView1.Item(1, ii).Value) / 1024)
            End If

        Next ii

        Dim m_drive As New System.IO.DriveInfo(BkupFolder)
        ' The free space is truncated to kilobytes too, and the run stops only when it is strictly
        ' below the estimate.
        If Int(m_drive.AvailableFreeSpace / 1024) < result Then
            Call LogFileOutputSub("バックアップ先に十分な空き容量がありません。処理を中断しました。")
            MessageOutputSub("バックアップ先に十分な空き容量がありません。処理を中断しました。", Color.Red)
            Return False
        End If

        Return True

    End Function
    'バックアップ開始
    Private Sub BackupSub()

        ' The run folder name is "Backup" plus the first ten characters of the current culture's
        ' date string with "/" removed, then "_" and the time's hh:mm:ss without colons, such as
        ' "_093015".
        Dim PathTar As String

        'まず最初にバックアップ格納用のフォルダを生成する
        PathTar = BkupFolder & "\" & "Backup" & Now.Date.ToString.Substring(0, 10).Replace("/", "") &
                                        "_" & Now.TimeOfDay.ToString.Substring(0, 8).Replace(":", "")

        ' CreateDirectory is skipped when a run in the same second already made the folder, and
        ' the copy then overwrites into it.
        If Not System.IO.Directory.Exists(PathTar) Then

            System.IO.Directory.CreateDirectory(PathTar)

        End If

        '以下、全体のファイル数を数える処理
        ssLabel1.Text = "ファイル件数をカウントしています"
        Application.DoEvents()

        ' The total is counted before copying so the progress bar has a denominator: each file row
        ' adds one, and each folder row adds the count from FileCountWithException.
        SoKensu1 = 0
        For ii As Integer = 0 To DataGridView1.RowCount - 1  'ファイル数 -1 の数だけループ

            If DataGridView1.Item(1, ii).Tag = 1 Then
                'ファイルの場合

                SoKensu1 += 1

            Else

                SoKensu1 += FileCountWithException(DataGridView1.Item(1, ii).Value,
                                                   DataGridView1.Item(1, ii).Value)

            End If
        Next ii

        ssLabel1.Text = "バックアップ中です"
        ssLabel1.ForeColor = Color.Red
        Application.DoEvents()

        flCtr1 = 0
        flSize1 = 0
        For ii As Integer = 0 To DataGridView1.RowCount - 1  'ファイル数 -1 の数だけループ
            ' Per-row counters restart so that the row's log line reports only its own files and
            ' bytes.
            flCtr2 = 0
            flSize2 = 0
            Dim DGV1Str As String = DataGridView1.Item(1, ii).Value
            Label1.Text = DGV1Str
            If DataGridView1.Item(1, ii).Tag = 1 Then
                'ファイルの場合

                'まずコピー先でのフォルダ生成
                Dim vDir As String = System.IO.Path.GetDirectoryName(DGV1Str).Replace(":", "")

                ' Drive colons are removed to build a relative path: C:\Docs\a.txt goes to
                ' PathTar\C\Docs\a.txt, and a UNC \\host\share\a.txt loses its leading \\ and goes
                ' to PathTar\host\share\a.txt.
                If vDir.Substring(0, 2) = "\\" Then vDir = vDir.Substring(2)
                System.IO.Directory.CreateDirectory(PathTar & "\" & vDir)


                '次に書き込みを行う
                Dim FullPath As String = PathTar & "\" & vDir & "\" & System.IO.Path.GetFileName(DGV1Str)
                Try
                    ' Overwrite is allowed, and a failed copy is counted and logged but does not
                    ' stop the run.
                    System.IO.File.Copy(DGV1Str, FullPath, True)
                Catch ex As Exception
                    InvKensu += 1
                    Call LogFileOutputSub(DGV1Str & " は何らかの理由によりバックアップできませんでした。")
                End Try

                '処理件数カウント
                flCtr1 += 1
                flCtr2 += 1

                ' The size is read back from the destination; if nothing was written there,
                ' reading Length throws and the file adds no bytes.
                Try
                    Dim BkupFile As New System.IO.FileInfo(FullPath)

                    flSize1 += BkupFile.Length
                    flSize2 += BkupFile.Length
                Catch ex As Exception
                    'ここは例外を無視する
                End Try

                ProgressBarDraw()

            Else
                'フォルダーの場合

                Dim FolderName As String = DGV1Str.Replace(":", "")
                ' Folders map the same way, so C:\Work becomes PathTar\C\Work. The folder path is
                ' passed twice: once as the place to walk and once as the fixed root for
                ' exclusions and relative paths.
                If FolderName.Substring(0, 2) = "\\" Then FolderName = FolderName.Substring(2)

                '以下、ファイルコピー処理
                FolderFileCopySub(DGV1Str, DGV1Str, PathTar & "\" & FolderName)

            End If
            '以下は各行ごとの出力の最終処理
            Dim vSzStr As String = IIf(flSize2 > 1048576, CLng(flSize2 / 1048576).ToString("#,#") & "MB" _
                                          , CLng(flSize2 / 1024).ToString("#,#") & "KB")
            ' The same MB/KB rule as the run total, applied to this row's counters.
            Call LogFileOutputSub(DGV1Str & " をバックアップしました。（ﾌｧｲﾙ件数:" & flCtr2.ToString("#,#") & "件､ｻｲｽﾞ:" & vSzStr & "）")
        Next
        ' The bar is set to full at the end, regardless of the last computed percentage.
        ProgressBar1.Value = 100
        Label1.Text = ""
        Application.DoEvents()

    End Sub
    'フォルダ内のファイル＆フォルダのコピー
    '設定ファイルにコピーしてはいけない「除外フォルダ」に記載されたフォルダはコピーされない
    Private Sub FolderFileCopySub(ByVal fo As String, ByVal SrcFolder As String, ByVal DesFolder As String)

        'フォルダ内のフォルダ
        For Each f As String In System.IO.Directory.GetDirectories(fo)

            ' Subfolders are handled before this folder's files. An exclusion line pairs the
            ' top-level source with the subfolder's full path, separated by a tab, and a match
            ' skips that folder and everything below it, since recursion never enters it.
            If ExceptFolder Is Nothing OrElse Array.IndexOf(ExceptFolder, SrcFolder & vbTab & f) = -1 Then


                '除外フォルダでない場合

                '再帰させて所属ファイル＆フォルダのコピー処理
                FolderFileCopySub(f, SrcFolder, DesFolder)
            End If
        Next f

        'フォルダ内のファイル
        For Each f As String In System.IO.Directory.GetFiles(fo)
            'パスのフォルダ部分の文字列をコピー先に置換して必要に応じてフォルダを生成
            Dim DesFolder2Str = DesFolder & fo.Substring(SrcFolder.Length)
            ' Destination folders are created only when a file is about to be copied into them, so
            ' folders with no files do not appear in the backup.
            If Not System.IO.Directory.Exists(DesFolder2Str) Then System.IO.Directory.CreateDirectory(DesFolder2Str)

            ' The part of the path after the root is appended to the destination: root C:\Work,
            ' file C:\Work\sub\a.txt and DesFolder PathTar\C\Work give PathTar\C\Work\sub\a.txt.
            Dim DesFileStr As String = DesFolder & f.Substring(SrcFolder.Length)
            Try

                System.IO.File.Copy(f, DesFileStr, True)

            Catch ex As Exception
                InvKensu += 1
                Call LogFileOutputSub(f & " は何らかの理由によりバックアップできませんでした。")
            End Try

            '処理件数カウント
            flCtr1 += 1
            flCtr2 += 1
            Try
                Dim BkupFile As New System.IO.FileInfo(DesFileStr)

                flSize1 += BkupFile.Length
                flSize2 += BkupFile.Length

            Catch ex As Exception
                'ここは例外を無視する
            End Try

            ProgressBarDraw()
        Next f

    End Sub

    'プログレスバーの処理
    Private Sub ProgressBarDraw()
        ' The percentage rounds to the nearest integer: 37 of 120 files gives 30.83 and shows 31,
        ' while the label shows "37/120".
        ProgressBar1.Value = CInt(flCtr1 * 100 / SoKensu1)
        Label12.Text = flCtr1.ToString("#,#") & "/" & SoKensu1.ToString("#,#")
        ' DoEvents after each file keeps the window painting and lets timers and clicks run during
        ' the copy.
        Application.DoEvents()
    End Sub

    'バックアップ開始時にコントロールの有効/無効を設定する
    Private Sub ControlEnabledSub(ByVal TrueFalse As Boolean)
        DataGridView1.Enabled = TrueFalse
        FolderSelBtn.Enabled = TrueFalse
        FileSelBtn.Enabled = TrueFalse
        SakiFolderSelBtn.Enabled = TrueFalse
        BackupBtn.Enabled = TrueFalse
        cmNotifyStart.Enabled = TrueFalse

        ' mnExit doubles as the running flag read by other handlers, so it is toggled together
        ' with the other controls.
        mnExit.Enabled = TrueFalse
        mnHistory.Enabled = TrueFalse
        mnLog.Enabled = TrueFalse
        mnConfiguration.Enabled = TrueFalse
        mnHelp.Enabled = TrueFalse

        TextBox1.Enabled = TrueFalse
        NumericUpDown1.Enabled = TrueFalse

    End Sub

    Private Sub FileSelBtn_Click(sender As Object, e As EventArgs) Handles FileSelBtn.Click

        Using ofd As New OpenFileDialog()

            '最初に選択するファイル名を指定する
            ofd.FileName = ""
            'デフォルトで表示されるフォルダを指定する
            ofd.InitialDirectory = 0
            '[ファイルの種類]に表示される選択肢を指定する
            ofd.Filter = "すべてのファイル(*.*)|*.*"
            '[ファイルの種類]ではじめに選択されるものを指定する
            ofd.FilterIndex = 1
            'タイトルを設定する
            ofd.Title = "バックアップするファイルを指定して下さい"
            'ダイアログボックスを閉じる前に現在のディレクトリを復元する
            ofd.RestoreDirectory = True
            '存在しないパスが指定されたとき警告を表示する
            'デフォルトはTrue
            ofd.CheckPathExists = True

            'ダイアログを表示する
            If ofd.ShowDialog() = DialogResult.OK Then

                '対象ファイルをグリッドに追加
                Me.DataGridView1.Rows.Add()
                ' Files are appended with no duplicate test, unlike folders, and take Tag 1.
                DataGridView1.Item(0, DataGridView1.RowCount - 1).Value = DataGridView1.RowCount
                DataGridView1.Item(1, DataGridView1.RowCount - 1).Value = ofd.FileName
                DataGridView1.Item(1, DataGridView1.RowCount - 1).Tag = 1

                '以下はファイルへの書き込み
                Dim writer As New System.IO.StreamWriter(SrcInfoFilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
                ' The whole list is rewritten to SrcInfoFilePath as "tag<Tab>path" lines, then the
                ' grid is rebuilt from that file, so the file is what later runs and restarts see.
                For ii = 0 To DataGridView1.RowCount - 1
                    writer.WriteLine(DataGridView1.Item(1, ii).Tag & vbTab & DataGridView1.Item(1, ii).Value)
                Next
                writer.Close()

                Call DataGridView1DispSub()
                '最終行を表示する
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1

            End If
        End Using

    End Sub

    Private Sub FolderSelBtn_Click(sender As Object, e As EventArgs) Handles FolderSelBtn.Click

        Using fodBrowser As New FolderBrowserDialog()
            '自分のPC上に存在するフォルダのみを選択できるようにする
            fodBrowser.RootFolder = Environment.SpecialFolder.MyComputer
            '新しいフォルダを作成ボタンを表示する（デフォルトTrue）
            fodBrowser.ShowNewFolderButton = False
            'ダイアログのタイトルを指定する
            fodBrowser.Description = "バックアップするフォルダを指定して下さい"

            'ダイアログを表示する
            If fodBrowser.ShowDialog() = DialogResult.OK Then

                '対象フォルダをグリッドに追加

                'まず被っていないかを確認する
                For ii As Integer = 0 To DataGridView1.RowCount - 1

                    Dim DgvStr As String = DataGridView1.Item(1, ii).Value
                    Dim AddStr As String = fodBrowser.SelectedPath
                    Dim JyufukuFlag As Boolean = False

                    ' The duplicate test is case-sensitive and needs a separator ("\" on Windows)
                    ' right after the shorter path. So "D:\Work\a" clashes with "D:\Work", but
                    ' "D:\Work2" does not.
                    If DgvStr.Length = AddStr.Length Then
                        '文字数が同じ場合

                        If DgvStr = AddStr Then
                            '一致した場合
                            JyufukuFlag = True
                        End If
                    ElseIf DgvStr.Length < AddStr.Length Then
                        'DGV文字数が追加する文字数より小さい場合
                        If AddStr.Substring(0, DgvStr.Length) = DgvStr AndAlso
                                    AddStr.Substring(DgvStr.Length, 1) = IO.Path.DirectorySeparatorChar Then
                            '重複している場合

                            JyufukuFlag = True
                        End If
                    Else
                        'DGV文字数が追加する文字数より多い場合

                        If DgvStr.Substring(0, AddStr.Length) = AddStr AndAlso
                                    DgvStr.Substring(AddStr.Length, 1) = IO.Path.DirectorySeparatorChar Then
                            '重複している場合

                            JyufukuFlag = True

                        End If

                    End If

                    ' The first clash with any existing row, file or folder, rejects the
                    ' selection, and nothing is written.
                    If JyufukuFlag = True Then
                        MsgBox("他のフォルダのパスと重複しているため選択を無視します。", MsgBoxStyle.Critical, "徒然backup.NX")
                        Exit Sub
                    End If
                Next

                Me.DataGridView1.Rows.Add()
                DataGridView1.Item(0, DataGridView1.RowCount - 1).Value = DataGridView1.RowCount
                DataGridView1.Item(1, DataGridView1.RowCount - 1).Value = fodBrowser.SelectedPath
                ' Tag 2 marks a folder.
                DataGridView1.Item(1, DataGridView1.RowCount - 1).Tag = 2


                '以下はファイルへの書き込み

                Dim writer As New System.IO.StreamWriter(SrcInfoFilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
                For ii = 0 To DataGridView1.RowCount - 1
                    writer.WriteLine(DataGridView1.Item(1, ii).Tag & vbTab & DataGridView1.Item(1, ii).Value)
                Next
                writer.Close()

                Call DataGridView1DispSub()
                '最終行を表示する
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1

            End If
        End Using
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        'バックアップフォルダ（ボタン操作のみ有効）

        Dim ExceptSelFolder As String = ""

        ' Clicks on the header row arrive with row index -1 and are ignored.
        If e.RowIndex = -1 Then Exit Sub

        Select Case e.ColumnIndex
            Case 2
                '要素削除


                If MsgBox("バックアップ対象から削除してもいいですか？",
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Backup.NX") = MsgBoxResult.Yes Then

                    ' Only folder rows can own exclusion lines, so only their path is kept for the
                    ' cleanup below.
                    If DataGridView1.Item(1, e.RowIndex).Tag = 2 Then
                        ExceptSelFolder = DataGridView1.Item(1, e.RowIndex).Value
                    Else
                        ExceptSelFolder = ""
                    End If

                    ' Rows below the deleted one move up by value and tag, and the last row is
                    ' then removed, so the number column keeps its 1..n order.
                    For ii As Integer = e.RowIndex + 1 To DataGridView1.RowCount - 1
                        DataGridView1.Item(1, ii - 1).Value = DataGridView1.Item(1, ii).Value
                        DataGridView1.Item(1, ii - 1).Tag = DataGridView1.Item(1, ii).Tag

                    Next

                    DataGridView1.Rows.RemoveAt(DataGridView1.RowCount - 1)


                    ' An empty list deletes the file instead of leaving an empty one.
                    If DataGridView1.RowCount > 0 Then
                        '共通1：データグリッドビューにレコードがある場合

                        '以下はファイルへの書き込み
                        Dim writer As New System.IO.StreamWriter(SrcInfoFilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
                        For ii = 0 To DataGridView1.RowCount - 1
                            writer.WriteLine(DataGridView1.Item(1, ii).Tag & vbTab & DataGridView1.Item(1, ii).Value)
                        Next
                        writer.Close()


                    Else
                        '共通1：データグリッドビューにレコードが無い場合

                        If System.IO.File.Exists(SrcInfoFilePath) Then
                            '共通1：書き込みのためのファイルを削除
                            System.IO.File.Delete(SrcInfoFilePath)

                        End If
                    End If

                    If ExceptSelFolder <> "" Then
                        '対象項目がフォルダの場合

                        If System.IO.File.Exists(ExceptFolderPath) Then

                            'ファイル書き込み先の削除処理
                            Dim ExceptInfoTbl() As String = Nothing
                            Dim iiExcept As Integer = -1
                            Dim reader As New System.IO.StreamReader(ExceptFolderPath, System.Text.Encoding.GetEncoding("shift_jis"))
                            Do While reader.Peek() > -1
                                Dim Records As String = reader.ReadLine

                                Dim InfoTbl() As String = Records.Split(vbTab)
                                ReDim Preserve InfoTbl(1)

                                ' Lines whose first field equals the removed folder are dropped;
                                ' the comparison is exact and case-sensitive.
                                If InfoTbl(0) <> ExceptSelFolder Then
                                    '削除対象でない場合コピー

                                    iiExcept += 1
                                    ReDim Preserve ExceptInfoTbl(iiExcept)
                                    ExceptInfoTbl(iiExcept) = Records

                                End If
                            Loop
                            reader.Close()

                            '除外フォルダの書き込み元の削除
                            System.IO.File.Delete(ExceptFolderPath)
                            ' If every line belonged to the removed folder, the exclusion file
                            ' stays deleted rather than being written empty.
                            If ExceptInfoTbl IsNot Nothing Then

                                System.IO.File.WriteAllLines(ExceptFolderPath, ExceptInfoTbl, System.Text.Encoding.GetEncoding("shift_jis"))

                            End If
                        End If
                    End If

                    ' Redrawn after any removal, so that the pink marking follows the rows that
                    ' shifted up.
                    '最後に表示
                    Call DataGridView1DispSub()


                End If

            ' The clicked row's path is handed to frmExcept through BkupTarFolderLink before the
            ' dialog opens; the row's tag is not checked here.
            Case 3
                '除外設定

                'まず除外フォルダフォームになりすし処理に必要な変数を登録
                BkupTarFolderLink = DataGridView1.Item(1, e.RowIndex).Value
                '以下、除外設定フォームの表示
                With New frmExcept
                    .ShowDialog()
                    .Dispose()
                End With

                Call DataGridView1DispSub()     '除外設定から戻ったらデータグリッドビューの設定を行う

        End Select

        DataGridView1.ClearSelection()

    End Sub

    Private Sub DataGridView1DispSub()
        ' The grid is rebuilt from scratch on every call, so rows always mirror SrcInfoFilePath.
        DataGridView1.Rows.Clear()

        If System.IO.File.Exists(SrcInfoFilePath) Then
            Dim lines As String() = System.IO.File.ReadAllLines(SrcInfoFilePath, System.Text.Encoding.GetEncoding("shift_jis"))

            For ii As Integer = 0 To UBound(lines)
                Dim Lines2() As String = lines(ii).Split(vbTab)
                ' ReDim Preserve pads a line without a tab to two fields, leaving the path Nothing
                ' instead of throwing.
                ReDim Preserve Lines2(1)
                Me.DataGridView1.Rows.Add()
                '不要な一列目の表示
                DataGridView1.Item(0, ii).Value = (ii + 1)
                ' The tag holds the text read from the file, such as "1" or "2"; comparisons such
                ' as Tag = 1 elsewhere rely on late-bound conversion.
                DataGridView1.Item(1, ii).Tag = Lines2(0)
                DataGridView1.Item(1, ii).Value = Lines2(1)
            Next ii
        End If

        'フォルダの表示の後、除外フォルダの設定を行う
        Call ExceptColorSetSub()

        DataGridView1.ClearSelection()

    End Sub
    'データグリッドビューの除外設定解除操作記の色の設定
    Private Sub ExceptColorSetSub()

        Dim AllExceptArr() As String = Nothing      '全体の取得

        '以下、除外データの取得
        If System.IO.File.Exists(ExceptFolderPath) Then
            Dim iiArr As Integer = -1
            Dim reader As New System.IO.StreamReader(ExceptFolderPath, System.Text.Encoding.GetEncoding("shift_jis"))
            Do While reader.Peek() > -1
                Dim Records As String = reader.ReadLine

                Dim FixArr() As String = Records.Split(vbTab)

                iiArr += 1
                ReDim Preserve AllExceptArr(iiArr)
                ' Only the first field, the top-level source path, is collected, so several
                ' exclusions under one folder give repeated entries.
                AllExceptArr(iiArr) = FixArr(0)

            Loop
            reader.Close()
        End If

        If AllExceptArr IsNot Nothing Then

            For ii As Integer = 0 To DataGridView1.RowCount - 1

                ' Each row is reset to white and turned pink when its path matches exactly; when
                ' the exclusion file is missing or empty, the freshly added rows keep their
                ' default colour.
                DataGridView1.Item(3, ii).Style.BackColor = Color.White

                If Array.IndexOf(AllExceptArr, DataGridView1.Item(1, ii).Value) >= 0 Then

                    DataGridView1.Item(3, ii).Style.BackColor = Color.Pink


                End If
            Next ii
        End If
    End Sub

    '外部メッセージ出力処理
    Private Sub MessageOutputSub(ByVal msg As String, ByVal msgColor As Color)

        ' The status bar is used only when the form is hidden and the run was not started by the
        ' user; otherwise a message box appears, with the information icon even for red messages.
        If Me.Visible = False And Not MsgFlag Then
            'バックグラウンドでタスクトレイからの操作でメッセージを出す場合
            ssLabel1.Text = msg.Replace(vbCrLf, "")
            ssLabel1.ForeColor = msgColor
            ' Red messages get a white background in the status bar, while others stay
            ' transparent.
            ssLabel1.BackColor = IIf(msgColor = Color.Red, Color.White, Color.Transparent)

        Else
            'それ以外の場合
            MsgBox(msg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然Backup.NX")

        End If

    End Sub
    'ログファイル出力
    Private Sub LogFileOutputSub(ByVal logStr As String)
        ' The log is opened in append mode and closed on every call, so each line reaches the file
        ' at once.
        Dim writer As New System.IO.StreamWriter(LogFilePath, True, System.Text.Encoding.GetEncoding("shift_jis"))
        ' An empty string writes a bare blank line with no timestamp. doBackupSub uses this to
        ' separate runs in the log.
        If logStr <> "" Then
            ' Each line starts with Now in the current culture's default format, and log
            ' maintenance later parses the date from its first ten characters.
            writer.WriteLine(Now.ToString() & " " & logStr)
        Else
            writer.WriteLine("")
        End If
        writer.Close()
    End Sub
    'ツールチップ
    Private Sub toolTipSub()
        ToolTip1.SetToolTip(FolderSelBtn, "バックアップするフォルダを選択します")
        ToolTip1.SetToolTip(FileSelBtn, "バックアップするファイルを選択します")
        ToolTip1.SetToolTip(BackupBtn, "バックアップを開始します")

        ToolTip1.SetToolTip(SakiFolderSelBtn, "バックアップ先のフォルダを選択します")
        ' The hint is attached only when no destination text is shown, since Load otherwise puts
        ' the full path in this tooltip.
        If TextBox1.Text = "" Then ToolTip1.SetToolTip(TextBox1, "ここで指定したフォルダ内に自動的にバックアップ用サブフォルダが用意されます")

        ToolTip1.SetToolTip(GroupBox2, "例えば「3」の場合､左のルートフォルダの中に最大３個のサブフォルダが作られ、" & vbCrLf &
                                "そこに繰り返してバックアップが行われます")
        ' The spinner reuses the group box's tooltip text, so both show the same explanation.
        ToolTip1.SetToolTip(NumericUpDown1, ToolTip1.GetToolTip(GroupBox2))

    End Sub

End Class
