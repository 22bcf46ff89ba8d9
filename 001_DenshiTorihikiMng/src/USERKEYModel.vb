''' <summary>
''' Holds an authentication key, PC name and last updater with separate update date and time, all as
''' strings that start empty.
''' </summary>
Public Class USERKEYModel
    ''認証キー
    Public Property NINSYOKEY As String = String.Empty
    ''PC名
    Public Property PCNAME As String = String.Empty
    ''更新者ID
    Public Property UPDID As String = String.Empty
    ''更新日付
    Public Property UPDDT As String = String.Empty
    ''更新時刻
    Public Property UPDTIME As String = String.Empty

End Class
