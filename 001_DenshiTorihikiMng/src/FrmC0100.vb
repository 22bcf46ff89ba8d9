' Main menu window that opens admin-only maintenance screens and a help window, and can close
' itself to ask its caller for a reset. Shared members keep one live instance, recreated after
' disposal, and remember a caller form that is reactivated when this menu closes. A shared busy
' flag guards every button: it starts set, FrmC0100_Shown clears it once settings are restored and
' formInit has run, and each handler sets it while working and clears it in Finally. When the
' local info screen confirms a reset, the menu sets EditResetMode to 1 and DialogResult to OK
' before disposing itself.
Option Explicit On

''' <summary>
''' メインメニュー1
''' </summary>
Public Class FrmC0100


    ''' <summary>
    ''' Instance hands out this one object and replaces it whenever it is Nothing or disposed, so a
    ''' menu that has been closed is rebuilt on the next access.
    ''' </summary>
    Private Shared _instance As FrmC0100 = Nothing
    ''' <summary>
    ''' Set by OwnerForm, read by OwnerName and activated again in FrmC0100_FormClosed.
    ''' </summary>
    Private Shared _ownerForm As Form
    ''' <summary>
    ''' このフォームのインスタンス。
    ''' </summary>
    Public Shared ReadOnly Property Instance() As FrmC0100
        Get
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                _instance = New FrmC0100()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' フォームが開かれているかどうか
    ''' </summary>
    Public Shared ReadOnly Property IsShown() As Boolean
        Get
            ' Only existence is tested: a created, undisposed instance that is hidden still counts
            ' as True.
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' オーナーのフォーム名
    ''' </summary>
    Public Shared ReadOnly Property OwnerName() As String
        Get
            If _ownerForm Is Nothing OrElse _ownerForm.IsDisposed Then
                ' An empty string covers both an owner never set and an owner already disposed.
                Return ""
            Else
                Return _ownerForm.Name
            End If
        End Get
    End Property

    ''' <summary>
    ''' オーナーのフォーム
    ''' </summary>
    ''' <remarks>呼出し元のフォームを設定する</remarks>
    Public Shared WriteOnly Property OwnerForm() As Form
        Set(ByVal value As Form)
            _ownerForm = value
        End Set
    End Property

    Private m_ConnectionString As String = String.Empty

    '二重呼出し防止
    Dim _eventCancelFlg As Boolean = True

    ''' <summary>
    ''' カスタムプロパティー
    ''' </summary>
    ''' <remarks>メニュー項目の操作</remarks>
    Public Property EditResetMode() As Integer
        Get
            Return _EditResetMode
        End Get
        Set(ByVal value As Integer)
            _EditResetMode = value
        End Set
    End Property
    ''' <summary>
    ''' New Integer gives 0, so EditResetMode stays 0 unless btnLocalInfo_Click sets it to 1.
    ''' </summary>
    Private _EditResetMode As New Integer

    Private Sub FrmC0100_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Showing and repainting here puts the window on screen before the settings restore
            ' and initialisation in FrmC0100_Shown run.
            Me.Show()
            Me.Refresh()
        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub FrmC0100_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            'コントロールのカスタマイズを復元する
            Call FormSettingLoad("DenshiTorihikiMng")
            '初期表示を行う
            Call formInit()
            Me.btnLocalInfo.Focus()
            Me.Focus()
            Me.Activate()
        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            ' Clearing the flag here, even after an error, is what first enables the buttons.
            _eventCancelFlg = False
        End Try
    End Sub
    ''' <summary>
    ''' フォーム閉じる時の処理
    ''' </summary>
    Private Sub FrmC0100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Keeps clicks from running while settings are saved during closing.
            _eventCancelFlg = True

            ' コントロールのカスタマイズを保存する
            Call FormSettingSave(MyBase.Controls, "DenshiTorihikiMng")

        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try

    End Sub

    Private Sub FrmC0100_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' The inner Try swallows any error from activating the owner, so that failure shows no
            ' message; the outer Catch reports only what escapes it.
            Try
                'メニュー以外の場合
                If _ownerForm Is Nothing OrElse _ownerForm.IsDisposed Then
                    ' Return from inside Try still runs the Finally below.
                    Return
                End If
                'メニューの場合
                _ownerForm.Activate()
            Catch lEx As Exception
                '個別処理、フォーム全体の未処理例外
            End Try
        Catch lEx As Exception
            '個別処理、フォーム全体の未処理例外
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & lEx.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下処理
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '二重呼出し防止用にロジックでリターン
        If _eventCancelFlg Then
            Return
        End If
        Try
            _eventCancelFlg = True
            ' Cancel lets a caller that showed this menu with ShowDialog tell a plain close from
            ' the OK result set in btnLocalInfo_Click.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch lEx As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & lEx.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try
    End Sub


    Private Sub btnUser_Click(sender As Object, e As EventArgs) Handles btnUser.Click
        'フォーム二重起動チェック
        '二重呼出し防止用にロジックでリターン
        If _eventCancelFlg Then
            Return
        End If
        Try
            ' Returning after the warning still runs Finally, so the flag is cleared and the
            ' button works again.
            _eventCancelFlg = True
            '権限のチェック
            If Not PrjCommonFunc.hasAdminKengen Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "この機能は管理者権限のあるユーザーのみ使用できます。", "権限チェック")
                Return
            End If
            Using lFrmUser As New FrmM0100
                ' The user screen is opened in editData mode and disposed by Using once it closes.
                lFrmUser.EditType = Enums.EditMode.editData
                lFrmUser.ShowDialog()
            End Using
        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try
    End Sub

    ''' <summary>
    ''' ローカル情報画面起動処理
    ''' </summary>
    Private Sub btnLocalInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalInfo.Click
        'フォーム二重起動チェック
        '二重呼出し防止用にロジックでリターン
        If _eventCancelFlg Then
            Return
        End If
        Try
            _eventCancelFlg = True

            '権限のチェック
            If Not PrjCommonFunc.hasAdminKengen Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "この機能は管理者権限のあるユーザーのみ使用できます。", "権限チェック")
                Return
            End If

            Using lFrmLocalInfo As New FrmM0200
                ' ShowDialog blocks this handler until the local info screen closes; its result
                ' and EditResetMode are read before Using disposes it.
                Dim ret As DialogResult = lFrmLocalInfo.ShowDialog
                If ret = Windows.Forms.DialogResult.OK Then
                    ' Both conditions are needed: an OK result with EditResetMode other than "1"
                    ' leaves the menu open and unchanged.
                    If lFrmLocalInfo.EditResetMode = "1" Then
                        Me.EditResetMode = 1
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        ' Disposing ends the menu; a caller waiting on it sees DialogResult OK
                        ' with EditResetMode 1, and Instance builds a fresh form next time.
                        Me.Dispose()
                    End If
                End If
            End Using
        Catch lEx As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & lEx.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        '二重呼出し防止用にロジックでリターン
        If _eventCancelFlg Then
            Return
        End If
        Try
            _eventCancelFlg = True
            ' FrmC9900 is used through its default instance and shown modelessly, so the menu
            ' stays usable while help is open, and a repeated click reuses the same window.
            With FrmC9900
                .WindowState = FormWindowState.Normal
                ' Turning TopMost on and then off brings the help window to the front without
                ' keeping it above other windows.
                .TopMost = True
                .Show()
                .TopMost = False
            End With
        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' バックアップボタン押下
    ''' </summary>
    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click

        'フォーム二重起動チェック
        '二重呼出し防止用にロジックでリターン
        If _eventCancelFlg Then
            Return
        End If

        Try
            _eventCancelFlg = True
            '権限のチェック
            If Not PrjCommonFunc.hasAdminKengen Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "この機能は管理者権限のあるユーザーのみ使用できます。", "権限チェック")
                Return
            End If
            Using lfrmBackup As New FrmC0200
                ' The backup screen is modal; this button is disabled by formInit when
                ' SQLServerFlg is set.
                lfrmBackup.ShowDialog()

            End Using

        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try

    End Sub

    ''' <summary>
    ''' 有償サポート
    ''' </summary>
    Private Sub btnYusyou_Click(sender As Object, e As EventArgs) Handles btnYusyou.Click

        'フォーム二重起動チェック
        '二重呼出し防止用にロジックでリターン
        If _eventCancelFlg Then
            Return
        End If

        Try
            _eventCancelFlg = True
            '権限のチェック
            If Not PrjCommonFunc.hasAdminKengen Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "この機能は管理者権限のあるユーザーのみ使用できます。", "権限チェック")
                Return
            End If
            Using lfrmYusyou As New FrmC0300
                ' No result is read from this screen; it only needs to close before the flag is
                ' cleared.
                lfrmYusyou.ShowDialog()

            End Using

        Catch ex As Exception
            Call UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, MyBase.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False ' 二重イベント発生抑止解除
        End Try
    End Sub


    ''' <summary>
    ''' 初期表示制御
    ''' </summary>
    ''' <remarks>常にInitialiseComponentなどの後にコールすること。</remarks>
    Private Sub formInit()

        'コントロールのクリア
        Call Me.ItemClear(Me.Controls)

        ' The edition suffix is appended to the title set in the designer; Shown fires once per
        ' instance, so it is added only once.
        If GlobalInfo.MultiUserFlg Then
            Me.Text = Me.Text & "（マルチユーザー版）"

        Else
            Me.Text = Me.Text & "（スタンドアロン版）"

        End If

        ' Backup is disabled only when the flag is set; otherwise the button keeps its designer
        ' state.
        If GlobalInfo.SQLServerFlg Then '②SQL ServerMSDE認証の場合
            Me.btnBackup.Enabled = False
        End If

    End Sub


End Class
