' Shows one electronic-transaction history record, chosen by EditSeq, in a form and lets the user
' open the stored file. Load checks display authority and brings the form to the front. Shown runs
' formInit, then setFormValue, which reads the record through D02RIREKIDA on an OLE DB connection
' and fills the controls, then saves the shown values with ItemValueSave. The open button rebuilds
' the stored file's path from the displayed fields, copies the file into a timestamped folder
' under CopyDir, and starts the copy. _eventCancelFlg is shared by the handlers as a lock against
' clicks during loading and against re-entry.
Imports GrapeCity.Win.Editors
Imports UICommon
Public Class FrmB0210
    Inherits UICommon.BaseForm

    ''' <summary>
    ''' Starts True so button clicks are ignored until Shown's Finally clears it; each button
    ''' handler sets it while running and clears it in Finally.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True

    ''' <summary>
    ''' Key passed to rirekiDA.GetData in setFormValue, which runs from Shown, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public Property EditSeq As Decimal

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "フォームロード"

    ''' <summary>
    ''' ロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0210_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' On a failed authority check the form closes and exits here, before any record is
            ' read.
            If checkAuthorityDisplay(Me, Name, GlobalInfo.LoginUser.USERID) = False Then
                MsgUtility.ShowWarningMessage(Me, "権限がないため、起動できません。", "権限チェック")
                Me.Close()
                Exit Sub
            End If
            '画面を最前面にする
            Me.Hide()
            Me.Show()
            Me.Refresh()

        Catch ex As Exception
            ' The caption carries the form title plus the current method name from reflection, and
            ' the body carries the full exception text; every handler in the form reports errors
            ' this way.
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + ControlChars.NewLine + ex.ToString, Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0210_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The Finally below clears _eventCancelFlg whether loading succeeds or throws, so the
        ' close button works in either case.
        Try

            ' formInit runs first because ItemClear resets the same controls that setFormValue
            ' then fills.
            formInit()                  ''フォーム初期処理
            setFormValue()              ''フォームを編集時の初期表示設定
            ' A cancelled or empty load has already disposed the form.
            If Me.IsDisposed Then Exit Sub

            btnClose.Focus()            ''明示的にフォーカスを設定

            ' 画面表示項目値を保存
            ItemValueSave(Me)           ''画面上の値をコントロールのTagに設定

            ' フォーカスを処理モードに合わせる
            Me.Activate()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + ControlChars.NewLine + ex.ToString, Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        Finally
            ' 画面コントロール操作許可
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "閉じるボタン"
    ''' <summary>
    ''' FormClosing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0210_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' The Finally sets the flag back to False, so it ends False after this handler
            ' whatever happens.
            _eventCancelFlg = True

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + ControlChars.NewLine + ex.ToString, Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        Finally
            ' 画面コントロール操作許可
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' FormClosed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0210_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _eventCancelFlg = True

            ' Disposes the form explicitly once it has closed.
            MyBase.Dispose()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + ControlChars.NewLine + ex.ToString, Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        Finally
            ' 画面コントロール操作許可
            _eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' 画面コントロールロック中はイベントキャンセル
        If _eventCancelFlg = True Then Exit Sub

        Try
            ' 画面操作ロック
            _eventCancelFlg = True

            ' Setting DialogResult to Cancel lets a caller using ShowDialog see Cancel as the
            ' result.
            DialogResult = DialogResult.Cancel
            Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + ControlChars.NewLine + ex.ToString, Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        Finally
            ' 画面操作アンロック
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "ファイルを開く"
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        ' 画面コントロールロック中はイベントキャンセル
        If _eventCancelFlg = True Then Exit Sub

        Try
            ' 画面操作ロック
            _eventCancelFlg = True

            ' Appending "" turns a Nothing text into an empty string before Trim.
            Dim denshiKbn As String = Trim(txtKbn.Text & "")
            ' The trade-date folder is the year followed by the two-digit month; an empty or
            ' non-date text makes CDate throw, which ends in the generic error message.
            Dim denshiTrDt As String = CDate(Trim(txtTrDt.Text & "")).ToString("yyyyMM")
            Dim denshiTr As String = Trim(txtTr.Text & "")
            Dim denshiRirekiSeq As String = Trim(txtRirekiSeq.Text & "")
            Dim denshiFile As String = Trim(txtDFile.Text & "")
            Dim rootDir As String = IO.Path.Combine(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH"), "rireki")
            Dim kbnDir As String = IO.Path.Combine(rootDir, denshiKbn)
            Dim trdtDir As String = IO.Path.Combine(kbnDir, denshiTrDt)
            Dim trDir As String = IO.Path.Combine(trdtDir, denshiTr)
            Dim rirekiDir As String = IO.Path.Combine(trDir, denshiRirekiSeq)
            Dim denshiPath As String = IO.Path.Combine(rirekiDir, denshiFile)

            '電子取引ファイルが存在しない場合警告メッセージ表示後処理終了
            If IO.File.Exists(denshiPath) = False Then
                MsgUtility.ShowWarningMessage(Me, String.Format("対象の電子取引ファイルが存在しません。" & vbCrLf & _
                                                                    "　電子取引ファイル　：　{0}",
                                                                    Trim(denshiPath & "")), "存在チェック")
                Exit Sub
            End If


            'コピー先フォルダの作成
            Dim strCurrentDate As String = Now.ToString("yyyyMMddHHmmss")

            Dim strCopyFolder As String = IO.Path.Combine(CopyDir, strCurrentDate)
            IO.Directory.CreateDirectory(strCopyFolder)

            Dim strCopyPath As String = IO.Path.Combine(strCopyFolder, denshiFile)
            ' The external program is given the copy, so the file under the save path is not the
            ' one it opens.
            System.IO.File.Copy(denshiPath, strCopyPath, True)

            ' Process.Start with a file path launches the program associated with the file type,
            ' and it can return Nothing, hence the check; Dispose only releases the process handle
            ' and leaves the program running.
            Dim pro As System.Diagnostics.Process = System.Diagnostics.Process.Start(strCopyPath)
            If pro IsNot Nothing Then pro.Dispose()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + ControlChars.NewLine + ex.ToString, Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        Finally
            ' 画面操作アンロック
            _eventCancelFlg = False
        End Try
    End Sub
#End Region

#Region "メソッド"

    ''' <summary>
    ''' 最初の初期表示呼び出し関数
    ''' </summary>
    Private Sub formInit()

        ' 入力項目をクリア(最初のフォーカス項目以外)
        ItemClear(Controls)

        ' Text += appends, so each call to formInit adds one suffix to the title.
        If GlobalInfo.MultiUserFlg Then
            Text += "（マルチユーザー版）"
        Else
            Text += "（スタンドアロン版）"
        End If

        ' 画面コントロールの利用設定
        setControlLock()

    End Sub

    ''' <summary>
    ''' 画面コントロールの利用設定
    ''' </summary>
    Private Sub setControlLock()

    End Sub

    ''' <summary>
    ''' 編集対象の情報を読込フォームへ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setFormValue()
        Try
            ' The Using disposes the progress dialog when loading ends, including on the early
            ' exits below.
            Using dialog = ShowProgressDialog_BarHidden(Me, "表示中です。" & ControlChars.CrLf & _
                                                               "しばらくお待ちください…", "")
                Dim rirekiDA As New D02RIREKIDA

                Dim dt As Data.DataTable
                Dim cn As New Data.OleDb.OleDbConnection

                'データ取得用に接続を作成する
                MDBAccess.setDataSource_DataMdb()
                cn = MDBAccess.CreateConnection(MDBAccess.ConnectionString_DataMdb)
                cn.Open()

                ' The connection is closed even if GetData throws, and before the cancel and empty
                ' checks below.
                Try
                    dt = rirekiDA.GetData(EditSeq, cn)
                Finally
                    cn.Close()
                End Try

                ' If the user cancelled the progress dialog, the result is discarded and the form
                ' disposed; Shown then sees IsDisposed and stops.
                If dialog.Canceled Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Dispose()
                    Exit Sub
                End If

                ' With no rows the form is disposed and the fill block below is skipped, since
                ' both checks test the same count.
                If Not (dt.Rows.Count > 0) Then
                    MsgUtility.ShowErrMessage(Me, "選択したデータは存在しません。", "データエラー")
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Dispose()
                End If

                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow = dt.Rows(0)
                    ' Val reads the leading number, so "12" shows as 12 and a non-numeric value
                    ' shows as 0.
                    txtRirekiSeq.Text = CDec(Val(dr("D02SEQ") & "")).ToString
                    Dim strUpdateHizuke As String = String.Empty
                    If Val(dr("D02UPDDT") & "") > 0 Then
                        ' The date is an eight-digit number; the "0000/00/00" pattern inserts
                        ' slashes, so 12345678 shows as 1234/56/78. Zero or non-numeric leaves the
                        ' part empty.
                        strUpdateHizuke = CInt(Val(dr("D02UPDDT") & "")).ToString("0000/00/00")
                    End If
                    Dim strUpdateJikan As String = String.Empty
                    If Val(dr("D02UPDTM") & "") > 0 Then
                        ' Time is a number formatted as "00:00:00", so 93005 shows as 09:30:05.
                        strUpdateJikan = CInt(Val(dr("D02UPDTM") & "")).ToString("00:00:00")
                    End If
                    ' Trim drops the joining space when only one part is present, and gives an
                    ' empty box when both are missing.
                    txtUpdateDt.Text = Trim(strUpdateHizuke + " " + strUpdateJikan & "")               ''訂正削除日時
                    ' Unlike the add and last-update users below, this box has no fallback to the
                    ' raw user ID.
                    txtUpdateUser.Text = GlobalInfo.USERINFOList.GetName(Trim(dr("D02UPDUSERID") & ""))                ''訂正削除ユーザー
                    txtRiyu.Text = Trim(dr("D02RIYU") & "")                        ''訂正削除理由

                    txtSeq.Text = CDec(Val(dr("D02DENSHISEQ") & ""))                ''電子取引番号
                    txtKbn.Text = Trim(dr("D02KBN") & "")                          ''電子取引区分
                    txtKind.Text = Trim(dr("D02KIND") & "")                        ''電子取引種類
                    txtFile.Text = Trim(dr("D02FILENM") & "")                      ''電子取引ファイル名
                    If Val(dr("D02TRDT") & "") > 0 Then
                        ' Only a positive value is converted; otherwise txtTrDt keeps whatever
                        ' formInit left.
                        txtTrDt.Value = CDate(Val(dr("D02TRDT") & "").ToString("0000/00/00"))                       ''電子取引日付
                    End If
                    txtTr.Text = Trim(dr("D02TR") & "")                            ''取引先
                    txtKin.Value = CDec(Val(dr("D02KIN") & ""))                    ''金額
                    txtDFile.Text = Trim(dr("D02DENSHINM") & "")                   ''電子取引登録ファイル名
                    txtBiko.Text = Trim(dr("D02BIKO") & "")                        ''備考

                    Dim strAddHizuke As String = String.Empty
                    If Val(dr("D02RADDDT") & "") > 0 Then
                        strAddHizuke = CInt(Val(dr("D02RADDDT") & "")).ToString("0000/00/00")
                    End If
                    Dim strAddJikan As String = String.Empty
                    If Val(dr("D02RADDTM") & "") > 0 Then
                        strAddJikan = CInt(Val(dr("D02RADDTM") & "")).ToString("00:00:00")
                    End If
                    txtAddDt.Text = Trim(strAddHizuke + " " + strAddJikan & "")   ''追加日時
                    Dim strAddUser As String = GlobalInfo.USERINFOList.GetName(Trim(dr("D02RADDUSERID") & ""))                 ''追加者
                    ' When the name lookup returns an empty string, the raw user ID is shown
                    ' instead.
                    If Not strAddUser = "" Then
                        txtAddUser.Text = strAddUser
                    Else
                        txtAddUser.Text = Trim(dr("D02RADDUSERID") & "")
                    End If


                    Dim strRUpdateHizuke As String = String.Empty
                    If Val(dr("D02RUPDDT") & "") > 0 Then
                        strRUpdateHizuke = CInt(Val(dr("D02RUPDDT") & "")).ToString("0000/00/00")
                    End If
                    Dim strRUpdateJikan As String = String.Empty
                    If Val(dr("D02RUPDTM") & "") > 0 Then
                        strRUpdateJikan = CInt(Val(dr("D02RUPDTM") & "")).ToString("00:00:00")
                    End If
                    txtRUpdateDt.Text = Trim(strRUpdateHizuke + " " + strRUpdateJikan & "")        ''最終更新日時
                    Dim strRUpdateUser As String = GlobalInfo.USERINFOList.GetName(Trim(dr("D02RUPDUSERID") & ""))             ''最終更新者
                    If Not strRUpdateUser = "" Then
                        txtRUpdateUser.Text = strRUpdateUser
                    Else
                        txtRUpdateUser.Text = Trim(dr("D02RUPDUSERID") & "")
                    End If

                    ' Only a flag of exactly "1" shows the deleted label; otherwise it keeps its
                    ' existing visibility.
                    If Trim(dr("D02DELFLG") & "") = "1" Then
                        lblDelete.Visible = True
                    End If

                End If

            End Using
        Catch ex As Exception
            ' Rethrows with the original stack, so Shown's handler reports the error.
            Throw
        End Try

    End Sub

#End Region

End Class
