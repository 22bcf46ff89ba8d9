' A confirmation dialog that, once the user accepts a warning, deletes the stored electronic
' transaction data: per-record folders under a configured save folder, its "rireki" subfolder, a
' UserEntry.txt file in the application folder, and the data and user .mdb files. The
' _eventCancelFlg flag makes both button handlers ignore clicks until Shown has run and while
' either handler is running. Load prepares the form, Shown releases the flag, and the execute
' button runs systemReset. The form closes with OK only when every deletion succeeds, and with
' Cancel from the cancel button.
Imports UICommon

''' <summary>
''' 登録した電子取引データの全削除画面
''' </summary>
Public Class FrmC0400
    Inherits UICommon.BaseForm

    '-----------------------------------------------------------------------
    '   変数定義
    '-----------------------------------------------------------------------
    Private _eventCancelFlg As Boolean = True      '画面初期表示中はイベント動作しない

    Public Property gameMode() As Integer = 1


    ''' <summary>
    ''' 画面ロード時
    ''' </summary>
    Private Sub FrmA0500_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Errors during setup are only reported, so the form still opens with whatever state
        ' formInit reached.
        Try
            '-----------------------------------------------------------------------
            ' フォームの初期化
            '-----------------------------------------------------------------------
            formInit()

            '初期フォ－カスをセット(取消)
            btnCancel.Focus()

            ' 画面の表示
            Me.Show()
            Me.Refresh()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 画面初表示時
    ''' </summary>
    Private Sub FrmA0500_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Try
            Try
                Me.Activate()
            Catch ex As Exception
                MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
            End Try
        Finally
            ' Clearing the flag in Finally enables the buttons even if Activate fails.
            _eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' 中止するボタン押下時
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Clicks are ignored while the form is still loading or while a handler is running.
        If _eventCancelFlg Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            Me.DialogResult = DialogResult.Cancel
            Me.Dispose()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            ' The flag is released even if closing the form throws.
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 実行するボタン押下時
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnEnter.Click

        ' The same guard as the cancel button, so a second click cannot start another deletion
        ' while one runs.
        If _eventCancelFlg Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True

            ' ----- 削除確認
            Dim result As DialogResult = MsgUtility.ShowWarnConfirmMessage(Me, String.Format("登録した電子取引データを全て削除します。" + vbCrLf +
                                                                                             "（削除したデータは２度と戻せません）") & vbCrLf &
                                                                                             "よろしいですか？", "削除確認")

            '確認キャンセル
            If result <> DialogResult.OK Then
                _eventCancelFlg = False
                Exit Sub
            End If

            'システムをリセット
            If systemReset() = False Then
                ' systemReset has already shown its own warning, so the form stays open and
                ' Finally clears the flag, which lets the user close the open file and retry.
                Exit Sub
            Else
                ' The caller gets OK only after every deletion step has succeeded.
                Me.DialogResult = DialogResult.OK
                Me.Dispose()
            End If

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
            ' The title suffix shows whether GlobalInfo reports multi-user or standalone
            ' operation.
            Me.Text = Me.Text + "（マルチユーザー版）"
        Else    'スタンドアロンの場合
            Me.Text = Me.Text + "（スタンドアロン版）"
        End If

        '実行ボタンの色設定
        btnEnter.BackColor = System.Drawing.Color.DarkRed

    End Sub

    ''' <summary>
    ''' システムをリセットする。
    ''' </summary>
    Private Function systemReset() As Boolean

        ' Each deletion step has its own Try, and the first failure returns False with a warning
        ' naming its target. This outer Catch covers the setup lines and falls through to the
        ' final Return False.
        Try

            Dim ssUserentry As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "UserEntry.txt")            '既存ファイルの移行用txt
            Dim mdbData As String = GlobalInfo.MdbFullPath_DataMdb
            Dim mdbUser As String = GlobalInfo.MdbFullPath_UserMdb
            Dim savePath As String = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")             '電子保存のフォルダパス
            ' The history folder sits directly under the same save folder as the per-record
            ' folders.
            Dim rirekiPath As String = IO.Path.Combine(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH"), "rireki")
            Dim folderPath As String = String.Empty
            Dim dataDbCn As New OleDb.OleDbConnection
            Try
                Dim d01 As New D01DENSHIDA
                Dim dt01 As DataTable

                'データベースへ接続
                MdbAccess.setDataSource_DataMdb()
                dataDbCn = MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb)
                dataDbCn.Open()

                ' Each D01KBN value names a folder under savePath. A null value becomes an empty
                ' name through the & "" concatenation, and Path.Combine then returns savePath
                ' itself.
                dt01 = d01.GetDataC0400Kbn(dataDbCn)

                For Each r As DataRow In dt01.Rows
                    folderPath = IO.Path.Combine(savePath, Trim(r("D01KBN") & ""))
                    If IO.Directory.Exists(folderPath) Then
                        IO.Directory.Delete(folderPath, True)
                    End If
                Next

                ' A second pass deletes the folders named by the D01TRDT values, using the same
                ' path rule.
                dt01 = d01.GetDataC0400TrDt(dataDbCn)
                For Each r As DataRow In dt01.Rows
                    folderPath = IO.Path.Combine(savePath, Trim(r("D01TRDT") & ""))
                    If IO.Directory.Exists(folderPath) Then
                        IO.Directory.Delete(folderPath, True)
                    End If
                Next

                ' The connection is closed before the data .mdb file is deleted further down, so
                ' that delete does not run against an open database.
                dataDbCn.Close()
                dataDbCn.Dispose()

            Catch ex As Exception
                ' folderPath holds the last folder attempted, which is the one that failed.
                MsgUtility.ShowWarningMessage(Me, "フォルダ削除に失敗しました。" & vbCrLf & "フォルダもしくはフォルダ内のファイルが開かれている可能性があります。" & vbCrLf & "開いていないことを確認後、再度実行してください。" & vbCrLf & vbCrLf & "対象フォルダ： " & folderPath, "削除エラー")
                ' Each step stops the whole reset at its first failure. Items already deleted stay
                ' deleted, and a rerun skips them through the Exists checks. The connection is
                ' closed so that the rerun can delete the data database.
                dataDbCn.Dispose()
                Return False
            End Try

            Try
                ' The history folder is removed only after the listed folders are gone. A missing
                ' folder is skipped rather than treated as an error.
                If IO.Directory.Exists(rirekiPath) Then
                    IO.Directory.Delete(rirekiPath, True)
                End If
            Catch ex As Exception
                MsgUtility.ShowWarningMessage(Me, "フォルダ削除に失敗しました。" & vbCrLf & "フォルダもしくはフォルダ内のファイルが開かれている可能性があります。" & vbCrLf & "開いていないことを確認後、再度実行してください。" & vbCrLf & vbCrLf & "対象フォルダ： " & rirekiPath, "削除エラー")
                Return False
            End Try

            '既存ファイルの移行用txt削除
            Try
                ' UserEntry.txt is looked up in the application's own folder, not in the save
                ' folder.
                If IO.File.Exists(ssUserentry) Then
                    IO.File.Delete(ssUserentry)
                End If
            Catch ex As Exception
                MsgUtility.ShowWarningMessage(Me, "ファイル削除に失敗しました。" & vbCrLf & "ファイルが開かれている可能性があります。" & vbCrLf & "開いていないことを確認後、再度実行してください。" & vbCrLf & vbCrLf & "対象ファイル： " & ssUserentry, "削除エラー")
                Return False
            End Try

            'データ.MDB削除
            Try
                If IO.File.Exists(mdbData) Then
                    ' The data database is deleted only after the folder steps, which need it to
                    ' list the folder names.
                    IO.File.Delete(mdbData)
                End If
            Catch ex As Exception
                MsgUtility.ShowWarningMessage(Me, "ファイル削除に失敗しました。" & vbCrLf & "ファイルが開かれている可能性があります。" & vbCrLf & "開いていないことを確認後、再度実行してください。" & vbCrLf & vbCrLf & "対象ファイル： " & mdbData, "削除エラー")
                Return False
            End Try

            'ユーザ.MDB削除
            Try
                If IO.File.Exists(mdbUser) Then
                    IO.File.Delete(mdbUser)
                End If
            Catch ex As Exception
                MsgUtility.ShowWarningMessage(Me, "ファイル削除に失敗しました。" & vbCrLf & "ファイルが開かれている可能性があります。" & vbCrLf & "開いていないことを確認後、再度実行してください。" & vbCrLf & vbCrLf & "対象ファイル： " & mdbUser, "削除エラー")
                Return False
            End Try

            ' This message is reached only after all five steps have succeeded, and Return True
            ' then lets the caller close the screens.
            MsgUtility.ShowInfoMessage(Me, "削除に成功しました。全ての画面を閉じます。" & vbCrLf & "再度、電子取引データ管理システムを起動してください。", "削除成功")

            Return True

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
        Return False
    End Function

End Class
