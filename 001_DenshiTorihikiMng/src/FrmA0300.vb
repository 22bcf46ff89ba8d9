Imports UICommon

''' <summary>
''' 利用登録画面（初回起動時、UserEntry.txt が無い時）
''' </summary>
Public Class FrmA0300

    ''' <summary>
    ''' First-run dialog that checks a company name and authentication key, records them and then
    ''' creates UserEntry.txt. registData checks the required input, the key's validity for that
    ''' company and its expiry before writing anything. It then saves the company name and a USERKEY
    ''' row for this machine over one connection to the user database, reloads
    ''' GlobalInfo.LOCALINFOList and writes the file last. Any failure returns before the file is
    ''' written. _eventCancelFlg blocks clicks until Shown and while a handler is running.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True   ' イベント実行中フラグ(True:処理ずみ)

    Public Property gameMode() As Integer = 1

    '--------------------------------------------------
    ' FrmA0300_Load
    ' 処理概要：フォームロード時の制御を行う
    '--------------------------------------------------
    Private Sub FrmA0300_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' フォームの初期化処理
            formInit()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '--------------------------------------------------
    ' FrmA0300_Shown
    ' 処理概要：完全表示時の制御を行う
    '--------------------------------------------------
    Private Sub FrmA0300_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            txtCompanyNm.Focus()
            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' btnCancel_Click
    ' 処理概要：キャンセルボタン押下時の制御を行う
    '--------------------------------------------------
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' 処理実行中なら処理を中断
        If _eventCancelFlg = True Then Return

        Try
            _eventCancelFlg = True

            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' btnOk_Click
    ' 処理概要：登録ボタン押下時の制御を行う
    '--------------------------------------------------
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' 処理実行中なら処理を中断
        If _eventCancelFlg = True Then Return

        Try
            _eventCancelFlg = True

            ' 認証キーが正しくない時は画面に留まる
            If registData() = False Then Exit Sub

            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' (画面制御)formInit
    ' 処理概要：フォームコントロールの初期化処理
    '--------------------------------------------------
    Private Sub formInit()

        ' コントロール初期化
        ItemClear(Me.Controls)

        ' 認証キーを登録する端末
        lblPcName.Text = PrjCommonFunc.GetTermID()

    End Sub

    ''' <summary>
    ''' 認証キーを確認し、認証キー・会社名・UserEntry.txt を登録する
    ''' </summary>
    Private Function registData() As Boolean

        Dim companyNm As String = Trim(txtCompanyNm.Text & "")
        Dim ninsyoKey As String = Trim(txtNinsyoKey.Text & "")

        '必須入力チェック
        If companyNm = "" Then
            MsgUtility.ShowErrMessage(Me, "会社名を入力してください。", "入力チェックエラー")
            txtCompanyNm.Focus()
            Return False
        End If
        If ninsyoKey = "" Then
            MsgUtility.ShowErrMessage(Me, "認証キーを入力してください。", "入力チェックエラー")
            txtNinsyoKey.Focus()
            Return False
        End If

        '認証キーのチェック（CheckNinsyo と同じ規則で、入力された会社名の認証キーか）
        If Not PrjCommonFunc.CheckNinsyoKey_Validity(PrjCommonFunc.fukugoKey(ninsyoKey, companyNm)) Then
            MsgUtility.ShowErrMessage(Me, "認証キーが正しくありません。" & vbCrLf & "会社名と認証キーを確認してください。", "認証チェック")
            txtNinsyoKey.Focus()
            Return False
        End If

        '有効期限のチェック
        Dim limitDate As Integer = PrjCommonFunc.GetNinsyoLimitDate(ninsyoKey, companyNm)
        ' Today's yyyyMMdd number must not exceed the limit, so the key is still accepted on the
        ' limit day itself and refused from the next day.
        If Val(Now.ToString("yyyyMMdd")) > limitDate Then
            ' Formatting the integer with the pattern "0000/00/00" inserts slashes between the
            ' year, month and day digits for display.
            MsgUtility.ShowErrMessage(Me, "認証キーの有効期限（" & limitDate.ToString("0000/00/00") & " まで）が切れています。" & vbCrLf & vbCrLf & "有効期限の延長をご希望の場合は、再度申請を行ってください。", "認証チェック")
            txtNinsyoKey.Focus()
            Return False
        End If

        ' Returning False inside Using still closes the connection, and the form stays open with
        ' the flag cleared by btnOk_Click.
        Using cn As New OleDb.OleDbConnection(MdbAccess.ConnectionString_UserMdb)
            cn.Open()

            '会社名
            If PrjCommonFunc.updateLocalInfo(Me, "COMPANYNM", companyNm, cn) = False Then Return False

            '認証キー（この端末）
            Dim keyModel As New USERKEYModel
            keyModel.NINSYOKEY = ninsyoKey
            ' The key is tied to this terminal's ID, the same value shown in lblPcName by
            ' formInit.
            keyModel.PCNAME = PrjCommonFunc.GetTermID()
            keyModel.UPDID = GlobalInfo.USERINFOList.ItemsByKey("USE").UPDID
            keyModel.UPDDT = PrjCommonFunc.GetUpdateDate()
            keyModel.UPDTIME = PrjCommonFunc.GetUpdateTime()
            ' An affected-row count of zero or less is treated as failure.
            If New USERKEYDA().Insert(keyModel, cn) <= 0 Then
                MsgUtility.ShowErrMessage(Me, "認証キーの登録に失敗しました。", "登録エラー")
                Return False
            End If

            ' Reloaded from the same connection after both writes.
            GlobalInfo.LOCALINFOList.Initialize(cn)
            cn.Close()
        End Using

        ' 1行目：登録日（初回起動日）、2行目：会社名
        IO.File.WriteAllLines(IO.Path.Combine(My.Application.Info.DirectoryPath, "UserEntry.txt"), {Now.ToString("yyyy/MM/dd"), companyNm})

        Return True

    End Function

End Class
