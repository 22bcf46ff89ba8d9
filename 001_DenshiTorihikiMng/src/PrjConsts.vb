''' <summary>
''' プロジェクト定数
''' </summary>
Public Module PrjConsts

    '閲覧用ファイルのコピー先（起動時に削除・再作成）
    Public ReadOnly CopyDir As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Temp")

    '入力可／入力不可の背景色
    Public ReadOnly BackColorEnable As Color = SystemColors.Window
    ''' <summary>
    ''' A fixed light orange for input that cannot be edited, while the enabled colour follows the
    ''' system Window colour.
    ''' </summary>
    Public ReadOnly BackColorDisable As Color = Color.FromArgb(255, 224, 192)

End Module
