' Lists the rows from LOCALINFODA in the spdMain grid and lets the user add, copy, edit, delete or
' export them, with copy, edit and delete allowed per row by hidden flag columns. Add, copy and
' edit open FrmM0210 modally and reload the list on OK. Delete removes the record, writes a log
' line and reloads the list. _eventCancelFlg blocks re-entrant event handling, and _updateFlg
' makes the form reload GlobalInfo.LOCALINFOList from the database when it closes. An
' administrator can also start a system reset through FrmC0400, which closes this form with OK and
' EditResetMode set to 1.
Imports System.Data.OleDb
Imports UICommon

Public Class FrmM0200

    ''' <summary>
    ''' Starts True so grid and button events raised while the form loads and fills the list are
    ''' ignored; FrmM0200_Shown clears it. Each handler sets it while working so nested events
    ''' (SelectionChanged during a reload, for example) return at once.
    ''' </summary>
    Dim _eventCancelFlg As Boolean = True
    ''' <summary>
    ''' Set after any successful add, copy, edit or delete; FormClosed then re-initialises the
    ''' shared LOCALINFOList so other screens see the changes.
    ''' </summary>
    Dim _updateFlg As Boolean = False
    Public ReadOnly Property UpdateFlg() As Boolean
        Get
            Return _updateFlg
        End Get
    End Property

    ''' <summary>
    ''' Stays 0 unless the system reset dialog returns OK, in which case it becomes 1 before this
    ''' form closes with DialogResult.OK, so the caller can tell a reset apart from a normal close.
    ''' </summary>
    Public Property EditResetMode() As Integer
        Get
            Return _EditResetMode
        End Get
        Set(ByVal Value As Integer)
            _EditResetMode = Value
        End Set
    End Property
    Private _EditResetMode As Integer = 0

    Private Sub FrmM0200_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' formInit loads the list before the form is first shown, so the grid is already
            ' filled when it appears.
            formInit()
            Me.Show()
            Me.Refresh()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub FrmM0200_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try
            spdMain.Focus()
            Me.Activate()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            ' Event handling is enabled only here, after the first Shown, so nothing done during
            ' Load can trigger the handlers.
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub FrmM0200_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try
            ' The database is opened again only when this form changed data, and
            ' GlobalInfo.LOCALINFOList is rebuilt from it.
            If _updateFlg Then
                Using cn As OleDbConnection = New OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                    cn.Open()
                    GlobalInfo.LOCALINFOList.Initialize(cn)
                    cn.Close()
                End Using
            End If
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True

            ' Cancel is the result when the user leaves without a system reset; only the reset
            ' path returns OK.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' This handler is not gated by _eventCancelFlg, so the highlight follows the active cell even
    ''' during reloads.
    ''' </summary>
    Private Sub spdMain_LeaveCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles spdMain.LeaveCell


        '前回選択背景色をクリア
        Me.spdMain.ActiveSheet.Cells(e.Row, e.Column).ResetBackColor()


        ' Paints the destination cell in the selection colour; deleteData repaints it after a
        ' reload because no LeaveCell event fires then.
        Me.spdMain.ActiveSheet.Cells(e.NewRow, e.NewColumn).BackColor = SpdUtility.SpdSelectRowColor


    End Sub

    Private Sub spdMain_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spdMain.SelectionChanged

        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            ' Button states follow the permission flags of the newly active row.
            setButtonEnabled()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            ' Add mode needs no row permission; showEditForm still passes along the active row's
            ' key.
            showEditForm(Enums.EditMode.addData)
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            showEditForm(Enums.EditMode.copyAddData)
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            showEditForm(Enums.EditMode.editData)
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            ' deleteData does its own permission check, confirmation and reload.
            deleteData()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            ' An empty grid only shows a message; the Finally block still re-enables events after
            ' the early Exit Sub.
            If spdMain_Sheet1.RowCount = 0 Then
                MsgUtility.ShowErrMessage(Me, "出力データがありません。", "Excel出力")
                Exit Sub
            End If

            btnExcel.SaveListToExcel(Me, spdMain_Sheet1, False)
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnSystemReset_Click(sender As Object, e As EventArgs) Handles btnSystemReset.Click

        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            ' The reset is open only to users with admin rights; others get a warning and nothing
            ' else happens.
            _eventCancelFlg = True
            'システムリセット権限をチェックする
            If PrjCommonFunc.hasAdminKengen = False Then
                MsgUtility.ShowWarningMessage(Me, "この機能は管理者権限のあるユーザーのみ使用できます。", "権限チェック")
                Exit Sub
            End If

            Using resetForm As FrmC0400 = New FrmC0400
                Dim dlgRes As DialogResult = resetForm.ShowDialog()
                If dlgRes = Windows.Forms.DialogResult.OK Then
                    ' The string "1" is converted to the Integer 1 by the property setter.
                    EditResetMode = "1"
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Dispose()
                End If
            End Using
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

#Region "プライベートメソッド"

    ''' <summary>
    ''' Grid column order; the last three hold per-row "1" flags for copy-add, edit and delete, and
    ''' formInit hides them.
    ''' </summary>
    Private Enum colIndex
        KEYCD = 0
        KEYNAME
        BIKO
        SORTNO
        ADDKAFLG
        UPDKAFLG
        DELKAFLG
    End Enum

    ''' <summary>
    ''' フォーム初期化処理
    ''' </summary>
    Private Sub formInit()

        '**項目クリア
        Me.ItemClear(Me.Controls)

        ' The title gets a suffix naming the multi-user or stand-alone mode.
        If GlobalInfo.MultiUserFlg = True Then
            Me.Text = Me.Text & "（マルチユーザー版）"
        Else
            Me.Text = Me.Text & "（スタンドアロン版）"
        End If

        btnSystemReset.BackColor = Color.DarkRed

        SpdUtility.ListSheetInit(spdMain, True, True)

        spdMain_Sheet1.RowCount = 0

        ' Setting the width to 0 hides the flag columns but keeps their values in the sheet, where
        ' setButtonEnabled, showEditForm and deleteData read them.
        spdMain_Sheet1.Columns(colIndex.ADDKAFLG).Width = 0
        spdMain_Sheet1.Columns(colIndex.UPDKAFLG).Width = 0
        spdMain_Sheet1.Columns(colIndex.DELKAFLG).Width = 0
        showListData("")

    End Sub

    ''' <summary>
    ''' Clears and refills the grid from GetListData, then makes the row whose KEYCD equals selId
    ''' active. rowIdx starts at 0, so an empty or unmatched selId selects the first row. When no
    ''' data is found it shows a message and returns before setting the buttons. Exceptions are
    ''' rethrown to the calling handler, which reports them.
    ''' </summary>
    Private Function showListData(ByVal selId As String) As Boolean

        Dim daLocal As New LOCALINFODA
        Dim dt As New DataTable
        Dim rowIdx As Integer = 0
        Dim idx As Integer = 0


        Try
            spdMain_Sheet1.RowCount = 0
            spdMain.Refresh()

            '***データ一覧取得

            Using cn As OleDbConnection = New OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                cn.Open()
                dt = daLocal.GetListData(cn)
                cn.Close()
            End Using

            '*** SpreadData表示処理
            If dt.Rows.Count = 0 Then
                '***該当データなし
                MsgUtility.ShowErrMessage(Me, "該当データがありません。", "検索結果")
                Return True
            Else
                '***データ表示
                spdMain.SuspendLayout()
                ' The sheet is sized once, and idx then counts from 0 so each DataRow lands on its
                ' own sheet row in query order.
                spdMain_Sheet1.RowCount = dt.Rows.Count
                With spdMain_Sheet1
                    For Each dataRow As DataRow In dt.Rows
                        ' Appending "" turns each value into a string, so later comparisons with
                        ' "1" and with selId are string comparisons.
                        .Cells(idx, colIndex.KEYCD).Value = dataRow("KEYCD") & ""
                        .Cells(idx, colIndex.KEYNAME).Value = dataRow("KEYNAME") & ""
                        .Cells(idx, colIndex.BIKO).Value = dataRow("BIKO") & ""
                        .Cells(idx, colIndex.SORTNO).Value = dataRow("SORTNO") & ""

                        '新規追加権限
                        .Cells(idx, colIndex.ADDKAFLG).Value = dataRow("ADDKAFLG") & ""

                        '編集権限
                        .Cells(idx, colIndex.UPDKAFLG).Value = dataRow("UPDKAFLG") & ""

                        '削除権限
                        .Cells(idx, colIndex.DELKAFLG).Value = dataRow("DELKAFLG") & ""

                        '***置くべき行のインデックスを取得
                        If selId <> "" AndAlso dataRow("KEYCD") & "" = selId Then
                            ' The last match wins if several rows share selId.
                            rowIdx = idx
                        End If

                        idx += 1
                    Next

                End With
            End If

            '削除後はその前の行を選択
            If dt.Rows.Count > 0 Then
                ' Example: after editing the record whose key is on row 3, selId matches at idx 3,
                ' so row 3 becomes active and is scrolled into view.
                SpdUtility.SetAndShowActiveRow(spdMain, rowIdx)
            Else
                If spdMain_Sheet1.RowCount > 0 Then
                    SpdUtility.SetAndShowActiveRow(spdMain, 0)
                End If
            End If

            spdMain.Focus()

            ' Called directly because SelectionChanged is ignored while the calling handler holds
            ' _eventCancelFlg.
            setButtonEnabled()

            Return True

        Catch ex As Exception
            Throw
        Finally
            spdMain.ResumeLayout(True)
        End Try
    End Function

    ''' <summary>
    ''' 編集画面表示
    ''' </summary>
    ''' <param name="mode"></param>
    Private Sub showEditForm(ByVal mode As Enums.EditMode)

        '***編集対象データCD取得
        Dim keyCD As String = ""

        If spdMain_Sheet1.RowCount > 0 AndAlso spdMain_Sheet1.ActiveRowIndex >= 0 Then

            Select Case mode
                Case Enums.EditMode.copyAddData
                    '***コピーして追加権限チェック
                    If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.ADDKAFLG).Value & "" <> "1" Then Exit Sub

                Case Enums.EditMode.editData
                    '***編集権限チェック
                    If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.UPDKAFLG).Value & "" <> "1" Then Exit Sub
            End Select

            keyCD = spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.KEYCD).Value & ""
        End If

        ' Only copy and edit need a source row; add goes ahead with an empty keyCD.
        If (mode = Enums.EditMode.editData OrElse mode = Enums.EditMode.copyAddData) AndAlso keyCD = "" Then
            MsgUtility.ShowErrMessage(Me, "データがありません。", "選択の確認")
            Exit Sub
        End If

        Using edit_frm As FrmM0210 = New FrmM0210
            '*** 親情報（データ表示）をセット
            edit_frm.EditType = mode
            edit_frm.KEYCD = keyCD

            '***編集フォーム表示

            Dim dlgRes As DialogResult = edit_frm.ShowDialog(Me)

            ' Any result other than OK leaves the list as it is, so _updateFlg stays as it was.
            If dlgRes = Windows.Forms.DialogResult.OK Then
                'OKの場合　一覧表示させて戻る

                'キーセル値をクリア
                If spdMain_Sheet1.ActiveCell IsNot Nothing Then
                    ' The old highlight is cleared here because the reload makes another cell
                    ' active without raising LeaveCell.
                    spdMain_Sheet1.ActiveCell.ResetBackColor()
                End If

                _updateFlg = True
                ' The key is read back from the edit form after the dialog closes, so the row
                ' holding that key is selected after the reload.
                showListData(edit_frm.KEYCD)
            End If

            spdMain.Focus()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the active row's record after a permission check and a Yes/No confirmation, then
    ''' reloads the list with a neighbouring row selected. Rows whose DELKAFLG is not "1" are
    ''' skipped without a message.
    ''' </summary>
    Private Sub deleteData()


        '***編集対象データID取得
        Dim keyCD As String = ""

        If spdMain_Sheet1.RowCount > 0 AndAlso spdMain_Sheet1.ActiveRowIndex >= 0 Then
            '***キーデータセット
            If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.DELKAFLG).Value & "" <> "1" Then Exit Sub
            keyCD = spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.KEYCD).Value & ""

        End If

        If keyCD = "" Then
            MsgUtility.ShowErrMessage(Me, "データがありません。", "選択の確認")
            Exit Sub
        End If

        ' The prompt shows a 1-based row number: ActiveRowIndex 2 appears as "3行目".
        If MsgUtility.ShowConfirmMessageYesNo(Me, spdMain_Sheet1.ActiveRowIndex + 1 & "行目を削除します。よろしいですか？", "削除確認") <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        '削除後に選択する行データキー取得
        Dim selKey As String
        ' The key to reselect is taken before the delete. With one row nothing remains, so the key
        ' is empty. Deleting the last of 5 rows (index 4) reselects index 3. Deleting index 1
        ' reselects the key from index 2, which moves up to index 1 after the reload.
        If spdMain_Sheet1.RowCount = 1 Then
            selKey = ""

        ElseIf spdMain_Sheet1.ActiveRowIndex = spdMain_Sheet1.RowCount - 1 Then

            '最終行を削除する場合は１つ前を選択
            selKey = spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex - 1, colIndex.KEYCD).Value & ""
        Else

            '最終行以外を削除する場合は　１つ下を選択（削除後は同位置に来る）
            selKey = spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex + 1, colIndex.KEYCD).Value & ""
        End If

        Dim daLocal As New LOCALINFODA
        Using cn As OleDbConnection = New OleDbConnection(MdbAccess.ConnectionString_UserMdb)
            cn.Open()
            ' The delete uses the key alone; no other confirmation or check happens past this
            ' point.
            daLocal.Delete(keyCD, cn)

            cn.Close()

            'ログ出力　削除
            Dim logMessage As String = String.Empty
            logMessage = "システム情報物理削除　コード：" + keyCD 'この方がそのままコピペできるので
            ' The log line is written only after Delete returns, so a failed delete leaves no log
            ' entry.
            PrjCommonFunc.Outputlog(Me, Me.Name, logMessage)
        End Using

        _updateFlg = True

        ' If selKey is empty, showListData falls back to row 0 or, with an empty table, shows its
        ' no-data message.
        showListData(selKey)

        If spdMain_Sheet1.ActiveCell IsNot Nothing Then
            ' The new active cell is repainted because no LeaveCell event ran for it.
            spdMain_Sheet1.ActiveCell.BackColor = SpdUtility.SpdSelectRowColor
        End If

    End Sub

    ''' <summary>
    ''' Each of copy, update and delete is enabled with the normal control colour only when the
    ''' active row's matching flag is "1"; otherwise it is disabled and greyed dark. Add and the
    ''' other buttons are never changed here.
    ''' </summary>
    Private Sub setButtonEnabled()

        If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.ADDKAFLG).Value & "" = "1" Then
            btnCopy.Enabled = True
            btnCopy.BackColor = Color.FromKnownColor(KnownColor.Control)
        Else
            btnCopy.Enabled = False
            btnCopy.BackColor = Color.DimGray
        End If

        If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.UPDKAFLG).Value & "" = "1" Then
            btnUpdate.Enabled = True
            btnUpdate.BackColor = Color.FromKnownColor(KnownColor.Control)
        Else
            btnUpdate.Enabled = False
            btnUpdate.BackColor = Color.DimGray
        End If

        If spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.DELKAFLG).Value & "" = "1" Then
            btnDel.Enabled = True
            btnDel.BackColor = Color.FromKnownColor(KnownColor.Control)
        Else
            btnDel.Enabled = False
            btnDel.BackColor = Color.DimGray
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Double-clicking a cell opens the active row for editing, like the update button.
    ''' </summary>
    Private Sub spdMain_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spdMain.CellDoubleClick
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            '*** 行ヘッダはイベント抜け
            If e.ColumnHeader = True Then
                ' Cancelling the event stops the grid's own double-click handling, both here for
                ' header clicks and after opening the editor.
                e.Cancel = True
                Exit Sub
            End If
            showEditForm(Enums.EditMode.editData)
            e.Cancel = True


        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub
    Private Sub spdMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spdMain.KeyDown
        If _eventCancelFlg = True Then
            Exit Sub
        End If

        Try
            _eventCancelFlg = True
            ' Enter opens the active row in edit mode, with the same permission check as the
            ' update button; other keys pass through.
            If e.KeyCode = Keys.Enter Then
                showEditForm(Enums.EditMode.editData)
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

End Class
