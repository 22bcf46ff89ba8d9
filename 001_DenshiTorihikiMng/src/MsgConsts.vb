''' <summary>
''' Holds the user-facing message bodies and dialog captions as constants, mostly paired as a
''' Caption entry and a body entry for each situation. Entries containing {0} or {1} are
''' composite-format templates, so callers must pass at least that many arguments to String.Format,
''' which throws a FormatException when an index has no argument. Line breaks come from vbCrLf
''' joined into the constant at compile time.
''' </summary>
Friend Module MsgConsts
    ''' <summary>
    ''' Joins two values with a full-width space, so this caption needs two format arguments.
    ''' </summary>
    Public Const Common_ExceptionCaption As String = "{0}　{1}"
    Public Const Common_Exception As String = "予期せぬエラーが発生しました" & vbCrLf & "{0}"
    Public Const Common_PrintExceptionCaption As String = "{0}　{1}"
    Public Const Common_PrintException As String = "印刷処理中にエラーが発生しました" & vbCrLf & "{0}"
    Public Const Common_ProcessAuthorityCheckCaption As String = "権限チェック（{0}）"
    Public Const Common_ProcessAuthorityCheck As String = "権限がありません。"
    Public Const Common_DisplayAuthorityCheckCaption As String = "権限チェック（{0}）"
    Public Const Common_DisplayAuthorityCheck_PrintOK_OK As String = "参照権限で起動します。（印刷可能）"
    Public Const Common_DisplayAuthorityCheck_Reference_OK As String = "参照権限で起動します。（印刷は不可）"
    Public Const Common_DisplayAuthorityCheck_UnLimited_OK As String = "制限なし権限で起動します。"
    Public Const Common_DisplayAuthorityCheck_UnAuthorized_NG As String = "権限がないため、起動できません。"
    Public Const Common_CloseCheckCaption As String = "キャンセル確認"
    ''' <summary>
    ''' The three pieces are concatenated into one constant, giving a three-line message body.
    ''' </summary>
    Public Const Common_CloseCheck As String = "内容が変更されています。" & vbCrLf &
                                                                    "このまま終了すると変更内容が失われますが" & vbCrLf &
                                                                    "よろしいですか？"
    Public Const Common_ProgressCaption As String = ""
    Public Const Common_Progress As String = "処理中です。" & vbCrLf &
                                             "しばらくお待ちください…"
    Public Const Common_ProgressCancel As String = "キャンセル中です。" & vbCrLf &
                                                   "しばらくお待ちください…"

    Public Const Common_DBConnectionFailureCaption As String = "DB接続エラー"
    Public Const Common_DBConnectionFailure As String = "DBに接続できないため、プログラムを起動できません。" & vbCrLf &
                                                       "システム管理者に連絡してください"
    Public Const Common_ProgramNGCaption As String = "権限がありません"
    Public Const Common_ProgramNG As String = "権限がないため、画面を表示できません。"
    Public Const Common_KinouNGCaption As String = "権限がありません"
    ''' <summary>
    ''' Unlike Common_ProgramNG, this body needs one argument, which is placed inside the sentence.
    ''' </summary>
    Public Const Common_KinouNG As String = "権限がないため、{0}は実行できません。"
    Public Const Common_FormShownCaption As String = "Shown"
    Public Const Common_FormShown As String = "画面が表示されました。 {0}"
    Public Const Common_FormClosedCaption As String = "Closed"
    Public Const Common_FormClosed As String = "画面を閉じました。 {0}"
    Public Const Common_ButtonClickCaption As String = "{0}"
    ''' <summary>
    ''' Takes two arguments: the first comes right before the word for a button press, the second
    ''' after a space.
    ''' </summary>
    Public Const Common_ButtonClick As String = "{0}ボタン押下 {1}"
End Module
