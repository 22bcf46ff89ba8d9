Imports System.IO
Imports Com = Common
Imports UICom = UICommon
Imports Gcl = GrapeCity.Win.Editors

Module PrjCommonFunc
    ''' <summary>
    ''' システム初期化処理
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="id"></param>
    ''' <returns></returns>
    Public Function systemInit(owner As Form, id As String) As Boolean

        ' The terminal name comes from Common.Utility.ComputerName cut with LeftB to 50. GetTermID
        ' reads Environment.MachineName separately, without that cut.
        GlobalInfo.PCName = Common.Utility.LeftB(Common.Utility.ComputerName, 50)        ' 端末名(コンピュータ名)の設定
        ' readAppConfig must run before clearLogFiles, which reads the LogHojiNissu_* retention
        ' values it sets. readAppConfig always returns True, so startup carries on to the cleanup
        ' steps.
        If readAppConfig() = False Then Return False    ' アプリケーション構成ファイルの読込

        clearLogFiles()
        clearWorkFolder()

        Return True
    End Function

    ''' <summary>
    ''' アプリケーション構成ファイルの読み込み
    ''' </summary>
    ''' <returns></returns>
    Private Function readAppConfig() As Boolean

        ' ログ出力区分(Debug,Info,Warn,Err)
        GlobalInfo.LogOutputFlg_Debug = (Com.ConfigOperation.AppConfigRead("LogOutputFlg_Debug") & "").TrimEnd()
        GlobalInfo.LogOutputFlg_Info = (Com.ConfigOperation.AppConfigRead("LogOutputFlg_Info") & "").TrimEnd()
        GlobalInfo.LogOutputFlg_Warn = (Com.ConfigOperation.AppConfigRead("LogOutputFlg_Warn") & "").TrimEnd()
        GlobalInfo.LogOutputFlg_Err = (Com.ConfigOperation.AppConfigRead("LogOutputFlg_Err") & "").TrimEnd()

        ' ログ保持日数(Debug,Info,Warn,Err)
        GlobalInfo.LogHojiNissu_Debug = Val(Com.ConfigOperation.AppConfigRead("LogHojiNissu_Debug", -1) & "")
        GlobalInfo.LogHojiNissu_Info = Val(Com.ConfigOperation.AppConfigRead("LogHojiNissu_Info", -1) & "")
        GlobalInfo.LogHojiNissu_Warn = Val(Com.ConfigOperation.AppConfigRead("LogHojiNissu_Warn", -1) & "")
        GlobalInfo.LogHojiNissu_Err = Val(Com.ConfigOperation.AppConfigRead("LogHojiNissu_Err", -1) & "")

        Return True
    End Function

    ''' <summary>
    ''' 不要なログファイルの削除
    ''' </summary>
    Private Sub clearLogFiles()

        ' Each suffix maps to one retention setting: 01 to Debug, 02 to Info, 08 to Warn and 09 to
        ' Err. Files whose suffix is not listed here are never deleted.
        For Each logKbn In {"01", "02", "08", "09"}
            Dim logHojiNissu As Integer = -1
            Select Case logKbn
                Case "01"
                    logHojiNissu = GlobalInfo.LogHojiNissu_Debug
                Case "02"
                    logHojiNissu = GlobalInfo.LogHojiNissu_Info
                Case "08"
                    logHojiNissu = GlobalInfo.LogHojiNissu_Warn
                Case "09"
                    logHojiNissu = GlobalInfo.LogHojiNissu_Err
            End Select
            ' A negative retention count means logs of this kind are kept forever.
            If logHojiNissu < 0 Then Continue For

            ' ログを保持すべき最古年月日
            Dim logHojiKago = Now.AddDays(logHojiNissu * -1)
            Dim logHojiKago_AsInt As Integer = Val(logHojiKago.ToString("yyyyMMdd"))

            ' Only the application directory is searched, with a pattern such as "*_09.log". This
            ' matches the names built by GetLogFilePath.
            For Each fileName In Directory.GetFiles(My.Application.Info.DirectoryPath, "*_" & logKbn & ".log")
                Dim logYmdAsInt = GetLogYmdByFileName(Path.GetFileName(fileName))
                ' File names whose date part cannot be parsed come back as 0 and are left in
                ' place.
                If logYmdAsInt <= 0 Then Continue For

                ' 最古日付より古ければ削除する
                If logYmdAsInt <= logHojiKago_AsInt Then
                    File.Delete(fileName)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 作業用フォルダの不要ファイル削除
    ''' </summary>
    Private Sub clearWorkFolder()
        Dim tempFolder = My.Application.Info.DirectoryPath & "\Temp\"

        ' A missing Temp folder is not created here; cleanup is simply skipped.
        If Directory.Exists(tempFolder) = False Then Return

        ' Subfolders are removed recursively first, then the loose files. Each failure, such as a
        ' locked file, is swallowed so one entry cannot stop startup. The Temp folder itself is
        ' kept.
        For Each d In Directory.GetDirectories(tempFolder)
            Try
                Directory.Delete(d, True)
            Catch ex As Exception
            End Try
        Next
        For Each f In Directory.GetFiles(tempFolder)
            Try
                File.Delete(f)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' バージョン情報
    ''' </summary>
    ''' <param name="info"></param>
    ''' <returns></returns>
    Public Function AppVersion(info As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo) As String

        ' The assembly is loaded by its name, and the version is built from Major, Minor and Build
        ' only; Revision is left out.
        Dim _assem = Reflection.Assembly.Load(info.AssemblyName)
        Return _assem.GetName.Version.Major & "." _
            & _assem.GetName.Version.Minor & "." _
            & _assem.GetName.Version.Build
    End Function
    Public Function AppVersion() As String

        Return AppVersion(My.Application.Info)
    End Function

    ''' <summary>
    ''' 共通：システム日付取得
    ''' </summary>
    ''' <returns></returns>
    Public Function GetUpdateDate() As String
        ' Gives eight digits in the form yyyyMMdd from the local clock, the same format used for
        ' log names and key expiry dates.
        Return Now.ToString("yyyyMMdd")
    End Function

    ''' <summary>
    ''' 共通：システム時刻取得
    ''' </summary>
    ''' <returns></returns>
    Public Function GetUpdateTime() As String
        ' Gives six digits on a 24-hour clock, HHmmss.
        Return Now.ToString("HHmmss")
    End Function

    ''' <summary>
    ''' 共通：端末ID取得
    ''' </summary>
    ''' <returns></returns>
    Public Function GetTermID() As String
        Try
            ' Appending "" before Trim keeps the result a string, never Nothing.
            Dim tid As String = Trim(Environment.MachineName & "")
            Return tid & ""
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' ログファイルのパスを取得する。
    ''' </summary>
    ''' <param name="logKbn"></param>
    ''' <returns></returns>
    Private Function GetLogFilePath(logKbn As String) As String
        ' Builds a name of the form AssemblyName_yyyyMMdd_kind.log in the application directory.
        ' GetLogYmdByFileName and clearLogFiles expect exactly this layout.
        Return Path.Combine(My.Application.Info.DirectoryPath,
            My.Application.Info.AssemblyName & "_" & Now.ToString("yyyyMMdd") & "_" & logKbn & ".log")
    End Function

    ''' <summary>
    ''' ログファイル名(Pzz_yyyyMMdd_xx.log)から年月日を整数値として取り出す。
    ''' </summary>
    ''' <param name="logfileName"></param>
    ''' <returns></returns>
    Private Function GetLogYmdByFileName(logfileName As String) As Integer
        ' For a name like Name_yyyyMMdd_09.log, the split gives the date at index 1. Fewer than
        ' three parts means the name is not a dated log.
        Dim splitedText = logfileName.Split("_")
        If splitedText.Length < 3 Then Return 0

        ' Val reads the leading digits of the second part.
        Dim logYmdAsInt As Integer = Val(splitedText(1))
        ' The round-trip check rejects anything that is not exactly eight digits. For example,
        ' "1234567a" gives Val 1234567, which formats as "01234567" and does not match, so 0 is
        ' returned.
        If splitedText(1).Length <> 8 OrElse splitedText(1) <> logYmdAsInt.ToString("00000000") Then Return 0

        Return logYmdAsInt
    End Function

    ''' <summary>
    ''' 電子取引データの保存場所のチェック
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <returns></returns>
    Public Function checkDenshiFolder(frm As Form) As Boolean

        ' The save folder is read from the LOCALINFO setting DENSHI_CHOBO_SAVE_PATH, held in
        ' GlobalInfo.
        Dim savePath = GlobalInfo.LOCALINFOList.GetName("DENSHI_CHOBO_SAVE_PATH")
        If Directory.Exists(savePath) = False Then
            UICommon.MsgUtility.ShowWarningMessage(frm, String.Format("電子取引ファイルの保存先のフォルダが存在しません。" & vbCrLf &
                                                      "システム設定で「DENSHI_CHOBO_SAVE_PATH」の設定値を確認してください。" & vbCrLf & vbCrLf &
                                                      "　保存先フォルダ　：　{0}", Trim(savePath & "")), "存在チェック")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' ログテーブル書込み
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="sosakey"></param>
    ''' <param name="sosanaiyo"></param>
    Public Sub Outputlog(owner As Form, sosakey As String, sosanaiyo As String)
        ' The operation key and text are stored with the terminal ID from GetTermID.
        Dim model As New LOGINFOModel
        With model
            .SOSAKEY = sosakey
            .SOSANAIYO = sosanaiyo
            .PCNAME = GetTermID()
        End With

        Dim daLog = New LOGINFODA
        ' Each call opens its own connection to the user database, and Using closes it even if
        ' Insert throws.
        Using cnUser = New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
            cnUser.Open()
            ' Insert returns a row count. Zero or less only shows an error message; the caller
            ' gets no status and no exception.
            If daLog.Insert(model, cnUser) <= 0 Then
                UICom.MsgUtility.ShowErrMessage(owner, "ログの登録に失敗しました。", "登録エラー")
            End If
            cnUser.Close()
        End Using
    End Sub

    ''' <summary>
    '''プログレスバー付きのフォーム表示
    ''' </summary>
    ''' <param name="owner">所有元</param>
    ''' <param name="msg"></param>
    ''' <param name="msgCaption"></param>
    ''' <returns></returns>
    Public Function ShowProgressDialog(owner As Form, Optional msg As String = "処理中です。" & vbCrLf & "しばらくお待ちください…",
                                       Optional msgCaption As String = "") As UICom.ProgressDialog
        ' The public overloads differ only in two flags, passed as bar then cancel: this one shows
        ' the bar and hides cancel, _BarHidden hides both, _CancelVisible shows both, and
        ' _BarHidden_CancelVisible hides the bar and shows cancel.
        Return ShowProgressDialog(owner, msg, msgCaption, True, False)
    End Function

    ''' <summary>
    '''プログレスバー非表示付きのフォーム表示
    ''' </summary>
    ''' <param name="owner">所有元</param>
    ''' <param name="msg"></param>
    ''' <param name="msgCaption"></param>
    ''' <returns></returns>
    Public Function ShowProgressDialog_BarHidden(owner As Form, Optional msg As String = "処理中です。" & vbCrLf & "しばらくお待ちください…",
                                                 Optional msgCaption As String = "") As UICom.ProgressDialog
        Return ShowProgressDialog(owner, msg, msgCaption, False, False)
    End Function

    ''' <summary>
    '''プログレスバー付き・中止ボタン表示付きのフォーム表示
    ''' </summary>
    ''' <param name="owner">所有元</param>
    ''' <param name="msg"></param>
    ''' <param name="msgCaption"></param>
    ''' <returns></returns>
    Public Function ShowProgressDialog_CancelVisible(owner As Form, Optional msg As String = "処理中です。" & vbCrLf & "しばらくお待ちください…",
                                                     Optional msgCaption As String = "") As UICom.ProgressDialog
        Return ShowProgressDialog(owner, msg, msgCaption, True, True)
    End Function

    ''' <summary>
    '''プログレスバー非表示付き・中止ボタン表示付きのフォーム表示
    ''' </summary>
    ''' <param name="owner">所有元</param>
    ''' <param name="msg"></param>
    ''' <param name="msgCaption"></param>
    ''' <returns></returns>
    Public Function ShowProgressDialog_BarHidden_CancelVisible(owner As Form,
                                                               Optional msg As String = "処理中です。" & vbCrLf & "しばらくお待ちください…",
                                                               Optional msgCaption As String = "") As UICom.ProgressDialog
        Return ShowProgressDialog(owner, msg, msgCaption, False, True)
    End Function

    Private Function ShowProgressDialog(owner As Form, msg As String, msgCaption As String, barVisible As Boolean, cancelVisible As Boolean) As UICom.ProgressDialog
        ' The dialog is shown modeless with Show(owner) and returned, so the caller is the one
        ' that updates its progress and closes it.
        Dim dlg As New UICom.ProgressDialog

        dlg.BarVisible = barVisible
        ' Minimum and Value are reset to 0 only when the bar is visible; Maximum is not set here
        ' and stays as the dialog defines it.
        If barVisible Then
            dlg.Minimum = 0
            dlg.Value = 0
        End If
        dlg.Message = msg
        dlg.Title = msgCaption
        dlg.CancelMessage = "キャンセル中です。" & vbCrLf & "しばらくお待ちください…"
        dlg.CancelVisible = cancelVisible
        dlg.Show(owner)

        Return dlg
    End Function

    ''' <summary>
    ''' 権限チェック（ボタン用）
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <param name="auth_menuId"></param>
    ''' <param name="log_menuId"></param>
    ''' <returns></returns>
    Public Function checkAuthorityButton(frm As Form, auth_menuId As String, log_menuId As String, procCls As Enums.ProcessCls) As Boolean

        ' A blank log menu ID falls back to the authority menu ID.
        If log_menuId = "" Then log_menuId = auth_menuId

        ' UnLimited always passes, and PrintOK passes only for Print or Excel processing.
        ' Reference, UnAuthorized and PrintOK with any other process fall out of the Select to the
        ' warning and return False.
        Select Case getKengen(auth_menuId)
            Case Enums.KengenKbn.PrintOK
                If procCls = Enums.ProcessCls.Print OrElse procCls = Enums.ProcessCls.Excel Then
                    Return True
                End If
            Case Enums.KengenKbn.Reference
            Case Enums.KengenKbn.UnLimited
                Return True
        End Select
        UICommon.MsgUtility.ShowWarningMessage(frm, "権限がありません。",
                                               String.Format("権限チェック（{0}）", frm.Name))
        Return False

    End Function

    ''' <summary>
    ''' 権限チェック（起動時用）
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <param name="auth_menuId"></param>
    ''' <param name="log_menuId"></param>
    ''' <returns></returns>
    Public Function checkAuthorityDisplay(frm As Form, auth_menuId As String, log_menuId As String) As Boolean

        If log_menuId = "" Then log_menuId = auth_menuId

        ' Any of the three granted levels may open the screen; only UnAuthorized or an unknown
        ' level gets the warning and False.
        Select Case getKengen(auth_menuId)
            Case Enums.KengenKbn.UnLimited
                Return True
            Case Enums.KengenKbn.PrintOK
                Return True
            Case Enums.KengenKbn.Reference
                Return True
            Case Else
        End Select
        UICommon.MsgUtility.ShowWarningMessage(frm, "権限がないため、起動できません。",
                                               String.Format("権限チェック（{0}）", frm.Name))
        Return False
    End Function

    ''' <summary>
    ''' 権限チェック（終了処理用）
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <param name="auth_menuId"></param>
    ''' <param name="log_menuId"></param>
    ''' <param name="hasChanged">画面項目クリア確認がある場合、渡す(クリアしたかフラグ 未実装ならFalseを渡す）</param>
    ''' <returns></returns>
    Public Function checkAuthorityClose(frm As Form, auth_menuId As String, log_menuId As String, hasChanged As Boolean) As Boolean

        If log_menuId = "" Then log_menuId = auth_menuId

        ' Only UnLimited users with unsaved changes are asked to confirm. Choosing anything but OK
        ' returns False so the form stays open, and every other level, including UnAuthorized,
        ' returns True.
        Select Case getKengen(auth_menuId)
            Case Enums.KengenKbn.UnLimited
                ' clear確認がある場合
                If hasChanged Then
                    If UICommon.MsgUtility.ShowConfirmMessage(frm, "内容が変更されています。" & vbCrLf &
                                                              "このまま終了すると変更内容が失われますが" & vbCrLf &
                                                              "よろしいですか？", "キャンセル確認") = DialogResult.OK Then
                        ' nop
                    Else
                        Return False
                    End If
                End If
            Case Enums.KengenKbn.PrintOK
                Return True
            Case Enums.KengenKbn.Reference
                Return True
            Case Else
        End Select

        Return True

    End Function

    ''' <summary>
    ''' ユーザーの画面の区分別権限を取得
    ''' </summary>
    ''' <param name="menuId"></param>
    ''' <returns></returns>
    Public Function getKengen(menuId As String) As Enums.KengenKbn

        ' Unknown BUNRUIKBN codes keep this default and are refused everywhere.
        Dim ret As Enums.KengenKbn = Enums.KengenKbn.UnAuthorized       'デフォルトは不許可

        ' The system administrator check comes before the category lookup, so that user is
        ' unlimited whatever their BUNRUIKBN.
        If isSysAdminUser(GlobalInfo.LoginUser) Then
            Return Enums.KengenKbn.UnLimited
        End If

        ' Codes are compared as exact strings. Both 000 and 001 give UnLimited, 002 allows
        ' printing, and 003 allows reference only.
        Select Case GlobalInfo.LoginUser.BUNRUIKBN
            Case "USER_BUNRUIKBN000"
                ret = Enums.KengenKbn.UnLimited
            Case "USER_BUNRUIKBN001"
                ret = Enums.KengenKbn.UnLimited
            Case "USER_BUNRUIKBN002"
                ret = Enums.KengenKbn.PrintOK
            Case "USER_BUNRUIKBN003"
                ret = Enums.KengenKbn.Reference
        End Select

        Return ret

    End Function

    ''' <summary>
    ''' 管理者権限を持っているかチェックする。
    ''' </summary>
    ''' <returns></returns>
    Public Function hasAdminKengen() As Boolean
        ' Only the system administrator or category 000 counts as admin here, although getKengen
        ' also gives category 001 UnLimited.
        If isSysAdminUser(GlobalInfo.LoginUser) Then Return True
        If GlobalInfo.LoginUser.BUNRUIKBN = "USER_BUNRUIKBN000" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' システム管理者ユーザーであるかをチェックする。
    ''' </summary>
    ''' <param name="model"></param>
    ''' <returns></returns>
    Public Function isSysAdminUser(model As USERINFOModel) As Boolean
        ' The decision reads GlobalInfo.LoginUser. With no logged-in user the answer is False,
        ' otherwise USERID must equal "USE" exactly.
        If GlobalInfo.LoginUser Is Nothing Then Return False
        If GlobalInfo.LoginUser.USERID <> "USE" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' 認証画面表示処理
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="companyNm"></param>
    ''' <param name="pcId"></param>
    ''' <returns></returns>
    Public Function CheckNinsyo(owner As Form, companyNm As String, pcId As String) As USERKEYModel

        ' An empty company name or no usable keys returns Nothing without any message.
        If companyNm = String.Empty Then Return Nothing
        Dim userKeys = GetUserKeyList(companyNm, pcId)
        If userKeys.Count <= 0 Then Return Nothing

        ' Dates are compared as yyyyMMdd integers, so a key stays valid through its last day,
        ' since nowDate <= limit.
        Dim nowDate As Integer = Val(DateTime.Now.ToString("yyyyMMdd"))
        Dim maxDate As Integer = 0
        ' The first still-valid key in table order wins. Otherwise the latest expiry among the
        ' expired keys is remembered for the message.
        For Each userKey In userKeys
            Dim ninsyoLimit = GetNinsyoLimitDate(userKey.NINSYOKEY, companyNm)
            If (nowDate <= ninsyoLimit) Then
                Return userKey
            Else
                If (maxDate < ninsyoLimit) Then
                    maxDate = ninsyoLimit
                End If
            End If
        Next
        ' Formatting the integer with "0000/00/00" shows the yyyyMMdd value as yyyy/MM/dd.
        UICom.MsgUtility.ShowErrMessage(owner, "認証キーの有効期限（" & maxDate.ToString("0000/00/00") & " まで）が切れています。" & vbCrLf & vbCrLf & "有効期限の延長をご希望の場合は、再度申請を行ってください。", "認証チェック")
        Return Nothing
    End Function

    ''' <summary>
    ''' 有効な認証キーレコードリストを取得する。
    ''' </summary>
    ''' <param name="companyNm"></param>
    ''' <param name="pcId"></param>
    ''' <returns></returns>
    Private Function GetUserKeyList(companyNm As String, pcId As String) As List(Of USERKEYModel)
        ' Every USERKEY row is read, decoded with the company name, and kept only if the decoded
        ' text passes CheckNinsyoKey_Validity.
        Dim ret As New List(Of USERKEYModel)

        If companyNm = String.Empty Then Return ret

        ' 認証キーリストを取得する。
        Dim cnUser = New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
        cnUser.Open()
        Dim dacUserK = New USERKEYDA
        Dim dt1 = dacUserK.GetListData(cnUser)
        cnUser.Close()

        ' An empty table gives an empty list, which CheckNinsyo treats as no authentication.
        If dt1.Rows.Count = 0 Then Return ret

        ' 有効な認証キーのレコードを返す。
        For Each dr As DataRow In dt1.Rows
            ' A row whose key fails to decode yields an empty string from fukugoKey, which the
            ' validity check then rejects.
            Dim fukugoKey_ = fukugoKey(CStr(dr("NINSYOKEY") & ""), companyNm)
            If Not CheckNinsyoKey_Validity(fukugoKey_) Then Continue For

            ret.Add(dacUserK.CastUSERKEYModel(dr))
        Next
        Return ret

    End Function

    ''' <summary>
    ''' 認証キーに設定されている有効期限を数値型で取得する。
    ''' </summary>
    ''' <param name="ninsyoKey"></param>
    ''' <param name="companyNm"></param>
    ''' <returns></returns>
    Public Function GetNinsyoLimitDate(ninsyoKey As String, companyNm As String) As Integer
        ' Valid keys give their last eight characters as a yyyyMMdd number. Invalid keys give 0,
        ' which is below any current date and so counts as expired.
        Dim fukugoKey_ = fukugoKey(ninsyoKey, companyNm)
        If CheckNinsyoKey_Validity(fukugoKey_) Then
            Return Val(Com.Utility.RightB(fukugoKey_, 8))
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' A valid decoded key is 11 long by LenB: a 3-character prefix followed by an 8-character
    ''' date.
    ''' </summary>
    Public Function CheckNinsyoKey_Validity(fukugo As String) As Boolean
        If Com.Utility.LenB(fukugo) <> 11 Then Return False

        Dim keyStr = Com.Utility.LeftB(fukugo, 3)
        ' The required prefix depends on GlobalInfo.SQLServerFlg: "STD" when it is False, "LAN"
        ' when it is True.
        If Not GlobalInfo.SQLServerFlg Then
            If keyStr <> "STD" Then Return False
        Else
            If keyStr <> "LAN" Then Return False
        End If

        Dim keyDate = Com.Utility.RightB(fukugo, 8)
        ' The date part must pass both Com.Utility.IsNumericInt and IsDate.
        If Not Com.Utility.IsNumericInt(keyDate) Then Return False
        If Not Com.Utility.IsDate(keyDate) Then Return False

        Return True
    End Function

    Public Function fukugoKey(ninsyokey As String, COMPANYNM As String) As String
        ' The DES password is the company name joined with a fixed suffix, so the same key decodes
        ' differently for another company name.
        Dim pwd As String = COMPANYNM & "＠電子取引"

        Dim ret As String = String.Empty
        Try
            ' Any decrypt error becomes an empty string, which fails the length check rather than
            ' throwing.
            ret = Common.Security.Cryptography.DESCrypt.DecryptString(ninsyokey, pwd)
        Catch ex As Exception
            Return String.Empty
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' DataBaseファイルをコンパクトして上書きする
    ''' </summary>
    ''' <param name="mdbFilePath">DataBaseファイルパス</param>
    ''' <param name="wkFilePath">作業用DataBaseファイルパス</param>
    ''' <param name="mdbCon">ＤＢ接続文字</param>
    ''' <remarks></remarks>
    Public Sub MdbCompact(ByVal mdbFilePath As String, ByVal wkFilePath As String, ByVal mdbCon As String)
        ' The caller passes mdbCon as a connection prefix, and each file path is appended to it to
        ' form the source and destination strings.
        Dim engine As JRO.JetEngine = Nothing

        Try
            ' The file is moved aside first because CompactDatabase writes a new file at the
            ' original path from the moved copy.
            engine = New JRO.JetEngine
            '一時ファイルに移動
            File.Move(mdbFilePath, wkFilePath)
            '圧縮して元のファイルに戻す
            engine.CompactDatabase(mdbCon & wkFilePath, mdbCon & mdbFilePath)
            '一時ファイルを消す
            File.Delete(wkFilePath)

        Catch ex As Exception
            ' A failed compaction puts the moved file back at its own path.
            If Not File.Exists(mdbFilePath) AndAlso File.Exists(wkFilePath) Then File.Move(wkFilePath, mdbFilePath)
            ' The error is rethrown after any restore. If the failure came after compaction had
            ' already written mdbFilePath, the original exists, so nothing is moved back and the
            ' work file may remain.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ローカル情報のコンボボックスセット
    ''' </summary>
    ''' <param name="cmb"></param>
    ''' <param name="KEYCD"></param>
    ''' <param name="null_code"></param>
    ''' <param name="null_value"></param>
    Public Sub SetComboLocal(ByRef cmb As UICom.GcComboBoxEx, KEYCD As String, Optional ByVal null_code As String = Nothing, Optional ByVal null_value As String = "")

        ' The list columns are reset and the items cleared, so repeated calls never stack entries.
        Try
            cmb.InitListColumn()
            cmb.Items.Clear()

            ' Only a null_code of Nothing suppresses the leading entry; an empty string still adds
            ' a blank choice with null_value as its text.
            If null_code IsNot Nothing Then
                cmb.Add(null_code, null_value)
            End If

            ' Items come from the cached LOCALINFO list grouped under KEYCD, in the order
            ' GetListByTop returns.
            For Each model In GlobalInfo.LOCALINFOList.GetListByTop(KEYCD)
                cmb.Add(model.KEYCD, model.KEYNAME)
            Next
        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' システム設定（LOCALINFO）の値を更新する（他の項目は現在の行のまま）
    ''' </summary>
    Public Function updateLocalInfo(owner As Form, keyCd As String, keyName As String, cn As OleDb.OleDbConnection) As Boolean

        ' The caller owns the open connection; it is neither opened nor closed here.
        Dim daLocal As New LOCALINFODA
        Dim dtLocal As DataTable = daLocal.GetData(keyCd, cn)
        If dtLocal.Rows.Count <= 0 Then
            UICom.MsgUtility.ShowErrMessage(owner, "システム設定に「" & keyCd & "」がありません。", "マスタの確認")
            Return False
        End If

        ' Only KEYNAME changes. BIKO, SORTNO and the add, update and delete flags are copied from
        ' the current row so the update keeps them.
        Dim model As New LOCALINFOModel
        model.KEYCD = keyCd
        model.KEYNAME = keyName
        model.BIKO = dtLocal.Rows(0)("BIKO") & ""
        model.SORTNO = Val(dtLocal.Rows(0)("SORTNO") & "")
        model.ADDKAFLG = dtLocal.Rows(0)("ADDKAFLG") & ""
        model.UPDKAFLG = dtLocal.Rows(0)("UPDKAFLG") & ""
        model.DELKAFLG = dtLocal.Rows(0)("DELKAFLG") & ""
        ' UPDID is taken from the USERINFO entry keyed "USE", not from the logged-in user; this
        ' throws if that entry is missing.
        model.UPDID = GlobalInfo.USERINFOList.ItemsByKey("USE").UPDID

        ' A count of zero or less from UpdateA0300 is treated as failure, shown to the user and
        ' returned as False.
        If daLocal.UpdateA0300(model, cn) <= 0 Then
            UICom.MsgUtility.ShowErrMessage(owner, "更新に失敗しました。", "更新エラー")
            Return False
        End If
        Return True

    End Function

End Module
