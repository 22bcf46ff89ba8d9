''' <summary>
''' Carries one user's data as string properties: ID, names, password, classification, remarks,
''' delete flag, and last updater with separate update date and time strings; every property starts
''' as an empty string rather than Nothing.
''' </summary>
Public Class USERINFOModel
    ''ユーザーID
    Public Property USERID As String = String.Empty
    ''ユーザー名
    Public Property USERNAME As String = String.Empty
    ''ユーザー名(カナ)
    Public Property USERNAMEKANA As String = String.Empty
    ''パスワード
    Public Property USERPASS As String = String.Empty
    ''ユーザ分類区分
    Public Property BUNRUIKBN As String = String.Empty
    ''備考
    Public Property BIKO As String = String.Empty
    ''削除フラグ
    Public Property DELFLG As String = String.Empty
    ''更新者ID
    Public Property UPDID As String = String.Empty
    ''更新日付
    Public Property UPDDT As String = String.Empty
    ''更新時刻
    Public Property UPDTIME As String = String.Empty

End Class
