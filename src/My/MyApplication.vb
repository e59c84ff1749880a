' Handles application-level events: at startup it reads registry information, then sets three file
' paths under the roaming AppData folder. When a second launch is attempted, it either shows an
' error or restores the running window, depending on the tray icon. Registry reading runs before
' the paths are set, so it cannot rely on them.
Namespace My
    Partial Class MyApplication
        ''' <summary>
        ''' 起動
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ''レジストリ情報
            registrySub()
            ''PATH作成
            fPathCreateSub()
        End Sub

        ''' <summary>
        ''' PATH作成
        ''' </summary>
        Public Sub fPathCreateSub()
            ' The three paths share the same AppData folder, joined with a literal backslash.
            SrcInfoFilePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZenviRenSrcInfoFile.txt"
            ExceptFolderPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZenviRenExceptFolderPath.txt"
            LogFilePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZenviRenLogFile.txt"
        End Sub

        ''' <summary>
        ''' ２重起動時
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

            ' A hidden tray icon means the form is showing, so the second launch is refused.
            If frmBackup.NotifyIcon1.Visible = False Then
                MsgBox("既に起動されています。２重起動はできません", MsgBoxStyle.Critical, "徒然Backup.NX")
            Else
                ' A visible icon means the form is minimized to the tray, so it is restored
                ' instead.
                frmBackup.NotifyReturnSub()
            End If
        End Sub
    End Class
End Namespace
