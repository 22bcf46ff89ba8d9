Imports System.Reflection
Imports System.Drawing.Printing
Imports UICommon
Imports UICommon.MsgUtility
Imports System.Data.OleDb

''' <summary>
''' Dialog that creates, copies or edits a single user record in the user database over OleDb; the
''' caller sets EditType, and USERID for edit or copy, before showing it. On Shown, formInit clears
''' the controls, adds a single-user or multi-user suffix to the title, fills the category combo
''' and, for edit or copy, loads the record; a snapshot of the control values is then saved. OK runs
''' registData, which validates, builds a USERINFOModel, inserts or updates, logs, and re-saves the
''' snapshot. FormClosing compares against the snapshot and asks before discarding changes.
''' _eventCancelFlg starts True, so both buttons are ignored until Shown finishes and while a click
''' is being handled.
''' </summary>
Public Class FrmM0110

#Region "変数"
    '更新タイプ（新規、修正）
    Private _editType As Enums.EditMode

    'イベントキャンセルフラグ
    Private _eventCancelFlg As Boolean = True

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Input for edit or copy (the key of the record to load); after a successful save it holds the
    ''' saved, upper-cased ID.
    ''' </summary>
    Public Property USERID As String

    ''' <summary>
    ''' Must be set before the form is shown; it picks the loading, ID locking, duplicate check and
    ''' insert-or-update paths.
    ''' </summary>
    Public WriteOnly Property EditType() As Enums.EditMode
        Set(ByVal value As Enums.EditMode)
            _editType = value
        End Set
    End Property

#End Region

#Region "イベント制御"
    '------------------------------------------------------------------------------
    ' フォームロード時処理
    '------------------------------------------------------------------------------
    Private Sub FrmM0110_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Try
            '表示
            Me.Show()
            ' Paints the window before Shown runs the database read in formInit.
            Me.Refresh()

        Catch ex As Exception
            ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub FrmM0110_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try

            ' Must run before ItemValueSave below, so the saved snapshot holds the loaded record
            ' rather than blank controls.
            formInit()

            Me.Focus()

            ' In edit mode the ID box is made read-only by setFormValue, so focus goes to the name
            ' instead.
            If _editType = Enums.EditMode.addData OrElse _editType = Enums.EditMode.copyAddData Then
                txtUserId.Focus()
            Else
                txtUserName.Focus()
            End If

            '変更前の項目値をセット
            Me.ItemValueSave(Me)

            'フォームアクティブ
            Me.Activate()

        Catch ex As Exception
            ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & MethodInfo.GetCurrentMethod.Name)
        Finally
            'イベントキャンセルフラグ初期化
            _eventCancelFlg = False
        End Try

    End Sub

    '------------------------------------------------------------------------------
    ' フォームクロージング時処理
    '------------------------------------------------------------------------------
    Private Sub FrmM0110_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled by default and only allowed if nothing differs from the last
        ' snapshot or the user answers Yes; the Finally also reopens the buttons when a close is
        ' refused.
        Try

            'フォームを閉じる場合メッセージを表示するので取消として処理
            e.Cancel = True

            '項目に変更があれば
            If Me.ItemValueHasChanged(Me) Then
                ' Answering No keeps the form open with its edits intact.
                If ShowConfirmMessageYesNo(Me, "データが変更されています。" & vbCrLf & "破棄されますがよろしいですか？", "") = DialogResult.Yes Then
                    e.Cancel = False
                End If
            Else
                e.Cancel = False
            End If

        Catch ex As Exception
            ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & MethodInfo.GetCurrentMethod.Name)
        Finally
            'イベントキャンセルフラグ初期化
            _eventCancelFlg = False
        End Try
    End Sub

    '------------------------------------------------------------------------------
    ' キャンセルボタンクリック時処理
    '------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        ' Re-entry guard: set on click and cleared in FormClosing, so a refused Cancel makes the
        ' buttons usable again.
        If _eventCancelFlg = True Then
            Return
        End If

        Try
            'イベントキャンセルフラグ = True
            _eventCancelFlg = True

            'フォームクローズ
            Me.DialogResult = DialogResult.Cancel
            ' Goes through FormClosing, which may ask about unsaved changes and keep the form
            ' open.
            Me.Close()

        Catch ex As Exception
            ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click

        If _eventCancelFlg = True Then
            Return
        End If

        Try

            'イベントキャンセルフラグ = True
            _eventCancelFlg = True

            ' On a failed check or write registData has already shown the message; the Finally
            ' clears the guard so the user can retry.
            If registData() = False Then
                'エラー終了
                Return
            End If
            'OK終了
            Me.DialogResult = DialogResult.OK
            ' Because registData re-saved the snapshot, FormClosing sees no changes and closes
            ' without asking.
            Me.Close()

        Catch ex As Exception
            ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & MethodInfo.GetCurrentMethod.Name)
        Finally
            'イベントキャンセルフラグ初期化
            _eventCancelFlg = False
        End Try

    End Sub

#End Region

#Region "画面初期表示制御"

    ''' <summary>
    ''' フォーム初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub formInit()
        '項目クリア
        Me.ItemClear(Me.Controls)

        If GlobalInfo.MultiUserFlg Then
            Me.Text &= "（マルチユーザー版）"
        Else
            Me.Text &= "（スタンドアロン版）"
        End If

        setComboBox()
        setFormValue()
    End Sub

    Private Sub setComboBox()
        ' Fills the category combo from the local list keyed USER_BUNRUIKBN; it must run before
        ' setFormValue sets SelectedCode.
        PrjCommonFunc.SetComboLocal(cmbBunruiKbn, "USER_BUNRUIKBN", "", "")
    End Sub

    ''' <summary>
    ''' フォームに値をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setFormValue()

        ' Add mode loads nothing and leaves the cleared controls as they are.
        If _editType = Enums.EditMode.editData OrElse _editType = Enums.EditMode.copyAddData Then

            Dim dt As DataTable
            Dim userda As New USERINFODA

            Using conn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                conn.Open()
                dt = userda.GetData(Me.USERID, conn)
                conn.Close()
            End Using

            ' With no matching row, OK is disabled so a missing record cannot be updated or
            ' copied.
            If dt.Rows.Count <= 0 Then
                btnEnter.Enabled = False
                ShowErrMessage(Me, "データがありません。", "選択の確認")
                Exit Sub
            End If

            ' Only edit mode shows and locks the ID; in copy mode the ID stays blank after
            ' ItemClear so a new one must be typed.
            If _editType = Enums.EditMode.editData Then
                With txtUserId
                    .ReadOnly = True
                    .TabStop = False
                    .BackColor = BackColorDisable
                    .Text = dt.Rows(0)("USERID") & ""
                End With
            End If

            ' Appending "" turns DBNull or Nothing into an empty string, so a null column gives a
            ' blank box.
            txtUserName.Text = dt.Rows(0)("USERNAME") & ""
            txtUserNameKana.Text = dt.Rows(0)("USERNAMEKANA") & ""
            txtUserPass.Text = dt.Rows(0)("USERPASS") & ""

            'コンボボックス選択:
            cmbBunruiKbn.SelectedCode = dt.Rows(0)("BUNRUIKBN") & ""

            txtBiko.Text = dt.Rows(0)("BIKO") & ""

            ' Only the exact text "1" counts as deleted; any other value, including null, leaves
            ' the box unchecked.
            If dt.Rows(0)("DELFLG") & "" = "1" Then
                chkDelFlg.Checked = True
            Else
                chkDelFlg.Checked = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' フォームの内容をModelに格納し返す
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getFormValue() As USERINFOModel

        Dim muser As New USERINFOModel
        ' The key is trimmed and upper-cased, e.g. " abc " is stored as "ABC".
        muser.USERID = Trim(txtUserId.Text & "").ToUpper
        muser.USERNAME = txtUserName.Text & ""
        muser.USERNAMEKANA = txtUserNameKana.Text & ""
        muser.USERPASS = txtUserPass.Text & ""
        muser.BUNRUIKBN = cmbBunruiKbn.SelectedCode & ""
        muser.BIKO = txtBiko.Text & ""
        If chkDelFlg.Checked Then
            muser.DELFLG = "1"
        Else
            muser.DELFLG = "0"
        End If

        Return muser

    End Function

    ''' <summary>
    ''' 登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function registData() As Boolean

        '入力チェック
        If chkInputData() = False Then
            ' Exit Function returns the Boolean default, False, so the caller treats a failed
            ' check as failure.
            Exit Function
        End If

        'Modelにセット
        Dim muser As USERINFOModel = getFormValue()

        Dim userda As New USERINFODA

        Dim logStr As String = String.Empty

        Using conn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
            'DBオープン
            conn.Open()

            ' Copy mode is saved as a new row, the same as add.
            If _editType = Enums.EditMode.addData OrElse _editType = Enums.EditMode.copyAddData Then

                '追加処理
                If userda.Insert(muser, conn) <= 0 Then
                    ShowErrMessage(Me, "登録に失敗しました。", "登録エラー")
                    Return False
                Else
                    logStr &= "利用者情報追加　利用者番号：" & muser.USERID
                End If
            Else
                '更新処理
                If userda.Update(muser, conn) <= 0 Then
                    ShowErrMessage(Me, "登録に失敗しました。", "登録エラー")
                    Return False
                Else
                    logStr &= "利用者情報更新　利用者番号：" & muser.USERID
                End If
            End If

            'DBクローズ
            conn.Close()

            'ログ
            PrjCommonFunc.Outputlog(Me, Me.Name, logStr)

        End Using

        ' Lets the caller read the ID actually saved, in its trimmed upper-case form.
        Me.USERID = muser.USERID

        ' Resets the change baseline to the saved values so the closing prompt does not appear.
        Me.ItemValueSave(Me)

        Return True

    End Function

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function chkInputData() As Boolean

        '必須入力チェック
        If Trim(txtUserId.Text & "") = "" Then
            ShowErrMessage(Me, "ユーザーIDは、必ず入力してください。", "入力チェック")
            txtUserId.Focus()
            Return False
        End If

        '必須入力チェック
        If Trim(txtUserPass.Text & "") = "" Then
            ShowErrMessage(Me, "パスワードは、必ず入力してください。", "入力チェック")
            txtUserPass.Focus()
            Return False
        End If
        '必須入力チェック
        If Trim(txtUserName.Text & "") = "" Then
            ShowErrMessage(Me, "ユーザー名は、必ず入力してください。", "入力チェック")
            txtUserName.Focus()
            Return False
        End If

        '必須入力チェック
        If Trim(cmbBunruiKbn.SelectedCode & "") = "" Then
            ShowErrMessage(Me, "利用者の分類は、必ず選択してください。", "入力チェック")
            cmbBunruiKbn.Focus()
            Return False
        End If

        '新規追加時重複チェック
        If _editType = Enums.EditMode.addData OrElse _editType = Enums.EditMode.copyAddData Then
            Dim userda As New USERINFODA
            Using conn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                conn.Open()
                ' Runs only when adding; an update keeps its existing, locked ID.
                If userda.IsExist(Trim(txtUserId.Text & ""), conn) = True Then
                    ShowErrMessage(Me, "入力したユーザーIDはすでに登録してあります。", "重複チェック")
                    txtUserId.Focus()
                    Return False
                End If
                conn.Close()
            End Using
        End If

        '特定のユーザーのチェック
        If Trim(txtUserId.Text & "") = "USE" AndAlso chkDelFlg.Checked = True Then
            'USEは削除フラグを入れてはいけない
            ShowErrMessage(Me, "このユーザーは削除できません。", "削除チェック")
            txtUserId.Focus()
            Return False
        End If

        ' Returns True only when all required fields are present, the add-mode ID is not already
        ' stored, and the ID USE is not flagged as deleted.
        Return True

    End Function

#End Region

End Class
