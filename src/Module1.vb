' Keeps the backup tool's shared state as module-wide globals: registry settings, colors derived
' from them, DPI scale factors and the latest scan of existing backup generations. registrySub
' must run before CommonInitializeSub, because the colors it derives come from MainBgColor.
' BkupFolderGet fills crDateTbl and dirPathTbl as parallel arrays sorted by creation time. The
' counting and sizing helpers walk a directory tree, and the WithException variants skip any
' subfolder listed in ExceptFolder.
Option Explicit On

Imports TALNOREL_ClassLibrary

Module Module1
    Public SrcInfoFilePath As String                '####購読中のバックアップ元指定情報ファイル(TXT)のパス
    Public ExceptFolderPath As String                '####除外バックアップ設定するファイルパス
    Public crDateTbl() As Date                  '####作成日をもとに、どのフォルダが新しいかを知る
    Public dirPathTbl() As String               '####各種計算用配列
    Public BkupLoop As Integer                      '####バックアップととっておく世代数
    Public BkupFolder As String                     '####バックアップを格納するフォルダ
    Public LogFilePath As String                    '####ログファイルパス
    Public MainBgColor As Color                '####ベース色（背景色)
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    Public perDPIX As Single, perDPIY As Single                  '####DPI対応パラメータ（渡しが煩雑なため、モジュール変数とした）
    Public fmBackup As frmBackup
    Public fmHistory As frmHistory
    Public MinimumFlag As Boolean                   '####スタートアップ時ステータスフラグ(起動時に最小化するか否か）
    Public AutoBackupFlag As Boolean                '####定時バックアップフラグ(立っていればタイマーオペ、降りていればタイマーストップ）
    Public AutoBackupTime As String                     '####定時バックアップをどの時間に行うか（文字列内にカンマ区切りで複数指定可能）
    Public BkupTarFolderLink As String                  '####Shift+左クリックで、バックアップターゲットをリンク先に変更できる
    Public ExceptFolder() As String

    '####レジストリから引張なおす部分
    Sub registrySub()
        ' GetSetting returns a string, which is converted implicitly to Integer, so a stored value
        ' that is not numeric throws on this assignment.
        BkupLoop = GetSetting("ZenviRen.NX", "Startup", "BkupLoop", 5)                 '####レジストリから、「バックアップ世代数」を読む
        BkupFolder = GetSetting("ZenviRen.NX", "Startup", "BkupFolder", "")            '####レジストリから、「バックアップフォルダ」を読む
        ' The default "&H888888" string is converted to an Integer first, and FromWin32 reads it
        ' as a Win32 color value with red in the low byte.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("ZenviRen.NX", "StartUp", "MainBgColor", "&H888888"))    '####レジストリから、ベース色(メイン背景色）
        ' The stored text "True" or "False" is converted implicitly to Boolean.
        MinimumFlag = GetSetting("ZenviRen.NX", "Startup", "MinimumFlag", "False")                      '####レジストリから、SysTray最小化時起動フラグを読む
        AutoBackupFlag = GetSetting("ZenviRen.NX", "Startup", "AutoBackupFlag", "False")                      '####レジストリと定時バックアップのオンオフフラグを読む
        AutoBackupTime = GetSetting("ZenviRen.NX", "Startup", "AutoBackupTime", "")                 '####レジストリから、定時起動時刻を読む
    End Sub

    '####通常のスタートアップを介さない起動の時にメインフォームの初期化をする（共通部分サブルーチン化)
    Public Sub CommonInitializeSub(ByRef frm As Form)
        ' The derived colors depend on MainBgColor, so they are stale unless registrySub has run
        ' first.
        Dim BCC As New BaseColorComp(MainBgColor, "render")       '####ベース色作成コンポーネントを呼び出してベース色をつくる
        BaseColor = BCC.BaseColorPro
        BaseMiddleColor = BCC.BaseMiddleColorPro
        BaseMiddleColor2 = BCC.BaseMiddleColor2Pro
        BaseLightColor = BCC.BaseLightColorPro
        BCC = Nothing

        Dim g As Graphics = frm.CreateGraphics()
        ' 96 DPI counts as 100% scale, so a 144 DPI screen gives a factor of 1.5.
        perDPIX = g.DpiX / 96
        perDPIY = g.DpiY / 96
        g.Dispose()
    End Sub

    'バックアップフォルダを調べ、戻り値として世代数を返す
    '配列crDateTblに世代数分の作成時間、配列dirPathTblに世代数分のバックアップフォルダ名を格納
    Public Function BkupFolderGet() As Integer
        ' Starting at -1 lets k double as the last index, so the function returns k + 1. If no
        ' Backup* folder is found, it returns 0 and both arrays keep whatever they held before, so
        ' callers should read only as many entries as the return value.
        Dim k As Integer = -1       '世代数のカウント

        If (System.IO.Directory.Exists(BkupFolder) = True) Then
            For Each foldername As String In System.IO.Directory.GetDirectories(BkupFolder, "Backup*", IO.SearchOption.TopDirectoryOnly)
                k = k + 1
                ' Both arrays grow by one per folder and always keep the same length.
                ReDim Preserve crDateTbl(k)
                ReDim Preserve dirPathTbl(k)
                crDateTbl(k) = System.IO.Directory.GetCreationTime(foldername)
                dirPathTbl(k) = foldername
            Next
            '読み込み結果ソート
            If k >= 0 Then
                ' Sorts by creation time and reorders dirPathTbl in step. Folders created at 3, 1
                ' and 2 end up in order 1, 2, 3, so index 0 is the oldest generation.
                Array.Sort(crDateTbl, dirPathTbl)
            End If
        End If

        BkupFolderGet = k + 1
    End Function

    'フォルダ数を返す
    Public Function FolderCount(ByVal fo As String) As Long
        ' The count includes nested folders at every depth, and the call throws if fo does not
        ' exist.
        FolderCount = System.IO.Directory.GetDirectories(fo, "*", System.IO.SearchOption.AllDirectories).Length()
    End Function
    '総ファイル数を返す
    Public Function FileCount(ByVal fo As String) As Long
        FileCount = System.IO.Directory.GetFiles(fo, "*", System.IO.SearchOption.AllDirectories).Length()
    End Function

    '除外ファイルのための関数
    Public Function FileCountWithException(ByVal SrcFolder As String, ByVal fo As String) As Long
        Dim returnvalue As Long = 0
        '除外フォルダだったら先へ進まない
        For Each EachFolder As String In System.IO.Directory.GetDirectories(fo)
            ' An exclusion entry is the source folder, a tab, then the full subfolder path,
            ' matched exactly. When it matches, the whole subtree is skipped. A Nothing
            ' ExceptFolder means no exclusions.
            If ExceptFolder Is Nothing OrElse Array.IndexOf(ExceptFolder, SrcFolder + vbTab + EachFolder) = -1 Then
                returnvalue += FileCountWithException(SrcFolder, EachFolder)
            End If
        Next
        ' Files directly in fo are always counted, because only subfolders are checked against
        ' ExceptFolder.
        returnvalue += System.IO.Directory.GetFiles(fo, "*", System.IO.SearchOption.TopDirectoryOnly).Length
        Return returnvalue
    End Function

    'フォルダサイズを返す
    Public Function getFolderSize(ByVal fo As String) As Long
        Dim fileNm As String, fileSize As Long = 0
        '全てのファイルに対して処理
        For Each fileNm In System.IO.Directory.GetFiles(fo, "*", System.IO.SearchOption.AllDirectories)
            Dim fi As System.IO.FileInfo = New System.IO.FileInfo(fileNm)   'ファイル情報の取得
            ' Sums file sizes at every depth. Folders themselves add nothing.
            fileSize = fileSize + fi.Length                         'ファイルサイズのトータル
        Next

        getFolderSize = fileSize
    End Function

    '除外ファイルのある場合のフォルダサイズチェック
    Public Function getFolderSizeWithException(ByVal SrcFolder As String, ByVal fo As String) As Long
        Dim returnvalue As Long = 0
        '除外フォルダだったら先へ進まない
        For Each EachFolder As String In System.IO.Directory.GetDirectories(fo)
            ' Uses the same exclusion key and subtree skipping as FileCountWithException.
            If ExceptFolder Is Nothing OrElse Array.IndexOf(ExceptFolder, SrcFolder + vbTab + EachFolder) = -1 Then
                returnvalue += getFolderSizeWithException(SrcFolder, EachFolder)
            End If
        Next

        'フォルダ直下のファイルサイズのチェック
        For Each FileName As String In System.IO.Directory.GetFiles(fo)
            Dim fi As New System.IO.FileInfo(FileName)
            returnvalue += fi.Length
        Next
        Return returnvalue
    End Function
    '取得したファイルのファイルアトリビュートを初期化
    Public Sub FileAttrResetSub(ByVal DirName As String)
        For Each stFile As String In IO.Directory.GetDirectories(DirName, "*", IO.SearchOption.AllDirectories)
            ' Folders are handled too. After the two calls, each folder and each file is left with
            ' only the Archive flag, which clears read-only, hidden and system flags.
            IO.File.SetAttributes(stFile, IO.FileAttributes.Normal)         'ファイルに何らかの属性を設定する（何でもいい）
            IO.File.SetAttributes(stFile, IO.FileAttributes.Archive)
        Next
        For Each stFile As String In IO.Directory.GetFiles(DirName, "*", IO.SearchOption.AllDirectories)
            IO.File.SetAttributes(stFile, IO.FileAttributes.Normal)         'ファイルに何らかの属性を設定する（何でもいい）
            IO.File.SetAttributes(stFile, IO.FileAttributes.Archive)
        Next
    End Sub
End Module
