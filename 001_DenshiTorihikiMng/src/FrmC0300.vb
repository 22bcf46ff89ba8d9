Imports UICommon

''' <summary>
''' 有償サポートの申込み画面（ヘルプの会社問い合わせと同じページを開く）
''' </summary>
Public Class FrmC0300

    ''' <summary>
    ''' Dialog for applying for paid support. It opens the address shown in lblUrl with the system's
    ''' default handler and otherwise only closes. At load the title gets a multi-user or standalone
    ''' suffix based on GlobalInfo.MultiUserFlg. _eventCancelFlg starts True and is cleared in
    ''' Shown, so the buttons do nothing until the form has fully appeared. Each handler sets the
    ''' flag while it runs.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True      '画面初期表示中はイベント動作しない

    ''' <summary>
    ''' 画面ロード時
    ''' </summary>
    Private Sub FrmC0300_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'マルチユーザ運用の場合
            If GlobalInfo.MultiUserFlg Then
                Me.Text = Me.Text + "（マルチユーザー版）"
            Else    'スタンドアロンの場合
                Me.Text = Me.Text + "（スタンドアロン版）"
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 画面初表示時
    ''' </summary>
    Private Sub FrmC0300_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            Me.Activate()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 問い合わせページを開くボタン押下時
    ''' </summary>
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        If _eventCancelFlg Then Exit Sub

        Try
            _eventCancelFlg = True
            ' Process.Start passes the text to the shell. If the launch fails, the error is caught
            ' and shown, and the dialog stays open.
            System.Diagnostics.Process.Start(lblUrl.Text)

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If _eventCancelFlg Then Exit Sub

        Try
            _eventCancelFlg = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

End Class
