' Runs a backup screen: the Enter button copies the two Access databases into a timestamped folder
' under the configured or default backup root, compacts the copies, adds the saved
' electronic-transaction data, zips the folder and records the backup date in the settings table.
' The field _eventCancelFlg gates the button handlers: it starts True, is cleared once the form
' has been shown, and is raised while a handler runs, so clicks that arrive meanwhile return at
' once. Screen settings are loaded on Shown and saved on FormClosing under the same key, and the
' form disposes itself after closing.
Imports System.IO
Imports UICommon

Public Class FrmC0200
#Region "変数定義"
    ''' <summary>イベントを抜けるか判別するフラグ</summary>
    Private _eventCancelFlg As Boolean = True
#End Region

#Region "Formに対する処理"
    ''' <summary>
    ''' Form読込処理
    ''' </summary>
    Private Sub FrmC0200_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' 初期処理
            Call formInit()

            '画面表示
            Me.Show()
            Me.Refresh()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Form表示イベント(ここで入力処理が可能になる)
    ''' </summary>
    Private Sub FrmC0200_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try

            ' Formの画面情報をロード
            MyBase.FormSettingLoad("DenshiTorihikiMng")

            ' Focus is set here rather than in Load because the form is only visible and focusable
            ' once Shown fires.
            Call Me.btnEnter.Focus()

            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理を抜ける
            Me._eventCancelFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' Form終了前処理
    ''' </summary>
    Private Sub FrmC0200_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            ' Raised while settings are saved so button clicks during closing are ignored; Finally
            ' lowers it again even if the save throws.
            Me._eventCancelFlg = True

            ' Formの画面情報をセーブ
            MyBase.FormSettingSave(MyBase.Controls, "DenshiTorihikiMng")

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理を抜ける
            Me._eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Form終了後処理
    ''' </summary>
    Private Sub FrmC0200_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            Me._eventCancelFlg = True

            '破棄
            Me.Dispose()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理を抜ける
            Me._eventCancelFlg = False
        End Try
    End Sub
#End Region

#Region "ボタン制御"
    ''' <summary>
    ''' 「キャンセル」ボタン制御
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try

            ' Closes with DialogResult.OK, and unlike the other buttons this handler does not
            ' consult the flag.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' 「バックアップ」ボタン制御
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Skips the backup while the form is still loading, closing or already busy.
        If Me._eventCancelFlg = True Then
            Return
        End If

        Try

            Me._eventCancelFlg = True

            Call backupMDB()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理を抜ける
            Me._eventCancelFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' 「ヘルプ」ボタン制御
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If Me._eventCancelFlg = True Then
            Return
        End If

        Try

            Me._eventCancelFlg = True

            Dim frm As FrmC9900 = My.Forms.FrmC9900
            frm.WindowState = FormWindowState.Normal
            ' Setting TopMost and then clearing it brings the help window to the front once
            ' without keeping it above other windows; My.Forms returns the shared default
            ' instance, so repeated clicks reuse the same window.
            frm.TopMost = True
            frm.Show()
            frm.TopMost = False
            frm = Nothing

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            '処理を抜ける
            Me._eventCancelFlg = False
        End Try
    End Sub


#End Region

#Region "外部メソッド"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub formInit()

        '画面項目をクリア
        Call Me.ItemClear(MyBase.Controls, {})

        'マルチユーザー版、スタンドアロン版の表示
        If GlobalInfo.MultiUserFlg = True Then
            Me.Text &= "（マルチユーザー版）"
        Else
            Me.Text &= "（スタンドアロン版）"
        End If

    End Sub

    ''' <summary>
    ''' mdbのバックアップ
    ''' </summary>
    Private Function backupMDB() As Boolean
        Dim rootPath As String
        ' Every exit inside this block, including the Return False paths, disposes the progress
        ' dialog before the method returns.
        Using PrjCommonFunc.ShowProgressDialog_BarHidden(Me, "バックアップ中です。" & vbCrLf & "しばらくお待ちください…", "")
            ' Appending an empty string turns a missing value into "" before trimming, so an unset
            ' BACKUP_PATH falls into the default branch.
            Dim baseRootFolder As String = Trim(GlobalInfo.LOCALINFOList.GetName("BACKUP_PATH") & "")
            If baseRootFolder = "" Then
                'プログラムのフォルダの下にバックアップフォルダを作成
                rootPath = Path.Combine(My.Application.Info.DirectoryPath, "バックアップ")
                ' CreateDirectory does nothing if the folder already exists, so the default root
                ' can be reused on later runs.
                Directory.CreateDirectory(rootPath)
            ElseIf Directory.Exists(baseRootFolder) = False Then
                MsgUtility.ShowErrMessage(Me, String.Format("バックアップ先が存在しません。" & vbCrLf & _
                     "　バックアップ先　：　{0}", Trim(baseRootFolder & "")), "存在チェック")
                Return False
            Else
                rootPath = baseRootFolder
            End If

            'システム日付を作業日とする
            Dim backupDt As DateTime = Now
            'バックアップ実行日（yyyyMMddHHmmss）
            Dim nowDt As String = backupDt.ToString("yyyyMMddHHmmss")
            'バックアップフォルダパス
            Dim backupFolder As String = Path.Combine(rootPath, nowDt)
            ' The folder name is the start time to the second, so two backups started within the
            ' same second map to the same name; only then does this prompt appear, and answering
            ' anything but Yes stops the backup.
            If Directory.Exists(backupFolder) = True Then
                If MsgUtility.ShowConfirmMessageYesNo(Me, "以下のバックアップフォルダは既に存在しています。" & vbCrLf & vbCrLf & backupFolder & vbCrLf & "上書きしてもよろしいですか？", "上書き確認") <> System.Windows.Forms.DialogResult.Yes Then
                    MsgUtility.ShowErrMessage(Me, "バックアップを中止しました。", "バックアップ中止")
                    Return False
                End If
            Else
                Directory.CreateDirectory(backupFolder)
            End If

            'ローカルDBパス
            Dim backupMdbPath_DataMdb As String = Path.Combine(backupFolder, GlobalInfo.MdbName_DataMdb)
            ' The wk_ path is handed to MdbCompact as a work file beside the copy, so compaction
            ' never touches the live databases.
            Dim wkMdbPath_DataMdb As String = Path.Combine(backupFolder, "wk_" & GlobalInfo.MdbName_DataMdb)
            'バックアップファイルの接続先
            Dim ConnectionString_DataMdb As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
            ' The password clause is added only when one is configured for that database.
            If GlobalInfo.MdbPW_DataMdb <> "" Then
                ConnectionString_DataMdb &= "Jet OLEDB:Database Password=" & GlobalInfo.MdbPW_DataMdb & ";"
            End If
            ' The connection string stops at Data Source= with no path; MdbCompact receives it
            ' together with the copy and work paths.
            ConnectionString_DataMdb &= "Data Source="

            'ローカルDBパス
            Dim backupMdbPath_UserMdb As String = Path.Combine(backupFolder, GlobalInfo.MdbName_UserMdb)
            Dim wkMdbPath_UserMdb As String = Path.Combine(backupFolder, "wk_" & GlobalInfo.MdbName_UserMdb)
            'バックアップファイルの接続先
            Dim ConnectionString_UserMdb As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
            If GlobalInfo.MdbPW_UserMdb <> "" Then
                ConnectionString_UserMdb &= "Jet OLEDB:Database Password=" & GlobalInfo.MdbPW_UserMdb & ";"
            End If
            ConnectionString_UserMdb &= "Data Source="

            Try
                'バックアップmdbファイル作成
                File.Copy(GlobalInfo.MdbFullPath_DataMdb, backupMdbPath_DataMdb, True)
                ' Both copies overwrite existing files, which is what allows a confirmed overwrite
                ' of an existing timestamp folder.
                File.Copy(GlobalInfo.MdbFullPath_UserMdb, backupMdbPath_UserMdb, True)
                'バックアップmdbファイルの最適化
                PrjCommonFunc.MdbCompact(backupMdbPath_DataMdb, wkMdbPath_DataMdb, ConnectionString_DataMdb)
                PrjCommonFunc.MdbCompact(backupMdbPath_UserMdb, wkMdbPath_UserMdb, ConnectionString_UserMdb)

                'バックアップフォルダに電子取引データ保存をコピーする
                Dim denshiTorihikiDataFolder As String = Trim(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH") & "")
                ' A missing or unset save path skips this step silently instead of failing the
                ' backup.
                If Directory.Exists(denshiTorihikiDataFolder) Then
                    ' The saved documents land in the root of the backup folder next to the two
                    ' database copies. A file there with a database's name overwrites that copy,
                    ' because every copy uses overwrite.
                    ' copyFolder shows its own error; an incomplete copy ends the backup.
                    If copyFolder(denshiTorihikiDataFolder, backupFolder) = False Then Return False
                End If

                'バックアップフォルダをzip圧縮でバックアップフォルダ直下に作成
                Dim zipfilePath As String = backupFolder & ".zip"
                ' includeBaseDirectory False puts the files at the root of the archive, and entry
                ' names are encoded as Shift_JIS.
                System.IO.Compression.ZipFile.CreateFromDirectory(backupFolder, zipfilePath, System.IO.Compression.CompressionLevel.Optimal, False, System.Text.Encoding.GetEncoding("shift_jis"))
                ' The uncompressed folder is removed before the move because the zip is then
                ' renamed to that same path.
                Directory.Delete(backupFolder, True)
                ' The finished backup is a single file named by the timestamp alone, with no .zip
                ' extension.
                File.Move(zipfilePath, backupFolder)

                ' Records the date only after the archive exists, so a failed backup leaves the
                ' stored backup date unchanged.
                Call Me.entryBackupDtData(backupDt)

            Catch ex As Exception
                ' Any exception from copying, compacting, zipping or the date update lands here;
                ' files already written into the backup folder are not removed.
                MsgUtility.ShowErrMessage(Me, "バックアップに失敗しました。" & vbCrLf & vbCrLf & "バックアップ先のファイルが開かれていないかを確認してください。" & vbCrLf & vbCrLf & _
                                          "また、Cドライブの直下やProgram Filesへの" & vbCrLf & _
                                          "アクセス権限がないため、保存ができない場合があります。", "バックアップエラー")
                Return False
            End Try

        End Using
        ' Shown after the Using block, so the progress dialog is already closed when this message
        ' appears.
        MsgUtility.ShowInfoMessage(Me, "バックアップは正常に完了しました。" & vbCrLf & vbCrLf & "「OK」ボタンをクリックするとバックアップファイルのあるフォルダが開きます。" & vbCrLf & vbCrLf & "※お使いのPCにバックアップした場合には、故障することもありますので、" & vbCrLf & "　バックアップファイルは定期的に他の媒体へ" & vbCrLf & "　コピー、又は、移動されることをお勧めします。" & vbCrLf & vbCrLf & "（他の媒体とは・・・" & vbCrLf & "　外付けハードディスクや外部のファイルサーバー等のことです）" & vbCrLf, "バックアップ完了")

        'バックアップフォルダを開く
        If Directory.Exists(rootPath) Then
            ' Opens the backup root rather than the archive itself, so the user sees every earlier
            ' backup as well.
            System.Diagnostics.Process.Start(rootPath)
        End If
        Return True
    End Function
    ''' <summary>
    ''' 電子帳簿保存法データのコピー
    ''' </summary>
    Public Function copyFolder(ByVal astrSrcFolderName As String, _
    ByVal astrDesFolderName As String) As Boolean

        Try
            ' When called from backupMDB the destination already exists, so the attribute copy
            ' applies only to subfolders created by the recursive calls.
            If System.IO.Directory.Exists(astrDesFolderName) = False Then
                'フォルダをコピー
                System.IO.Directory.CreateDirectory(astrDesFolderName)
                'ディレクトリ属性のコピー
                System.IO.File.SetAttributes(astrDesFolderName, _
                                             System.IO.File.GetAttributes(astrSrcFolderName))
            End If
            '末尾が"\"でない場合は付加する
            If astrDesFolderName(astrDesFolderName.Length - 1) <> _
                           System.IO.Path.DirectorySeparatorChar Then
                ' The trailing separator lets names be joined by plain concatenation: a
                ' destination D:\bk becomes D:\bk\ and a source file x.txt is copied to
                ' D:\bk\x.txt.
                astrDesFolderName &= System.IO.Path.DirectorySeparatorChar
            End If

            '指定されたフォルダ直下のファイルをコピー
            Dim strFile As String
            For Each strFile In System.IO.Directory.GetFiles(astrSrcFolderName)
                ' Overwrite is on, so a file with the same name already at the destination is
                ' replaced without a prompt.
                System.IO.File.Copy(strFile, _
                            astrDesFolderName & System.IO.Path.GetFileName(strFile), True)
            Next strFile

            'サブディレクトリのファイルをコピー
            Dim strDirectory As String
            For Each strDirectory In System.IO.Directory.GetDirectories(astrSrcFolderName)
                ' Recurses depth-first: subfolder C:\A\B of source C:\A is copied to the
                ' destination plus \B, which is created on entry to the call.
                If Not copyFolder(strDirectory, _
                    astrDesFolderName & System.IO.Path.GetFileName(strDirectory)) Then
                    ' The first failing subfolder stops the walk; files and folders copied before
                    ' it stay in place.
                    Return False
                End If
            Next strDirectory

            Return True
        Catch ex As Exception
            ' The error is shown here, so callers only need to check the False result.
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

        Return False
    End Function
    ''' <summary>
    ''' バックアップ実行日の更新
    ''' </summary>
    Private Function entryBackupDtData(backupDt As DateTime) As Boolean
        ' Opens its own connection to the user database instead of using the file just copied, so
        ' the date is written to the live settings.
        Dim daLocal As LOCALINFODA = New LOCALINFODA
        'オリジナルのDBから一覧データ取得
        Using connLocal As New System.Data.OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
            connLocal.Open()

            'KEY行のデータを取得する
            Dim dtLocal As DataTable = daLocal.GetData("BACKUP_DT", connLocal)
            ' The BACKUP_DT row must already exist; this method only updates it and never inserts
            ' one.
            If dtLocal.Rows.Count <= 0 Then
                MsgUtility.ShowErrMessage(Me, "システム設定にバックアップ実行日がありません。", "マスタの確認")
                Return False
            End If

            'DTOに変換
            Dim model As New LOCALINFOModel
            '挿入元テーブルから取得した値
            model.KEYCD = "BACKUP_DT"
            ' The slash in the format is the culture's date separator, so the stored text follows
            ' the machine's regional settings.
            model.KEYNAME = backupDt.ToString("yyyy/MM/dd")
            ' The remaining columns are copied from the existing row so the update rewrites them
            ' with their current values and only the date changes.
            model.BIKO = dtLocal.Rows(0)("BIKO") & ""
            model.SORTNO = CDec(dtLocal.Rows(0)("SORTNO") & "")
            model.ADDKAFLG = dtLocal.Rows(0)("ADDKAFLG") & ""
            model.UPDKAFLG = dtLocal.Rows(0)("UPDKAFLG") & ""
            model.DELKAFLG = dtLocal.Rows(0)("DELKAFLG") & ""
            ' The updater's ID is read from the USERINFOList entry with key USE.
            model.UPDID = GlobalInfo.USERINFOList.ItemsByKey("USE").UPDID

            '更新
            Dim updCnt As Integer = daLocal.UpdateA0300(model, connLocal)
            ' A count of zero means no row matched, which is reported as a failure even though the
            ' read above found the row.
            If updCnt <= 0 Then
                MsgUtility.ShowErrMessage(Me, "更新に失敗しました。", "更新エラー")
                Return False
            End If

            ' The Using block would also close the connection, so the early returns above do not
            ' leave it open.
            connLocal.Close()
        End Using
        Return True
    End Function


#End Region

End Class
