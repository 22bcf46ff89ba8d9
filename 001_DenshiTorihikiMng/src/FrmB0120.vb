' Adds, edits or deletes one electronic transaction record: it collects the side (seller or
' buyer), kind, trade date, partner, amount and a source file, builds an archive file name from
' them, and stores the row plus the file in a folder tree keyed by side, trade month, partner and
' sequence. Shown drives setup: formInit prepares the controls, then setFormValue loads the stored
' row and snapshots it into _rireki. The register button routes to RegisterData or DeleteData,
' which write inside one database transaction and move files between the live tree and a rireki
' history tree. _eventCancelFlg is shared by the guarded handlers; it starts True so events raised
' while the controls are filled are ignored. Edit and delete both insert a history row built from
' the _rireki snapshot, so the snapshot must be taken after the controls show the stored values.
Imports UICommon
Imports GrapeCity.Win.Editors
Imports System.IO
Public Class FrmB0120

#Region "定数"

    ''' <summary>
    ''' Format mask that turns a bare extension from the EXCLUDED_FILE list into the dotted form
    ''' Path.GetExtension returns, e.g. "pdf" becomes ".pdf".
    ''' </summary>
    Public Const FORMAT_EXT As String = ".{0}"

#End Region

#Region "コード内共通変数"

    ''' <summary>
    ''' Setup and re-entrancy guard read by the event handlers. It starts True so CheckedChanged and
    ''' Validated events fired while formInit and setFormValue fill the controls do not rebuild the
    ''' file name; Shown's Finally clears it once setup ends. Each guarded handler sets it True
    ''' while it runs, so events it raises itself are ignored, and clears it in Finally.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True

    ''' <summary>
    ''' Mode set by the caller before the form is shown; formInit and setControlLock read it during
    ''' setup, and btnRegist_Click uses it to choose between add, update and delete.
    ''' </summary>
    Private _editType As Enums.EditMode
    ''' <summary>
    ''' Last value of each field for which the archive name was rebuilt; the Validated handlers
    ''' compare against these so leaving a field unchanged does not redo setDFile. They start empty,
    ''' so the first validation of a non-empty field rebuilds.
    ''' </summary>
    Private _beforeTrDt As String = String.Empty
    Private _beforeTr As String = String.Empty
    Private _beforeKin As String = String.Empty

    ''' <summary>
    ''' Snapshot of the record as displayed when the form opened. Its side, trade date, partner,
    ''' sequence and file name locate the archived file before any change, and the same object
    ''' becomes the history row inserted on update or delete.
    ''' </summary>
    Private _rireki As New D02RIREKIModel

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Record sequence to load in edit and delete modes; after a successful add, RegisterData
    ''' writes the newly assigned sequence back here so the caller can read it.
    ''' </summary>
    Public Property EditSeq As Decimal

    Public Property EditType As Enums.EditMode
        Get
            Return _editType
        End Get
        Set(value As Enums.EditMode)
            _editType = value
        End Set
    End Property

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' 新規登録・編集画面 Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0120_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            '権限チェック
            If (PrjCommonFunc.checkAuthorityDisplay(Me, Me.Name, GlobalInfo.LoginUser.USERID) = False) Then
                MsgUtility.ShowWarningMessage(Me, "権限がないため、起動できません。", "権限チェック")
                Me.Close()
                Exit Sub
            End If

            Me.Hide()
            Me.Show()
            Me.Refresh()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' 新規登録・編集画面 Shown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0120_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Try

            ' When the archive folder check fails the form is disposed with DialogResult.No; Exit
            ' Try skips setup, but the Finally still clears _eventCancelFlg.
            If Not PrjCommonFunc.checkDenshiFolder(Me) Then
                Me.DialogResult = Windows.Forms.DialogResult.No
                Me.Dispose()
                Exit Try
            End If

            '画面初期化
            formInit()

            '画面設定
            setFormValue()

            ' Focus goes to the close button when nothing can be edited: delete mode, or a row
            ' already flagged deleted (setFormValue makes lblDelete visible in that case).
            ' Otherwise it goes to the side group box.
            If _editType = Enums.EditMode.deleteData Then
                btnClose.Focus()
            Else
                If lblDelete.Visible = True Then
                    btnClose.Focus()
                Else
                    gbKbn.Focus()
                End If
            End If


            ' アイテムの値一覧を保存
            ItemValueSave(Me)

            ' The value snapshot taken just above, after every control has been filled, is the
            ' baseline that FormClosing compares against through ItemValueHasChanged.
            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            ' Clearing the guard here, after setup and even after a failure, is what enables the
            ' field handlers.
            _eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' 新規登録・編集画面 FormClosing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmB0120_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Try

            '処理中フラグをON
            _eventCancelFlg = True

            '画面を閉じる前に、変更されていたらメッセージを表示する
            If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then

                ' Only closes that are not a successful save are checked. checkAuthorityClose
                ' receives whether any control differs from the snapshot taken in Shown, and a
                ' False result keeps the form open.
                If PrjCommonFunc.checkAuthorityClose(Me, Me.Name, GlobalInfo.LoginUser.USERID, Me.ItemValueHasChanged(Me)) = False Then
                    ' 変更中止のためcancel=true
                    e.Cancel = True
                    Exit Try
                End If

            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            '処理中フラグをOFF
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub FrmB0120_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        Try

            '処理中フラグをON
            _eventCancelFlg = True

            Me.Dispose()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                          ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            '処理中フラグをOFF
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub btnReference_Click(sender As Object, e As EventArgs) Handles btnReference.Click

        Try

            ' ファイル選択画面コントロール生成
            Dim ofd As OpenFileDialog = New OpenFileDialog()

            ' 初期表示ディレクトリ設定

            If Trim(txtRefFilePath.Text & "") <> String.Empty Then
                ' The dialog opens in the folder of the previously chosen file while that file
                ' still exists; otherwise, or when no path is set, it opens on the desktop.
                If File.Exists(Trim(txtRefFilePath.Text & "")) = True Then
                    ofd.InitialDirectory = Directory.GetParent(Trim(txtRefFilePath.Text & "")).FullName
                Else
                    ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                End If
            Else
                ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            End If

            ' フィルタ設定
            ofd.Filter = "すべてのファイル(*.*)|*.*"
            ofd.FilterIndex = 0

            'タイトル設定
            ofd.Title = "読み込むファイルを選択してください"

            ' ダイアログを閉じる前に現在のディレクトリを復元
            ofd.RestoreDirectory = True

            ' パスが存在するかのチェックを行う
            ofd.CheckPathExists = True

            ' 選択ファイルの表示
            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' txtRefFilePath keeps the full source path that chkInputData checks and
                ' RegisterData copies from. txtFile shows only the name, whose extension becomes
                ' the archive file's extension in setDFile.
                txtRefFilePath.Text = ofd.FileName
                '登録ファイルテキスト編集
                txtFile.Text = Path.GetFileName(Trim(txtRefFilePath.Text & ""))

                '電子取引ファイルテキスト編集
                setDFile()
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub btnRegist_Click(sender As Object, e As EventArgs) Handles btnRegist.Click

        If _eventCancelFlg Then Exit Sub

        Dim processClass As Enums.ProcessCls

        Try

            _eventCancelFlg = True

            ' The edit mode selects the operation class that checkAuthorityButton checks for this
            ' button.
            If _editType = Enums.EditMode.addData Then
                processClass = Enums.ProcessCls.Add
            ElseIf _editType = Enums.EditMode.deleteData Then
                processClass = Enums.ProcessCls.Delete
            ElseIf _editType = Enums.EditMode.editData Then
                processClass = Enums.ProcessCls.Update
            End If


            ' A False permission result ends without saving; the Finally still releases the guard.
            If PrjCommonFunc.checkAuthorityButton(Me, Me.Name, GlobalInfo.LoginUser.USERID, processClass) = False Then
                Exit Try
            End If

            ' On success the form is disposed with DialogResult.OK. A False result from
            ' RegisterData or DeleteData (failed validation, cancel, or a failed step that has
            ' already shown its message) leaves the form open for correction.
            If _editType = Enums.EditMode.addData OrElse _editType = Enums.EditMode.editData Then
                If RegisterData() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Dispose()
                End If
            Else
                If DeleteData() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Dispose()
                End If
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            ' Setting Cancel before Close makes FormClosing run the unsaved-changes check, because
            ' only OK skips it.
            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Side and kind changes rebuild the archive name at once, because the side letter and the kind
    ''' text are both part of that name.
    ''' </summary>
    Private Sub rdoKbn_CheckedChanged(sender As Object, e As EventArgs) Handles rdoUri.CheckedChanged, rdoKai.CheckedChanged

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            '電子取引ファイルテキスト編集
            setDFile()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub rdoKind_CheckedChanged(sender As Object, e As EventArgs) Handles rdo1.CheckedChanged,
                                                                                 rdo2.CheckedChanged,
                                                                                 rdo3.CheckedChanged,
                                                                                 rdo4.CheckedChanged,
                                                                                 rdo5.CheckedChanged,
                                                                                 rdo6.CheckedChanged,
                                                                                 rdo7.CheckedChanged,
                                                                                 rdo8.CheckedChanged,
                                                                                 rdo9.CheckedChanged,
                                                                                 rdo10.CheckedChanged

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            '電子取引ファイルテキスト編集
            setDFile()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' A typed file name also updates the archive name, since its extension becomes the archive's
    ''' extension.
    ''' </summary>
    Private Sub txtFile_Validated(sender As Object, e As EventArgs) Handles txtFile.Validated

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            '電子取引ファイルテキスト編集
            setDFile()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub txtTrDt_Validated(sender As Object, e As EventArgs) Handles txtTrDt.Validated

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            'フォーカス変更あり、かつ値に変動がない時
            If _beforeTrDt = txtTrDt.Text Then
                Exit Try
            End If

            '電子取引ファイルテキスト編集
            setDFile()

            ' The cached value is updated only after setDFile returns, so if the rebuild throws,
            ' the old value stays and the next validation tries again.
            _beforeTrDt = txtTrDt.Text

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub cmbTr_Validated(sender As Object, e As EventArgs) Handles cmbTr.Validated

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            'フォーカス変更あり、かつ値に変動がない時
            If _beforeTr = cmbTr.Text Then
                Exit Try
            End If

            '電子取引ファイルテキスト編集
            setDFile()

            _beforeTr = cmbTr.Text

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub txtKin_Validated(sender As Object, e As EventArgs) Handles txtKin.Validated

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            'フォーカス変更あり、かつ値に変動がない時
            If _beforeKin = txtKin.Text Then
                Exit Try
            End If

            '電子取引ファイルテキスト編集
            setDFile()

            _beforeKin = txtKin.Text

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub txtDrop_DragEnter(sender As Object, e As DragEventArgs) Handles txtDrop.DragEnter, txtFile.DragEnter

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            ' Only file drops are accepted. The loop examines only the first dropped path, because
            ' Exit For runs on the first pass; this matches DragDrop, which uses element 0. A
            ' folder in that position sets the effect to None.
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then

                Dim Flg As Boolean

                Flg = True
                ' ドラッグされているものは「ファイル」である
                For Each dropFile As String In e.Data.GetData(DataFormats.FileDrop)
                    Dim attr As FileAttributes = File.GetAttributes(dropFile)
                    ' フォルダならドラッグを許可しない
                    If (attr And FileAttributes.Directory) = FileAttributes.Directory Then
                        Flg = False
                    End If
                    Exit For
                Next

                If Flg = True Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                      ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try


    End Sub

    Private Sub txtDrop_DragDrop(sender As Object, e As DragEventArgs) Handles txtDrop.DragDrop, txtFile.DragDrop

        If _eventCancelFlg Then Exit Sub

        Try

            _eventCancelFlg = True

            ' Only the first dropped path is used; any other files in the same drop are ignored.
            txtRefFilePath.Text = e.Data.GetData(DataFormats.FileDrop)(0)
            txtFile.Text = Path.GetFileName(Trim(txtRefFilePath.Text & ""))

            '電子取引ファイルテキスト編集
            setDFile()


        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                          ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click

        '二重実行防止
        If _eventCancelFlg Then Exit Sub

        Try
            _eventCancelFlg = True

            '閲覧用ファイルのパス設定
            Dim szCategory As String = _rireki.D02KBN
            Dim sziDate As String = ""
            ' The stored trade date is a yyyyMMdd number. Formatting it with the mask 0000/00/00
            ' gives a yyyy/MM/dd string that CDate can parse, and re-rendering it as yyyyMM gives
            ' the month folder. A zero date leaves the month segment empty, and Path.Combine skips
            ' an empty segment.
            If Val(_rireki.D02TRDT) > 0 Then
                sziDate = CDate(Val(_rireki.D02TRDT).ToString("0000/00/00")).ToString("yyyyMM")
            End If
            Dim szTr As String = _rireki.D02TR
            Dim szSeq As String = _rireki.D02DENSHISEQ.ToString
            Dim sziFileName As String = _rireki.D02DENSHINM

            ' The file is located from the snapshot taken at load, which is where the record's
            ' file was when the form opened, not from any values edited since.
            Dim denshiBaseDir As String = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")

            ' 電子取引平積フォルダパス結合
            Dim srcPath As String = Path.Combine(denshiBaseDir, szCategory)
            srcPath = Path.Combine(srcPath, sziDate)
            srcPath = Path.Combine(srcPath, szTr)
            srcPath = Path.Combine(srcPath, szSeq)
            srcPath = Path.Combine(srcPath, sziFileName)

            If Not File.Exists(srcPath) Then
                MsgUtility.ShowWarningMessage(Me, String.Format("対象の電子取引ファイルが存在しません。" & vbCrLf &
                                                             "　電子取引ファイル　：　{0}", Trim(srcPath & "")), "存在チェック")
                Exit Try
            End If

            ' コピー用フォルダパス作成
            Dim dtTime As String = Now.ToString("yyyyMMddHHmmss")
            ' The archived file is copied into a timestamped folder under PrjConsts.CopyDir, and
            ' the copy is opened with its associated application, so the viewer never holds the
            ' archive file itself. A second view within the same second reuses the folder and
            ' overwrites the copy.
            Dim dirCopyPath As String = Path.Combine(PrjConsts.CopyDir, dtTime)

            '新規ディレクトリ作成
            Directory.CreateDirectory(dirCopyPath)

            ' コピー先ファイルパス取得
            Dim dstPath As String = Path.Combine(dirCopyPath, sziFileName)

            ' 電子取引ファイルコピー
            File.Copy(srcPath, dstPath, True)

            ' 電子取引ファイル起動
            Process.Start(dstPath)

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf &
                                          ex.ToString, Me.Text & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

#End Region

#Region "コード内の共通サブルーチン"

    'フォーム初期化
    Private Sub formInit()

        '明細項目クリア
        ItemClear(Me.Controls)

        'マルチユーザー版表示
        If GlobalInfo.MultiUserFlg = True Then
            Me.Text = Me.Text & "（マルチユーザー版）"
        Else
            Me.Text = Me.Text & "（スタンドアロン版）"
        End If

        If _editType = Enums.EditMode.deleteData Then
            btnRegist.Text = "削除"
            btnRegist.ForeColor = Color.Black
        End If

        '初期化
        rdoUri.Checked = True
        '種類ラジオボタン初期化
        rdo1.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND01")
        ' The ten kind labels come from the local settings DENSHI_KIND01 to DENSHI_KIND10.
        ' setControlLock later hides blank labels and cuts long ones to six characters, and the
        ' resulting label text is what gets stored as the kind.
        rdo2.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND02")
        rdo3.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND03")
        rdo4.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND04")
        rdo5.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND05")
        rdo6.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND06")
        rdo7.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND07")
        rdo8.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND08")
        rdo9.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND09")
        rdo10.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND10")

        ' The default trade date is today with the time part dropped; setFormValue replaces it
        ' when the stored record has a positive date.
        txtTrDt.Value = CDate(Now.ToString("yyyy/MM/dd"))

        txtDrop.AllowDrop = True

        ' Only add mode preselects the first kind; edit and delete rely on chkKind in setFormValue
        ' to select the stored kind.
        If _editType = Enums.EditMode.addData Then
            rdo1.Checked = True
        ElseIf _editType = Enums.EditMode.editData Then

        End If

        setComboData()


        ' DropDown style lets the user type a new partner as well as pick one of the stored
        ' partners.
        cmbTr.DropDownStyle = ComboBoxStyle.DropDown

        '編集可能な項目を設定
        setControlLock()

    End Sub

    ''' <summary>
    ''' Sets which controls are editable in each mode. It runs inside formInit, before setFormValue;
    ''' setControlDeleteLock later locks the rest when the loaded row is already flagged deleted.
    ''' </summary>
    Private Sub setControlLock()

        '電子取引番号
        txtSeq.ReadOnly = True
        txtSeq.TabStop = False
        txtSeq.BackColor = PrjConsts.BackColorDisable

        '種類
        setControlRadioButton(rdo1)
        setControlRadioButton(rdo2)
        setControlRadioButton(rdo3)
        setControlRadioButton(rdo4)
        setControlRadioButton(rdo5)
        setControlRadioButton(rdo6)
        setControlRadioButton(rdo7)
        setControlRadioButton(rdo8)
        setControlRadioButton(rdo9)
        setControlRadioButton(rdo10)

        '電子取引ファイル名
        txtDFile.ReadOnly = True
        txtDFile.TabStop = False
        txtDFile.BackColor = PrjConsts.BackColorDisable

        '追加日時
        txtAddDt.ReadOnly = True
        txtAddDt.TabStop = False
        txtAddDt.BackColor = PrjConsts.BackColorDisable

        '追加者
        txtAddUser.ReadOnly = True
        txtAddUser.TabStop = False
        txtAddUser.BackColor = PrjConsts.BackColorDisable
        '更新日時
        txtUpdateDt.ReadOnly = True
        txtUpdateDt.TabStop = False
        txtUpdateDt.BackColor = PrjConsts.BackColorDisable
        '更新者
        txtUpdateUser.ReadOnly = True
        txtUpdateUser.TabStop = False
        txtUpdateUser.BackColor = PrjConsts.BackColorDisable

        ' Add mode has no stored file to open and no correction reason. Edit and delete both make
        ' the reason field editable, and chkInputData and chkDelInputData require it.
        If _editType = Enums.EditMode.addData Then

            btnOpen.Enabled = False
            btnOpen.TabStop = False


            lblRiyu.Visible = False
            txtRiyu.ReadOnly = True
            txtRiyu.TabStop = False
            txtRiyu.BackColor = PrjConsts.BackColorDisable

        ElseIf _editType = Enums.EditMode.editData Then
            lblRiyu.Visible = True
            txtRiyu.ReadOnly = False
            txtRiyu.TabStop = True
            txtRiyu.BackColor = PrjConsts.BackColorEnable

        ElseIf _editType = Enums.EditMode.deleteData Then

            rdoUri.Enabled = False
            rdoKai.Enabled = False
            rdo1.Enabled = False
            rdo2.Enabled = False
            rdo3.Enabled = False
            rdo4.Enabled = False
            rdo5.Enabled = False
            rdo6.Enabled = False
            rdo6.Enabled = False
            rdo7.Enabled = False
            rdo8.Enabled = False
            rdo9.Enabled = False
            rdo10.Enabled = False

            txtFile.ReadOnly = True
            txtFile.TabStop = False
            txtFile.BackColor = PrjConsts.BackColorDisable
            txtFile.AllowDrop = False

            btnReference.Enabled = False
            btnReference.TabStop = False

            txtDrop.Visible = False

            txtTrDt.SideButtons.Clear()
            txtTrDt.ReadOnly = True
            txtTrDt.TabStop = False
            txtTrDt.BackColor = PrjConsts.BackColorDisable

            cmbTr.SideButtons.Clear()
            cmbTr.ReadOnly = True
            cmbTr.TabStop = False
            cmbTr.BackColor = PrjConsts.BackColorDisable

            txtKin.ReadOnly = True
            txtKin.TabStop = False
            txtKin.BackColor = PrjConsts.BackColorDisable

            txtBiko.ReadOnly = True
            txtBiko.TabStop = False
            txtBiko.BackColor = PrjConsts.BackColorDisable

            lblRiyu.Visible = True
            txtRiyu.ReadOnly = False
            txtRiyu.TabStop = True
            txtRiyu.BackColor = PrjConsts.BackColorEnable

        End If

    End Sub

    ''' <summary>
    ''' A blank label hides the radio, and the optional companion label with it. A label longer than
    ''' six characters is cut to its first six. Because getKindData returns the label text, stored
    ''' kinds are the cut text, and chkKind can only match a stored kind against the label after
    ''' this cut.
    ''' </summary>
    Private Sub setControlRadioButton(ByVal rdo As RadioButton, Optional lbl As Label = Nothing)

        If rdo.Text = "" Then
            rdo.Visible = False
            If lbl IsNot Nothing Then
                lbl.Visible = False
            End If
        Else
            If rdo.Text.Length > 6 Then
                Dim tmp As String = Mid(rdo.Text, 1, 6)
                rdo.Text = tmp
                If lbl IsNot Nothing Then
                    lbl.Text = tmp
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Locks every input, including the register and open buttons, for a record whose row is
    ''' already flagged deleted; setFormValue calls it after the row is displayed.
    ''' </summary>
    Private Sub setControlDeleteLock()

        '電子取引番号
        txtSeq.ReadOnly = True
        txtSeq.TabStop = False
        txtSeq.BackColor = PrjConsts.BackColorDisable

        '区分
        rdoUri.Enabled = False
        rdoKai.Enabled = False
        '種類
        rdo1.Enabled = False
        rdo2.Enabled = False
        rdo3.Enabled = False
        rdo4.Enabled = False
        rdo5.Enabled = False
        rdo6.Enabled = False
        rdo6.Enabled = False
        rdo7.Enabled = False
        rdo8.Enabled = False
        rdo9.Enabled = False
        rdo10.Enabled = False

        txtFile.ReadOnly = True
        txtFile.TabStop = False
        txtFile.BackColor = PrjConsts.BackColorDisable
        txtFile.AllowDrop = False

        btnReference.Enabled = False
        btnReference.TabStop = False

        txtDrop.Visible = False

        '取引日付
        txtTrDt.SideButtons.Clear()
        txtTrDt.ReadOnly = True
        txtTrDt.TabStop = False
        txtTrDt.BackColor = PrjConsts.BackColorDisable
        '取引先
        cmbTr.SideButtons.Clear()
        cmbTr.ReadOnly = True
        cmbTr.TabStop = False
        cmbTr.BackColor = PrjConsts.BackColorDisable
        '金額
        txtKin.ReadOnly = True
        txtKin.TabStop = False
        txtKin.BackColor = PrjConsts.BackColorDisable
        '電子取引ファイル名
        txtDFile.ReadOnly = True
        txtDFile.TabStop = False
        txtDFile.BackColor = PrjConsts.BackColorDisable

        '表示ボタン
        btnOpen.Enabled = False
        btnOpen.TabStop = False
        '備考
        txtBiko.ReadOnly = True
        txtBiko.TabStop = False
        txtBiko.BackColor = PrjConsts.BackColorDisable

        '訂正削除理由
        txtRiyu.ReadOnly = True
        txtRiyu.TabStop = False
        txtRiyu.BackColor = PrjConsts.BackColorDisable

        '追加日時
        txtAddDt.ReadOnly = True
        txtAddDt.TabStop = False
        txtAddDt.BackColor = PrjConsts.BackColorDisable
        '追加者
        txtAddUser.ReadOnly = True
        txtAddUser.TabStop = False
        txtAddUser.BackColor = PrjConsts.BackColorDisable
        '更新日時
        txtUpdateDt.ReadOnly = True
        txtUpdateDt.TabStop = False
        txtUpdateDt.BackColor = PrjConsts.BackColorDisable
        '更新者
        txtUpdateUser.ReadOnly = True
        txtUpdateUser.TabStop = False
        txtUpdateUser.BackColor = PrjConsts.BackColorDisable

        '登録ボタン
        btnRegist.Enabled = False
        btnRegist.TabStop = False

    End Sub

    '画面設定
    Private Sub setFormValue()

        Try

            ' The progress dialog stays up while the row is read and is disposed at the end of the
            ' Using block.
            Using dialog As ProgressDialog = PrjCommonFunc.ShowProgressDialog_BarHidden(Me, "表示中です。" & vbCrLf &
                                                                                "しばらくお待ちください…", "")

                ' Only edit and delete load a row; add mode only shows the initial archive name.
                If _editType = Enums.EditMode.editData OrElse _editType = Enums.EditMode.deleteData Then

                    Dim da As D01DENSHIDA = New D01DENSHIDA
                    Dim dt As DataTable
                    Dim cn As New OleDb.OleDbConnection

                    'MdbAccessクラスで定義されているCreateConnectionメソッドにて接続情報を渡し、Connectionを取得
                    MdbAccess.setDataSource_DataMdb()
                    cn = MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb)
                    cn.Open()
                    Try
                        ' The connection is closed in Finally whether or not GetData throws.
                        dt = da.GetData(EditSeq, cn)
                    Finally
                        cn.Close()
                    End Try

                    ' A cancel in the progress dialog, detected after the read, closes the form
                    ' with Cancel and skips the display.
                    If dialog.Canceled = True Then
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Dispose()
                        Exit Sub
                    End If

                    ' When no row exists for EditSeq, the form shows an error and closes with
                    ' Cancel.
                    If dt.Rows.Count <= 0 Then
                        'データなしの場合、即終了
                        MsgUtility.ShowErrMessage(Me, "選択したデータは存在しません。", "データエラー")
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Dispose()
                        Exit Sub
                    End If

                    '初期値を設定
                    With dt.Rows(0)

                        ' Appending "" turns a DBNull column into an empty string, which Val reads
                        ' as 0, so blank columns do not throw here.
                        txtSeq.Text = CDec(Val(.Item("D01SEQ") & ""))
                        '種類
                        chkKind(Trim(.Item("D01KIND") & ""))
                        '区分
                        Dim kbn As String = Trim(.Item("D01KBN") & "")
                        ' The stored side is the full word that getKbnData writes. Any other value
                        ' leaves checked the seller radio that formInit set by default.
                        If kbn = "売手" Then
                            rdoUri.Checked = True
                        ElseIf kbn = "買手" Then
                            rdoKai.Checked = True
                        End If
                        '登録ファイル
                        txtFile.Text = Trim(.Item("D01FILENM") & "")
                        ' 取引日付
                        If Val(.Item("D01TRDT") & "") <= 0 Then
                        Else
                            ' Only a positive stored date replaces the today default from
                            ' formInit; the yyyyMMdd number is shaped into yyyy/MM/dd so CDate can
                            ' read it.
                            txtTrDt.Value = CDate(Val(.Item("D01TRDT") & "").ToString("0000/00/00"))
                        End If
                        '取引先
                        cmbTr.Text = Trim(.Item("D01TR") & "")
                        '金額
                        txtKin.Value = Val(.Item("D01KIN") & "")
                        '電子取引ファイル名
                        txtDFile.Text = Trim(.Item("D01DENSHINM") & "")
                        '備考
                        txtBiko.Text = Trim(.Item("D01BIKO") & "")

                        ' 追加日時
                        Dim dtAddDt As String = String.Empty
                        If Val(.Item("D01ADDDT") & "") > 0 Then
                            ' Dates are stored as yyyyMMdd numbers and times as HHmmss numbers.
                            ' Formatting with 00:00:00 pads and splits a time, e.g. 93015 becomes
                            ' 09:30:15. Date and time are joined with a space and trimmed, so a
                            ' missing part leaves only the other one. getFormRirekiValueD02 later
                            ' splits this text on the space.
                            dtAddDt = CInt(Val(.Item("D01ADDDT") & "")).ToString("0000/00/00")
                        End If

                        Dim dtAddTm As String = String.Empty
                        If Val(.Item("D01ADDTM") & "") > 0 Then
                            dtAddTm = CInt(Val(.Item("D01ADDTM") & "")).ToString("00:00:00")
                        End If
                        txtAddDt.Text = Trim(dtAddDt & " " & dtAddTm & "")
                        ' 追加者
                        Dim szAddUser As String = GlobalInfo.USERINFOList.GetName(Trim(.Item("D01ADDUSERID") & ""))
                        If szAddUser <> "" Then
                            txtAddUser.Text = szAddUser
                        Else
                            txtAddUser.Text = Trim(.Item("D01ADDUSERID") & "")
                        End If
                        ' 追加者ID
                        txtAddUserId.Text = Trim(.Item("D01ADDUSERID") & "")

                        ' 最終更新日時
                        Dim dtUpdDt As String = String.Empty
                        If Val(.Item("D01UPDDT") & "") > 0 Then
                            dtUpdDt = CInt(Val(.Item("D01UPDDT") & "")).ToString("0000/00/00")
                        End If

                        Dim dtUpdTm As String = String.Empty
                        If Val(.Item("D01UPDTM") & "") > 0 Then
                            dtUpdTm = CInt(Val(.Item("D01UPDTM") & "")).ToString("00:00:00")
                        End If
                        txtUpdateDt.Text = Trim(dtUpdDt & " " & dtUpdTm & "")
                        ' 最終更新者
                        Dim szUpdUser As String = GlobalInfo.USERINFOList.GetName(Trim(.Item("D01UPDUSERID") & ""))
                        If szUpdUser <> "" Then
                            txtUpdateUser.Text = szUpdUser
                        Else
                            txtUpdateUser.Text = Trim(.Item("D01UPDUSERID") & "")
                        End If
                        ' 最終更新者ID
                        txtUpdUserId.Text = Trim(.Item("D01UPDUSERID") & "")

                        ' A row already flagged deleted shows the deleted label and locks the
                        ' whole form.
                        If Trim(.Item("D01DELFLG") & "") = "1" Then
                            lblDelete.Visible = True
                            setControlDeleteLock()
                        End If

                        ' An empty source path means no new file has been picked, so RegisterData
                        ' moves the existing archive file instead of copying a new one. The
                        ' _rireki snapshot is taken right after this point, once every control
                        ' shows the stored values.
                        txtRefFilePath.Text = ""


                        '履歴情報取得
                        _rireki = getFormRirekiValueD02()


                    End With
                Else

                    '電子取引パスを設定
                    txtRefFilePath.Text = ""
                    ' In add mode the archive name is built once from the defaults (today, seller,
                    ' first kind) before any field is touched.
                    setDFile()

                End If

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub setComboData()

        '取引先コンボ
        setTrComboData()

    End Sub

    Private Sub setTrComboData()


        ' The partner list is rebuilt from the stored rows, with each partner name used as both
        ' display text and value.
        cmbTr.Clear()

        Dim da As D01DENSHIDA = New D01DENSHIDA
        Dim dt As DataTable
        Dim cn As New OleDb.OleDbConnection

        'MdbAccessクラスで定義されているCreateConnectionメソッドにて接続情報を渡し、Connectionを取得
        MdbAccess.setDataSource_DataMdb()
        cn = MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb)
        cn.Open()

        Try
            dt = da.GetTrData(cn)
        Finally
            cn.Close()
        End Try

        For Each dr As DataRow In dt.Rows
            cmbTr.Add(Trim(dr.Item("D01TR") & ""), Trim(dr.Item("D01TR") & ""))
        Next

    End Sub

    ''' <summary>
    ''' Builds the archive file name as date_partner_amount_side_kind followed by the registered
    ''' file's extension. Example: partner ABC, amount 5000, seller side, kind label K and file
    ''' scan.pdf give &lt;yyyyMMdd&gt;_ABC_5000_売_K.pdf. An empty date, partner or kind leaves its
    ''' slot empty but keeps the underscores, and a file without an extension gives a name without
    ''' one.
    ''' </summary>
    Private Sub setDFile()
        Dim denshiName As String = String.Empty
        Dim kin As String

        Dim tr As String
        Dim kind As String
        Dim ext As String

        Dim fileNm As String = ""

        'ファイル名取得
        fileNm = getKbnFileNm()
        ' The date slot is filled only when the date control holds a value; otherwise it stays
        ' empty.
        If Val(txtTrDt.Value & "") > 0 Then
            denshiName = Trim(txtTrDt.Value2.ToString("yyyyMMdd") & "")
        End If
        tr = Trim(cmbTr.Text & "")
        kin = Trim(txtKin.Value & "")
        kind = getKindData()
        ext = Path.GetExtension(Trim(txtFile.Text & ""))
        txtDFile.Text = String.Format("{0}_{1}_{2}_{3}_{4}{5}", denshiName, tr, kin, fileNm, kind, ext)

    End Sub

    ''' <summary>
    ''' Saves an add or an edit. Validation runs first. Then, inside one transaction, the main row
    ''' is inserted or updated, an edit also adds a history row from _rireki, and the archive files
    ''' are copied or moved. The transaction commits only after every file step succeeds. Any step
    ''' returning False rolls back and returns False, and an exception rolls back and is rethrown to
    ''' btnRegist_Click.
    ''' </summary>
    Private Function RegisterData() As Boolean

        If chkInputData() = False Then
            Return False
        End If

        Dim szLog As String = String.Empty

        Using dialog As ProgressDialog = PrjCommonFunc.ShowProgressDialog_BarHidden(Me, "登録中です。" & vbCrLf &
                                                                                          "しばらくお待ちください…", "")

            ' 電子帳票データ取得（Form値取得）
            Dim data As D01DENSHIModel = getFormValue()

            ' A cancel in the progress dialog stops here, before any database or file work.
            If dialog.Canceled Then
                Return False
            End If

            ' 電子帳票データオープン
            Dim D01DA As New D01DENSHIDA

            ' 電子帳票履歴データオープン
            Dim D02DA As New D02RIREKIDA

            ' データベース接続
            Using connection As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)

                ' データベース接続開始
                connection.Open()

                ' トランザクション設定
                Using transaction As OleDb.OleDbTransaction = connection.BeginTransaction

                    Try

                        '新規時
                        If _editType = Enums.EditMode.addData Then

                            ' データベース追加処理
                            data.D01SEQ = D01DA.GetNextSEQ(transaction)

                            ' The new sequence is taken inside the same transaction as the insert,
                            ' and an insert count of zero is treated as a failure.
                            If D01DA.Insert(data, transaction) <= 0 Then
                                transaction.Rollback()
                                MsgUtility.ShowErrMessage(Me, "電子取引データの追加に失敗しました。", "登録エラー")
                                Return False
                            End If

                            'ログ出力情報
                            szLog = szLog & "電子取引データ追加　電子取引番号：" & data.D01SEQ

                        Else

                            ' データベース更新
                            If D01DA.Update(data, transaction) <= 0 Then
                                transaction.Rollback()
                                MsgUtility.ShowErrMessage(Me, "電子取引データの更新に失敗しました。", "更新エラー")
                                Return False
                            End If

                            ' 履歴データ取得（Form値取得）
                            _rireki = getFormValueD02(_rireki)

                            ' The history row takes the same update date and time as the main row,
                            ' so the two can be matched. Its reason and updater were set just
                            ' before by getFormValueD02.
                            _rireki.D02UPDDT = data.D01UPDDT
                            _rireki.D02UPDTM = data.D01UPDTM

                            ' データベース追加処理
                            _rireki.D02SEQ = D02DA.GetNextSEQ(transaction)

                            If D02DA.Insert(_rireki, transaction) <= 0 Then
                                transaction.Rollback()
                                MsgUtility.ShowErrMessage(Me, "電子取引履歴データの追加に失敗しました。", "登録エラー")
                                Return False
                            End If

                            'ログ出力情報
                            szLog = szLog & "電子取引データ更新　電子取引番号：" & data.D01SEQ

                        End If

                        '電子帳票保存パス取得
                        ' フォルダ名設定
                        Dim denshiBaseDir As String = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")

                        '閲覧用ファイルのパス設定
                        Dim szCategory As String = data.D01KBN
                        Dim sziDate As String = ""
                        ' The new location is built from the saved values as
                        ' base\side\yyyyMM\partner\sequence\archive name; Path.Combine drops an
                        ' empty month segment.
                        If Val(data.D01TRDT) > 0 Then
                            sziDate = CDate(Val(data.D01TRDT).ToString("0000/00/00")).ToString("yyyyMM")
                        End If
                        Dim szTr As String = data.D01TR
                        ' In add mode this is the sequence GetNextSEQ has just assigned, so a new
                        ' record gets its own folder.
                        Dim szSeq As String = data.D01SEQ.ToString
                        Dim sziFileName As String = data.D01DENSHINM
                        Dim sziSeq As String = Path.Combine(denshiBaseDir, szCategory, sziDate, szTr, szSeq)
                        Dim dFilePath As String = Path.Combine(sziSeq, sziFileName)

                        ' Only an edit has an old location. It is built from the _rireki snapshot
                        ' in the same way, and the history copy goes under
                        ' base\rireki\side\yyyyMM\partner\historySeq, keyed by the history row's
                        ' sequence so each edit keeps its own copy.
                        If _editType = Enums.EditMode.editData Then

                            ' 平積データパスのカテゴリ名設定
                            Dim H_SzCategory As String = _rireki.D02KBN
                            Dim H_SziDate As String = ""
                            If Val(_rireki.D02TRDT) > 0 Then
                                H_SziDate = CDate(Val(_rireki.D02TRDT).ToString("0000/00/00")).ToString("yyyyMM")
                            End If
                            Dim H_SzTr As String = _rireki.D02TR
                            Dim H_SzSeq As String = _rireki.D02DENSHISEQ.ToString
                            Dim H_SziFileName As String = _rireki.D02DENSHINM

                            ' 電子取引平積パス結合
                            Dim H_SziSeq As String = Path.Combine(denshiBaseDir, H_SzCategory, H_SziDate, H_SzTr, H_SzSeq)
                            Dim H_DPath As String = Path.Combine(H_SziSeq, H_SziFileName)

                            ' 電子取引履歴平積パスのカテゴリ名設定
                            Dim D_SzHokan As String = _rireki.D02SEQ.ToString

                            ' 電子取引履歴パス結合
                            Dim D_SziHokan As String = Path.Combine(denshiBaseDir, "rireki", H_SzCategory, H_SziDate, H_SzTr, D_SzHokan)
                            Dim D_DPath As String = Path.Combine(D_SziHokan, H_SziFileName)


                            ' A missing old file only produces a warning; the edit continues
                            ' without a history copy.
                            If Not File.Exists(H_DPath) Then
                                '登録ファイルが存在しない場合エラーとする
                                MsgUtility.ShowWarningMessage(Me, "電子取引ファイル：" & Path.GetFileName(H_DPath) & vbCrLf &
                                                                  "が登録されていないため、ファイルを処理しませんでした。", "ファイル未登録")
                            Else
                                '保管フォルダが存在しない場合、フォルダ作成
                                If createDirectory(D_SziHokan) = False Then
                                    transaction.Rollback()
                                    Return False
                                End If

                                ' コピー（Insrt時は、値がないためログなし）
                                If copyFile(H_DPath, D_DPath) = False Then
                                    transaction.Rollback()
                                    Return False
                                End If
                            End If

                            '登録ファイル修正ボタン[参照]を押下した場合、元の平積フォルダを削除
                            '※（ボタン選択の有無で条件を分岐）
                            If Trim(txtRefFilePath.Text & "") <> "" Then
                                ' When a new file has been picked, the whole old sequence folder
                                ' is removed; its history copy was already made above, and the new
                                ' file is copied in further down.
                                If Not deleteDirectory(H_SziSeq) Then
                                    transaction.Rollback()
                                    Return False
                                End If
                            Else
                                ' ファイルを上書きせず、移動処理（ファイルごと、シーケンスごと）
                                '存在チェック(移動先)
                                If File.Exists(dFilePath) Then
                                    ' 移動したパスにファイルあれば入れ替え不要
                                Else
                                    ' This point is reached only when the new path holds no file
                                    ' yet. If the target sequence folder exists (for example it is
                                    ' the old folder and only name parts changed), only the old
                                    ' file is deleted after the copy, so the shared folder keeps
                                    ' the new copy. Otherwise the folder is created, the file
                                    ' copied, and the whole old folder removed.
                                    If Not File.Exists(H_DPath) Then
                                        '移動元のファイルがない場合、存在しないことを通知
                                        MsgUtility.ShowWarningMessage(Me, "電子取引ファイル：" & Path.GetFileName(H_DPath) & vbCrLf &
                                               "が登録されていないため、ファイルを処理しませんでした。", "ファイル未登録")
                                    Else
                                        ' 移動先のシーケンスフォルダが存在しない場合、フォルダ作成
                                        If Directory.Exists(sziSeq) Then
                                            ' シーケンスフォルダへコピー
                                            If copyFile(H_DPath, dFilePath) = False Then
                                                transaction.Rollback()
                                                Return False
                                            End If

                                            ' 電子取引元のシーケンスフォルダ内の削除
                                            If deleteFile(H_DPath) = False Then
                                                transaction.Rollback()
                                                Return False
                                            End If
                                        Else
                                            If createDirectory(sziSeq) = False Then
                                                transaction.Rollback()
                                                Return False
                                            End If
                                            ' シーケンスフォルダへコピー
                                            If copyFile(H_DPath, dFilePath) = False Then
                                                transaction.Rollback()
                                                Return False
                                            End If

                                            '平積フォルダ削除
                                            If Not deleteDirectory(H_SziSeq) Then
                                                transaction.Rollback()
                                                Return False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        '登録ファイル修正ボタン[参照]を押下した場合の上書き処理※（ボタン選択の有無で条件を分岐）
                        If Trim(txtRefFilePath.Text & "") <> "" Then
                            ' A picked file is copied last, in add and edit alike, overwriting any
                            ' file already at the target name. Add mode reaches this point because
                            ' chkInputData requires an existing picked path.
                            Dim txtPath As String = Trim(txtRefFilePath.Text & "")

                            ' フォルダの生成
                            If createDirectory(sziSeq) = False Then
                                transaction.Rollback()
                                Return False
                            End If

                            ' コピー
                            If copyFile(txtPath, dFilePath) = False Then
                                transaction.Rollback()
                                Return False
                            End If

                        End If

                        ' コミット
                        transaction.Commit()

                    Catch ex As Exception
                        Try
                            ' A failing rollback is swallowed so that the original exception is
                            ' the one rethrown.
                            transaction.Rollback()
                        Catch ex2 As Exception
                        End Try
                        Throw
                    End Try

                End Using

                connection.Close()

                ' ログ出力
                PrjCommonFunc.Outputlog(Me, Me.Name, szLog)

            End Using

            EditSeq = data.D01SEQ

        End Using

        Return True

    End Function

    ''' <summary>
    ''' Deletes a record after a reason check and a confirmation. The main row is deleted (logged as
    ''' a logical delete), a history row with the reason is added from _rireki, and the archived
    ''' file is copied into the rireki tree under the history sequence before its sequence folder is
    ''' removed. As in RegisterData, a step returning False rolls back and returns False, and an
    ''' exception rolls back and is rethrown.
    ''' </summary>
    Private Function DeleteData() As Boolean

        If chkDelInputData() = False Then
            Return False
        End If

        Dim result As DialogResult = MsgUtility.ShowConfirmMessage(Me, String.Format("電子帳票データを削除します。" & vbCrLf & "（削除したデータは２度と戻せません）") & vbCrLf & "よろしいですか？", "削除確認")
        ' Any answer other than OK cancels before the database is opened.
        If result <> DialogResult.OK Then
            Return False
        End If

        Dim szLog As String = String.Empty

        ' 電子帳票データオープン
        Dim D01DA As New D01DENSHIDA

        ' 電子帳票履歴データオープン
        Dim D02DA As New D02RIREKIDA

        ' データベース接続
        Using connection As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)

            ' データベース接続開始
            connection.Open()

            ' トランザクション設定
            Using transaction As OleDb.OleDbTransaction = connection.BeginTransaction

                Try
                    ' 電子帳票データ更新
                    If D01DA.Delete(EditSeq, transaction) <= 0 Then
                        transaction.Rollback()
                        MsgUtility.ShowErrMessage(Me, "電子取引データの削除に失敗しました。", "削除エラー")
                        Return False
                    End If

                    ' 履歴データ取得（Form値取得）
                    _rireki = getFormValueD02(_rireki)

                    ' データベース追加処理
                    _rireki.D02SEQ = D02DA.GetNextSEQ(transaction)

                    If D02DA.Insert(_rireki, transaction) <= 0 Then
                        transaction.Rollback()
                        MsgUtility.ShowErrMessage(Me, "電子取引履歴データの追加に失敗しました。", "登録エラー")
                        Return False
                    End If

                    'ログ出力情報
                    szLog = szLog & "電子取引データ論理削除　電子取引番号：" & EditSeq


                    '電子帳票保存パス取得
                    ' フォルダ名設定
                    Dim denshiBaseDir As String = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")

                    '閲覧用ファイルのパス設定
                    Dim szCategory As String = _rireki.D02KBN
                    Dim sziDate As String = ""
                    ' The old location comes from the snapshot; delete mode locks the fields, so
                    ' it still matches the stored row.
                    If Val(_rireki.D02TRDT) > 0 Then
                        sziDate = CDate(Val(_rireki.D02TRDT).ToString("0000/00/00")).ToString("yyyyMM")
                    End If
                    Dim szTr As String = _rireki.D02TR
                    Dim szSeq As String = _rireki.D02DENSHISEQ.ToString
                    Dim sziFileName As String = _rireki.D02DENSHINM

                    ' 電子取引平積パス結合
                    Dim H_SziSeq As String = Path.Combine(denshiBaseDir, szCategory, sziDate, szTr, szSeq)
                    Dim H_DPath As String = Path.Combine(H_SziSeq, sziFileName)

                    ' 平積データパスのカテゴリ名設定
                    Dim szHokan As String = _rireki.D02SEQ.ToString

                    ' 電子取引履歴パス結合
                    Dim D_SziHokan As String = Path.Combine(denshiBaseDir, "rireki", szCategory, sziDate, szTr, szHokan)
                    Dim D_DPath As String = Path.Combine(D_SziHokan, sziFileName)


                    ' A missing file only produces a warning; the database delete and history row
                    ' still commit.
                    If Not File.Exists(H_DPath) Then
                        '登録ファイルが存在しない場合エラーとする
                        MsgUtility.ShowWarningMessage(Me, "電子取引ファイル：" & Path.GetFileName(H_DPath) & vbCrLf &
                                                          "が登録されていないため、ファイルを処理しませんでした。", "ファイル未登録")
                    Else
                        '保管フォルダが存在しない場合、フォルダ作成
                        If createDirectory(D_SziHokan) = False Then
                            transaction.Rollback()
                            Return False
                        End If

                        ' コピー（Insrt時は値がないためログなし）
                        If copyFile(H_DPath, D_DPath) = False Then
                            transaction.Rollback()
                            Return False
                        End If

                        ' 平積フォルダ（ファイルごと削除）
                        If Not deleteDirectory(H_SziSeq) Then
                            transaction.Rollback()
                            Return False
                        End If
                    End If

                    ' コミット
                    transaction.Commit()

                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                    End Try
                    Throw
                End Try

            End Using

            connection.Close()

            ' ログ出力
            PrjCommonFunc.Outputlog(Me, Me.Name, szLog)
        End Using

        Return True

    End Function

    ''' <summary>
    ''' Builds the main row from the controls. The delete flag is set only for add ("0") and delete
    ''' ("1"); in edit mode it is left as the new model holds it. The add and update stamps share
    ''' one Now value so their date and time agree, and both use the logged-in user.
    ''' </summary>
    Private Function getFormValue() As D01DENSHIModel

        Dim data As New D01DENSHIModel

        data.D01SEQ = EditSeq

        '区分
        data.D01KBN = getKbnData()
        '種類
        data.D01KIND = getKindData()
        ' 登録ファイル
        data.D01FILENM = Trim(txtFile.Text & "")
        ' 取引日付
        If Val(txtTrDt.Value & "") > 0 Then
            ' The trade date is stored as a yyyyMMdd number, e.g. as eight digits with no
            ' separators.
            data.D01TRDT = CDec(Val(txtTrDt.Value2.ToString("yyyyMMdd")))
        End If

        ' 取引先
        data.D01TR = Trim(cmbTr.Text & "")
        ' 金額
        data.D01KIN = Val(txtKin.Value & "")
        ' 備考
        data.D01BIKO = Trim(txtBiko.Text & "")
        ' 電子取引ファイル
        data.D01DENSHINM = Trim(txtDFile.Text & "")
        ' 削除フラグ
        If _editType = Enums.EditMode.addData Then
            data.D01DELFLG = "0"
        ElseIf _editType = Enums.EditMode.deleteData Then
            data.D01DELFLG = "1"
        End If

        ' 追加日付
        Dim dateNow As Date = Now
        Dim dateToday As String = Format(dateNow, "yyyyMMdd")
        Dim timeNow As String = Format(dateNow, "HHmmss")
        data.D01ADDDT = dateToday
        data.D01ADDTM = timeNow
        data.D01ADDUSERID = GlobalInfo.LoginUser.USERID

        ' 更新日付
        data.D01UPDDT = dateToday
        data.D01UPDTM = timeNow
        data.D01UPDUSERID = GlobalInfo.LoginUser.USERID

        Return data

    End Function

    ''' <summary>
    ''' Captures the form's current values, plus the displayed add and update stamps, into a history
    ''' model. setFormValue calls it once, right after the controls are filled, so the result
    ''' reflects the stored row.
    ''' </summary>
    Private Function getFormRirekiValueD02() As D02RIREKIModel

        Dim data As New D02RIREKIModel

        data.D02DENSHISEQ = EditSeq

        '区分
        data.D02KBN = getKbnData()
        '種類
        data.D02KIND = getKindData()
        ' 登録ファイル
        data.D02FILENM = Trim(txtFile.Text & "")
        ' 取引日付
        If Val(txtTrDt.Value & "") > 0 Then
            data.D02TRDT = CDec(Val(txtTrDt.Value2.ToString("yyyyMMdd")))
        End If

        ' 取引先
        data.D02TR = Trim(cmbTr.Text & "")
        ' 金額
        data.D02KIN = Val(txtKin.Value & "")
        ' 電子取引ファイル
        data.D02DENSHINM = Trim(txtDFile.Text & "")
        ' 備考
        data.D02BIKO = Trim(txtBiko.Text & "")

        ' 削除フラグ
        If _editType = Enums.EditMode.addData Then
            data.D02DELFLG = "0"
        ElseIf _editType = Enums.EditMode.deleteData Then
            data.D02DELFLG = "1"
        End If

        ' 追加日付
        Dim strs() As String = Trim(txtAddDt.Text & "").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' txtAddDt holds "yyyy/MM/dd HH:mm:ss"; the first space-separated part is read as the date
        ' and the last part as the time. With a single part (no stored time), both reads use the
        ' same token, so the time becomes 000000. An empty box leaves the stamps unset.
        If strs.Length > 0 Then
            data.D02RADDDT = CDate(strs(0)).ToString("yyyyMMdd")
            data.D02RADDTM = CDate(strs(strs.Length - 1)).ToString("HHmmss")
        End If
        data.D02RADDUSERID = Trim(txtAddUserId.Text & "")
        ' 更新日付
        Dim updts() As String = Trim(txtUpdateDt.Text & "").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        If updts.Length > 0 Then
            data.D02RUPDDT = CDate(updts(0)).ToString("yyyyMMdd")
            data.D02RUPDTM = CDate(updts(updts.Length - 1)).ToString("HHmmss")
        End If
        data.D02RUPDUSERID = Trim(txtUpdUserId.Text & "")

        Return data

    End Function

    ''' <summary>
    ''' Stamps the snapshot with the correction reason, the current user and the current time just
    ''' before it is inserted. It changes and returns the same object, so _rireki itself is updated.
    ''' </summary>
    Private Function getFormValueD02(ByVal m As D02RIREKIModel) As D02RIREKIModel

        Dim dateNow As Date = Now

        '削除理由
        m.D02RIYU = Trim(txtRiyu.Text & "")

        ' 更新日付
        m.D02UPDDT = Format(dateNow, "yyyyMMdd")
        m.D02UPDTM = Format(dateNow, "HHmmss")
        m.D02UPDUSERID = GlobalInfo.LoginUser.USERID

        Return m

    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a warning and focusing the
    ''' related field. They cover required values, length limits (250 characters for the file name,
    ''' 100 for the archive name), banned extensions, existence of a picked file, the save folder
    ''' and the full path length.
    ''' </summary>
    Private Function chkInputData() As Boolean

        '登録ファイル
        If Trim(txtFile.Text & "") = "" Then
            MsgUtility.ShowWarningMessage(Me, "登録ファイルを選択してください。", "必須チェック")
            txtFile.Focus()
            Return False
        End If

        '取引日付
        If Val(txtTrDt.Value & "") = 0 Then
            MsgUtility.ShowWarningMessage(Me, "取引日付を入力してください。", "必須チェック")
            txtTrDt.Focus()
            Return False
        End If

        '取引先
        If Trim(cmbTr.Text & "") = "" Then
            MsgUtility.ShowWarningMessage(Me, "取引先を入力してください。", "必須チェック")
            cmbTr.Focus()
            Return False
        End If

        '金額
        If Trim(txtKin.Text & "") = "" Then
            MsgUtility.ShowWarningMessage(Me, "金額を入力してください。", "必須チェック")
            txtKin.Focus()
            Return False
        End If

        '訂正削除理由
        If _editType = Enums.EditMode.editData Then
            ' On edit the reason is required only while its box is editable; setControlDeleteLock
            ' makes it read-only for an already deleted row.
            If txtRiyu.ReadOnly = False AndAlso Trim(txtRiyu.Text & "") = "" Then
                MsgUtility.ShowWarningMessage(Me, "訂正削除理由を入力してください。", "必須チェック")
                txtRiyu.Focus()
                Return False
            End If
        End If

        '登録ファイル
        If Trim(txtFile.Text & "").Length > 250 Then
            MsgUtility.ShowWarningMessage(Me, "登録ファイルは250文字以内で入力してください。", "入力チェック")
            txtFile.Focus()
            Return False
        End If

        '電子取引ファイル
        If Trim(txtDFile.Text & "").Length > 100 Then
            MsgUtility.ShowWarningMessage(Me, "電子取引ファイルは100文字以内で入力してください。", "入力チェック")
            cmbTr.Focus()
            Return False
        End If

        '取込が許可されていない拡張子を取り込もうとしていないか
        Dim excludedFile As String = GlobalInfo.LOCALINFOList.GetName("EXCLUDED_FILE")
        ' EXCLUDED_FILE is a comma-separated list of bare extensions compared case-insensitively,
        ' e.g. "exe,bat" rejects report.EXE because .exe matches. Entries are not trimmed, so a
        ' space after a comma becomes part of that entry. An empty setting skips the check.
        If excludedFile.Length > 0 Then
            Dim exceptExts As String() = excludedFile.Split(CChar(","))
            Dim szExt As String = Path.GetExtension(Trim(txtFile.Text & ""))
            For Each exceptExt As String In exceptExts
                '登録ファイルの拡張子が（拡張子不許可ファイルＣＳＶ）のピックアップファイル（"FORMAT_EXT　＝ .{0}"（引数（.で）囲った要素に置き換え））と一致していた場合エラー
                If szExt.ToLower = String.Format(FORMAT_EXT, exceptExt).ToLower Then
                    MsgUtility.ShowWarningMessage(Me, String.Format("登録ファイルに登録できないファイルが指定されました。 " & vbCrLf & "登録できない拡張子　：　{0}", Trim(excludedFile & "")), "入力チェック")
                    txtFile.Focus()
                    Return False
                End If
            Next
        End If

        ' Checked when a file was picked in this session, and always on add, where a typed name
        ' has no file behind it. Editing without picking keeps the stored file name and moves
        ' the archived file instead.
        If Trim(txtRefFilePath.Text & "") <> "" OrElse _editType = Enums.EditMode.addData Then
            If Not File.Exists(Trim(txtRefFilePath.Text & "")) Then
                MsgUtility.ShowWarningMessage(Me, "選択した登録ファイルが存在しません。", "存在チェック")
                txtFile.Focus()
                Return False
            End If
        End If

        '電子帳票保存パス
        Dim denshiBaseDir As String = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")

        '電子帳票保存パス
        ' フォルダ名設定（ルート）
        Dim dirPath As String = Path.Combine(denshiBaseDir, getKbnData())


        ' フォルダ名設定（カテゴリー）日付
        dirPath = Path.Combine(dirPath, Trim(txtTrDt.Value2.ToString("yyyyMM") & ""))

        ' フォルダ名設定（取引先）
        dirPath = Path.Combine(dirPath, Trim(cmbTr.Text & ""))

        ' フォルダ名設定（シーケンス）
        dirPath = Path.Combine(dirPath, "0000000000")

        ' フォルダ名設定（ファイル名）
        dirPath = Path.Combine(dirPath, Trim(txtDFile.Text & ""))

        ' The path built above is only a length probe, with ten zeros standing in for the sequence
        ' folder, and is never created. The base folder itself must exist here; the subfolders
        ' below it are created during registration.
        If Not Directory.Exists(Trim(denshiBaseDir & "")) Then
            MsgUtility.ShowWarningMessage(Me, String.Format("電子取引ファイルの保存先のフォルダが存在しません。" & vbCrLf & "　保存先フォルダ　：　{0}", Trim(denshiBaseDir & "")), "存在チェック")
            txtFile.Focus()
            Return False
        End If

        ' パス
        If dirPath.Length > 200 Then
            ' The limit is 200 characters for the whole probe path. For example, a 60-character
            ' base plus \売手 (3), \yyyyMM (7), \ABC (4), the ten-zero sequence with its separator
            ' (11) and a 100-character archive name with its separator (101) totals 186 and
            ' passes.
            MsgUtility.ShowWarningMessage(Me, "電子取引ファイルを保存するためのパスが長すぎます。", "入力チェック")
            cmbTr.Focus()
            Return False
        End If


        Return True

    End Function

    ''' <summary>
    ''' Delete only needs a correction reason, because the other fields are read-only in delete
    ''' mode.
    ''' </summary>
    Private Function chkDelInputData() As Boolean

        If Trim(txtRiyu.Text & "") = "" Then
            MsgUtility.ShowWarningMessage(Me, "訂正削除理由を入力してください。", "必須チェック")
            txtRiyu.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the folder already exists or is created, along with any missing parent
    ''' folders. Failures show an error and return False instead of throwing, so callers can roll
    ''' back the transaction.
    ''' </summary>
    Private Function createDirectory(ByVal folderPath As String) As Boolean

        Dim flg As Boolean

        Try
            If Directory.Exists(folderPath) Then
                flg = True
                Exit Try
            End If

            Dim di As DirectoryInfo = Directory.CreateDirectory(folderPath)

            If Not di.Exists Then
                MsgUtility.ShowErrMessage(Me, "フォルダ作成後、フォルダの存在を確認できませんでした。" & vbCrLf &
                                          "　　フォルダ名：" & folderPath, "フォルダ作成エラー")
                flg = False
                Exit Try
            End If

            Return True

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "フォルダの作成に失敗しました。" & vbCrLf &
                                      "　　フォルダ名：" & folderPath & vbCrLf &
                                      ex.ToString, "フォルダ作成エラー")
            flg = False
        End Try

        Return flg

    End Function

    ''' <summary>
    ''' A missing folder counts as success. Read-only flags are cleared throughout the tree first,
    ''' because the recursive delete stops at read-only entries.
    ''' </summary>
    Private Function deleteDirectory(ByVal folderPath As String) As Boolean

        Dim flg As Boolean

        Try
            If Not Directory.Exists(folderPath) Then
                flg = True
                Exit Try
            End If

            Dim di As New DirectoryInfo(folderPath)

            ' Readonly属性がついている場合、外す
            resetReadOnlyAttr(di)

            Directory.Delete(folderPath, True)

            Return True

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "フォルダの削除に失敗しました。" & vbCrLf &
                                      "　　フォルダ名：" & folderPath & vbCrLf &
                                      ex.ToString, "フォルダ削除エラー")
            flg = False
        End Try

        Return flg

    End Function

    ''' <summary>
    ''' Setting Normal clears every attribute, not only read-only, but only on entries that were
    ''' read-only; the recursion walks each subfolder.
    ''' </summary>
    Private Sub resetReadOnlyAttr(ByVal dirInfo As DirectoryInfo)

        ' ディレクトリの読み取り専用属性をオフ
        If (dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            dirInfo.Attributes = FileAttributes.Normal
        End If

        ' ディレクトリ直下のすべてのファイルの読み込み属性を解除する
        For Each file As FileInfo In dirInfo.GetFiles()
            If (file.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                file.Attributes = FileAttributes.Normal
            End If
        Next

        ' 再帰的に呼び出し
        For Each child As DirectoryInfo In dirInfo.GetDirectories()
            resetReadOnlyAttr(child)
        Next

    End Sub

    ''' <summary>
    ''' The destination is removed first through deleteFile, which clears its read-only flag,
    ''' because an overwriting File.Copy fails on a read-only target. A successful copy is then
    ''' confirmed with an existence check.
    ''' </summary>
    Private Function copyFile(ByVal srcFilePath As String, ByVal destFilePath As String) As Boolean

        Dim flg As Boolean

        Try

            ' 上書きの場合、既存ファイルを削除する
            If deleteFile(destFilePath) = False Then
                flg = False
                Exit Try
            End If

            File.Copy(srcFilePath, destFilePath, True)

            If Not File.Exists(destFilePath) Then
                MsgUtility.ShowErrMessage(Me, "ファイルコピー後、ファイルの存在を確認できませんでした。" & vbCrLf &
                                          "　　コピー元：" & srcFilePath & vbCrLf &
                                          "　　コピー先：" & destFilePath, "ファイルコピーエラー")
                flg = False
                Exit Try
            End If

            Return True

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "ファイルのコピーに失敗しました。" & vbCrLf &
                                          "　　コピー元：" & srcFilePath & vbCrLf &
                                          "　　コピー先：" & destFilePath & vbCrLf &
                                          ex.ToString, "ファイルコピーエラー")
            flg = False
        End Try

        Return flg

    End Function

    ''' <summary>
    ''' A missing file counts as success, so callers can clear a target that may not exist. The
    ''' read-only flag is cleared first so the delete is not refused.
    ''' </summary>
    Private Function deleteFile(ByVal filePath As String) As Boolean

        Dim flg As Boolean

        Try
            If Not File.Exists(filePath) Then
                flg = True
                Exit Try
            End If

            Dim fi As New FileInfo(filePath)

            ' Readonly属性がついている場合、外す
            If (fi.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                fi.Attributes = FileAttributes.Normal
            End If

            File.Delete(filePath)

            Return True

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "ファイルの削除に失敗しました。" & vbCrLf &
                                      "　　ファイル名：" & filePath & vbCrLf &
                                      ex.ToString, "ファイル削除エラー")
            flg = False
        End Try

        Return flg

    End Function

    ''' <summary>
    ''' Returns the label of the first checked kind radio, which after setControlRadioButton has at
    ''' most six characters; when none is checked the kind is empty.
    ''' </summary>
    Private Function getKindData() As String

        If rdo1.Checked = True Then
            Return rdo1.Text
        ElseIf rdo2.Checked = True Then
            Return rdo2.Text
        ElseIf rdo3.Checked = True Then
            Return rdo3.Text
        ElseIf rdo4.Checked = True Then
            Return rdo4.Text
        ElseIf rdo5.Checked = True Then
            Return rdo5.Text
        ElseIf rdo6.Checked = True Then
            Return rdo6.Text
        ElseIf rdo7.Checked = True Then
            Return rdo7.Text
        ElseIf rdo8.Checked = True Then
            Return rdo8.Text
        ElseIf rdo9.Checked = True Then
            Return rdo9.Text
        ElseIf rdo10.Checked = True Then
            Return rdo10.Text
        End If

        Return String.Empty

    End Function

    '＊＊方法の説明＊＊
    '引数chkに何かしらの値が入っている(編集モードの場合DBの値)をもってきて
    'そのchkと一致する種類のラジオボタンがあったら選択状態にする
    Private Sub chkKind(ByVal chk As String)

        ' Each radio whose label equals the stored kind is checked, and the last match wins. A
        ' stored kind that matches no current label leaves the selection as formInit set it, and
        ' an empty stored kind matches the radios hidden for having blank labels.
        If rdo1.Text = chk Then
            rdo1.Checked = True
        End If

        If rdo2.Text = chk Then
            rdo2.Checked = True
        End If

        If rdo2.Text = chk Then
            rdo2.Checked = True
        End If

        If rdo3.Text = chk Then
            rdo3.Checked = True
        End If

        If rdo4.Text = chk Then
            rdo4.Checked = True
        End If

        If rdo5.Text = chk Then
            rdo5.Checked = True
        End If

        If rdo6.Text = chk Then
            rdo6.Checked = True
        End If

        If rdo7.Text = chk Then
            rdo7.Checked = True
        End If

        If rdo8.Text = chk Then
            rdo8.Checked = True
        End If

        If rdo9.Text = chk Then
            rdo9.Checked = True
        End If

        If rdo10.Text = chk Then
            rdo10.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The full side word stored in the row and used as the top archive folder; setFormValue maps
    ''' it back to the radios.
    ''' </summary>
    Private Function getKbnData() As String

        If rdoUri.Checked = True Then
            Return "売手"
        ElseIf rdoKai.Checked = True Then
            Return "買手"
        End If

        Return String.Empty

    End Function

    ''' <summary>
    ''' The one-character side that setDFile places inside the archive file name; when neither radio
    ''' is checked the result is empty and that slot stays blank.
    ''' </summary>
    Private Function getKbnFileNm() As String

        If rdoUri.Checked = True Then
            Return "売"
        ElseIf rdoKai.Checked = True Then
            Return "買"
        End If

        Return String.Empty

    End Function

#End Region

End Class
