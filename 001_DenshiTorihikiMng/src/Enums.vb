''' <summary>
''' Members can be used without the Enums prefix. An unset KengenKbn holds 0, which reads as
''' UnAuthorized.
''' </summary>
Public Module Enums
    ''' <summary>
    ''' 権限区分
    ''' </summary>
    Public Enum KengenKbn As Integer
        ''' <summary>使用不可（起動不可）</summary>
        UnAuthorized = 0
        ''' <summary>制限なし（全て許可）</summary>
        UnLimited = 1
        ''' <summary>参照のみ（参照のみ許可）</summary>
        Reference = 2
        ''' <summary>参照のみ（印刷もOK）</summary>
        PrintOK = 3
    End Enum

    ''' <summary>処理区分</summary>
    Public Enum ProcessCls As Integer
        ''' <summary>追加</summary>
        Add = 1
        ''' <summary>更新</summary>
        Update = 2
        ''' <summary>削除</summary>
        Delete = 3
        ''' <summary>印刷</summary>
        Print = 4
        ''' <summary>複写</summary>
        Copy = 5
        ''' <summary>エクセル出力</summary>
        Excel = 6
    End Enum

    ''' <summary>
    ''' roundUp is 0, so a CalcRound left unset rounds up.
    ''' </summary>
    Public Enum CalcRound As Integer
        roundUp = 0      'round_up        
        round = 1        'round
        roundDown = 2    'round_down
    End Enum

    ''' <summary>
    ''' Starts at 1, so an unset EditMode (0) matches no member.
    ''' </summary>
    Enum EditMode
        addData = 1         '追加
        copyAddData = 2     '複写
        editData = 3        '変更
        deleteData = 4      '削除
        showData = 5        '参照
        searchData = 6      '検索
    End Enum
End Module
