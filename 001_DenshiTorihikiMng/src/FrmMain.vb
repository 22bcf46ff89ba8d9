' Runs the entire application start-up from the Load handler of a form that shows nothing itself,
' then closes once the menu form FrmB0100 is dismissed. Load reads the app.config flags, picks SQL
' Server or local Access MDB files, and prepares the matching connection settings in GlobalInfo.
' formInit then loads the master lists, and in MDB mode dbVersionUp brings the schema, the
' settings file and the stored e-transaction file folders up to the 1.0.3 layout. After that come
' first-run user registration, optional login and the admin backup-drive check. The steps share
' GlobalInfo flags, paths and lists written by earlier steps and read by later ones, so their
' order matters, and most failures show a message and end the process with End.
Imports System.IO

Public Class FrmMain
    Inherits UICommon.BaseForm

    ' 画面項目情報保存ファイル名
    Private Const FormSettingsFileName As String = "FormSettings.xml"

    ' 画面項目情報保存ファイル名(プログラムID付き)
    Private Const FormSettingsFileName_PgCd As String = "FormSettings_{0}.xml"

    Dim _eventCancelFlg As Boolean = True
    'データ用MDBファイル名
    Dim _MDBName_DataMdb As String = "DCData.mdb"
    ''' <summary>
    ''' Template copy: makeDataMDB copies this file to DCData.mdb in the MDB folder only when the
    ''' working file does not exist yet, so an existing working database is never overwritten.
    ''' </summary>
    Dim _MDBName_Data_BaseMdb As String = "DCData_Base.mdb"
    'データ用MDBパスワード
    Dim _MDBPw_DataMdb As String = "<MDB_PASSWORD>"

    'ユーザー用MDBファイル名
    Dim _MDBName_UserMdb As String = "DCUser.mdb"
    ''' <summary>
    ''' Template for DCUser.mdb, copied by makeDataMDB under the same rule as the data template:
    ''' only when the working user file is missing.
    ''' </summary>
    Dim _MDBName_User_BaseMdb As String = "DCUser_Base.mdb"
    'ユーザー用MDBパスワード
    Dim _MDBPw_UserMdb As String = "<MDB_PASSWORD>"

    'SQLサーバーのデータベース名
    Dim _DBName_DataMdb As String = "DCData"   'データ用
    ''' <summary>
    ''' In SQL Server mode setinitSQLServer stores these names in GlobalInfo in place of the MDB
    ''' file names, paths and passwords.
    ''' </summary>
    Dim _DBName_UserMdb As String = "DCUser"   'ユーザー用

    ''' <summary>
    ''' Every path through this handler finishes with End, Me.Close or the modal menu followed by
    ''' Me.Close, so the form is only a host for the start-up sequence.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            '■多重起動チェック
            If Not checkMultiProcess() Then
                End
            End If

            '■システム初期化（ログ設定の読込、古いログと作業フォルダの削除）
            PrjCommonFunc.systemInit(Me, Me.Name)

            '■接続先のMDB又はSQLサーバーの判定
            '【※】この処理では、他のサブルーチンの処理結果を元に処理をするのでこのタイミングで実施
            setHanteiSQLServerOrMDB()

            ' GlobalInfo.SQLServerFlg is only meaningful after setHanteiSQLServerOrMDB above,
            ' which is why the server-entry check comes after it.
            If GlobalInfo.SQLServerFlg Then
                '■サーバー設定ファイルが存在するかチェックする
                ' The server list dialog must return OK. Any other result ends the program before
                ' the databases are touched.
                If checkSQLServerEntry() = False Then
                    Using dlg As New FrmA0200
                        If dlg.ShowDialog(Me) <> DialogResult.OK Then
                            UICommon.MsgUtility.ShowErrMessage(Me, "サーバー情報が未登録の為、処理を終了します。", "強制終了メッセージ")
                            End
                        End If
                    End Using
                End If
            End If

            '■マルチユーザー又はスタンドアローンの判定(起動しているのは本体プログラムのみ)
            '【※】この処理では、他のサブルーチンの処理結果を元に処理をするのでこのタイミングで実施
            setHanteiMultiUserOrStandAlone()

            ' In MDB mode the working .mdb files must exist before formInit, because setinitMDB
            ' only builds the paths to them and getMSTData then opens them.
            If Not GlobalInfo.SQLServerFlg Then
                '■作業フォルダにデータMDBをHDからコピーする
                If makeDataMDB() = False Then
                    UICommon.MsgUtility.ShowErrMessage(Me, "必要なファイル(データMDB)がありませんでした。処理を終了します。", "強制終了メッセージ")
                    End
                End If

            End If

            ' 1 makes formInit open the database settings and load the master lists, not just
            ' reset the work folder.
            Dim initflg = 1
            ' If the first formInit fails in server mode, the server dialog is opened prefilled
            ' with the raw first line of SQLServerEntry.txt (empty when the file is missing), and
            ' formInit is retried once. In MDB mode a failure ends at once.
            If Not formInit(initflg) Then
                If GlobalInfo.SQLServerFlg Then
                    Dim sqlserveraddr As String = checkSQLServerEntryNG()
                    Using dlg As New FrmA0200()
                        dlg.ServerIP = sqlserveraddr
                        ' Unlike the earlier server dialog, which had to return OK, here only
                        ' Cancel ends the program; any other result triggers the retry.
                        If dlg.ShowDialog(Me) = DialogResult.Cancel Then
                            UICommon.MsgUtility.ShowErrMessage(Me, "処理を終了します。", "強制終了メッセージ")
                            End
                        Else
                            ' A second failure ends silently here; any message comes from
                            ' getMSTData, which shows its own connection or error text before
                            ' returning False.
                            If Not formInit(initflg) Then
                                End
                            End If
                        End If
                    End Using
                Else
                    End
                End If

            End If

            ' The upgrade runs after formInit because remakeDenshiFolder_1_0_3 reads
            ' DENSHI_CHOBO_SAVE_PATH from LOCALINFOList, which getMSTData has just loaded.
            If Not GlobalInfo.SQLServerFlg Then
                '■DBのバージョンアップ用処理
                If dbVersionUp() = False Then
                    UICommon.MsgUtility.ShowErrMessage(Me, "バージョンアップ処理に失敗しました。処理を終了します。", "強制終了メッセージ")
                    End
                End If
            End If

            'SQLServer以外の時動作する
            If Not GlobalInfo.SQLServerFlg Then
                'ユーザーが登録されてなかったら登録（初回起動時）
                Dim chkuserentry As Boolean = checkUserEntry()
                ' A missing UserEntry.txt next to the executable is taken as the first start; only
                ' the file's existence is checked, never its content.
                If chkuserentry = False Then
                    Using play As New FrmA0300
                        play.gameMode = 1
                        Dim rtn As DialogResult = play.ShowDialog(Me)
                        ' Cancel closes the form and leaves Load without End, so the login, backup
                        ' check and menu steps are all skipped.
                        If rtn = DialogResult.Cancel Then
                            Me.Close()
                            Exit Sub
                        End If
                    End Using
                End If

            End If


            '■ログインフォームを表示
            If GlobalInfo.LOCALINFOList.GetName("LOGINKBN") = "1" Then
                'OKの場合は遷移、それ以外の場合は終了
                If FrmA0010.ShowDialog() <> DialogResult.OK Then
                    End
                End If
            Else
                'スキップするならスキップで処理
                GlobalInfo.LoginUser = GlobalInfo.USERINFOList.ItemsByKey("USE")
            End If

            '■バックアップのパス確認
            If PrjCommonFunc.hasAdminKengen = True Then
                'バックアップフォルダパスを含んだ状態でバックアップ時の警告メッセージが表示されるか確認
                If checkBackupPath() = False Then
                    'ダイアログのパスを確認し保存
                    Using dlg As New FrmC0500
                        ' Reached only for users with admin rights when the backup path and the
                        ' e-transaction save path resolve to the same root; the dialog's result is
                        ' not checked.
                        dlg.ShowDialog()
                    End Using
                End If

            End If


            '■共用メニュー画面に遷移
            Using B0100 As New FrmB0100()
                ' The menu is modal, so Load stays here until the user leaves the menu; closing it
                ' ends the application through Me.Close below.
                B0100.ShowDialog()
            End Using

            Me.Close()

        Catch ex As Exception
            ' Any exception not handled by a step lands here: the full exception text is shown
            ' with the method name, then a termination notice, then End.
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
            UICommon.MsgUtility.ShowErrMessage(Me, "エラーが発生しましたので処理を終了します。", "強制終了メッセージ")
            End
        End Try
    End Sub

    ''' <param name="initflg">コードセット処理を実施する
    ''' 0でしない。1でする</param>
    Private Function formInit(initflg As Integer) As Boolean
        Try
            Me.ItemClear(Controls)


            Dim itm As String

            ' The work folder PrjConsts.CopyDir is wiped and recreated on every call; a failed
            ' delete (for example a locked file) is ignored, and CreateDirectory then succeeds on
            ' the folder that already exists, leaving its old contents.
            Try
                If Directory.Exists(PrjConsts.CopyDir) Then
                    Directory.Delete(PrjConsts.CopyDir, True)
                End If
            Catch ex As Exception

            End Try

            Directory.CreateDirectory(PrjConsts.CopyDir)

            ' With any value other than 1 only the controls and the work folder are reset, and the
            ' call returns True without touching the database settings.
            If initflg = 1 Then

                ' Exactly one of the two setup routines runs, chosen by the flag from app.config;
                ' both only fill GlobalInfo and MdbAccess and open no connection themselves.
                If GlobalInfo.SQLServerFlg Then
                    If setinitSQLServer() = False Then
                        Return False
                    End If
                Else
                    If setinitMDB() = False Then
                        Return False
                    End If
                End If

                'マスタデータを取得
                If getMSTData() = False Then
                    ' False from getMSTData means it has already shown a message; the caller turns
                    ' this into the server retry or End.
                    Return False
                End If
            End If

            itm = Trim(GlobalInfo.LOCALINFOList.GetName("COMPANYNM") & "")

            Return True

        Catch ex As Exception
            ' Exceptions are passed on unchanged, so they reach the catch in FrmMain_Load and end
            ' the program.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Builds both MDB paths as the application folder plus \MDB\ plus the file name, then stores
    ''' path, name and password in GlobalInfo before the matching MdbAccess setDataSource call, in
    ''' the same order for data and user files. It always returns True; exceptions propagate.
    ''' </summary>
    Private Function setinitMDB() As Boolean
        Try

            '■MDBファイル操作（データ）
            GlobalInfo.MdbFullPath_DataMdb = My.Application.Info.DirectoryPath & "\MDB\" & _MDBName_DataMdb
            GlobalInfo.MdbName_DataMdb = _MDBName_DataMdb
            GlobalInfo.MdbPW_DataMdb = _MDBPw_DataMdb
            MdbAccess.setDataSource_DataMdb()


            '■MDBファイル操作(ユーザー)
            GlobalInfo.MdbFullPath_UserMdb = My.Application.Info.DirectoryPath & "\MDB\" & _MDBName_UserMdb
            GlobalInfo.MdbName_UserMdb = _MDBName_UserMdb
            GlobalInfo.MdbPW_UserMdb = _MDBPw_UserMdb
            MdbAccess.setDataSource_UserMdb()


            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub setHanteiSQLServerOrMDB()
        Try
            'App.configファイルに記載された内容を取得する
            'MDBファイルの場合、0
            'SQLサーバーの場合、1

            Dim sqlserverflgappconfig As String
            ' A Nothing result becomes an empty string through the & "" concatenation, and TrimEnd
            ' removes trailing blanks only: "1 " enables SQL Server, while a missing key, "0" or "
            ' 1" with a leading blank all select MDB mode.
            sqlserverflgappconfig = Common.ConfigOperation.AppConfigRead("DenshiTorihikiMngSQLServerFlg")
            sqlserverflgappconfig = (sqlserverflgappconfig & "").TrimEnd()


            If sqlserverflgappconfig = "1" Then

                GlobalInfo.SQLServerFlg = True

            Else

                GlobalInfo.SQLServerFlg = False

            End If

        Catch ex As Exception
            Throw

        End Try

    End Sub

    Private Sub setHanteiMultiUserOrStandAlone()
        Try
            'App.configファイルに記載された内容を取得する
            'スタンドアローンの場合、0
            'マルチユーザーの場合、1

            Dim multiuserflgappconfig As String
            ' Read and normalised exactly like the SQL Server flag: only "1" after trimming
            ' trailing blanks turns on multi-user mode, and anything else, including an empty
            ' value, means stand-alone.
            multiuserflgappconfig = Common.ConfigOperation.AppConfigRead("DenshiTorihikiMngMultiUserFlg")
            multiuserflgappconfig = (multiuserflgappconfig & "").TrimEnd()


            If multiuserflgappconfig = "1" Then

                GlobalInfo.MultiUserFlg = True

            Else

                GlobalInfo.MultiUserFlg = False

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Function setinitSQLServer() As Boolean
        Try

            Dim sqlserveraddr As String = String.Empty
            ' The file sits next to the executable. File.OpenText throws when it is missing, and
            ' the rethrow at the end of this function sends that to the catch in FrmMain_Load.
            Dim filepath As String = My.Application.Info.DirectoryPath & "\SQLServerEntry.txt"

            'ファイルを読み込む
            Using sr As StreamReader = File.OpenText(filepath)

                ' Only the first line is used. ReadLine returns Nothing for an empty file, and in
                ' Visual Basic Nothing compares equal to String.Empty in the check below.
                sqlserveraddr = sr.ReadLine()

            End Using

            'サーバー名、アドレス、IPアドレスをグローバル変数へ格納
            GlobalInfo.SQLServerADR = Trim(sqlserveraddr)

            ' An empty first line or an empty file makes formInit fail, which leads to the server
            ' dialog retry in FrmMain_Load.
            If sqlserveraddr = String.Empty Then
                Return False
            End If


            'データ用MDB
            GlobalInfo.SQLServerDBName_DataMdb = _DBName_DataMdb
            ' The database name is stored in GlobalInfo before each SQL Server data source is set,
            ' the same store-then-set order as in setinitMDB.
            MdbAccess.setDataSource_DataMdb_SQLServer()

            'ユーザー用MDB
            GlobalInfo.SQLServerDBName_UserMdb = _DBName_UserMdb
            MdbAccess.setDataSource_UserMdb_SQLServer()

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' マスターデータを取得する
    ''' </summary>
    Public Function getMSTData() As Boolean
        ' Opens the data and user connections together, so an unreachable data database also fails
        ' here, even though the lists are filled from the user connection only.
        Try

            '■DBからのマスタ取得
            Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                Using cn_user As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                    cn.Open()
                    cn_user.Open()

                    ' LOCALINFOList supplies settings such as LOGINKBN, DENSHI_CHOBO_SAVE_PATH and
                    ' the backup keys read later during start-up; USERINFOList supplies the user
                    ' entry keyed "USE" used when login is skipped.
                    GlobalInfo.LOCALINFOList.Initialize(cn_user)
                    GlobalInfo.USERINFOList.Initialize(cn_user)

                    '各種マスターリスト初期化
                    GlobalInfo.USERINFOList.Initialize(cn_user)

                    cn.Close()
                    cn_user.Close()
                End Using
            End Using

            ' Public, and called again by dbVersionUp after the 1.0.3 upgrade so that the newly
            ' inserted settings are loaded into the global lists.
            Return True

        Catch ex1 As OleDb.OleDbException
            'DBエラーの場合、サーバーエラーなのかMDBエラーなのかで表示メッセージが異なる
            If GlobalInfo.SQLServerFlg Then
                ' In server mode an OleDb error is reported as a server connection failure that
                ' shows GlobalInfo.SQLServerADR; in MDB mode the full exception text is shown
                ' instead.
                UICommon.MsgUtility.ShowErrMessage(Me, "電子取引データ管理システムサーバーへの接続に失敗しました。" & vbCrLf & "サーバー情報が正しくないか、サーバーが起動していない可能性があります。" & vbCrLf & "管理者の方へご確認ください。" & vbCrLf & "【サーバー情報：" & GlobalInfo.SQLServerADR & "】", "サーバー接続エラー")

            Else
                UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex1.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
            End If
        Catch ex2 As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex2.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

        ' Reached only after one of the handlers has shown a message, so callers need not report
        ' the failure again.
        Return False

    End Function

    ''' <summary>
    ''' Each working file is created from its _Base template only when it is absent. If a template
    ''' is missing, File.Copy throws, the error is shown here and False makes Load end with the
    ''' missing-file message; a data copy made before a failing user copy stays in place.
    ''' </summary>
    Private Function makeDataMDB() As Boolean
        Try

            'データ用MDBパス
            Dim dataMdb As String = My.Application.Info.DirectoryPath & "\MDB\" & _MDBName_DataMdb
            Dim dataBaseMdb As String = My.Application.Info.DirectoryPath & "\MDB\" & _MDBName_Data_BaseMdb

            Dim dataMdbinfo As New FileInfo(dataMdb)
            If dataMdbinfo.Exists = False Then
                'MDBファイルの複製
                File.Copy(dataBaseMdb, dataMdb)
            End If


            'ユーザー用MDBパス
            Dim userMdb As String = My.Application.Info.DirectoryPath & "\MDB\" & _MDBName_UserMdb
            Dim userBaseMdb As String = My.Application.Info.DirectoryPath & "\MDB\" & _MDBName_User_BaseMdb

            Dim userMdbinfo As New FileInfo(userMdb)
            If userMdbinfo.Exists = False Then
                'MDBファイルの複製
                File.Copy(userBaseMdb, userMdb)
            End If

            Return True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' ユーザーの登録有無をチェックする
    ''' </summary>
    Private Function checkUserEntry() As Boolean
        ' Returns False both when the file is missing and when the check throws, so both cases
        ' lead Load into the first-run registration dialog.
        Try
            Dim filepath As String = My.Application.Info.DirectoryPath & "\UserEntry.txt"

            Dim fi As New FileInfo(filepath)
            If fi.Exists = False Then
                Return False
            End If

            Return True

        Catch ex As Exception

            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

        Return False

    End Function

    ''' <summary>
    ''' DBのバージョンアップ
    ''' </summary>
    Private Function dbVersionUp() As Boolean
        ' Applies three upgrade stages in fixed order on every MDB start. Each stage first probes
        ' the data database and runs its changes only when the probe says they are missing, so a
        ' database already at a stage skips it. Any exception from any stage is turned into False
        ' at the end of this function.
        Try
            Dim isVerUpUser As Boolean = False
            Dim daDenshiDA As New D01DENSHIDA
            Dim daRirekiDA As New D02RIREKIDA
            Dim daLocalDA As New LOCALINFODA
            Dim daUserDA As New USERINFODA
            Dim daLoginDA As New LOGINFODA
            Dim daUserKeyDA As New USERKEYDA

            '■バージョン 1.0.1 アップデート処理
            Dim hasChangeV1_0_1 As Boolean = True
            ' For 1.0.1 the probe signals "not yet applied" by throwing, not by a return value, so
            ' the inner catch turns any exception from CheckVersion_1_0_1 into False.
            Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                Try
                    cn.Open()
                    Try
                        '新テーブルのレコードの有無でバージョンアップの有無を判定
                        daDenshiDA.CheckVersion_1_0_1(cn)
                    Catch ex As Exception
                        hasChangeV1_0_1 = False
                    End Try
                Catch ex As Exception
                    ' Only failures to open or close the connection reach this catch; they are
                    ' rethrown and end up as False from dbVersionUp.
                    Throw
                Finally
                    cn.Close()
                End Try
            End Using

            If Not hasChangeV1_0_1 Then
                'テーブルの構造変更を実行
                Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                    ' Both ALTER statements run in one transaction on the data database and are
                    ' committed together only after both succeed.
                    Dim cmd As New OleDb.OleDbCommand
                    Dim trn As OleDb.OleDbTransaction = Nothing
                    cmd.Connection = cn
                    Try
                        cn.Open()
                        trn = cn.BeginTransaction
                        cmd.CommandText = daDenshiDA.Alter_1_0_1
                        cmd.Transaction = trn
                        cmd.ExecuteNonQuery()

                        cmd.CommandText = daRirekiDA.Alter_1_0_1
                        cmd.Transaction = trn
                        cmd.ExecuteNonQuery()

                        trn.Commit()
                    Catch ex As Exception
                        ' The rollback is followed by a rethrow, and a failing rollback is
                        ' rethrown as well, so either way dbVersionUp returns False and Load ends.
                        Try
                            trn.Rollback()
                            Throw
                        Catch ex2 As Exception
                            Throw
                        End Try
                    End Try
                End Using
            End If

            '■バージョン 1.0.2 アップデート処理
            Dim hasChangeV1_0_2 As Boolean = True
            Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                Try
                    cn.Open()
                    '新テーブルのレコードの有無でバージョンアップの有無を判定
                    If daDenshiDA.CheckVersion_1_0_2(cn) = False Then
                        hasChangeV1_0_2 = False
                    End If
                Catch ex As Exception
                    Throw
                Finally
                    cn.Close()
                End Try
            End Using
            If Not hasChangeV1_0_2 Then
                'テーブルの構造変更を実行
                Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                    Try
                        cn.Open()
                        ' The data-database tables change in this transaction and the
                        ' user-database tables in a second one opened afterwards, so the two
                        ' databases are committed separately and a failure in the second leaves
                        ' the first committed.
                        Using trn As OleDb.OleDbTransaction = cn.BeginTransaction()
                            Try
                                daDenshiDA.Alter_1_0_2(trn)
                                daRirekiDA.Alter_1_0_2(trn)

                                trn.Commit()
                            Catch ex As Exception
                                trn.Rollback()
                                Throw
                            End Try
                        End Using
                    Catch ex As Exception
                        Throw
                    Finally
                        cn.Close()
                    End Try
                End Using

                ' The four user-database tables are changed in one transaction that is rolled back
                ' as a whole if any of the four calls throws.
                Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                    Try
                        cn.Open()
                        Using trn As OleDb.OleDbTransaction = cn.BeginTransaction()
                            Try
                                daLocalDA.Alter_1_0_2(trn)
                                daUserDA.Alter_1_0_2(trn)
                                daLoginDA.Alter_1_0_2(trn)
                                daUserKeyDA.Alter_1_0_2(trn)

                                trn.Commit()
                            Catch ex As Exception
                                trn.Rollback()
                                Throw
                            End Try
                        End Using
                    Catch ex As Exception
                        Throw
                    Finally
                        cn.Close()
                    End Try
                End Using
            End If

            ' ■V1.0.3.0 のアップデート処理
            Dim hasChangeV1_0_3 As Boolean = True
            Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                Try
                    cn.Open()
                    ' 新テーブルのレコードの有無でバージョンアップの有無を判定
                    If daDenshiDA.CheckVersion_1_0_3(cn) = False Then
                        hasChangeV1_0_3 = False
                    End If
                Catch ex As Exception
                    Throw
                Finally
                    cn.Close()
                End Try
            End Using
            If Not hasChangeV1_0_3 Then

                ' Version1.0.3に対応したディレクトリ構造に変更
                If remakeDenshiFolder_1_0_3() = False Then
                    Return False
                End If

                ' 画面項目情報保存ファイルのリネーム
                Dim orgPathName As String = Path.Combine(My.Application.Info.DirectoryPath, FormSettingsFileName)
                ' The old settings file is renamed to the program-specific name built from
                ' FormSettingsFileName_PgCd, giving FormSettings_DenshiTorihikiMng.xml. File.Move
                ' throws if that target already exists, which makes the whole upgrade return
                ' False.
                If File.Exists(orgPathName) Then
                    Dim destPathName As String = Path.Combine(
                        My.Application.Info.DirectoryPath,
                        String.Format(FormSettingsFileName_PgCd, "DenshiTorihikiMng"))
                    File.Move(orgPathName, destPathName)
                End If

                ' テーブルの構造変更を実行
                Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                    Try
                        cn.Open()
                        Using trn As OleDb.OleDbTransaction = cn.BeginTransaction()
                            Try
                                daDenshiDA.Alter_1_0_3(trn)
                                daRirekiDA.Alter_1_0_3(trn)

                                trn.Commit()
                            Catch ex As Exception
                                trn.Rollback()
                                Throw
                            End Try
                        End Using
                    Catch ex As Exception
                        Throw
                    Finally
                        cn.Close()
                    End Try
                End Using

                ' 新項目へデータ挿入
                Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
                    Try
                        cn.Open()
                        Using trn As OleDb.OleDbTransaction = cn.BeginTransaction()
                            Try
                                daLocalDA.Insert_1_0_3(trn)

                                trn.Commit()
                            Catch ex As Exception
                                trn.Rollback()
                                Throw
                            End Try
                        End Using
                    Catch ex As Exception
                        Throw
                    Finally
                        cn.Close()
                    End Try
                End Using

                ' Set only when the 1.0.3 stage has run completely, so the masters are reloaded
                ' only then.
                isVerUpUser = True
            End If

            ' V1.0.3のバージョンアップが発生した場合にマスタを再読み込み
            If isVerUpUser = True Then
                ' Reloads LOCALINFOList and USERINFOList so that settings inserted by Insert_1_0_3
                ' are visible to the login and backup-path checks later in Load; the Boolean
                ' result is not checked.
                getMSTData()
            End If

            Return True

        Catch ex As Exception
            ' No message is shown here; the caller shows a generic upgrade failure, and the file
            ' helpers show their own detailed messages first.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 電子取引フォルダをVersion1.0.2からVersion1.0.3のディレクトリ構成に変更する.
    ''' </summary>
    Private Function remakeDenshiFolder_1_0_3() As Boolean
        ' The progress dialog without a bar stays open for the whole migration because it is
        ' disposed at the end of the Using block.
        Using dlg As UICommon.ProgressDialog = PrjCommonFunc.ShowProgressDialog_BarHidden(Me, "バージョンアップ中です。" & vbCrLf & "しばらくお待ちください…", "")
            ' 存在チェック
            Dim denshichouboSavePath As String = Trim(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH") & "")
            ' With no save path configured nothing is moved and True is returned, so dbVersionUp
            ' continues with the 1.0.3 table changes.
            If denshichouboSavePath = "" Then
                Return True
            End If
            ' A configured but missing folder stops the upgrade with a message that names the
            ' setting to check.
            If Not System.IO.Directory.Exists(denshichouboSavePath) Then
                UICommon.MsgUtility.ShowErrMessage(Me, "電子取引ファイルの保存先のフォルダが存在しません。" & vbCrLf &
                    "システム設定で「DENSHI_CHOBO_SAVE_PATH」の設定値を確認してください。" & vbCrLf & vbCrLf &
                    "　保存先フォルダ　：　" & denshichouboSavePath, "存在チェック")
                Return False
            End If

            ' フォルダが作成&削除できるか（アクセス権限があるか）をチェックする
            If checkDenshiFolderAccess(denshichouboSavePath) = False Then
                Return False
            End If

            ' Rows come from GetActiveListData on the data database, and each row's file is moved
            ' on its own: a row whose helper returns False is skipped, but any exception aborts
            ' the whole loop.
            Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_DataMdb)
                Try
                    cn.Open()

                    ' パス構造の変更と電子取引ファイルの移動
                    Dim daD01 As New D01DENSHIDA
                    Dim dtD01 As DataTable = daD01.GetActiveListData(cn)

                    For Each dr As DataRow In dtD01.Rows
                        ' 電子取引のデータを取得
                        Dim kbn As String = Trim(dr("D01KBN") & "")
                        Dim trDate As String = ""
                        ' D01TRDT holds the date as an eight-digit yyyymmdd number. The mask
                        ' 0000/00/00 turns it into yyyy/mm/dd text, CDate parses that and the
                        ' result is reduced to yyyyMM. A zero, empty or non-numeric value leaves
                        ' trDate empty.
                        If Val(dr("D01TRDT") & "") > 0 Then
                            trDate = CDate(Val(dr("D01TRDT") & "").ToString("0000/00/00")).ToString("yyyyMM")
                        End If
                        Dim trNM As String = Trim(dr("D01TR") & "")
                        ' Val drops leading zeros and CDec turns the number into plain integer
                        ' text, for example "00012" becomes 12 and then "12", which is used as the
                        ' new sub-folder name.
                        Dim denshiTorihikiNO As String = CDec(Val(dr("D01SEQ") & "")).ToString
                        Dim denshiNM As String = Trim(dr("D01DENSHINM") & "")

                        ' 旧パス情報、新パス情報の作成
                        Dim trPath As String = Path.Combine(denshichouboSavePath, kbn, trDate, trNM)
                        Dim orgFilePath As String = Path.Combine(trPath, denshiNM)
                        Dim trPath2 As String = Path.Combine(denshichouboSavePath, kbn, trDate, trNM, denshiTorihikiNO)
                        Dim destFilePath As String = Path.Combine(trPath2, denshiNM)

                        Try
                            writeLogForVU103("▽▽▽ディレクトリ構成の再構築を開始します。　（電子取引番号：" & denshiTorihikiNO & "）▽▽▽")

                            ' 電子取引の新フォルダーの作成
                            If Directory.Exists(trPath2) Then
                                If Not backupFolder(trPath2) Then
                                    Continue For
                                End If
                            End If
                            If Not createFolder(trPath2) Then
                                Continue For
                            End If

                            ' 旧フォルダの電子取引情報がある場合は新フォルダーへコピーして削除
                            If Not File.Exists(orgFilePath) Then
                                ' 旧ファイルが存在しない場合は終了
                                writeLogForVU103("旧ファイルなし：" & orgFilePath)
                                ' A missing old file is not an error: the new folder stays created
                                ' and the loop goes on with the next row.
                                Continue For
                            End If

                            writeLogForVU103("旧ファイルあり：" & orgFilePath)
                            ' ファイルが存在する場合、コピーして旧ファイルの削除
                            If Not copyFile(orgFilePath, destFilePath) Then
                                Continue For
                            End If
                            If Not deleteFile(orgFilePath) Then
                                Continue For
                            End If

                            writeLogForVU103("▲▲▲ディレクトリ構成の再構築が完了しました。（電子取引番号：" & denshiTorihikiNO & "）▲▲▲")
                        Catch ex As Exception
                            writeLogForVU103(ex.ToString)
                            writeLogForVU103("▲▲▲ディレクトリ構成の再構築に失敗しました。（電子取引番号：" & denshiTorihikiNO & "）▲▲▲")
                            UICommon.MsgUtility.ShowErrMessage(Me, "ディレクトリ構成の再構築に失敗しました。" & vbCrLf &
                                                                   "　　電子取引番号：" & denshiTorihikiNO & vbCrLf &
                                                                   ex.ToString, "バージョンアップエラー")
                            Return False
                        End Try
                    Next

                Catch ex As Exception
                    Throw
                Finally
                    cn.Close()
                End Try
            End Using
        End Using

        Return True
    End Function

    ''' <summary>
    ''' 電子取引ファイルの保存先「Configファイル設定されたDENSHI_CHOBO_SAVE_PATH」（デフォルトは「My.Application.Info.DirectoryPath & \Denshi」）
    ''' にフォルダが作成、削除できるか(アクセス権限があるか)をチェックする
    ''' </summary>
    Private Function checkDenshiFolderAccess(savePath As String) As Boolean

        ' Proves write access by creating and deleting a folder named Ver103_ plus a
        ' second-resolution timestamp, then creating and deleting a .tmp file with the same kind
        ' of name. Any exception, such as access denied, is shown with the folder name and gives
        ' False.
        Try
            '■フォルダの生成チェック
            Dim orgFullPath As String = Path.Combine(savePath, "Ver103_" & Now.ToString("yyyyMMddHHmmss"))
            Dim di As DirectoryInfo = System.IO.Directory.CreateDirectory(orgFullPath)

            If Not di.Exists Then
                UICommon.MsgUtility.ShowErrMessage(Me, "電子取引ファイルの保存先フォルダにフォルダを作成できません。" & vbCrLf &
                                                       "　　フォルダ名：" & savePath, "フォルダアクセスエラー")
                Console.WriteLine("フォルダ作成失敗：" & orgFullPath)
                Return False
            Else
                Console.WriteLine("フォルダ作成成功：" & orgFullPath)

                '■フォルダの削除チェック
                Directory.Delete(orgFullPath)
                Console.WriteLine("フォルダ削除成功：" & orgFullPath)
            End If

            '■ファイルの生成チェック
            Dim fileFullPath As String = Path.Combine(savePath, "Ver103_" & Now.ToString("yyyyMMddHHmmss") & ".tmp")
            Dim fi As New IO.FileInfo(fileFullPath)
            ' The stream is closed before the existence check and the delete, so the file is not
            ' held open when File.Delete runs.
            Using fs As IO.FileStream = fi.Create
                ' ファイルを閉じる
                fs.Close()
            End Using
            If Not fi.Exists Then
                UICommon.MsgUtility.ShowErrMessage(Me, "電子取引ファイルの保存先フォルダにファイルを作成できません。" & vbCrLf &
                                                       "　　フォルダ名：" & savePath, "フォルダアクセスエラー")
                Console.WriteLine("ファイル作成失敗：" & fileFullPath)
                Return False
            Else
                Console.WriteLine("ファイル作成成功：" & fileFullPath)

                '■ファイルの削除チェック
                File.Delete(fileFullPath)
                Console.WriteLine("ファイル削除成功：" & fileFullPath)
            End If

            Return True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "電子取引ファイルの保存先フォルダにアクセスできません。" & vbCrLf &
                                                   "　　フォルダ名：" & savePath & vbCrLf &
                                                   ex.ToString, "フォルダアクセスエラー")
            Return False
        End Try

    End Function

    Private Function backupFolder(orgFolderPath As String) As Boolean
        ' The backup sits next to the original, for example ...\trader\12 becomes
        ' ...\trader\12_yyyyMMddHHmmss_BAK. Because overwrite is True, two backups made within the
        ' same second merge into one folder instead of failing.
        Dim destFolderPath As String = orgFolderPath & "_" & Now.ToString("yyyyMMddHHmmss") & "_BAK"
        Try
            My.Computer.FileSystem.CopyDirectory(orgFolderPath, destFolderPath, True)
            ' A missing backup folder after the copy gives False, which only skips the current
            ' row; exceptions are logged, shown and rethrown, which aborts the whole migration.
            If Not System.IO.Directory.Exists(destFolderPath) Then
                writeLogForVU103("フォルダバックアップ失敗：" & orgFolderPath & " ->" & destFolderPath)
                Return False
            End If
            writeLogForVU103("フォルダバックアップ成功：" & orgFolderPath & " ->" & destFolderPath)
            Return True

        Catch ex As Exception
            writeLogForVU103(ex.ToString)
            writeLogForVU103("フォルダバックアップエラー：" & orgFolderPath & " ->" & destFolderPath)
            UICommon.MsgUtility.ShowErrMessage(Me, "フォルダのバックアップに失敗しました。" & vbCrLf &
                                                   "　　バックアップ元：" & orgFolderPath & vbCrLf &
                                                   "　　バックアップ先：" & destFolderPath & vbCrLf &
                                                   ex.ToString, "フォルダバックアップエラー")
            Throw
        End Try

    End Function

    Private Function createFolder(folderPath As String) As Boolean
        Try
            ' An existing folder counts as success and is not logged, so the log shows only
            ' folders actually created.
            If Directory.Exists(folderPath) Then
                Return True
            End If
            Dim di As DirectoryInfo = System.IO.Directory.CreateDirectory(folderPath)
            If Not di.Exists Then
                writeLogForVU103("フォルダ作成失敗：" & folderPath)
                Return False
            End If
            writeLogForVU103("フォルダ作成成功：" & folderPath)
            Return True

        Catch ex As Exception
            writeLogForVU103(ex.ToString)
            writeLogForVU103("フォルダ作成エラー：" & folderPath)
            UICommon.MsgUtility.ShowErrMessage(Me, "フォルダの作成に失敗しました。" & vbCrLf &
                                                   "　　フォルダ名：" & folderPath & vbCrLf &
                                                   ex.ToString, "フォルダ作成エラー")
            Throw
        End Try

    End Function

    Private Function copyFile(srcFilePath As String, destFilePath As String) As Boolean
        Try
            ' The destination is removed first through deleteFile, which also clears a read-only
            ' attribute; a missing destination counts as deleted.
            If Not deleteFile(destFilePath) Then
                Return False
            End If

            File.Copy(srcFilePath, destFilePath, True)

            ' Success is confirmed by the file's existence only, not by its size or content, and
            ' the result is written to the upgrade log.
            If Not File.Exists(destFilePath) Then
                writeLogForVU103("ファイルコピー失敗：" & srcFilePath & " ->" & destFilePath)
                Return False
            End If

            writeLogForVU103("ファイルコピー成功：" & srcFilePath & " ->" & destFilePath)
            Return True

        Catch ex As Exception
            writeLogForVU103(ex.ToString)
            writeLogForVU103("ファイルコピーエラー：" & srcFilePath & " ->" & destFilePath)
            UICommon.MsgUtility.ShowErrMessage(Me, "ファイルのコピーに失敗しました。" & vbCrLf &
                                                   "　　コピー元：" & srcFilePath & vbCrLf &
                                                   "　　コピー先：" & destFilePath & vbCrLf &
                                                   ex.ToString, "ファイルコピーエラー")
            Throw
        End Try

    End Function

    Private Function deleteFile(filePath As String) As Boolean
        Try
            ' A missing file returns True, so callers can use this both to clear a destination and
            ' to remove a source.
            If Not File.Exists(filePath) Then
                Return True
            End If

            ' ファイルが読み取り専用の場合は、解除する
            Dim fi As FileInfo = New IO.FileInfo(filePath)
            ' A read-only attribute is replaced by Normal before File.Delete, because deleting a
            ' read-only file throws.
            If (fi.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                fi.Attributes = FileAttributes.Normal
            End If

            File.Delete(filePath)
            writeLogForVU103("ファイル削除成功：" & filePath)
            Return True

        Catch ex As Exception
            writeLogForVU103(ex.ToString)
            writeLogForVU103("ファイル削除エラー：" & filePath)
            UICommon.MsgUtility.ShowErrMessage(Me, "ファイルの削除に失敗しました。" & vbCrLf &
                                                   "　　ファイル名：" & filePath & vbCrLf &
                                                   ex.ToString, "ファイル削除エラー")
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 指定されたフォルダ以下のすべてのフォルダ・ファイルの読み取り専用属性を解除する
    ''' </summary>
    ''' <param name="dirInfo">対象フォルダ</param>
    Private Sub resetReadOnlyAttr(ByVal dirInfo As System.IO.DirectoryInfo)

        ' Clears read-only on the folder itself, then on the files directly inside it, then
        ' recurses depth-first into every sub-folder. Setting Normal also drops other attributes
        ' such as Hidden.
        If (dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            dirInfo.Attributes = FileAttributes.Normal
        End If

        Dim fi As System.IO.FileInfo
        For Each fi In dirInfo.GetFiles()
            If (fi.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                fi.Attributes = FileAttributes.Normal
            End If
        Next fi

        '下位フォルダに対して再帰的に処理を実行
        For Each dr As System.IO.DirectoryInfo In dirInfo.GetDirectories()
            '再帰する
            resetReadOnlyAttr(dr)
        Next dr

    End Sub

    ''' <summary>
    ''' Verr103の処理メッセージをログ出力する.
    ''' </summary>
    Private Sub writeLogForVU103(ByVal msg As String)
        ' Appends one timestamped line to AssemblyName_VU103.log in the application folder and
        ' echoes it to the console. Any error while writing is ignored, so logging can never abort
        ' the migration.
        Try
            ' DenshiTorihikiMng_VU103.log に出力する
            Dim logPath As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_VU103.log"
            Using writer As New IO.StreamWriter(logPath, True)
                writer.WriteLine("[" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "] " & msg)
                writer.Close()
            End Using
            Console.WriteLine(msg)

        Catch ex As Exception
            ' 何もしない
        End Try

    End Sub

    ''' <summary>
    ''' サーバーのアドレス情報が記載されたファイルの存在の有無を判断する
    ''' </summary>
    Private Function checkSQLServerEntry() As Boolean
        ' Only existence is checked. An exception also gives False after its message, so Load then
        ' opens the server registration dialog.
        Try
            Dim filepath As String = My.Application.Info.DirectoryPath & "\SQLServerEntry.txt"

            Dim fi As New FileInfo(filepath)
            If fi.Exists = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Returns the untrimmed first line of SQLServerEntry.txt, or an empty string when the file is
    ''' missing or reading fails, for prefilling the server dialog.
    ''' </summary>
    Private Function checkSQLServerEntryNG() As String
        Try
            Dim filepath As String = My.Application.Info.DirectoryPath & "\SQLServerEntry.txt"

            Dim fi As New FileInfo(filepath)

            Dim addr As String = String.Empty
            If fi.Exists Then
                'ファイルが存在するが、接続NGのとき、ファイルの内容を取得し、画面に表示する
                Using sr As StreamReader = File.OpenText(filepath)

                    addr = sr.ReadLine()

                End Using

            End If

            Return addr

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

        Return String.Empty


    End Function


    ''' <summary>
    ''' プログラムの多重起動をチェックする
    ''' </summary>
    Private Function checkMultiProcess() As Boolean
        Try
            ' The count includes this process, so more than one means another process with the
            ' same process name is running; only the name is compared, not the path. An exception
            ' also returns False, so Load ends.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                UICommon.MsgUtility.ShowInfoMessage(Me, "既に電子取引データ管理システムは起動しています。", "多重起動メッセージ")
                Return False
            End If

            Return True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns False only when a backup warning is needed: the backup path and the save path are
    ''' both set and resolve to the same root. BACKUP_WARNING_PATH_CHK = "1" turns the check off,
    ''' and an empty save path also returns True.
    ''' </summary>
    Private Function checkBackupPath() As Boolean
        Try

            'バックアップした時のパス入力画面の表示を無効化するチェック
            Dim BACKUP_WARNING_PATH_CHK As String = Trim(GlobalInfo.LOCALINFOList.GetName("BACKUP_WARNING_PATH_CHK") & "")
            'チェック用Backupフォルダ
            Dim BACKUP_CHK_PATH As String

            'バックアップした時のパス入力画面の表示を無効化するチェック
            If BACKUP_WARNING_PATH_CHK = "1" Then
                Return True
            Else
                'バックアップフォルダのパス
                Dim BACKUP_PATH As String = Trim(GlobalInfo.LOCALINFOList.GetName("BACKUP_PATH") & "")
                '電子取引ファイルの保存先パス
                Dim DENSHI_CHOBO_SAVE_PATH As String = Trim(GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH") & "")

                'BackupパスがあればそれをBACKUPパスとし、なければデフォルトパスとする
                If BACKUP_PATH = "" Then
                    'デフォルトパス
                    BACKUP_CHK_PATH = Path.Combine(My.Application.Info.DirectoryPath, "バックアップ")
                Else
                    'もともとのパスをそのまま格納
                    BACKUP_CHK_PATH = BACKUP_PATH
                End If

                If BACKUP_CHK_PATH <> "" Then
                    ' Without a save path there is nothing to compare, so the function returns
                    ' True and no dialog is shown.
                    If DENSHI_CHOBO_SAVE_PATH <> "" Then

                        'バックアップパスと電子取引ファイルの保存先パスのドライブを比較する

                        '基準としてバックアップのパスからドライブの最後に\を取り除く
                        Dim BACKUP_PATH_ROOT As String = Path.GetPathRoot(Trim(BACKUP_CHK_PATH & ""))
                        ' For a drive root such as "C:\" (or "/") the last separator is the final
                        ' character, so the path is left unchanged. Otherwise the text after the
                        ' last separator is cut off. For example, a UNC root "\\srv\share" (last
                        ' backslash at index 5, last index 10) becomes "\\srv\".
                        Dim BACKUP_PATH_ROOT_INDEX As Integer = BACKUP_PATH_ROOT.LastIndexOf(Path.DirectorySeparatorChar)
                        Dim BACKUP_PATH_ROOT_LAST As Integer = BACKUP_PATH_ROOT.Length - 1

                        ' GetPathRoot returns an empty string for a relative path; then both the
                        ' index and the last position are -1, and the path is kept unchanged.
                        If BACKUP_PATH_ROOT_INDEX = BACKUP_PATH_ROOT_LAST Then
                        Else
                            BACKUP_CHK_PATH = BACKUP_PATH_ROOT.Remove(BACKUP_PATH_ROOT_INDEX + 1, BACKUP_PATH_ROOT_LAST - BACKUP_PATH_ROOT_INDEX)
                        End If

                        '対象として電子取引ファイルの保存先パスからドライブの最後に\を取り除く
                        Dim DENSHI_CHOBO_SAVE_PATH_ROOT As String = Path.GetPathRoot(Trim(DENSHI_CHOBO_SAVE_PATH & ""))
                        ' The save path is reduced to its root the same way as the backup path,
                        ' overwriting DENSHI_CHOBO_SAVE_PATH with that root when trimming applies.
                        Dim DENSHI_CHOBO_SAVE_PATH_ROOT_INDEX As Integer = DENSHI_CHOBO_SAVE_PATH_ROOT.LastIndexOf(Path.DirectorySeparatorChar)
                        Dim DENSHI_CHOBO_SAVE_PATH_ROOT_LAST As Integer = DENSHI_CHOBO_SAVE_PATH_ROOT.Length - 1

                        If DENSHI_CHOBO_SAVE_PATH_ROOT_INDEX = DENSHI_CHOBO_SAVE_PATH_ROOT_LAST Then
                        Else
                            DENSHI_CHOBO_SAVE_PATH = DENSHI_CHOBO_SAVE_PATH_ROOT.Remove(DENSHI_CHOBO_SAVE_PATH_ROOT_INDEX + 1, DENSHI_CHOBO_SAVE_PATH_ROOT_LAST - DENSHI_CHOBO_SAVE_PATH_ROOT_INDEX)
                        End If

                        ' Example: C:\Backup and C:\Denshi both give "C:\", so False is returned
                        ' and the admin sees FrmC0500; D:\Backup against C:\Denshi returns True.
                        ' Two relative paths both give an empty root and also count as the same
                        ' drive.
                        If Path.GetPathRoot(Trim(BACKUP_CHK_PATH & "")) = Path.GetPathRoot(Trim(DENSHI_CHOBO_SAVE_PATH & "")) Then
                            Return False
                        End If

                    End If

                End If
                Return True
            End If


        Catch ex As Exception
            ' Exceptions are rethrown to FrmMain_Load, whose handler shows them and ends the
            ' program.
            Throw
        End Try

    End Function

End Class
