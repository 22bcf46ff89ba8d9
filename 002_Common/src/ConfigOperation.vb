Imports System.Configuration

''' <summary>
''' アプリケーション構成ファイル(appSettings)の読込
''' </summary>
Public Class ConfigOperation

    ''' <summary>
    ''' appSettingsの値を取得する（キーが無い場合はNothing）
    ''' </summary>
    Public Shared Function AppConfigRead(key As String) As String
        ' 保存直後の値も読めるよう、構成ファイルをその都度開く
        Dim setting As KeyValueConfigurationElement =
            ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings(key)
        ' A missing key gives Nothing, while a key with an empty value gives "".
        Return If(setting Is Nothing, Nothing, setting.Value)
    End Function

    ''' <summary>
    ''' appSettingsの値を取得する（キーが無い場合は既定値）
    ''' </summary>
    Public Shared Function AppConfigRead(key As String, defaultValue As Object) As Object
        ' Only a missing key falls back to defaultValue; an empty setting is returned as "".
        Dim value As String = AppConfigRead(key)
        If value Is Nothing Then
            Return defaultValue
        End If
        Return value
    End Function

End Class
