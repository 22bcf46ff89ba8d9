''' <summary>
''' メッセージボックス表示
''' </summary>
Public Module MsgUtility

    'エラー
    Public Function ShowErrMessage(owner As IWin32Window, message As String, caption As String) As DialogResult
        ' An OK-only dialog, so callers can ignore the result.
        Return MessageBox.Show(owner, message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Function

    '警告
    Public Function ShowWarningMessage(owner As IWin32Window, message As String, caption As String) As DialogResult
        ' Same as ShowErrMessage but with the warning icon.
        Return MessageBox.Show(owner, message, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Function

    '情報
    Public Function ShowInfoMessage(owner As IWin32Window, message As String, caption As String) As DialogResult
        Return MessageBox.Show(owner, message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Function

    '確認（OK／キャンセル）
    Public Function ShowConfirmMessage(owner As IWin32Window, message As String, caption As String) As DialogResult
        ' Returns OK or Cancel; closing with Esc or the title bar button also returns Cancel.
        Return MessageBox.Show(owner, message, caption, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
    End Function

    '確認（はい／いいえ）
    Public Function ShowConfirmMessageYesNo(owner As IWin32Window, message As String, caption As String) As DialogResult
        ' Returns Yes or No; a Yes/No box cannot be closed with Esc, so one of the two must be
        ' chosen.
        Return MessageBox.Show(owner, message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function

    '警告付き確認（OK／キャンセル）
    Public Function ShowWarnConfirmMessage(owner As IWin32Window, message As String, caption As String) As DialogResult
        ' Same buttons and results as ShowConfirmMessage, but with the warning icon for riskier
        ' actions.
        Return MessageBox.Show(owner, message, caption, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
    End Function

End Module
