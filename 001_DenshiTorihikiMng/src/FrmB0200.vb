' Shows the change history of one electronic-transaction record, chosen by EditSeq, in a Spread
' grid. From there the user can export the list to Excel, open a detail form for a row, or open
' the row's stored file through a temporary copy. Load checks the display permission and restores
' the saved window layout. Shown checks the storage folder, then runs formInit and setFormValue in
' that order to style and fill the grid. Every handler shares _eventCancelFlg to ignore events
' raised while another handler or the setup is running. EditSeq must be set before the form is
' shown, because setFormValue reads it once.
Imports System.IO

Public Class FrmB0200
    Inherits UICommon.BaseForm

#Region "定数宣言"

    ''' <summary>
    ''' シートの列
    ''' </summary>
    Private Enum colIndex
        ''' <summary>
        ''' These values are column positions in spdMain_Sheet1, and every cell read and write below
        ''' indexes by them, so they must stay in step with the grid's column order.
        ''' </summary>
        UpdateDt = 0
        UpdateUser = 1
        Riyu = 2
        Kbn = 3
        Kind = 4
        TrDt = 5
        Tr = 6
        Kin = 7
        AddDt = 8
        AddUser = 9
        RirekiUpDt = 10
        RirekiUpUser = 11
        DeleteFlg = 12
        RirekiSeq = 13
        File = 14
        ''' <summary>
        ''' Only a button click in this column opens a file; spdMain_ButtonClicked checks
        ''' ActiveColumnIndex against it.
        ''' </summary>
        Open = 15
    End Enum

#End Region

    ''' <summary>
    ''' イベントキャンセルフラグ
    ''' </summary>
    ''' <remarks>デフォルトはTrueを設定する(様々な外乱対策の為)。使用後解放すること。</remarks>
    Private _eventCancelFlg As Boolean = True


    ''' <summary>
    ''' 編集する伝票番号を設定する
    ''' </summary>
    Public Property EditSeq As Decimal

    ''' <summary>
    ''' フォームがロードされる時に発生します
    ''' </summary>
    Private Sub FrmB0200_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Permission is checked before anything else; a user without display rights gets a warning
        ' and the form closes before any layout is restored.
        Try

            '権限の設定がない場合、起動できない
            If Not PrjCommonFunc.checkAuthorityDisplay(Me, Me.Name, GlobalInfo.LoginUser.USERID) Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "権限がないため、起動できません。", "権限チェック")
                Me.Close()
                Exit Sub
            End If

            'いったん非表示にする
            Me.Hide()

            'フォーム位置等を設定
            Me.FormSettingLoad("DenshiTorihikiMng")

            '再表示
            Me.Show()

            ' The form is hidden while FormSettingLoad applies the saved position and size, then
            ' shown again with them in place.
            Me.Refresh()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' フォームの表示処理が完了した時に発生します
    ''' </summary>
    Private Sub FrmB0200_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            ' 電子帳簿機能の証憑台帳保存先フォルダが存在するかチェック
            If Not PrjCommonFunc.checkDenshiFolder(Me) Then
                ' No is the result the caller sees when the storage folder check fails, distinct
                ' from the Cancel set by the close button.
                Me.DialogResult = DialogResult.No 'メニューから呼び出し時、Flgとして使用のため
                Me.Dispose() 'キャンセル
                Exit Sub
            End If

            'フォーム初期化
            Call formInit()
            '画面項目設定
            Call setFormValue()

            'フォーカス設定
            Me.spdMain.Focus()

            Me.Focus() 'イベント発生の為
            Me.Activate()
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' This is the only place the flag first drops from its initial True, so grid events
            ' raised while the grid was being filled were ignored.
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' フォームが閉じられる時に発生します
    ''' </summary>
    Private Sub FrmB0200_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Raised so that events fired while the layout is saved and the form closes are
            ' ignored.
            _eventCancelFlg = True

            'フォーム位置等を設定
            Me.FormSettingSave(Me.Controls, "DenshiTorihikiMng")

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' フォームが閉じられた後に発生します
    ''' </summary>
    Private Sub FrmB0200_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Raised before Dispose so that control events raised during disposal return at their
            ' first line.
            _eventCancelFlg = True

            Me.Dispose()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Excel出力ボタン押下
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The export only checks the flag and never raises it, so other handlers can still run
        ' while the save dialog is up.
        If _eventCancelFlg Then Exit Sub
        Try
            ' checkAuthorityButton is asked for the Excel process class; without that right the
            ' handler returns silently.
            If Not PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, Enums.ProcessCls.Excel) Then Return

            ' The title is the plain screen name for the export and is put back afterwards, with
            ' the edition suffix added in formInit.
            Dim title As String = Me.Text
            Me.Text = "電子取引履歴一覧"
            If Me.btnExcel.SaveListToExcel(Me, spdMain_Sheet1, False) Then
                UICommon.MsgUtility.ShowInfoMessage(Me, "保存が完了しました。", "保存完了")
            End If
            Me.Text = title

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The flag is raised before Close so that events fired during closing are ignored; the
        ' Exit Sub inside Try still runs Finally, which lowers it again.
        If _eventCancelFlg Then Return
        Try
            _eventCancelFlg = True

            'キャンセルで終了
            Me.DialogResult = DialogResult.Cancel
            Me.Close()

            Exit Sub


        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 表示ボタン押下
    ''' </summary>
    Private Sub btnDisp_Click(sender As Object, e As EventArgs)
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True


        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 詳細ボタン押下 (詳細画面表示処理)
    ''' </summary>
    Private Sub btnDetail_Click(sender As Object, e As EventArgs) Handles btnDetail.Click
        ' The flag stays raised for as long as the modal detail form is open, so this form's grid
        ' events are ignored until it closes.
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            '詳細画面表示
            showDetailForm()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub


    ''' <summary>
    ''' SPREADの行選択時に行の全選択を行う
    ''' </summary>
    Private Sub spdMain_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spdMain.CellClick
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' Clicks on a column header are cancelled so the grid's default header handling does
            ' not run.
            If e.ColumnHeader Then
                e.Cancel = True
                Exit Sub
            End If


        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Spread上でダブルクリック (詳細画面表示処理)
    ''' </summary>
    Private Sub spdMain_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spdMain.CellDoubleClick
        If _eventCancelFlg Then Exit Sub
        Try

            'ヘッダーダブルクリック以外
            If e.ColumnHeader Then
                e.Cancel = True
                Exit Sub
            End If

            '詳細画面表示
            showDetailForm()

            ' Cancelling after the detail form closes suppresses the grid's own double-click
            ' handling of the cell.
            e.Cancel = True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Spread上でEnterKey (詳細画面表示処理)
    ''' </summary>
    Private Sub spdMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spdMain.KeyDown
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' Enter opens the detail form for the active row, and Handled stops the grid from also
            ' acting on the key.
            If e.KeyCode = Keys.Enter Then

                '詳細画面表示
                showDetailForm()

                e.Handled = True
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Spread上でボタン押下
    ''' </summary>
    Private Sub spdMain_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles spdMain.ButtonClicked

        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' A file is opened only for a click in the Open column on a real row; ActiveRowIndex
            ' is below zero when no row is active.
            If Me.spdMain_Sheet1.ActiveColumnIndex = colIndex.Open And Me.spdMain_Sheet1.ActiveRowIndex >= 0 Then
                Dim sheet As FarPoint.Win.Spread.SheetView
                sheet = Me.spdMain_Sheet1

                ' 該当行の情報を取得
                Dim UploadKbn = Trim(sheet.Cells(sheet.ActiveRowIndex, colIndex.Kbn).Value & "")
                ' The TrDt cell holds the text written by setFormValue in the "0000/00/00"
                ' pattern, and CDate turns it into the year-and-month folder name, six digits. If
                ' D02TRDT was zero the cell was never set, CDate fails, and the Catch below
                ' reports it.
                Dim NengetsuDate = CDate(sheet.Cells(sheet.ActiveRowIndex, colIndex.TrDt).Value).ToString("yyyyMM")
                Dim Torihiki = Trim(sheet.Cells(sheet.ActiveRowIndex, colIndex.Tr).Value & "")
                Dim Seq = Trim(sheet.Cells(sheet.ActiveRowIndex, colIndex.RirekiSeq).Value & "")
                Dim DenshiFilename = Trim(sheet.Cells(sheet.ActiveRowIndex, colIndex.File).Value & "")

                ' 格納先フォルダ作成
                Dim folder_rireki As String = Path.Combine(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH"), "rireki")      ' 1段目
                Dim folder_kbn As String = Path.Combine(folder_rireki, UploadKbn)                                                                                       ' 2段目
                Dim folder_nengetsu As String = Path.Combine(folder_kbn, NengetsuDate)                                                                                      ' 3段目
                Dim folder_torihiki As String = Path.Combine(folder_nengetsu, Torihiki)                                                                                     ' 4段目
                Dim folder_seq As String = Path.Combine(folder_torihiki, Seq)                                                                                               ' 5段目
                Dim folder_name As String = Path.Combine(folder_seq, DenshiFilename)

                ' ファイル存在有無判定
                '  存在なし場合、エラーメッセージ出力して戻る
                If Not File.Exists(folder_name) Then
                    UICommon.MsgUtility.ShowWarningMessage(Me, String.Format("対象の電子取引ファイルが存在しません。" & vbCrLf & _
                                                                             "　電子取引ファイル　：　{0}", Trim(folder_name & "")), "存在チェック")
                    Exit Sub
                End If

                ' 一時ファイル格納先作成
                Dim folder_Date As String = Now.ToString("yyyyMMddHHmmss")
                ' The folder is named to the second. Opening the same file twice within one second
                ' copies into the same folder, so the copy overwrites.
                Dim folder_TempRireki As String = Path.Combine(PrjConsts.CopyDir, folder_Date)
                ' CreateDirectory does nothing if the folder already exists, so a second open in
                ' the same second reuses it.
                Directory.CreateDirectory(folder_TempRireki)

                ' 一時ファイル格納先に、ファイル名（オリジナル）で格納
                Dim folder_TempTorihiki As String = Path.Combine(folder_TempRireki, DenshiFilename)

                '電子帳簿ファイルを取引データファイルにコピーする
                File.Copy(folder_name, folder_TempTorihiki, True)

                '実行
                System.Diagnostics.Process.Start(folder_TempTorihiki)

            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

#Region "Functionエリア"

    ''' <summary>
    ''' フォーム初期化
    ''' </summary>
    Private Sub formInit()

        ''画面項目のクリア
        Me.ItemClear(Me.Controls)


        ' The edition suffix is appended to the title once per Shown; btnExcel_Click saves and
        ' restores this full title around the export.
        If GlobalInfo.MultiUserFlg Then
            Me.Text = Me.Text & "（マルチユーザー版）"

        Else
            Me.Text = Me.Text & "（スタンドアロン版）"

        End If

        ' フォームのプロパティ設定
        spdMain_Sheet1.RowCount = 0

        ' スプレット初期化
        UICommon.SpdUtility.CellSheetInit(spdMain, True, True, False)

        ' シート見易化設定
        spdMain_Sheet1.AlternatingRows(0).BackColor = UICommon.SpdUtility.SpdOddColor
        spdMain_Sheet1.AlternatingRows(1).BackColor = UICommon.SpdUtility.SpdEvenColor
        spdMain.RetainSelectionBlock = True ' サーチ機能で行を非表示とした場合、Excel出力の範囲指定では「表示されているデータ」を選択する
    End Sub

    ''' <summary>
    ''' 項目設定
    ''' </summary>
    Private Sub setFormValue()

        ' The connection is created before Try so that Finally can dispose it even when setup or
        ' Open throws.
        Dim conn As New OleDb.OleDbConnection()
        Try

            ' The progress dialog lives only inside this Using and is disposed on every exit,
            ' including the early return for no rows.
            Using dialog As UICommon.ProgressDialog = PrjCommonFunc.ShowProgressDialog(Me, "表示中です。" & vbCrLf & "しばらくお待ちください…", "")

                ' 検索条件を設定
                txtSeq.Text = CStr(EditSeq)

                ' データ取得＆表示
                Dim rirekiDA As New D02RIREKIDA
                ' setDataSource_DataMdb is called before the connection string is used, and the
                ' connection is opened before it is passed to GetDataB0200.
                MdbAccess.setDataSource_DataMdb()
                conn = MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb)
                conn.Open()

                '一覧用データ取得
                Dim dt As DataTable = rirekiDA.GetDataB0200(EditSeq, conn)

                '件数設定
                lblKenSuu.Text = "件数 ： " & CStr(dt.Rows.Count)

                ' With no history rows the grid is emptied and the method returns after showing a
                ' count of 0; Finally still resumes layout and disposes the connection.
                If dt.Rows.Count <= 0 Then
                    '一覧クリア
                    spdMain_Sheet1.RowCount = 0
                    conn.Close()
                    conn.Dispose()
                    Exit Sub
                End If

                ' プログレスの最大回数設定
                dialog.Maximum = dt.Rows.Count + 1

                ' スプレッドの更新を抑止
                spdMain.SuspendLayout()

                ' シートクリア
                spdMain_Sheet1.RowCount = 0
                ' Setting RowCount to 0 first drops any old rows, and the second assignment then
                ' gives one grid row per DataTable row, filled in order by r.
                spdMain_Sheet1.RowCount = dt.Rows.Count

                Dim r As Integer = 0
                Dim focusIdx As Integer = -1

                ' データテーブル行ループ開始
                For Each tblRow As DataRow In dt.Rows

                    ' データの設定
                    Dim dUpdateDay As String = String.Empty
                    ' Date columns hold eight-digit numbers that the custom format splits with
                    ' slashes, for example 12345678 becomes "1234/56/78". Zero or non-numeric
                    ' values leave the part empty.
                    If Val(tblRow("D02UPDDT") & "") > 0 Then dUpdateDay = CInt(Val(tblRow("D02UPDDT") & "")).ToString("0000/00/00")

                    Dim dUpdateTime As String = String.Empty
                    ' Times are six-digit numbers, for example 93015 becomes "09:30:15" because
                    ' the format pads the number to six digits.
                    If Val(tblRow("D02UPDTM") & "") > 0 Then dUpdateTime = CInt(Val(tblRow("D02UPDTM") & "")).ToString("00:00:00")
                    ' Trim drops the joining space when either half is empty, so a row with
                    ' neither date nor time shows an empty cell.
                    spdMain_Sheet1.Cells(r, colIndex.UpdateDt).Value = Trim(dUpdateDay & " " & dUpdateTime & "")           ' 訂正削除日時

                    ' This column shows only the name lookup result, while the added and
                    ' last-updated user columns below fall back to the raw ID when no name is
                    ' found.
                    spdMain_Sheet1.Cells(r, colIndex.UpdateUser).Value = GlobalInfo.USERINFOList.GetName(Trim(tblRow("D02UPDUSERID") & ""))   ' 訂正削除者

                    spdMain_Sheet1.Cells(r, colIndex.Riyu).Value = Trim(tblRow("D02RIYU") & "")         ' 訂正削除理由

                    spdMain_Sheet1.Cells(r, colIndex.Kbn).Value = Trim(tblRow("D02KBN") & "")       ' 区分
                    spdMain_Sheet1.Cells(r, colIndex.Kind).Value = Trim(tblRow("D02KIND") & "")     ' 種類

                    ' The trade date cell is left unset when the value is zero;
                    ' spdMain_ButtonClicked reads this cell back with CDate.
                    If Val(tblRow("D02TRDT") & "") > 0 Then spdMain_Sheet1.Cells(r, colIndex.TrDt).Value = CInt(Val(tblRow("D02TRDT") & "")).ToString("0000/00/00")            ' 取引日付
                    spdMain_Sheet1.Cells(r, colIndex.Tr).Value = Trim(tblRow("D02TR") & "")             ' 取引先
                    ' The amount is stored as a number from Val, not as text, so it keeps its
                    ' numeric value in the grid.
                    spdMain_Sheet1.Cells(r, colIndex.Kin).Value = Val(tblRow("D02KIN") & "")           ' 金額

                    Dim dRirekiAddDay As String = String.Empty
                    If Val(tblRow("D02RADDDT") & "") > 0 Then dRirekiAddDay = CInt(Val(tblRow("D02RADDDT") & "")).ToString("0000/00/00")
                    Dim dRirekiAddTime As String = String.Empty
                    If Val(tblRow("D02RADDTM") & "") > 0 Then dRirekiAddTime = CInt(Val(tblRow("D02RADDTM") & "")).ToString("00:00:00")
                    spdMain_Sheet1.Cells(r, colIndex.AddDt).Value = Trim(dRirekiAddDay & " " & dRirekiAddTime & "")        ' 追加日時

                    ' If the ID has no entry in USERINFOList, the raw ID is shown instead.
                    Dim tmpUserId As String = GlobalInfo.USERINFOList.GetName(Trim(tblRow("D02RADDUSERID") & ""))
                    If tmpUserId <> "" Then
                        spdMain_Sheet1.Cells(r, colIndex.AddUser).Value = tmpUserId                                         ' 追加者
                    Else
                        spdMain_Sheet1.Cells(r, colIndex.AddUser).Value = Trim(tblRow("D02RADDUSERID") & "")                ' 追加者
                    End If

                    Dim dRirekiUpDay As String = String.Empty
                    If Val(tblRow("D02RUPDDT") & "") > 0 Then dRirekiUpDay = CInt(Val(tblRow("D02RUPDDT") & "")).ToString("0000/00/00")
                    Dim dRirekiUpTime As String = String.Empty
                    If Val(tblRow("D02RUPDTM") & "") > 0 Then dRirekiUpTime = CInt(Val(tblRow("D02RUPDTM") & "")).ToString("00:00:00")
                    spdMain_Sheet1.Cells(r, colIndex.RirekiUpDt).Value = Trim(dRirekiUpDay & " " & dRirekiUpTime & "")      ' 最終更新日時

                    tmpUserId = GlobalInfo.USERINFOList.GetName(Trim(tblRow("D02RUPDUSERID") & ""))
                    If tmpUserId <> "" Then
                        spdMain_Sheet1.Cells(r, colIndex.RirekiUpUser).Value = tmpUserId                                    ' 最終更新者
                    Else
                        spdMain_Sheet1.Cells(r, colIndex.RirekiUpUser).Value = Trim(tblRow("D02RUPDUSERID") & "")           ' 最終更新者
                    End If

                    ' 削除フラグが立っている場合
                    If Trim(tblRow("D02DELFLG") & "") = "1" Then
                        spdMain_Sheet1.Cells(r, colIndex.DeleteFlg).Value = "●"
                        spdMain_Sheet1.Rows(r).BackColor = Color.Silver
                    Else
                        spdMain_Sheet1.Cells(r, colIndex.DeleteFlg).Value = String.Empty
                    End If

                    spdMain_Sheet1.Cells(r, colIndex.File).Value = Trim(tblRow("D02DENSHINM") & "")                         ' 電子取引ファイル
                    ' showDetailForm and spdMain_ButtonClicked read this sequence back from the
                    ' grid as the key for the detail form and the file folder.
                    spdMain_Sheet1.Cells(r, colIndex.RirekiSeq).Value = Trim(tblRow("D02SEQ") & "")                         ' 電子取引履歴番号

                    ' カウントアップ
                    r = r + 1

                    ' プログレスバーインクリメント
                    dialog.Value += 1
                Next

                ' スプレッドを更新の再開
                spdMain.ResumeLayout(True)

                ' フォーカスセット
                If focusIdx >= 0 Then
                    UICommon.SpdUtility.SetAndShowActiveRow(spdMain, focusIdx)
                Else
                    ' When rows exist, row 0 is made active and scrolled into view, so Enter or
                    ' the detail button has a row to work on without a click.
                    If spdMain_Sheet1.RowCount > 0 Then
                        UICommon.SpdUtility.SetAndShowActiveRow(spdMain, 0)
                    End If
                End If
                spdMain.Focus()
                ' プログレスバーの表示がすぐに閉じてしまうため、MAXを設定してあげる（※Maximumに設定される値（＝行数）がデフォルトの0の場合、設定最大値1000をVALUEに設定してしまう）
                dialog.Value = dialog.Maximum
                conn.Close()
                conn.Dispose()
            End Using
        Catch ex As Exception
            ' The exception is rethrown unchanged after Finally runs, and FrmB0200_Shown's Catch
            ' shows it to the user.
            Throw
        Finally
            ' In Finally so the grid is not left with layout suspended and the connection open if
            ' filling fails partway.
            spdMain.ResumeLayout(True)
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 詳細画面表示
    ''' </summary>
    Private Sub showDetailForm()
        ' 選択伝票番号の取得
        Dim seq As Decimal = 0
        ' Without an active row, seq stays 0. A non-numeric or empty sequence cell also gives 0
        ' through Val, and both cases lead to the selection warning below.
        If Not spdMain_Sheet1.ActiveRowIndex < 0 Then
            seq = CDec(Val(spdMain_Sheet1.Cells(spdMain_Sheet1.ActiveRowIndex, colIndex.RirekiSeq).Value & ""))
        End If

        If seq = 0 Then

            ''一覧未選択
            UICommon.MsgUtility.ShowWarningMessage(Me, "詳細表示する行を選択してください。", "一覧選択エラー")

            Exit Sub
        End If

        ' 選択データキー引数とした画面表示
        Using frm As New FrmB0210
            '詳細
            frm.EditSeq = seq

            'モーダル表示
            frm.ShowDialog(Me)
        End Using

        ' Focus returns to this form after the modal detail form closes.
        Me.Activate()
        Me.Focus()
    End Sub

#End Region

End Class
