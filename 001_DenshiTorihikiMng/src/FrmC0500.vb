Imports UICommon

''' <summary>
''' バックアップ先の確認画面（保存先と同じドライブの時、起動時に表示）
''' </summary>
Public Class FrmC0500

    ''' <summary>
    ''' Dialog shown at startup that displays the document save folder and the backup folder. It
    ''' lets the user change the backup folder or turn off this warning. formInit reads both paths
    ''' from GlobalInfo.LOCALINFOList, falls back to a folder under the application folder when no
    ''' backup path is set, and remembers the displayed value in _backupPath. registData compares
    ''' the edited path with that value and writes only what changed before reloading LOCALINFOList.
    ''' _eventCancelFlg blocks clicks until Shown and while a handler runs.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True   ' イベント実行中フラグ(True:処理ずみ)

    ' 表示時のバックアップ先（変更の判定用）
    Private _backupPath As String = String.Empty

    ''' <summary>
    ''' 画面ロード時
    ''' </summary>
    Private Sub FrmC0500_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' フォームの初期化
            formInit()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 画面初表示時
    ''' </summary>
    Private Sub FrmC0500_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            txtBackupPath.Focus()
            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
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

    ''' <summary>
    ''' 参照ボタン押下時（バックアップ先のフォルダ選択）
    ''' </summary>
    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef.Click
        If _eventCancelFlg Then Exit Sub

        Try
            _eventCancelFlg = True
            Using dlg As New FolderBrowserDialog
                dlg.Description = "バックアップ先のフォルダを選択してください。"
                ' The current text is used as the starting folder only when it names an existing
                ' folder; otherwise the dialog opens at its default.
                If IO.Directory.Exists(txtBackupPath.Text) Then dlg.SelectedPath = txtBackupPath.Text
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    ' Cancelling the folder dialog leaves the text box unchanged.
                    txtBackupPath.Text = dlg.SelectedPath
                End If
            End Using

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 登録ボタン押下時
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If _eventCancelFlg Then Exit Sub

        Try
            _eventCancelFlg = True

            If registData() = False Then Exit Sub

            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' フォームの初期化
    ''' </summary>
    Private Sub formInit()

        Me.ItemClear(Me.Controls)

        'マルチユーザ運用の場合
        If GlobalInfo.MultiUserFlg Then
            Me.Text = Me.Text + "（マルチユーザー版）"
        Else    'スタンドアロンの場合
            Me.Text = Me.Text + "（スタンドアロン版）"
        End If

        ' Shown for reference only; this form writes back BACKUP_PATH and the warning flag, never
        ' the save path.
        txtSavePath.Text = Trim(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH") & "")

        ' 未設定の時はバックアップ(FrmC0200)と同じ既定のフォルダ
        _backupPath = Trim(GlobalInfo.LOCALINFOList.GetName("BACKUP_PATH") & "")
        If _backupPath = "" Then
            _backupPath = IO.Path.Combine(My.Application.Info.DirectoryPath, "バックアップ")
        End If
        txtBackupPath.Text = _backupPath

    End Sub

    ''' <summary>
    ''' 変更されたバックアップ先と、今後表示しない設定をシステム設定に登録する
    ''' </summary>
    Private Function registData() As Boolean

        Dim backupPath As String = Trim(txtBackupPath.Text & "")
        ' Leaving the shown default untouched counts as no change, so the generated default folder
        ' is not saved just by pressing OK.
        Dim pathChanged As Boolean = (backupPath <> _backupPath)

        ' Existence is checked only for a changed, non-empty path. Clearing the box is accepted
        ' and saves an empty BACKUP_PATH, which the next formInit turns back into the default.
        If pathChanged AndAlso backupPath <> "" AndAlso Not IO.Directory.Exists(backupPath) Then
            MsgUtility.ShowErrMessage(Me, "バックアップ先のフォルダが存在しません。" & vbCrLf & vbCrLf & "　バックアップ先　：　" & backupPath, "存在チェック")
            txtBackupPath.Focus()
            Return False
        End If

        ' When nothing changed and the box is unchecked there is nothing to save, so the database
        ' is not opened.
        If Not pathChanged AndAlso Not chkNoWarning.Checked Then Return True

        Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
            cn.Open()

            If pathChanged Then
                If PrjCommonFunc.updateLocalInfo(Me, "BACKUP_PATH", backupPath, cn) = False Then Return False
            End If
            If chkNoWarning.Checked Then
                ' The warning flag is only ever set to "1" here; leaving the box unchecked does
                ' not reset an earlier "1".
                If PrjCommonFunc.updateLocalInfo(Me, "BACKUP_WARNING_PATH_CHK", "1", cn) = False Then Return False
            End If

            ' Reloaded from the same connection after the writes.
            GlobalInfo.LOCALINFOList.Initialize(cn)
            cn.Close()
        End Using

        Return True

    End Function

End Class
