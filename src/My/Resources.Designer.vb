Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' My\Resources.resx のリソース（タスクトレイのアイコンとそのアニメーション用アイコン）
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZenviRen.NX.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property backup() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("backup"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property backup_nobg() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("backup_nobg"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
