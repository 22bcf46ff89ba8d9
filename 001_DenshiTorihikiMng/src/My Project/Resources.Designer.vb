'------------------------------------------------------------------------------
' My.Resources（Resources.resx）の厳密に型指定されたアクセス
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>このアセンブリの Resources.resx を読むリソースマネージャー</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DenshiTorihikiMng.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>アプリケーションのアイコン</summary>
        Friend ReadOnly Property DenshiTorihikiMng() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("DenshiTorihikiMng"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
