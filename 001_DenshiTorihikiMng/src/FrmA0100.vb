Imports UICommon

''' <summary>
''' ユーザー登録・ユーザー変更画面（ヘルプから、UserEntry.txt の2行目以降に保存）
''' </summary>
Public Class FrmA0100

    Private _eventCancelFlg As Boolean = True   ' イベント実行中フラグ(True:処理ずみ)

    ''' <summary>
    ''' Only editData changes behaviour. Any other value opens the form as a new registration with
    ''' empty boxes.
    ''' </summary>
    Public Property gameMode() As Enums.EditMode = Enums.EditMode.addData

    ' ユーザー登録ファイル（1行目：初回起動日、2行目以降：会社名、担当者名、電話番号、メールアドレス）
    Private ReadOnly Property userEntryPath() As String
        Get
            ' The path is built from the executable's folder, so the file is found wherever the
            ' program is launched from.
            Return IO.Path.Combine(My.Application.Info.DirectoryPath, "UserEntry.txt")
        End Get
    End Property

    '--------------------------------------------------
    ' FrmA0100_Load
    ' 処理概要：フォームロード時の制御を行う
    '--------------------------------------------------
    Private Sub FrmA0100_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' フォームの初期化処理
            formInit()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '--------------------------------------------------
    ' FrmA0100_Shown
    ' 処理概要：完全表示時の制御を行う
    '--------------------------------------------------
    Private Sub FrmA0100_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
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
    ' 処理概要：キャンセルボタン押下時の制御を行う（ファイルは変更しない）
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

            ' When validation fails the dialog stays open. Finally still clears the flag, so OK
            ' can be pressed again.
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

        If gameMode = Enums.EditMode.editData Then
            Me.Text = "ユーザー変更"

            ' 登録されている内容を表示
            Dim lines() As String = readUserEntry()
            ' The box order must match the file's line order: company, contact, phone, mail.
            Dim boxes() As TextBox = {txtCompanyNm, txtTantoNm, txtTel, txtMail}
            For i As Integer = 0 To boxes.Length - 1
                If i + 1 < lines.Length Then boxes(i).Text = lines(i + 1)
            Next
        Else
            Me.Text = "ユーザー登録"
        End If

    End Sub

    ''' <summary>
    ''' UserEntry.txt の内容（無い時は空）
    ''' </summary>
    Private Function readUserEntry() As String()
        If IO.File.Exists(userEntryPath) Then Return IO.File.ReadAllLines(userEntryPath)
        Return New String() {}
    End Function

    ''' <summary>
    ''' 入力チェックの後、1行目の日付を残して UserEntry.txt に保存する
    ''' </summary>
    Private Function registData() As Boolean

        '必須入力チェック
        If Trim(txtCompanyNm.Text & "") = "" Then
            MsgUtility.ShowErrMessage(Me, "会社名を入力してください。", "入力チェックエラー")
            txtCompanyNm.Focus()
            Return False
        End If
        If Trim(txtTantoNm.Text & "") = "" Then
            MsgUtility.ShowErrMessage(Me, "ご担当者名を入力してください。", "入力チェックエラー")
            txtTantoNm.Focus()
            Return False
        End If

        ' 1行目（初回起動日）はそのまま。ファイルが無い時は本日
        Dim lines() As String = readUserEntry()
        ' An existing first line is kept as it is, so registering again never changes the
        ' first-start date. Only a missing or empty file gets today's date.
        Dim firstLine As String = Now.ToString("yyyy/MM/dd")
        If lines.Length > 0 Then firstLine = lines(0)

        ' The whole file is replaced with exactly five lines, and phone and mail may be empty. Any
        ' lines after the mail address are dropped.
        IO.File.WriteAllLines(userEntryPath, {firstLine, Trim(txtCompanyNm.Text), Trim(txtTantoNm.Text), Trim(txtTel.Text), Trim(txtMail.Text)})

        Return True

    End Function

End Class
