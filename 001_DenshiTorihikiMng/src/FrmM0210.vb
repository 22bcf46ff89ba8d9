' Edits one settings row, keyed by KEYCD, through LOCALINFODA over an OleDb connection to the user
' database. The caller sets EditType, and for editing or copying also KEYCD, before showing the
' form. The Shown handler then clears the controls, loads the row, focuses a field and records the
' current values. The enter button validates the input, inserts or updates the row, writes a log
' line and closes with OK. Closing by any route asks for confirmation when values differ from the
' last recorded ones, and _eventCancelFlg blocks button handlers while loading or while another
' handler runs.
Imports System.Data.OleDb
Imports UICommon

Public Class FrmM0210

#Region "定数"
#End Region

#Region "変数"
    ''' <summary>
    ''' addData and copyAddData save a new row with an editable code; editData updates the existing
    ''' row with the code locked.
    ''' </summary>
    Private _editType As EditMode
    ''' <summary>
    ''' Starts True, so button clicks are ignored until the Shown handler finishes and clears it in
    ''' its Finally block.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True
    ''' <summary>
    ''' Key of the row to load on entry; after a successful save it holds the trimmed code that was
    ''' stored, so the caller can read which row was written.
    ''' </summary>
    Public Property KEYCD As String
#End Region

#Region "プロパティ"
    Public WriteOnly Property EditType As EditMode
        Set(ByVal value As EditMode)
            _editType = value
        End Set
    End Property
#End Region

#Region "フォームイベント"
    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    Private Sub FrmM0210_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Showing and repainting here puts the form on screen before the Shown handler does
            ' its database work.
            Me.Show()
            Me.Refresh()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub FrmM0210_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            'フォームロード
            formInit()
            Me.Focus()

            'フォーカス設定
            If _editType = EditMode.addData OrElse _editType = EditMode.copyAddData Then
                txtKEYCD.Focus()
            Else
                txtKEYNAME.Focus()
            End If

            ' Records the loaded values as the baseline that ItemValueHasChanged compares against
            ' when the form closes.
            ItemValueSave(Me)

            'フォームをアクティブ
            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' Runs even after an error, so the buttons become usable once loading has been
            ' attempted.
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' フォームがクローズされる時に行う処理
    ''' </summary>
    Private Sub FrmM0210_FormClosing(ByVal sender As Object,
                                     ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'データ変更確認
            e.Cancel = True
            ' Cancel was set to True just before, so the form stays open unless a branch below
            ' allows closing, and also when an exception is thrown.
            If ItemValueHasChanged(Me) Then
                If MsgUtility.ShowConfirmMessageYesNo(Me, "データが変更されています。" & vbCrLf & "破棄されますがよろしいですか？", "") = Windows.Forms.DialogResult.Yes Then
                    e.Cancel = False
                End If
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' Clears the flag set by the cancel button, so if the user declines to discard changes
            ' the buttons respond again.
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 「キャンセル」ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベントを発生させたコントロール</param>
    ''' <param name="e">イベントデータを格納している EventArgs</param>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If _eventCancelFlg Then Exit Sub
        Try
            ' Set before closing so a second click during the close is ignored; FormClosing clears
            ' it again.
            _eventCancelFlg = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 「登録」ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベントを発生させたコントロール</param>
    ''' <param name="e">イベントデータを格納している EventArgs</param>
    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        If _eventCancelFlg Then Exit Sub
        Try
            ' The Exit Sub below still runs Finally, so a failed check or save leaves the form
            ' open and the buttons usable for another try.
            _eventCancelFlg = True

            'データ登録
            If Not registData() Then Exit Sub

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "メソッド"
    ''' <summary>
    ''' フォームを初期化する
    ''' </summary>
    Private Sub formInit()
        'コントロール内容を初期化
        ItemClear(Me.Controls)

        ' The suffix is appended to the existing caption; formInit runs once, from Shown.
        If MultiUserFlg Then
            Me.Text = Me.Text + "（マルチユーザー版）"
        Else
            Me.Text = Me.Text + "（スタンドアロン版）"
        End If

        '画面に値を設定
        setFormValue()
    End Sub

    ''' <summary>
    ''' 画面に値を設定 
    ''' </summary>
    Private Sub setFormValue()
        ' editData and copyAddData both start from the stored row for KEYCD; addData only sets the
        ' flag defaults.
        If _editType = EditMode.editData OrElse _editType = EditMode.copyAddData Then
            ''更新ボタンをクリックした場合
            Dim dtMain As DataTable
            Dim daMain As New LOCALINFODA

            'データ取得
            Using conn As New OleDbConnection(ConnectionString_UserMdb)
                conn.Open()
                dtMain = daMain.GetData(KEYCD, conn)
                conn.Close()
            End Using

            ' With no row found, the enter button is disabled so nothing can be saved, and the
            ' fields, including the three flags, stay unfilled.
            If dtMain.Rows.Count <= 0 Then
                'データなし
                btnEnter.Enabled = False
                MsgUtility.ShowErrMessage(Me, "データがありません。", "選択の確認")
            Else
                ' Only editing locks the code; a copy keeps it editable because it is saved under
                ' a new code, which chkInputData checks for duplicates.
                If _editType = EditMode.editData Then
                    txtKEYCD.ReadOnly = True
                    txtKEYCD.TabStop = False
                    txtKEYCD.BackColor = BackColorDisable
                End If

                ' Concatenating with "" turns a DBNull column into an empty string instead of
                ' throwing.
                txtKEYCD.Text = dtMain.Rows(0)("KEYCD") & "" 'コード
                txtKEYNAME.Text = dtMain.Rows(0)("KEYNAME") & "" 'コード名
                txtBIKO.Text = dtMain.Rows(0)("BIKO") & "" '備考
                txtSORTNO.Text = dtMain.Rows(0)("SORTNO") & "" '表示順
                ' A copy resets all three permission flags to "1" instead of taking the source
                ' row's values, the same defaults a new row gets below.
                If _editType = EditMode.copyAddData Then
                    txtADDKAFLG.Text = "1"
                    txtUPDKAFLG.Text = "1"
                    txtDELKAFLG.Text = "1"
                Else
                    txtADDKAFLG.Text = dtMain.Rows(0)("ADDKAFLG") & "" '追加可能フラグ
                    txtUPDKAFLG.Text = dtMain.Rows(0)("UPDKAFLG") & "" '更新可能フラグ
                    txtDELKAFLG.Text = dtMain.Rows(0)("DELKAFLG") & "" '削除可能フラグ
                End If
            End If

        Else
            ''新規ボタンをクリックした場合は初期値設定
            txtADDKAFLG.Text = "1"
            txtUPDKAFLG.Text = "1"
            txtDELKAFLG.Text = "1"

        End If
    End Sub

    ''' <summary>
    ''' 画面から値を取得 
    ''' </summary>
    ''' <returns></returns>
    Private Function getFormValue() As LOCALINFOModel
        '戻り値の用意
        Dim retMain As New LOCALINFOModel

        'Model設定
        retMain.KEYCD = Trim(txtKEYCD.Text & "") 'コード
        ' Only the code is trimmed; the name and remarks are stored as typed, though chkInputData
        ' rejects a name that is blank after trimming.
        retMain.KEYNAME = txtKEYNAME.Text & "" 'コード名
        retMain.BIKO = txtBIKO.Text & "" '備考
        ' Val reads the leading number and ignores the rest, so "12a" gives 12 and an empty or
        ' non-numeric box gives 0 rather than an error.
        retMain.SORTNO = Val(txtSORTNO.Text & "") '表示順
        retMain.ADDKAFLG = txtADDKAFLG.Text & "" '追加可能フラグ
        retMain.UPDKAFLG = txtUPDKAFLG.Text & "" '更新可能フラグ
        retMain.DELKAFLG = txtDELKAFLG.Text & "" '削除可能フラグ
        Return retMain

    End Function

    ''' <summary>
    ''' データ登録
    ''' </summary>
    ''' <returns></returns>
    Private Function registData() As Boolean
        '入力チェック
        If Not chkInputData() Then Return False

        '更新データを取得
        Dim dataMain As LOCALINFOModel = getFormValue()
        Dim daMain As New LOCALINFODA

        Dim strLog As String = String.Empty

        Using conn As New OleDbConnection(ConnectionString_UserMdb)
            'DB接続を開く
            conn.Open()

            ' addData and copyAddData insert a new row; editData updates the row matching the
            ' code.
            If _editType = EditMode.addData OrElse _editType = EditMode.copyAddData Then
                'システム情報を登録
                If daMain.Insert(dataMain, conn) <= 0 Then
                    ' A result of zero or less counts as failure; returning False here skips the
                    ' log and leaves the form open.
                    MsgUtility.ShowErrMessage(Me, "登録に失敗しました。", "登録エラー")
                    Return False
                End If
                strLog &= "システム情報追加　コード：" & dataMain.KEYCD & " コード名：" & dataMain.KEYNAME
            Else
                'システム情報を更新
                If daMain.Update(dataMain, conn) <= 0 Then
                    MsgUtility.ShowErrMessage(Me, "更新に失敗しました。", "更新エラー")
                    Return False
                End If
                strLog &= "システム情報更新　コード：" & dataMain.KEYCD & " コード名：" & dataMain.KEYNAME

            End If
            'DB接続を閉じる
            conn.Close()

            'ログ出力
            Outputlog(Me, Name, strLog)
        End Using

        ' Storing the saved code and resetting the change baseline means the close that follows
        ' does not ask to discard changes.
        KEYCD = dataMain.KEYCD
        ItemValueSave(Me)

        Return True
        
    End Function

    ''' <summary>
    ''' データチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function chkInputData() As Boolean
        ' Trimmed once so the required check and the key comparisons below agree; " DENSHI_KIND01
        ' " matches DENSHI_KIND01.
        Dim keyCode As String = Trim(txtKEYCD.Text & "")

        'コード
        If keyCode = "" Then
            MsgUtility.ShowErrMessage(Me, "コードは、必ず入力してください。", "入力チェック")
            txtKEYCD.Focus()
            Return False
        End If

        'コード名
        If Trim(txtKEYNAME.Text & "") = "" Then
            MsgUtility.ShowErrMessage(Me, "コード名は、必ず入力してください。", "入力チェック")
            txtKEYNAME.Focus()
            Return False
        End If

        'キー重複チェック
        If _editType = EditMode.addData OrElse _editType = EditMode.copyAddData Then
            ' The duplicate lookup runs only when inserting, using the trimmed code; editing keeps
            ' the locked existing code.
            Using conn As New OleDbConnection(ConnectionString_UserMdb)
                Dim daMain As New LOCALINFODA

                'DB接続を開く
                conn.Open()

                'データの存在する場合メセセージを設定する
                If daMain.IsExist(Trim(txtKEYCD.Text & ""), conn) Then
                    MsgUtility.ShowErrMessage(Me, "入力したコードはすでに登録してあります。", "重複チェック")
                    txtKEYCD.Focus()
                    Return False
                End If

                'DB接続を閉じる
                conn.Close()
            End Using
        End If

        ' These confirmations run after the other checks and in every mode, including an edit that
        ' changes only the name or remarks of such a key.
        If keyCode = "DENSHI_CHOBO_SAVE_PATH" Then
            If MsgUtility.ShowConfirmMessageYesNo(Me, "電子取引ファイル保存先フォルダのパスを変更しようとしています。" & vbCrLf &
            "既に電子取引ファイルを保存している場合には、手動でファイルの移動等を行う必要があります。" & vbCrLf &
            "変更してもよろしいですか？", "変更確認") <> Windows.Forms.DialogResult.Yes Then
                txtKEYCD.Focus()
                Return False
            End If
        End If

        ' Each of the ten keys DENSHI_KIND01 to DENSHI_KIND10 triggers the same confirmation; any
        ' answer but Yes cancels the save.
        If keyCode = "DENSHI_KIND01" OrElse keyCode = "DENSHI_KIND02" OrElse keyCode = "DENSHI_KIND03" OrElse keyCode = "DENSHI_KIND04" OrElse
            keyCode = "DENSHI_KIND05" OrElse keyCode = "DENSHI_KIND06" OrElse keyCode = "DENSHI_KIND07" OrElse keyCode = "DENSHI_KIND08" OrElse
            keyCode = "DENSHI_KIND09" OrElse keyCode = "DENSHI_KIND10" Then
            If MsgUtility.ShowConfirmMessageYesNo(Me, "電子取引ファイルの種類を変更しようとしています。" & vbCrLf &
            "既に本設定を使用して電子取引ファイルを保存している場合には、電子取引一覧で検索できなくなります。" & vbCrLf &
            "変更してもよろしいですか？", "変更確認") <> Windows.Forms.DialogResult.Yes Then
                txtKEYCD.Focus()
                Return False
            End If
        End If

        ' Reaching here means every check passed and any confirmation was answered Yes.
        Return True
    End Function

#End Region
    
End Class
