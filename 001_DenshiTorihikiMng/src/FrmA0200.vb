' Collects a file server name or IP address, pre-filled from ServerIP, and on confirm writes it as
' one trimmed line to SQLServerEntry.txt in the application directory before closing with
' DialogResult OK; cancel closes with DialogResult Cancel and writes nothing. Load clears the
' controls and fills the text box, then Shown releases the busy flag that both button handlers
' check, so clicks are ignored until the form is fully shown. Each handler raises the flag while
' it works and lowers it in Finally, which blocks re-entry.
Option Explicit On

Imports UICommon


Public Class FrmA0200

    ''' <summary>
    ''' Starts True so that button clicks arriving before the Shown event are ignored; True means a
    ''' handler is busy or the form is not ready yet.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True   ' イベント実行中フラグ(True:処理ずみ)

    ''' <summary>
    ''' Set by the caller before the form loads; it becomes the initial text of the name box.
    ''' </summary>
    Public Property ServerIP As String

    '--------------------------------------------------
    ' FrmA0200_Load
    ' 処理概要：フォームロード時の制御を行う
    ' @param sender
    ' @param e
    ' @return なし
    '--------------------------------------------------
    Private Sub FrmA0200_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' フォームの初期化処理
            formInit()

            ' フォームを表示
            Me.Show()
            Me.Refresh()
        Catch ex As Exception
            ' 例外が発生した時の共通処理
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    '--------------------------------------------------
    ' FrmA0200_Shown
    ' 処理概要：完全表示時の制御を行う
    ' @param sender
    ' @param e
    ' @return なし
    '--------------------------------------------------
    Private Sub FrmA0200_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' フォームをアクティブ化
            Me.Activate()

        Catch ex As Exception
            ' 例外が発生した時の共通処理
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Finally
            ' Lowered in Finally so the buttons become usable even if activation throws.
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' BtnCancel_Click
    ' 処理概要：閉じるボタン押下時の制御を行う
    ' @param sender
    ' @param e
    ' @return なし
    '--------------------------------------------------
    Private Sub BtnCancel_Click(sender As Object, e As System.EventArgs) Handles BtnCancel.Click
        ' 処理実行中なら処理を中断
        If _eventCancelFlg = True Then Return

        Try
            ' Raised inside the Try so the Finally below always lowers it again.
            _eventCancelFlg = True

            ' Cancelを設定
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

            ' フォームのクローズ
            Me.Dispose()

        Catch ex As Exception
            ' 例外が発生した時の共通処理
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' btnOk_Click
    ' 処理概要：確定ボタン押下時の制御を行う
    ' @param sender
    ' @param e
    ' @return なし
    '--------------------------------------------------
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        ' 処理実行中なら処理を中断
        If _eventCancelFlg = True Then Return

        Try
            _eventCancelFlg = True

            ' 入力チェック
            If txtName.Text.Trim = String.Empty Then
                ' Exit Sub here still runs the Finally, so the flag is lowered and the user can
                ' correct the input and retry.
                txtName.Focus()
                MsgUtility.ShowErrMessage(Me, "サーバー名、又は、サーバーのIPアドレスを入力してください。", "入力チェックエラー")
                Exit Sub
            End If

            ' A failed write has shown its error; the form stays open for another try.
            If WriteFileServerEntry() = False Then Exit Sub

            ' OKを設定
            Me.DialogResult = Windows.Forms.DialogResult.OK

            ' フォームのクローズ
            Me.Dispose()

        Catch ex As Exception
            ' 例外が発生した時の共通処理
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    '--------------------------------------------------
    ' (画面制御)formInit
    ' 処理概要：フォームコントロールの初期化処理
    ' @param sender
    ' @param e
    ' @return なし
    '--------------------------------------------------
    Private Sub formInit()

        ' コントロール初期化
        ItemClear(Me.Controls)

        ' VB compares Nothing equal to String.Empty, so both an unset and an empty ServerIP leave
        ' the text box as cleared.
        If ServerIP = String.Empty Then
            Return
        Else
            txtName.Text = ServerIP
        End If


    End Sub

    ''' <summary> 
    ''' ファイルサーバーの接続先を記述する、SQLServerEntry.txtに出力する
    ''' </summary> 
    Private Function WriteFileServerEntry() As Boolean
        ' Returns True after a successful write and False after any exception, whose message is
        ' already shown here, so the caller only needs to keep the form open.
        Try
            Dim fPath As String = My.Application.Info.DirectoryPath & "\" & "SQLServerEntry.txt"
            Dim primaryFile As New System.IO.FileInfo(fPath)
            '存在チェック
            If primaryFile.Exists Then
            Else
                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\" & "SQLServerEntry.txt")
            End If

            ' CreateText creates the file or truncates an existing one, so the file ends up
            ' holding only the single line written below.
            Dim writer = primaryFile.CreateText

            ' Trimmed the same way as the input check, so "  srv01 " is stored as "srv01".
            writer.WriteLine(txtName.Text.Trim)
            writer.Flush()
            writer.Close()

            Return True
        Catch ex As Exception
            ' 例外が発生した時の共通処理
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString(), _
                Me.Text + " " + System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
        ' Reached only after the error message above has been shown.
        Return False
    End Function

End Class
