Imports UICommon

''' <summary>
''' ログイン画面
''' </summary>
Public Class FrmA0010

    ''' <summary>
    ''' Login dialog. It checks the entered ID and password against GlobalInfo.USERINFOList. On
    ''' success it stores the user in GlobalInfo.LoginUser and closes with DialogResult.OK.
    ''' _eventCancelFlg starts True, so button clicks are ignored until Shown clears it. Each
    ''' handler also sets the flag while it runs, so a second click during processing is dropped.
    ''' Cancel closes with DialogResult.Cancel and does not touch the login user.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True   ' イベント実行中フラグ(True:処理ずみ)

    '--------------------------------------------------
    ' FrmA0010_Load
    ' 処理概要：フォームロード時の制御を行う
    '--------------------------------------------------
    Private Sub FrmA0010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' フォームの初期化処理
            formInit()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '--------------------------------------------------
    ' FrmA0010_Shown
    ' 処理概要：完全表示時の制御を行う
    '--------------------------------------------------
    Private Sub FrmA0010_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            txtUserId.Focus()
            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' Clearing the flag in Finally enables the buttons even if setting the focus failed.
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' FrmA0010_FormClosed
    ' 処理概要：既定のインスタンスで表示されるので、閉じたら破棄する
    '--------------------------------------------------
    Private Sub FrmA0010_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    '--------------------------------------------------
    ' btnCancel_Click
    ' 処理概要：キャンセルボタン押下時の制御を行う
    '--------------------------------------------------
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' 処理実行中なら処理を中断
        If _eventCancelFlg = True Then Return

        Try
            _eventCancelFlg = True

            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' btnOk_Click
    ' 処理概要：ログインボタン押下時の制御を行う
    '--------------------------------------------------
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' 処理実行中なら処理を中断
        If _eventCancelFlg = True Then Return

        Try
            _eventCancelFlg = True

            ' 入力チェック・認証（NGの時は画面に留まる）
            If checkLogin() = False Then Exit Sub

            ' This line is reached only after checkLogin has set GlobalInfo.LoginUser. Exit Sub on
            ' failure still runs Finally, so the flag is cleared and the user can try again.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' (画面制御)formInit
    ' 処理概要：フォームコントロールの初期化処理
    '--------------------------------------------------
    Private Sub formInit()

        ' コントロール初期化
        ItemClear(Me.Controls)

    End Sub

    ''' <summary>
    ''' ユーザーIDとパスワードを確認し、ログインユーザーを設定する
    ''' </summary>
    Private Function checkLogin() As Boolean

        ' ユーザーIDは大文字で登録されている(FrmM0110)
        Dim userId As String = Trim(txtUserId.Text & "").ToUpper

        '必須入力チェック
        If userId = "" Then
            MsgUtility.ShowErrMessage(Me, "ユーザーIDを入力してください。", "入力チェックエラー")
            txtUserId.Focus()
            Return False
        End If
        If Trim(txtUserPass.Text & "") = "" Then
            MsgUtility.ShowErrMessage(Me, "パスワードを入力してください。", "入力チェックエラー")
            txtUserPass.Focus()
            Return False
        End If

        'ユーザーIDとパスワードの組み合わせ
        Dim user As USERINFOModel = GlobalInfo.USERINFOList.ItemsByKey(userId)
        ' An unknown ID and a wrong password give the same message. The ID is trimmed and
        ' upper-cased, so "user1" looks up "USER1". The password is compared exactly as typed.
        If user Is Nothing OrElse user.USERPASS <> txtUserPass.Text Then
            MsgUtility.ShowErrMessage(Me, "ユーザーIDまたはパスワードが正しくありません。", "ログインエラー")
            txtUserPass.Focus()
            Return False
        End If

        '削除されたユーザー
        If user.DELFLG = "1" Then
            ' A deleted user (DELFLG "1") is refused only after the password has matched.
            MsgUtility.ShowErrMessage(Me, "このユーザーは削除されているため、ログインできません。", "ログインエラー")
            txtUserId.Focus()
            Return False
        End If

        ' Set only when every check passes. BaseDA.LoginUserId reads this value to stamp updates.
        GlobalInfo.LoginUser = user
        Return True

    End Function

End Class
