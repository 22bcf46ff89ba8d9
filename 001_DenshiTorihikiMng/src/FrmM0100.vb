' Lists user master records in a grid, lets the operator filter them, and opens a modal edit form
' to add, copy-add or edit a record, or flags the selected record as deleted. Every user event
' handler uses the same guard: it exits when _eventCancelFlg is set, sets the flag while it runs,
' and clears it in Finally. The flag starts set, so no handler runs until the first load in Shown
' has finished. Searches, saves and deletions all end in showListData, which rebuilds the grid
' from USERINFODA using the current filter controls and reselects a row by user ID. A successful
' save or delete sets _updateFlg, which makes the form reload USERINFOList when it closes; the
' caller can also read this through UpdateFlg.
Imports System.Data.OleDb
Imports UICommon
Imports UICommon.MsgUtility
Imports UICommon.SpdUtility

''' <summary>
''' The colIndex values are used directly as grid column indexes, so their order must match the
''' sheet's column layout. DELFLG and BUNRUIKBN, at positions 5 and 6, are hidden by formInit but
''' still hold row data. _delColor paints rows whose DELFLG is "1". _editType is only assigned
''' through EditType and is not read elsewhere in this class.
''' </summary>
Public Class FrmM0100

#Region "列定数"
    ''' <summary>
    ''' スプレッドのヘッダー表示用列インデックス定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum colIndex
        '''<summary>ユーザーID</summary>
        USERID
        '''<summary>ユーザー名</summary>
        USERNAME
        '''<summary>カナ</summary>
        USERNAMEKANA
        '''<summary>分類区分</summary>
        BUNRUIKBN_DISP
        '''<summary>備考</summary>
        BIKO
        '''<summary>削除フラグ</summary>
        DELFLG
        '''<summary>分類区分（リスト選択値）</summary>
        BUNRUIKBN
    End Enum
#End Region

#Region "メンバー"
    '削除行色
    Dim _delColor As Color = Color.Silver                               '削除行色
    '処理中
    Dim _eventCancelFlg As Boolean = True                               'イベント処理中断フラグ
    ' ユーザー情報変更フラグ
    Dim _updateFlg As Boolean = False
    ' 実行処理区分
    Dim _editType As Enums.EditMode = Enums.EditMode.searchData         '実行処理区分
#End Region

#Region "プロパティ"
    ''' <summary>ユーザーID</summary>
    Public Property USERID As String

    ''' <summary>ユーザー名</summary>
    Public Property USERNAME As String
    ''' <summary>
    ''' Becomes True once any edit dialog returns OK or a deletion runs during this form's life.
    ''' Nothing in this class sets it back to False.
    ''' </summary>
    Public ReadOnly Property UpdateFlg As Boolean
        Get
            Return _updateFlg
        End Get
    End Property
    Public WriteOnly Property EditType As Enums.EditMode
        Set(value As Enums.EditMode)
            _editType = value
        End Set
    End Property
#End Region

#Region "フォームイベント"
    Private Sub FrmM0100_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' formInit appends a suffix to the designer title, so it must run only once per form. Show
        ' and Refresh paint the window before the first query, which runs later in Shown.
        Try
            ' 画面初期化
            Me.formInit()

            'ウィンドウを表示する
            Me.Show()
            Refresh()
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub FrmM0100_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Nothing has been selected yet, so the initial query passes an empty ID and the first row
        ' becomes active. Finally clears the guard that was set at construction. This enables the
        ' other handlers only after the first load, even if that load failed.
        Try
            ' 最初のコントロールにフォーカスを設定
            txtUSERID.Focus()

            'フォームをアクティブにする
            Me.Activate()

            ' 一覧データ取得
            Me.showListData("")
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 画面が閉じられる時に、変更があればユーザー情報を再読み込みする
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">FormClosedEventArgs</param>
    ''' <remarks></remarks>
    Private Sub FrmM0100_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs only when data changed during this session. It reloads the shared user list from
        ' the user database so that additions, edits and deletion flags are reflected there.
        ' Errors are reported, but the close still proceeds.
        Try
            ' 変更があった場合
            If _updateFlg Then
                ' 利用者マスタデータベースに接続
                Using con As New OleDbConnection(ConnectionString_UserMdb)
                    con.Open()

                    ' ユーザー情報の再読み込み
                    USERINFOList.Initialize(con)

                    con.Close()
                End Using
            End If
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            '何も入力条件がない場合、確認メッセージをだす
            If Trim(txtUSERID.Text & "") = "" AndAlso Trim(txtUSERNAME.Text & "") = "" AndAlso Trim(cmbBUNRUIKBN.SelectedCode & "") = "" Then
                ' This prompt appears only when all three filters are blank, and its wording
                ' depends on whether deleted rows are included. Answering anything but Yes returns
                ' focus to the ID box without querying; Finally still clears the guard.
                Dim mr = New DialogResult
                If chkDelDisp.Checked Then
                    mr = ShowConfirmMessageYesNo(Me, "全件、表示しますか？", "確認メッセージ")
                Else
                    mr = ShowConfirmMessageYesNo(Me, "全件（削除データを除く）表示しますか？", "確認メッセージ")
                End If

                If mr <> DialogResult.Yes Then
                    txtUSERID.Focus()
                    Exit Sub
                End If
            End If

            ' データ情報取得を行う
            Call Me.showListData("")

        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            ' 項目のクリア
            txtUSERID.Text = ""
            ' Only the filter inputs are cleared. The grid and the include-deleted checkbox keep
            ' their state until the next search.
            txtUSERNAME.Text = ""
            cmbBUNRUIKBN.SelectedCode = ""
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' キャンセルボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            ' Setting DialogResult before Close tells a caller that opened this form modally that
            ' it was cancelled. Closing still raises FormClosed, with its reload when _updateFlg
            ' is set.
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub
#End Region

#Region "スプレッド"
    Private Sub spdMain_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spdMain.CellDoubleClick
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            ' ヘッダー部ダブルクリックはキャンセル
            If e.ColumnHeader Then
                ' Double-clicks on the column header are ignored instead of opening the edit form.
                e.Cancel = True
                Exit Sub
            End If

            Call Me.showEditForm(Enums.EditMode.editData)
            ' Marking the event cancelled suppresses the grid's own double-click handling after
            ' the edit dialog has closed.
            e.Cancel = True
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub spdMain_KeyDown(sender As Object, e As KeyEventArgs) Handles spdMain.KeyDown
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            ' Enterキー押下時、選択行の編集画面を開く
            If e.KeyCode = Keys.Enter Then
                ' Enter opens the active row in edit mode. Other keys are left to the grid's
                ' default behaviour.
                Call Me.showEditForm(Enums.EditMode.editData)
            End If
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' LeaveCell : 行ヘッド部を選択時
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub spdMain_LeaveCell(sender As Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles spdMain.LeaveCell
        ' This handler is not guarded by _eventCancelFlg, so the highlight moves on every cell
        ' change, including changes caused by code. The previous cell returns to its default
        ' colour and the new cell gets SpdSelectRowColor.
        spdMain.ActiveSheet.Cells(e.Row, e.Column).ResetBackColor()
        spdMain.ActiveSheet.Cells(e.NewRow, e.NewColumn).BackColor = SpdSelectRowColor
    End Sub

    Private Sub spdMain_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spdMain.SelectionChanged
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            ' Keeps the delete button in step with the deletion flag of the newly selected row.
            Call setButtonEnabled()     ' ボタン活性設定

        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub
#End Region

#Region "メンテナンスボタン"
    ''' <summary>
    ''' 新規追加ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        ' Add mode skips showEditForm's selection check, so it opens even when the grid is empty.
        Try
            '処理中
            _eventCancelFlg = True

            ' フォーム表示
            Call Me.showEditForm(Enums.EditMode.addData)
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' コピーして追加ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        ' Copy-add requires a selected row; showEditForm passes that row's user ID to the edit
        ' form.
        Try
            '処理中
            _eventCancelFlg = True

            ' フォーム表示
            Call Me.showEditForm(Enums.EditMode.copyAddData)
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            ' フォーム表示
            Call Me.showEditForm(Enums.EditMode.editData)
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        ' deleteData performs its own checks and confirmation. The guard stops other handlers from
        ' starting while it runs.
        Try
            '処理中
            _eventCancelFlg = True

            ' データ削除
            Call Me.deleteData()
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub
#End Region

#Region "ボタンイベント"
    ''' <summary>
    ''' Excel出力ボタンClick時の処理
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        '処理中の場合は再度処理を中止
        If _eventCancelFlg = True Then Exit Sub

        Try
            '処理中
            _eventCancelFlg = True

            '出力対象データがない場合、メッセージを通知して処理中断
            If spdMain_Sheet1.RowCount = 0 Then
                ' The check uses the rows currently in the sheet, not a fresh query, so it
                ' reflects the last search's filters.
                ShowErrMessage(Me, "出力データがありません。", "Excel出力")
                Exit Sub
            End If

            ' Excel出力
            btnExcel.SaveListToExcel(Me, spdMain_Sheet1, False)
        Catch ex As Exception
            Call ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理終了
            _eventCancelFlg = False
        End Try
    End Sub
#End Region

#Region "関数"
    ''' <summary>
    ''' フォームを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub formInit()
        '全コントロールのクリア
        Call ItemClear(Me.Controls)

        'タイトルにマルチユーザー表示
        If MultiUserFlg = True Then
            ' MultiUserFlg chooses which suffix is appended to the designer title.
            Me.Text = Me.Text & "（マルチユーザー版）"
        Else
            Me.Text = Me.Text & "（スタンドアロン版）"
        End If

        ' スプレッドの初期化
        Call ListSheetInit(spdMain, True, True)

        ' スプレッドの行初期化
        spdMain_Sheet1.RowCount = 0
        ' A width of 0 hides the deletion flag and classification code columns but keeps their
        ' values in the cells; setButtonEnabled reads DELFLG from there.
        spdMain_Sheet1.Columns(colIndex.DELFLG).Width = 0
        spdMain_Sheet1.Columns(colIndex.BUNRUIKBN).Width = 0


        'コンボボックス：分類区分
        Call SetComboLocal(cmbBUNRUIKBN, "USER_BUNRUIKBN", "", "")

    End Sub

    ''' <summary>
    ''' スプレッドにデータをセットする
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function showListData(ByVal selId As String) As Boolean
        'ADO操作宣言
        Dim udao As New USERINFODA
        ' データテーブル
        Dim dt As New DataTable
        '選択行インデックス
        Dim rowIdx As Integer = 0
        ' WkRowIdx advances once per DataRow, so sheet row N holds the Nth row of the result in
        ' query order.
        Dim WkRowIdx As Integer = 0

        Try
            'スプレッド行削除
            spdMain_Sheet1.RowCount = 0
            spdMain.Refresh()

            ' データを取得する
            Using con As New OleDbConnection(ConnectionString_UserMdb)
                con.Open()

                ' The raw textbox text, the combo's selected code and the include-deleted checkbox
                ' are passed as filters. The filtering itself happens inside USERINFODA.
                dt = udao.GetListDataSearchUser(txtUSERID.Text, txtUSERNAME.Text, cmbBUNRUIKBN.SelectedCode, chkDelDisp.Checked, con)

                con.Close()
            End Using

            ' データがない場合
            If dt.Rows.Count = 0 Then
                ' An empty result leaves the grid cleared and is still reported to the caller as
                ' success.
                ShowErrMessage(Me, "該当データがありません。", "検索結果")
                Return True
            End If

            ' Layout is suspended while cells are filled and is resumed in Finally.
            spdMain.SuspendLayout()

            ' スプレッドにデータを設定する
            spdMain_Sheet1.RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                ' Appending "" turns DBNull into an empty string before the value is stored in the
                ' cell.
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.USERID).Value = dr("USERID") & ""
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.USERNAME).Value = dr("USERNAME") & ""
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.USERNAMEKANA).Value = dr("USERNAMEKANA") & ""
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.BUNRUIKBN_DISP).Value = dr("BUNRUIKBN_DISP") & ""
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.BIKO).Value = dr("BIKO") & ""
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.BUNRUIKBN).Value = dr("BUNRUIKBN") & ""

                ' 削除フラグ
                spdMain_Sheet1.Cells(WkRowIdx, colIndex.DELFLG).Value = dr("DELFLG") & ""
                ' 削除済みの場合は背景色を設定
                If CStr(dr("DELFLG") & "") = "1" Then
                    ' The whole row, not just the flag cell, is painted in _delColor.
                    spdMain_Sheet1.Rows(WkRowIdx).BackColor = _delColor
                End If

                ' 選択番号に一致するインデックスを退避
                If selId <> "" AndAlso CStr(dr("USERID") & "") = selId Then rowIdx = WkRowIdx

                WkRowIdx = WkRowIdx + 1
            Next
            ' rowIdx stays 0 when selId is empty or matches no row, so the first row is selected.
            ' For example, if selId is found in the third data row, rowIdx is 2.
            If dt.Rows.Count > 0 Then
                ' 行選択
                SetAndShowActiveRow(spdMain, rowIdx)
            Else
                ' 件数が0件の場合、先頭の行を選択
                If spdMain_Sheet1.RowCount > 0 Then SetAndShowActiveRow(spdMain, 0)
            End If

            ' フォーカスを設定する
            spdMain.Focus()

            ' ボタンの制御
            setButtonEnabled()

            Return True

        Catch ex As Exception
            ' Errors are rethrown so that each calling handler reports them through its own
            ' message, and Finally still resumes layout.
            Throw
        Finally
            spdMain.ResumeLayout(True)
        End Try
    End Function

    ''' <summary>
    ''' データ入力画面を開く
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showEditForm(ByVal mode As Enums.EditMode)
        ' ActiveRowIndex can be -1 with no selection. strUserId then stays empty, and add mode opens
        ' with an empty ID.
        Dim strUserId As String = ""

        ' 選択行のユーザーIDを取得
        If spdMain_Sheet1.RowCount > 0 AndAlso spdMain_Sheet1.ActiveRowIndex >= 0 Then
            ' The ID is read from the visible grid cell of the active row, so it reflects the last
            ' load rather than the database.
            strUserId = CStr(spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.USERID).Value & "")
        End If

        ' データが選択されていない場合、選択の確認メッセージ表示 ※新規追加モードの場合はチェック除外
        If (mode = Enums.EditMode.editData OrElse mode = Enums.EditMode.copyAddData) AndAlso strUserId = "" Then
            ' メッセージ表示
            ShowErrMessage(Me, "データがありません。", "選択の確認")
            ' Edit and copy-add stop here when there is no ID; add mode continues.
            Exit Sub
        End If

        ' The Using block disposes the edit form once its dialog has closed.
        Using frm As New FrmM0110
            ' 処理区分
            frm.EditType = mode
            ' データID
            frm.USERID = strUserId

            ' frm.USERID is read back after the dialog, so the edit form decides which record is
            ' reselected, such as a newly added ID.
            Dim ret As DialogResult = frm.ShowDialog(Me)    ' コミット後、選択されたIDを移動先に指定
            If ret = Windows.Forms.DialogResult.OK Then
                ' 背景色が残るため、初期化しておく
                If spdMain_Sheet1.ActiveCell IsNot Nothing Then
                    ' This removes the highlight that LeaveCell put on the active cell, because
                    ' the reload may place a different record on that row.
                    spdMain_Sheet1.ActiveCell.ResetBackColor()
                End If

                ' 変更フラグをセット
                _updateFlg = True
                ' データ再表示
                showListData(frm.USERID)
            End If

            ' フォーカス設定
            spdMain.Focus()
        End Using
    End Sub

    ''' <summary>
    ''' データを削除する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub deleteData()
        Dim selId As String
        Dim strUserId As String = ""
        ' データなしの場合
        If spdMain_Sheet1.RowCount <= 0 Then
            ' メッセージ表示
            ShowErrMessage(Me, "データがありません。", "選択の確認")
            ' With an empty grid there is nothing to delete, and no database access takes place.
            Exit Sub
        End If
        ' 選択行のユーザーIDを取得
        If spdMain_Sheet1.RowCount > 0 AndAlso spdMain_Sheet1.ActiveRowIndex >= 0 Then
            ' An active row index of -1 leaves strUserId empty, which is caught by the next check.
            strUserId = CStr(spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.USERID).Value & "")
        End If
        ' データが選択されていない場合、選択の確認メッセージ表示
        If strUserId = "" Then
            ' メッセージ表示
            ShowErrMessage(Me, "データがありません。", "選択の確認")
            Exit Sub
        End If

        ' ユーザーIDがUSEの場合、削除不可能
        If strUserId = "USE" Then
            ShowErrMessage(Me, "このユーザーは削除できません。", "削除チェック")
            Exit Sub
        End If

        ' 削除確認
        If ShowConfirmMessageYesNo(Me, (spdMain_Sheet1.ActiveRowIndex + 1) & "行目を削除します。よろしいですか？", "削除確認") <> DialogResult.Yes Then
            ' The row number in the message is 1-based, so an active row index of 2 is shown as
            ' "3行目".
            Exit Sub
        End If
        ' 再表示後の選択IDを決定
        If chkDelDisp.Checked Then
            ' When deleted rows are shown, the row stays in the list after being flagged. The same
            ' ID is therefore reselected and now appears in _delColor.
            selId = strUserId
        Else
            ' Otherwise the row disappears from the reloaded list. A single row leaves nothing to
            ' select, the last row falls back to the previous one, and any other row moves to the
            ' next. With 5 rows, active index 4 picks the ID at index 3, and active index 2 also
            ' picks the ID at index 3.
            If spdMain_Sheet1.RowCount = 1 Then
                selId = ""
            ElseIf spdMain_Sheet1.ActiveRowIndex = spdMain_Sheet1.RowCount - 1 Then
                selId = CStr(spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex - 1, colIndex.USERID).Value & "")
            Else
                selId = CStr(spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex + 1, colIndex.USERID).Value & "")
            End If
        End If

        ' 利用者データの削除フラグの更新
        Dim udao As New USERINFODA

        Using con As New OleDbConnection(ConnectionString_UserMdb)
            con.Open()

            ' This is a logical deletion only: DELFLG is set to "1" and the record itself is kept.
            udao.UpdateDelflg(strUserId, "1", con)     '削除フラグ設定

            con.Close()

            Dim output As String = String.Empty

            output += "利用者情報論理削除　" + "利用者番号：" + strUserId
            ' The log entry is written only after the flag update has succeeded, since an
            ' exception there skips this line.
            Call Outputlog(Me, Me.Name, output)
        End Using

        ' 変更フラグをセット
        _updateFlg = True
        ' データを再表示する
        Call showListData(selId)
        ' 背景色の設定
        If spdMain_Sheet1.ActiveCell IsNot Nothing Then
            ' The reselected active cell is given the same highlight that LeaveCell applies when
            ' moving between cells.
            spdMain_Sheet1.ActiveCell.BackColor = SpdSelectRowColor
        End If
    End Sub

    ''' <summary>
    ''' ボタンの制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setButtonEnabled()
        '削除済みは削除ボタン使用不可
        If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.DELFLG).Value & "" = "1" Then     ' 削除フラグ
            ' The active row's DELFLG is read from the hidden column. A row already flagged "1"
            ' cannot be deleted again, so the button is disabled.
            btnDel.Enabled = False
        Else
            '削除済みでない場合は削除ボタン使用可能とする
            btnDel.Enabled = True
        End If
    End Sub
#End Region
End Class
