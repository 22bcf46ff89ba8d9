' Main list screen for electronic transaction records. On first show it sets up the grid, the
' default search conditions and the refresh controls, then loads the matching rows from the data
' database into the spread sheet. Button, grid and timer handlers share the _eventCancelFlg guard,
' so only one action runs at a time. Most of them check the storage folder and the user's
' authority, then open the condition, edit or history dialog and reload the list after an OK
' result. The search model links formInit, the condition dialog and setFormValue. On close, the
' form saves its inputs and, while _resetMode is zero, compares a stored backup date with today to
' show a reminder.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Reflection
Imports UICommon
Imports System.IO
Imports Common
Imports System.Data.OleDb
Imports Common.Utility


''' <summary>
''' Relies on BaseForm for FormSettingLoad, FormSettingSave and ItemClear, which restore, persist
''' and clear the control values of this screen.
''' </summary>
Public Class FrmB0100
    Inherits UICommon.BaseForm

#Region "定数定義"

    ''' <summary>スプレッドの列順のEnum</summary>
    Private Enum colIndex
        ''' <summary>
        ''' The order here must match the designer's columns 0 to 16. Column 17 is a hidden button
        ''' column with no member here.
        ''' </summary>
        Seq = 0       '0：シーケンス
        Kbn           '1：売買区分
        Kind          '2：売買種類
        TrDt          '3：取引日付
        Tr            '4：取引先
        Kin           '5：取引金額
        File          '6：登録ファイル
        DFile         '7：電子取引ファイル
        Biko          '8：備考
        AddDt         '9：追加日時
        AddUser       '10：追加者
        UpdateDt      '11：最終更新日時
        UpdateUser    '12：最終更新者
        DeleteFlg     '13：削除フラグ
        RirekiUmu     '14:履歴有無
        ''' <summary>
        ''' spdMain_ButtonClicked compares the active column with Open and Rireki to choose between
        ''' opening the stored file and showing the row's history.
        ''' </summary>
        Open          '15:ファイル表示
        Rireki        '16:履歴表示

    End Enum
#End Region

#Region "フィールド"
    ''' <summary>シート初期表示設定用</summary>
    Private Shared _resetMode As Integer = 0

    ''' <summary>イベント処理制御フラグ</summary>
    ''' <remarks>イベント処理中ならTrue（処理を行わない）</remarks>
    Private _eventCancelFlg As Boolean = True

    ''' <summary>検索用モデル</summary>
    Public _seekModel As D01DENSHIDA.B0100SeekModel = New D01DENSHIDA.B0100SeekModel

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' The authority check comes first, so a user without display rights never reaches the saved
    ''' settings or the database. Hiding the form around FormSettingLoad keeps the restored values
    ''' from being drawn one by one.
    ''' </summary>
    Private Sub FrmB0100_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            '画面起動権限がない場合、終了する
            If PrjCommonFunc.checkAuthorityDisplay(Me, Me.Name, GlobalInfo.LoginUser.USERID) = False Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "権限がないため、起動できません。", "権限チェック")
                ' Closing from inside Load ends the form before Shown runs, so formInit and the
                ' first list load never happen for such a user.
                Me.Close()
                Exit Sub
            End If

            'いったん画面を非表示にする
            Me.Hide()
            '前回値を読込
            MyBase.FormSettingLoad("DenshiTorihikiMng")
            '非表示にしていた画面を表示する
            Me.Show()
            ' チラツキを抑える
            Me.Refresh()
        Catch ex As Exception
            ' Every handler reports unexpected exceptions this way, with the full exception text
            ' and the form title plus the method name as the caption.
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' _eventCancelFlg starts as True and is first cleared in this handler's Finally. Any handler
    ''' raised during Load, FormSettingLoad or formInit, such as chkReDisp.CheckedChanged, is
    ''' therefore ignored, and the timer has to be started here explicitly.
    ''' </summary>
    Private Sub FrmB0100_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            '初期処理
            formInit()

            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                ' When the folder check fails, the list stays empty, but the Finally still clears
                ' the flag so the user can fix the setting and use the buttons.
                Exit Sub
            End If

            'データセットをフォームにセット
            setFormValue(-1)

            '一覧にフォーカスセット
            spdMain.Focus()

            ' Starting the timer here stands in for the CheckedChanged handler, which was
            ' suppressed while formInit set the box.
            If chkReDisp.Checked = True Then
                ' getReDispTimerInterval already returns milliseconds, clamped to a usable range.
                tmrReDisp.Interval = getReDispTimerInterval()
                tmrReDisp.Enabled = True
            End If
            '画面のフォーカスを得る
            Me.Focus()
            ' Focus and Activate bring this window to the front after the progress dialog used by
            ' setFormValue has closed.
            Me.Activate()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub FrmB0100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Raising the flag stops button, grid and timer handlers from starting while the
            ' control values are being saved.
            _eventCancelFlg = True
            'フォーム入力情報のセーブ
            MyBase.FormSettingSave(Me.Controls, "DenshiTorihikiMng")
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            ' The flag is cleared again even if the save threw, which leaves the guard usable
            ' should the close be cancelled elsewhere.
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub FrmB0100_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' _resetMode is Shared, so its value outlives this instance. Once the settings dialog
            ' stores a reset value, later instances in the same process also skip the backup
            ' reminder.
            _eventCancelFlg = True
            'バックアップお知らせ
            If _resetMode = "0" Then
                ' checkBackup catches and reports its own errors, so the Dispose below still runs.
                checkBackup()
            End If
            '自身のオブジェクトを破棄
            Me.Dispose()
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "ボタンクリック"
    ''' <summary>
    ''' Same order as the other edit buttons: guard, storage folder check, authority check for this
    ''' action, then the edit dialog. An early Exit Sub inside the Try still passes through the
    ''' Finally, which clears the flag.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If
            '追加権限チェック
            If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Add) = False Then
                Exit Sub
            End If

            ' Add mode needs no selected row, so showEditForm passes a sequence of zero to the
            ' editor.
            showEditForm(Enums.EditMode.addData)

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Update follows the add pattern, but showEditForm requires a selected row with a non-zero
    ''' sequence.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If
            '訂正権限チェック
            If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Update) = False Then
                Exit Sub
            End If

            ' After an OK result, showEditForm reloads the list and reselects the edited sequence.
            showEditForm(Enums.EditMode.editData)

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Deletion uses the same edit dialog in delete mode; showEditForm then chooses which
    ''' neighbouring row to reselect after the reload.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If
            '削除権限チェック
            If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Delete) = False Then
                Exit Sub
            End If

            ' A delete without a selected row stops in showEditForm with a warning before the
            ' dialog opens.
            showEditForm(Enums.EditMode.deleteData)
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other data buttons, the export only checks authority, because it reads the rows
    ''' already in the grid instead of the storage folder.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub
        Try
            _eventCancelFlg = True

            '権限チェック
            If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Excel) = False Then
                Exit Sub
            End If

            '画面タイトル取得
            Dim frmT As Form = Me
            ' frmT is this same form: the title is the plain screen name for the export and is
            ' put back afterwards, with the edition suffix added in formInit.
            Dim title As String = frmT.Text
            frmT.Text = "電子取引一覧"
            ' SaveListToExcel returns True only when a file was written, so cancelling the save
            ' dialog shows no completion message.
            If Me.btnExcel.SaveListToExcel(frmT, spdMain_Sheet1, False) Then
                UICommon.MsgUtility.ShowInfoMessage(Me, "保存が完了しました。", "保存完了")
            End If
            frmT.Text = title
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult before Close lets a caller that opened this form modally tell a plain
    ''' close from the settings reset path, which sets OK.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the settings dialog modally. Its Using block disposes it whatever the result.
    ''' </summary>
    Private Sub btnSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub
        Try
            _eventCancelFlg = True

            Using frmSetting As New FrmC0100
                Dim ret As DialogResult = frmSetting.ShowDialog
                If ret = System.Windows.Forms.DialogResult.OK Then
                    ' Only an OK result with EditResetMode "1" acts. Any other result leaves both
                    ' the list and the reset mode unchanged.
                    If frmSetting.EditResetMode = "1" Then
                        _resetMode = frmSetting.EditResetMode
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        ' The reset value is stored in the Shared field before disposal;
                        ' FormClosed runs checkBackup only while _resetMode is zero.
                        Me.Dispose()
                    End If
                    '一覧更新はしない

                End If
            End Using
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' The reload happens inside showCondForm and only when the condition dialog returns OK.
    ''' </summary>
    Private Sub btnDisp_Click(sender As Object, e As EventArgs) Handles btnDisp.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If

            '絞込フォーム表示処理
            showCondForm()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False

        End Try
    End Sub

    ''' <summary>
    ''' Manual refresh keeps the current search model. Passing -1 means no sequence to reselect, so
    ''' the first row becomes active.
    ''' </summary>
    Private Sub btnReDisp_Click(sender As Object, e As EventArgs) Handles btnReDisp.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub
        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If
            'データセットをフォームにセット
            setFormValue(-1)

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub


    ''' <summary>
    ''' showRirekiForm warns and returns when no row with a non-zero sequence is active.
    ''' </summary>
    Private Sub btnRireki_Click(sender As Object, e As EventArgs) Handles btnRireki.Click
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If

            '履歴表示フォーム表示処理
            showRirekiForm()
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "スプレッドイベント"
    ''' <summary>
    ''' Cancelling header clicks turns off the grid's default header action; body cell clicks pass
    ''' through unchanged.
    ''' </summary>
    Private Sub spdMain_CellClick(sender As Object, e As CellClickEventArgs) Handles spdMain.CellClick
        '2重処理防止
        If _eventCancelFlg = True Then Exit Sub


        Try
            _eventCancelFlg = True

            If e.ColumnHeader = True Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a body cell acts like the update button, with the same folder and
    ''' authority checks.
    ''' </summary>
    Private Sub spdMain_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles spdMain.CellDoubleClick
        '2重処理防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            If e.ColumnHeader = True Then
                e.Cancel = True
                Exit Sub
            End If

            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If
            '訂正権限チェック
            If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Update) = False Then
                Exit Sub
            End If

            showEditForm(Enums.EditMode.editData)

            ' Cancelling the event stops the grid from also starting its default double-click
            ' handling after the dialog closes.
            e.Cancel = True
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Enter opens the edit dialog for the active row after the update authority check; every other
    ''' key passes to the grid untouched.
    ''' </summary>
    Private Sub spdMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spdMain.KeyDown
        '2重処理防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True

            If e.KeyCode = Windows.Forms.Keys.Enter Then
                '更新権限チェック
                If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Update) = False Then
                    Exit Sub
                End If

                showEditForm(Enums.EditMode.editData)

                ' Marking Enter as handled stops the grid from also moving the active cell to the
                ' next row.
                e.Handled = True
            End If
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Handles both button columns. The active cell is the one whose button was pressed, so its row
    ''' and column choose the record and the action.
    ''' </summary>
    Private Sub spdMain_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles spdMain.ButtonClicked
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                Exit Sub
            End If

            '履歴表示フォーム表示処理
            If spdMain_Sheet1.ActiveColumnIndex = colIndex.Open And spdMain_Sheet1.ActiveRowIndex >= 0 Then
                'ファイル表示　処理
                With Me.spdMain_Sheet1
                    '削除チェック　●（2023/02/22）
                    If Trim(.Cells(.ActiveRowIndex, colIndex.DeleteFlg).Value & "") = "●" Then
                        ' DeleteFlg holds "●" only for rows whose D01DELFLG was "1" when
                        ' setFormValue loaded them, so deleted records are refused before any file
                        ' path is built.
                        UICommon.MsgUtility.ShowWarningMessage(Me, "電子取引ファイルが削除されています。" & vbCrLf _
                                & "履歴表示より確認してください。", "存在チェック")
                        Exit Sub
                    End If

                    '区分
                    Dim TrKind As String = Trim(.Cells(.ActiveRowIndex, colIndex.Kbn).Value & "")
                    '取引年月
                    Dim TrDt As String = CType(.Cells(.ActiveRowIndex, colIndex.TrDt).Value, DateTime).ToString("yyyyMM")
                    '取引先
                    Dim TrName As String = Trim(.Cells(.ActiveRowIndex, colIndex.Tr).Value & "")
                    '電子取引番号
                    Dim denshiSeq As String = Trim(.Cells(.ActiveRowIndex, colIndex.Seq).Value & "")
                    'ファイル名
                    Dim fileName As String = Trim(.Cells(.ActiveRowIndex, colIndex.DFile).Value & "")
                    '電子取引ファイル帳簿パス
                    Dim cPath As String = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")
                    ' The stored file is found at save path / Kbn / trade year and month as yyyyMM
                    ' / Tr / Seq / DFile. Every value comes from the grid cells, so the folder
                    ' levels match the saved record only while those cells hold the loaded values.
                    Dim kind1Path As String = Path.Combine(cPath, TrKind)
                    Dim kind2Path As String = Path.Combine(kind1Path, TrDt)
                    Dim kind3Path As String = Path.Combine(kind2Path, TrName)
                    Dim kind4Path As String = Path.Combine(kind3Path, denshiSeq)
                    Dim Path1 As String = Path.Combine(kind4Path, fileName)

                    ' The existence check shows the full computed path, which tells the user which
                    ' folder level differs.
                    If Not File.Exists(Path1) Then
                        UICommon.MsgUtility.ShowWarningMessage(Me, "対象の電子取引ファイルが存在しません。" & vbCrLf _
                                & "　電子取引ファイル　：　" & Trim(Path1 & ""), "存在チェック")
                        Exit Sub
                    End If

                    'ファイルコピー
                    Dim nowD As String = Now.ToString("yyyyMMddHHmmss")
                    ' The file is copied to a new folder named by the current time to the second
                    ' under CopyDir and opened from there, so the stored file itself is never
                    ' opened.
                    Dim cPath2 As String = Path.Combine(CopyDir, nowD)
                    System.IO.Directory.CreateDirectory(cPath2)

                    Dim Path2 As String = Path.Combine(cPath2, fileName)
                    ' File.Copy is called without overwrite and throws if Path2 already exists;
                    ' the Catch below reports that.
                    File.Copy(Path1, Path2)

                    'ファイルを開く
                    System.Diagnostics.Process.Start(Path2)
                End With
            ElseIf spdMain_Sheet1.ActiveColumnIndex = colIndex.Rireki And spdMain_Sheet1.ActiveRowIndex >= 0 Then
                ' Only rows with history get a button cell type in this column; on other rows
                ' setFormValue locks the cell and makes it unfocusable.
                showRirekiForm()
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "入力フォーム値"

    ''' <summary>
    ''' During startup the flag is still True, so setting Checked in formInit does not reach this
    ''' code.
    ''' </summary>
    Private Sub chkReDisp_CheckedChanged(sender As Object, e As EventArgs) Handles chkReDisp.CheckedChanged
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True

            ' Each time the box is checked, the interval is read again from the settings, so a
            ' changed value applies without reopening the form.
            If chkReDisp.Checked = True Then
                '再表示タイマーを有効にする
                tmrReDisp.Interval = getReDispTimerInterval()
                tmrReDisp.Enabled = True
            Else
                '再表示タイマーを無効にする
                tmrReDisp.Enabled = False

            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' If another handler holds the guard, this tick is skipped but the timer stays enabled and
    ''' fires again after a full interval.
    ''' </summary>
    Private Sub tmrReDisp_Tick(sender As Object, e As EventArgs) Handles tmrReDisp.Tick
        '多重動作防止
        If _eventCancelFlg = True Then Exit Sub

        Try
            _eventCancelFlg = True
            ' Stopping the timer first keeps ticks from stacking up while a slow reload and its
            ' progress dialog are running.
            tmrReDisp.Enabled = False

            '電子取引ファイル格納場所チェック
            If PrjCommonFunc.checkDenshiFolder(Me) = False Then
                ' Exiting here, or through an exception, leaves the timer off. Automatic refresh
                ' then stays stopped until the box is unchecked and checked again.
                Exit Sub
            End If

            'データセットをフォームにセット
            setFormValue(-1)

            ' The timer restarts only after a successful reload, so the interval is measured from
            ' the end of one refresh to the next.
            tmrReDisp.Interval = getReDispTimerInterval()
            tmrReDisp.Enabled = True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        Finally
            'イベント動作中フラグをもどす
            _eventCancelFlg = False
        End Try
    End Sub


#End Region


#Region "内部メソッド"

    ''' <summary>
    ''' フォーム個別の画面初期化処理
    ''' </summary>
    Private Sub formInit()

        'フォームに入力したデータのクリア
        MyBase.ItemClear(Me.Controls)

        ' The suffix is added to the current title. formInit runs once from Shown, and
        ' btnExcel_Click restores this suffixed title after exporting.
        If GlobalInfo.MultiUserFlg = True Then
            'タイトル
            Me.Text = Me.Text & "（マルチユーザー版）"
        Else
            'タイトル
            Me.Text = Me.Text & "（スタンドアロン版）"
        End If
        '-----------
        'バージョン
        '-----------
        lblVersion.Text = "Ver:" & PrjCommonFunc.AppVersion(My.Application.Info)

        ' Gives the settings button its own background colour.
        btnSetting.BackColor = Color.FromArgb(192, 255, 192)

        spdMain_Sheet1.RowCount = 0
        ' Called after the row count is set to zero, so the sheet setup works on an empty sheet.
        SpdUtility.CellSheetInit(spdMain, True, True, False)

        'スプレッド着色（交互に行ごと）
        spdMain_Sheet1.AlternatingRows(0).BackColor = SpdUtility.SpdOddColor
        ' AlternatingRows colours rows 0, 2, 4… and 1, 3, 5…. setFormValue paints deleted rows
        ' silver over these colours.
        spdMain_Sheet1.AlternatingRows(1).BackColor = SpdUtility.SpdEvenColor

        '複数行選択を殺す
        Me.spdMain.RetainSelectionBlock = True

        ' Refresh controls are shown only in the multi-user edition; the standalone branch also
        ' forces the box off and the timer off.
        If GlobalInfo.MultiUserFlg = True Then
            'データリフレッシュボタンを有効にする
            btnReDisp.Visible = True
            chkReDisp.Visible = True
            ' Automatic refresh starts checked only when B0100_REDISP_INTERVAL has a value; an
            ' empty setting leaves it unchecked even though getReDispTimerInterval would fall back
            ' to 300 seconds.
            If Trim(GlobalInfo.LOCALINFOList.GetName("B0100_REDISP_INTERVAL") & "") <> "" Then
                '一定間隔で書き込み
                chkReDisp.Checked = True
            Else
                chkReDisp.Checked = False
            End If
        Else
            'データリフレッシュボタンを無効にする
            btnReDisp.Visible = False
            chkReDisp.Visible = False
            chkReDisp.Checked = False
            ' In the standalone edition the timer is switched off here, and Shown does not start
            ' it because the box stays unchecked.
            tmrReDisp.Enabled = False
        End If


        '-----------
        '初期検索条件
        '-----------
        '売買区分
        _seekModel.Kbn.Add("売手")
        ' Default conditions: both trade types, all kinds, trade dates from three months ago
        ' stored as an eight-digit yyyyMMdd number like D01TRDT, zero for both amount bounds, and
        ' only records not deleted.
        _seekModel.Kbn.Add("買手")
        '売買種類：全チェック
        _seekModel.AllChk = True
        '取引日付範囲　システム日付
        Dim d As DateTime = DateTime.Now
        '３ヶ月前を開始日にセット
        _seekModel.TrDtS = CDec(Val(d.AddMonths(-3).ToString("yyyyMMdd")))

        '金額範囲
        _seekModel.KinS = 0
        _seekModel.KinE = 0
        '削除以外
        _seekModel.DelFlg = "0"

    End Sub

    ''' <summary>
    ''' 検索結果を一覧にセット
    ''' </summary>
    Private Sub setFormValue(selectSeq As Decimal)

        ' The connection is created before the Try so the Finally can dispose it even when opening
        ' or querying fails.
        Dim Cnn As New OleDbConnection
        Try
            ' The Using closes the progress dialog on every exit path, including the early return
            ' for zero rows.
            Using pd As ProgressDialog = PrjCommonFunc.ShowProgressDialog(Me, "表示中です。" & vbCrLf & "しばらくお待ちください…", "")
                Dim da As D01DENSHIDA = New D01DENSHIDA

                'データベース接続設定（参照設定）
                setDataSource_DataMdb()
                'データファイルにDB接続
                Cnn = CreateConnection(ConnectionString_DataMdb)
                ' setDataSource_DataMdb must run before ConnectionString_DataMdb is read, so the
                ' connection points at the data database.
                Cnn.Open()

                ' GetDataB0100 turns the current _seekModel into the query, so every reload uses
                ' whatever conditions the condition dialog last returned.
                Dim dt As DataTable = da.GetDataB0100(_seekModel, Cnn)

                '表示件数の表示
                lblKenSuu.Text = "件数 ： " & dt.Rows.Count
                '０件なら終了
                If dt.Rows.Count <= 0 Then
                    ' With no rows, the grid is emptied and the method returns. The Finally still
                    ' resumes layout and closes the connection.
                    spdMain_Sheet1.RowCount = 0
                    Exit Sub
                End If


                'ProgressDialogの最大値を設定
                pd.Maximum = dt.Rows.Count + 1

                'スプレッドの表示を一時的に止める
                spdMain.SuspendLayout()

                'スプレッドに表示
                Dim spdRows As Integer
                ' Stays -1 unless a row's D01SEQ equals selectSeq. In that case the first row is
                ' made active after the loop.
                Dim activeRow As Integer = -1

                spdMain_Sheet1.RowCount = 0
                ' Dropping to zero rows first removes every row of the previous load, so button
                ' cells, locks and silver backgrounds from earlier results do not carry over to
                ' rows at the same index.
                spdMain_Sheet1.RowCount = dt.Rows.Count
                spdRows = 0


                ' spdRows advances with the DataTable rows, so grid row N always shows DataTable
                ' row N in query order.
                For Each rDr As DataRow In dt.Rows
                    '       0：シーケンス
                    spdMain_Sheet1.Cells(spdRows, colIndex.Seq).Value = Trim(rDr("D01SEQ") & "")
                    '       1：売買区分
                    spdMain_Sheet1.Cells(spdRows, colIndex.Kbn).Value = Trim(rDr("D01KBN") & "")
                    '       2：売買種類
                    spdMain_Sheet1.Cells(spdRows, colIndex.Kind).Value = Trim(rDr("D01KIND") & "")
                    '       3：取引日付
                    If Val(rDr("D01TRDT") & "") > 0 Then
                        ' D01TRDT is an eight-digit number, and the "0000/00/00" pattern inserts
                        ' slashes between its digit groups, so 12345678 becomes "1234/56/78". Zero
                        ' or empty leaves the cell blank.
                        spdMain_Sheet1.Cells(spdRows, colIndex.TrDt).Value = CInt(Val(rDr("D01TRDT") & "")).ToString("0000/00/00")
                    End If
                    '       4：取引先
                    spdMain_Sheet1.Cells(spdRows, colIndex.Tr).Value = Trim(rDr("D01TR") & "")
                    '       5：取引金額
                    spdMain_Sheet1.Cells(spdRows, colIndex.Kin).Value = Val(rDr("D01KIN") & "")
                    '       6：登録ファイル
                    spdMain_Sheet1.Cells(spdRows, colIndex.File).Value = Trim(rDr("D01FILENM") & "")
                    '       7：電子取引ファイル
                    spdMain_Sheet1.Cells(spdRows, colIndex.DFile).Value = Trim(rDr("D01DENSHINM") & "")
                    '       8：備考
                    spdMain_Sheet1.Cells(spdRows, colIndex.Biko).Value = Trim(rDr("D01BIKO") & "")

                    '       9：追加日時
                    Dim addD As String = String.Empty
                    Dim addT As String = String.Empty
                    If Val(rDr("D01ADDDT") & "") > 0 Then
                        ' Dates use the same slash pattern as the trade date; empty or zero leaves
                        ' that part out.
                        addD = CInt(Val(rDr("D01ADDDT") & "")).ToString("0000/00/00")
                    End If
                    If Val(rDr("D01ADDTM") & "") > 0 Then
                        ' Times are HHmmss numbers padded by the pattern, so 93015 becomes
                        ' "09:30:15".
                        addT = CInt(Val(rDr("D01ADDTM") & "")).ToString("00:00:00")
                    End If
                    ' Trim removes the joining space when the date or the time is missing, so a
                    ' record with only a date shows just the date.
                    spdMain_Sheet1.Cells(spdRows, colIndex.AddDt).Value = Trim(addD & " " & addT & "")
                    '       10：追加者
                    Dim addName As String = GlobalInfo.USERINFOList.GetName(Trim(rDr("D01ADDUSERID") & ""))
                    ' When the user list has no name for the ID, the raw user ID is shown instead.
                    If addName <> "" Then
                        spdMain_Sheet1.Cells(spdRows, colIndex.AddUser).Value = addName
                    Else
                        spdMain_Sheet1.Cells(spdRows, colIndex.AddUser).Value = Trim(rDr("D01ADDUSERID") & "")
                    End If
                    '       11：最終更新日時
                    Dim updD As String = String.Empty
                    Dim updT As String = String.Empty
                    If Val(rDr("D01UPDDT") & "") > 0 Then
                        updD = CInt(Val(rDr("D01UPDDT") & "")).ToString("0000/00/00")
                    End If
                    If Val(rDr("D01UPDTM") & "") > 0 Then
                        updT = CInt(Val(rDr("D01UPDTM") & "")).ToString("00:00:00")
                    End If
                    spdMain_Sheet1.Cells(spdRows, colIndex.UpdateDt).Value = Trim(updD & " " & updT & "")
                    '　12：最終更新者
                    Dim updName As String = GlobalInfo.USERINFOList.GetName(Trim(rDr("D01UPDUSERID") & ""))
                    ' Same fallback as for the adding user: the name when known, otherwise the
                    ' stored ID.
                    If updName <> "" Then
                        spdMain_Sheet1.Cells(spdRows, colIndex.UpdateUser).Value = updName
                    Else
                        spdMain_Sheet1.Cells(spdRows, colIndex.UpdateUser).Value = Trim(rDr("D01UPDUSERID") & "")
                    End If
                    '　13：削除フラグ
                    If Trim(rDr("D01DELFLG") & "") = "1" Then
                        ' This "●" is the marker that spdMain_ButtonClicked checks before it opens
                        ' a file.
                        spdMain_Sheet1.Cells(spdRows, colIndex.DeleteFlg).Value = "●"
                        '行に着色
                        spdMain_Sheet1.Rows(spdRows).BackColor = Color.Silver
                    Else
                        spdMain_Sheet1.Cells(spdRows, colIndex.DeleteFlg).Value = String.Empty
                    End If
                    '　14:履歴有無
                    If Val(rDr("D02CNT") & "") > 0 Then
                        ' D02CNT is the number of history entries for the record; any positive
                        ' count marks the row and gives it a history button.
                        spdMain_Sheet1.Cells(spdRows, colIndex.RirekiUmu).Value = "●"

                        Dim rirekiButton As New ButtonCellType
                        rirekiButton.Text = "履歴"
                        spdMain_Sheet1.Cells(spdRows, colIndex.Rireki).CellType = rirekiButton
                    Else
                        spdMain_Sheet1.Cells(spdRows, colIndex.RirekiUmu).Value = String.Empty
                        ' Rows without history keep their default cell type but cannot be focused,
                        ' edited or tabbed into.
                        spdMain_Sheet1.Cells(spdRows, colIndex.Rireki).CanFocus = False
                        spdMain_Sheet1.Cells(spdRows, colIndex.Rireki).Locked = True
                        spdMain_Sheet1.Cells(spdRows, colIndex.Rireki).TabStop = False
                    End If

                    ' selectSeq is -1 on a plain reload; otherwise the row with that sequence is
                    ' remembered so the grid can scroll back to it.
                    If selectSeq <> -1 Then
                        '再描画の場合、アクティブ行を取得
                        If selectSeq = CDec(Val(rDr("D01SEQ") & "")) Then
                            activeRow = spdRows
                        End If
                    End If

                    spdRows += 1
                    ' Maximum is the row count plus one, so the bar stops one step short after the
                    ' loop and is completed below.
                    pd.Value += 1
                Next
                'スプレッドの表示を再開する
                spdMain.ResumeLayout(True)

                ' Falls back to the first row when the requested sequence is absent, for example
                ' when the current conditions filter out the edited record.
                If activeRow >= 0 Then
                    SpdUtility.SetAndShowActiveRow(spdMain, activeRow)
                Else
                    If spdMain_Sheet1.RowCount > 0 Then
                        SpdUtility.SetAndShowActiveRow(spdMain, 0)
                    End If
                End If

                Me.spdMain.Focus()

                pd.Value = pd.Maximum
                Cnn.Close()
                ' The Finally disposes the connection again; a second Dispose on an
                ' OleDbConnection has no effect.
                Cnn.Dispose()
            End Using
        Catch ex As Exception
            ' The error is rethrown so the calling handler shows it. The Finally resumes layout
            ' and closes the connection whether or not the load succeeded.
            Throw
        Finally
            'スプレッドの表示を再開する
            spdMain.ResumeLayout(True)
            ' Runs after both success and failure, so the connection never stays open when an
            ' exception is rethrown to the calling handler.
            Cnn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 抽出条件の入力フォーム表示
    ''' </summary>
    Private Sub showCondForm()

        ' The dialog gets the current model and, on OK, the model it returns replaces _seekModel;
        ' on Cancel the list and conditions stay as they were.
        Using frmCond As New FrmB0110
            frmCond.EditSeekModel = _seekModel
            Dim ret As DialogResult = frmCond.ShowDialog(Me)
            If ret = System.Windows.Forms.DialogResult.OK Then
                ' The new conditions are in place before setFormValue, because the query reads
                ' _seekModel directly.
                _seekModel = frmCond.EditSeekModel
                setFormValue(-1)
            End If
            Me.spdMain.Focus()
        End Using
        Me.Activate()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' 編集フォーム表示
    ''' </summary>
    Private Sub showEditForm(mode As Enums.EditMode)
        ' A Decimal left at Nothing is zero, and zero means no row is selected; add mode keeps
        ' zero as the sequence passed to the editor.
        Dim Seq As Decimal = Nothing
        If mode <> Enums.EditMode.addData Then
            If Me.spdMain_Sheet1.ActiveRowIndex >= 0 Then
                ' Val turns an empty Seq cell into 0, so an empty grid and a row without a
                ' sequence are treated alike.
                Seq = CDec(Val(Me.spdMain_Sheet1.Cells(Me.spdMain_Sheet1.ActiveRowIndex, colIndex.Seq).Value & ""))
            End If
            ' Edit and delete need a real record; with sequence zero a warning is shown and the
            ' dialog is never opened.
            If Seq = 0 Then
                If mode = Enums.EditMode.editData Then
                    UICommon.MsgUtility.ShowWarningMessage(Me, "訂正する行を選択してください。", "一覧選択エラー")
                ElseIf mode = Enums.EditMode.deleteData Then
                    UICommon.MsgUtility.ShowWarningMessage(Me, "削除する行を選択してください。", "一覧選択エラー")
                End If

                Exit Sub
            End If
        End If
        Using frmEdit As New FrmB0120
            frmEdit.EditType = mode
            frmEdit.EditSeq = Seq
            Dim ret As DialogResult = frmEdit.ShowDialog(Me)
            If ret = System.Windows.Forms.DialogResult.OK Then
                ' After a delete, the row to reselect is taken from the grid before the reload.
                ' With 5 rows and the active row at index 4, the last row, index 3's sequence is
                ' chosen. With the active row at index 2, index 3's sequence is chosen, and that
                ' row takes the deleted row's place. A single row gives -1. Add and edit reselect
                ' the sequence the editor reports.
                If frmEdit.EditType = Enums.EditMode.deleteData Then
                    Dim selectSeq As Decimal = -1
                    With spdMain_Sheet1
                        If .RowCount = 1 Then
                            '最終行削除時は選択行の指定なし
                        Else
                            If .ActiveRowIndex = .RowCount - 1 Then
                                '最終行の場合、１行上を再表示
                                selectSeq = CDec(Val(Me.spdMain_Sheet1.Cells(Me.spdMain_Sheet1.ActiveRowIndex - 1, colIndex.Seq).Value & ""))
                            Else
                                '最終行以外はその行を選択（後の行が上がってくる）
                                selectSeq = CDec(Val(Me.spdMain_Sheet1.Cells(Me.spdMain_Sheet1.ActiveRowIndex + 1, colIndex.Seq).Value & ""))
                            End If
                        End If
                    End With
                    'データセットをフォームにセット
                    setFormValue(selectSeq)
                Else
                    'データセットをフォームにセット
                    setFormValue(frmEdit.EditSeq)
                End If
            End If
            ' Focus goes back to the list whether the dialog was confirmed or cancelled.
            Me.spdMain.Focus()
        End Using
        Me.Activate()
        Me.Focus()

    End Sub


    ''' <summary>
    ''' 履歴表示フォーム表示
    ''' </summary>
    Private Sub showRirekiForm()
        ' Same selection rule as showEditForm: a sequence of zero, from no active row or an empty
        ' cell, counts as no selection.
        Dim Seq As Decimal = Nothing

        If Me.spdMain_Sheet1.ActiveRowIndex >= 0 Then
            Seq = CDec(Val(Me.spdMain_Sheet1.Cells(Me.spdMain_Sheet1.ActiveRowIndex, colIndex.Seq).Value & ""))
        End If
        If Seq = 0 Then
            UICommon.MsgUtility.ShowWarningMessage(Me, "履歴表示する行を選択してください。", "一覧選択エラー")

            Exit Sub
        End If

        ' The history dialog returns no result here, so the list is not reloaded after it closes.
        Using frmRireki As New FrmB0200
            frmRireki.EditSeq = Seq
            frmRireki.ShowDialog(Me)
        End Using
        Me.Activate()
        Me.Focus()
    End Sub


    ''' <summary>
    ''' バックアップお知らせ
    ''' </summary>
    Private Sub checkBackup()
        Try
            ' Formatting Now as a date and parsing it back removes the time of day, so the
            ' comparisons below are between whole days.
            Dim nowD As Date = CDate(Now.ToString("yyyy/MM/dd"))
            ' UserEntry.txt in the application folder serves as the start date when no backup date
            ' has been recorded yet.
            Dim filePath As String = My.Application.Info.DirectoryPath & "\" & "UserEntry.txt"
            Dim fi As New System.IO.FileInfo(filePath)
            Dim keyValue As String = ""

            Dim daLocal As New LOCALINFODA
            '----------------------------
            'バックアップ日付読み込み
            '----------------------------
            Using ucnn As New OleDbConnection(ConnectionString_UserMdb)
                ucnn.Open()
                Dim ucDt As DataTable = daLocal.GetData("BACKUP_DT", ucnn)
                ' KEYNAME of the BACKUP_DT row holds the last backup date as text; an empty value
                ' means no backup has been recorded.
                keyValue = ucDt.Rows(0)("KEYNAME") & ""
            End Using
            '----------------------------
            '前回読み込み＝１回目なら書き込み
            '----------------------------
            Dim first As Boolean = False
            ' With no recorded backup, the reminder counts from the first ten characters of
            ' UserEntry.txt. The file must hold at least ten characters, or Substring throws and
            ' the Catch below reports it.
            If Trim(keyValue & "") = "" Then
                first = True
                If fi.Exists = True Then
                    Using r1 As New System.IO.StreamReader(filePath)
                        keyValue = r1.ReadToEnd.Substring(0, 10)
                        If Utility.IsDate(keyValue) = False Then
                            ' A Date assigned to a String is formatted with the current culture, and
                            ' CDate below parses it back. With no earlier date at all, warningDate becomes
                            ' today plus the warning days, so the first check never shows the message.
                            keyValue = nowD
                        End If
                    End Using
                Else
                    ' With neither a recorded date nor the file, counting starts today.
                    keyValue = nowD
                End If
            End If
            '----------------------------
            'システム設定マスタチェック
            '----------------------------
            Dim backupWarningDays As String = Val(GlobalInfo.LOCALINFOList.GetName("BACKUP_WARNING_DAYS") & "")
            ' A non-numeric setting becomes 0, which makes warningDate the backup date itself, so
            ' the message appears from the day after it. Values over 99999 are capped at 99999
            ' days.
            If Val(backupWarningDays) > 99999 Then
                backupWarningDays = 99999
            End If
            Dim warningDate As Date = CDate(keyValue).AddDays(Val(backupWarningDays))
            ' The comparison is strict. With BACKUP_WARNING_DAYS at 30, a backup 30 days ago gives
            ' warningDate equal to today and no message. A backup 31 days ago gives yesterday and shows
            ' the message.
            If warningDate < nowD Then
                'メッセージ
                If first = True Then
                    ' The first-run wording is used when the date came from UserEntry.txt or
                    ' today, not from the recorded backup date.
                    UICommon.MsgUtility.ShowInfoMessage(Me, "初回起動から" & backupWarningDays & "日以上バックアップが実行されていません。" & vbCrLf & vbCrLf _
                                                  & "データバックアップは、[設定]-[バックアップ]より実行ができます。", "バックアップのお知らせ")
                Else
                    ' keyValue is shown as it was stored, so the text of the recorded date appears
                    ' in the message unchanged.
                    UICommon.MsgUtility.ShowInfoMessage(Me, "前回のデータバックアップの実行から" & backupWarningDays & "日以上経過しております。" & vbCrLf _
                                                  & " 前回：" & keyValue & vbCrLf & vbCrLf _
                                                  & "データバックアップは、[設定]-[バックアップ]より実行ができます。", "バックアップのお知らせ")
                End If
                Exit Sub
            End If
        Catch ex As System.Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' バックアップお知らせ日付更新
    ''' </summary>
    Private Function entryBackupDtData(backupDt As DateTime) As Boolean
        ' Writes the given date into the BACKUP_DT row, copying that row's other columns so only
        ' KEYNAME and the updating user change. Returns False after showing a message when the row
        ' is missing or the update changes no rows.
        Dim daLocal As LOCALINFODA = New LOCALINFODA

        Using ucnn As New OleDbConnection(ConnectionString_UserMdb)
            ucnn.Open()
            Dim ucDt As DataTable = daLocal.GetData("BACKUP_DT", ucnn)
            If ucDt.Rows.Count <= 0 Then
                UICommon.MsgUtility.ShowErrMessage(Me, "システム設定にバックアップ実行日がありません。", "マスタの確認")
                Return False
            End If
            Dim infoModel As LOCALINFOModel = New LOCALINFOModel
            infoModel.KEYCD = "BACKUP_DT"
            ' The same yyyy/MM/dd text form that checkBackup reads back through CDate.
            infoModel.KEYNAME = backupDt.ToString("yyyy/MM/dd")
            infoModel.BIKO = ucDt.Rows(0)("BIKO") & ""
            infoModel.SORTNO = CType(ucDt.Rows(0)("SORTNO") & "", Decimal)
            '追加同価フラグ
            infoModel.ADDKAFLG = ucDt.Rows(0)("ADDKAFLG") & ""
            '訂正同価フラグ
            infoModel.UPDKAFLG = ucDt.Rows(0)("UPDKAFLG") & ""
            '削除同価フラグ
            infoModel.DELKAFLG = ucDt.Rows(0)("DELKAFLG") & ""
            '更新者
            infoModel.UPDID = GlobalInfo.USERINFOList.ItemsByKey("USE").UPDID

            ' UpdateA0300 returns a row count; zero or less is treated as failure.
            If daLocal.UpdateA0300(infoModel, ucnn) <= 0 Then
                UICommon.MsgUtility.ShowErrMessage(Me, "更新に失敗しました。", "更新エラー")

                Return False
            End If
            ' The Using disposes the connection on the early returns as well.
            ucnn.Close()
        End Using

        Return True
    End Function

    ''' <summary>
    ''' 再表示タイマーインターバル値取得
    ''' </summary>
    Private Function getReDispTimerInterval() As Integer
        ' The setting is read in seconds. Val turns empty or non-numeric text into 0, which falls
        ' back to 300 seconds.
        Dim ret As Integer = CInt(Val(GlobalInfo.LOCALINFOList.GetName("B0100_REDISP_INTERVAL") & ""))

        If ret > 999999 Then
            ret = 999999
        ElseIf ret <= 0 Then
            ret = 300
        End If
        ' Seconds to milliseconds: "60" gives 60000, an empty setting gives 300000, and anything
        ' over 999999 seconds gives 999999000, which still fits in an Integer and in
        ' Timer.Interval.
        ret = ret * 1000
        Return ret
    End Function
#End Region


End Class
