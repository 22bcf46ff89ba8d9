''' <summary>
''' Edits the search conditions for electronic transactions as a modal dialog. The caller sets
''' EditSeekModel, and once the form is shown its values are copied into the controls. On OK the
''' date and amount ranges are checked, EditSeekModel is replaced by a new model built from the
''' controls, and the result is DialogResult.OK; Cancel or Escape return Cancel and leave the model
''' as it was. Every guarded handler shares _eventCancelFlg as a re-entry switch: it starts True so
''' change events raised while the controls are filled do nothing, and it is cleared only when the
''' Shown handler finishes.
''' </summary>
Public Class FrmB0110

    ''' <summary>
    ''' Maps each column code to the label shown in the four sort-order combos. OrderedDictionary
    ''' keeps insertion order, so the combos list the entries in this order after a blank one, and
    ''' getFormValue stores the codes, not the labels.
    ''' </summary>
    Private Shared _jyunList As Specialized.OrderedDictionary = New Specialized.OrderedDictionary From
{
{"D01SEQ", "電子取引番号"},
{"D01TRDT", "取引日付"},
{"D01TR", "取引先"},
{"D01KIND", "種類"},
{"D01KIN", "金額"}
}

    ''' <summary>
    ''' While True, every handler that checks it exits at once. Each such handler sets it True while
    ''' working, so control changes it causes (for example changedChkKind ticking ten boxes) do not
    ''' run other handlers, and clears it in Finally.
    ''' </summary>
    Private _eventCancelFlg As Boolean = True
#Region "プロパティ"

    Public Property EditSeekModel As D01DENSHIDA.B0100SeekModel

#End Region

#Region "イベント"

    Private Sub FrmB0110_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The authority check runs before any data is loaded; on failure the form closes and
        ' nothing else here runs.
        Try

            '権限がなければフォームを閉じる
            If Not PrjCommonFunc.checkAuthorityDisplay(Me, MyBase.Name, GlobalInfo.LoginUser.USERID) Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "権限がないため、起動できません。", "権限チェック")
                Me.Close()
                Exit Sub
            End If

            Me.Show()
            Me.Refresh()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    '機能：フォーム表示後イベント
    '引数：sender     :呼び出し元オブジェクト
    '　　：e          :イベントパラメータ
    '戻値：なし
    '-----------------------------------------------------------------------------
    Private Sub FrmB0110_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' If the folder check fails the dialog ends with DialogResult.No and no control is filled.
        Try

            'フォルダ存在チェック
            If Not PrjCommonFunc.checkDenshiFolder(Me) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.No
                Me.Dispose()
                Exit Sub
            End If
            '初期処理をするので、先頭でここを通す
            formInit()
            ' Must follow formInit, which fills the combos and kind labels that setFormValue
            ' selects and matches against.
            setFormValue()

            '電子取引番号にフォーカスを設定
            txtSeq.Focus()

            Me.Activate()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' Clearing the guard here enables all user-driven handlers, even when setup threw.
            _eventCancelFlg = False
        End Try
    End Sub
    Private Sub FrmB0110_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True
            Select Case e.KeyCode
                Case Keys.Escape    'ESC キー 閉じる
                    ' Cleared before PerformClick because btnClose_Click exits while the flag is
                    ' True.
                    _eventCancelFlg = False
                    Me.btnClose.PerformClick()
                Case Else
            End Select
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub
    Private Sub FrmB0110_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            _eventCancelFlg = True

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub FrmB0110_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Keeps events raised during Dispose from running the other handlers.
            _eventCancelFlg = True
            Me.Dispose()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            'フォルダ存在チェック
            If Not PrjCommonFunc.checkDenshiFolder(Me) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.No
                Me.Dispose()
                Exit Sub
            End If

            ' When validation fails, RegisterData has already warned and moved focus, and the
            ' dialog stays open with EditSeekModel unchanged.
            If RegisterData() Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Dispose()
            End If


        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True
            ' Cancel leaves EditSeekModel exactly as the caller passed it.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub


    Private Sub txtKinS_ValueChanged(sender As Object, e As EventArgs) Handles txtKinS.ValueChanged
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' An emptied box also gets Value = Nothing, so Value no longer holds the last number
            ' typed. Because the guard is set, that assignment does not run this handler again.
            If txtKinS.Text = "" Then
                txtKinS.Value = Nothing
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub txtKinS_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKinS.KeyDown

        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' KeyData must equal the bare key, so Delete or Backspace held with Shift or Ctrl does
            ' not match. The text is cleared when one character remains, before the key itself is
            ' handled.
            If e.KeyData = Keys.Delete OrElse e.KeyData = Keys.Back Then
                '全部消したら0表示にする
                If txtKinS.Text.Length = 1 Then
                    txtKinS.Text = Nothing
                End If
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

    Private Sub txtKinE_ValueChange(sender As Object, e As EventArgs) Handles txtKinE.ValueChanged
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' Same handling as txtKinS_ValueChanged, for the upper bound.
            If txtKinE.Text = "" Then
                txtKinE.Value = Nothing
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try

    End Sub
    Private Sub txtKinE_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKinE.KeyDown
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' Same handling as txtKinS_KeyDown, for the upper bound.
            If e.KeyData = Keys.Delete OrElse e.KeyData = Keys.Back Then
                '全部消したら0表示にする
                If txtKinE.Text.Length = 1 Then
                    txtKinE.Text = Nothing
                End If
            End If

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        If _eventCancelFlg Then Exit Sub
        Try
            _eventCancelFlg = True

            ' Applies the all box to every kind box; unchecking it clears them all, including
            ' boxes hidden for an empty label.
            changedChkKind()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbNewLine & ex.ToString, Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            _eventCancelFlg = False
        End Try
    End Sub

#End Region

#Region "メソッド"

    Private Sub formInit()

        '初期化
        MyBase.ItemClear(MyBase.Controls)

        'フォームタイトル設定
        If GlobalInfo.MultiUserFlg Then
            ' Appends to the current title, so a second formInit call would add the suffix twice.
            Me.Text = Me.Text & "（マルチユーザー版）"
        Else
            Me.Text = Me.Text & "（スタンドアロン版）"
        End If

        ' Labels come from local settings; a label left empty hides its box in setControlChkKind.
        chkKind1.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND01")
        chkKind2.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND02")
        chkKind3.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND03")
        chkKind4.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND04")
        chkKind5.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND05")
        chkKind6.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND06")
        chkKind7.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND07")
        chkKind8.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND08")
        chkKind9.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND09")
        chkKind10.Text = GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND10")

        'コンボボックスにデータを設定する
        setComboData()
        'アクティブでないコントロールをロックする
        setControlLock()
    End Sub

    ''' <summary>
    ''' コンボボックスにデータを設定する
    ''' </summary>
    Private Sub setComboData()
        setTrComboData()
        setComboData_Jyun()
    End Sub

    Private Sub setTrComboData()
        cmbTr.Clear()
        ' The blank first entry means no partner filter, and getFormValue stores it as an empty
        ' string.
        cmbTr.Add("", "")
        Dim da As New D01DENSHIDA

        Dim dt As DataTable
        'DBアクセス準備
        Dim cn As New OleDb.OleDbConnection
        ' The connection is opened outside the Try, so an open failure propagates to the Shown
        ' handler's catch. Once open, it is closed even when the query fails.
        MdbAccess.setDataSource_DataMdb()
        cn = MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb)
        cn.Open()

        Try
            dt = da.GetTrData(cn)
        Finally
            cn.Close()
        End Try

        For Each row As DataRow In dt.Rows
            ' Appending "" turns DBNull into an empty string before Trim; each partner name serves
            ' as both code and display text.
            cmbTr.Add(Trim(row("D01TR") & ""), Trim(row("D01TR") & ""))
        Next
    End Sub
    Private Sub setComboData_Jyun()
        cmbJyun1.Items.Clear()
        cmbJyun2.Items.Clear()
        cmbJyun3.Items.Clear()
        cmbJyun4.Items.Clear()

        ' A blank entry goes first in each combo, and index 0 is selected below, so by default no
        ' sort key is chosen.
        cmbJyun1.Add("", "")
        cmbJyun2.Add("", "")
        cmbJyun3.Add("", "")
        cmbJyun4.Add("", "")
        For Each obj In _jyunList
            Dim item As DictionaryEntry = obj
            cmbJyun1.Add(CType(item.Key, String), CType(item.Value, String))
            cmbJyun2.Add(CType(item.Key, String), CType(item.Value, String))
            cmbJyun3.Add(CType(item.Key, String), CType(item.Value, String))
            cmbJyun4.Add(CType(item.Key, String), CType(item.Value, String))
        Next
        If cmbJyun1.Items.Count > 0 Then
            cmbJyun1.SelectedIndex = 0
        End If
        If cmbJyun2.Items.Count > 0 Then
            cmbJyun2.SelectedIndex = 0
        End If
        If cmbJyun3.Items.Count > 0 Then
            cmbJyun3.SelectedIndex = 0
        End If
        If cmbJyun4.Items.Count > 0 Then
            cmbJyun4.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' アクティブでないコントロールをロックする（全て）
    ''' </summary>
    Private Sub setControlLock()
        setControlChkKind(chkKind1)
        setControlChkKind(chkKind2)
        setControlChkKind(chkKind3)
        setControlChkKind(chkKind4)
        setControlChkKind(chkKind5)
        setControlChkKind(chkKind6)
        setControlChkKind(chkKind7)
        setControlChkKind(chkKind8)
        setControlChkKind(chkKind9)
        setControlChkKind(chkKind10)

    End Sub

    ''' <summary>
    ''' アクティブでないコントロールをロックする
    ''' </summary>
    Private Sub setControlChkKind(chk As CheckBox)
        ' A box is hidden when its label is empty. Longer labels are cut to their first six
        ' characters (Mid is 1-based), so "ABCDEFGH" becomes "ABCDEF". That cut text is what
        ' getChkKindData stores and chkKind matches against.
        If chk.Text = "" Then
            chk.Visible = False
        Else
            If chk.Text.Length > 6 Then
                chk.Text = Mid(chk.Text, 1, 6)
            End If
        End If
    End Sub

    Private Sub setFormValue()
        Dim seekModel As D01DENSHIDA.B0100SeekModel = Me.EditSeekModel
        ' With no model from the caller, the defaults of a new B0100SeekModel are shown.
        If seekModel Is Nothing Then
            seekModel = New D01DENSHIDA.B0100SeekModel
        End If
        If seekModel.Seq > 0 Then
            txtSeq.Text = seekModel.Seq
        End If

        chkKbn(seekModel.Kbn)
        ' Setting Checked here does not run chkAll_CheckedChanged because the guard is still True,
        ' which is why changedChkKind is called directly when no kinds are stored.
        chkAll.Checked = seekModel.AllChk

        If seekModel.Kind.Count > 0 Then
            chkKind(seekModel.Kind)
        Else
            changedChkKind()
        End If
        If Val(seekModel.TrDtS & "") > 0 Then
            ' TrDtS holds an 8-digit yyyyMMdd number; zero means unset. The numeric format inserts
            ' slashes, so 12345678 would become "1234/56/78".
            Me.txtTrDtS.Value = seekModel.TrDtS.ToString("0000/00/00")
        End If
        If Val(seekModel.TrDtE & "") > 0 Then
            Me.txtTrDtE.Value = seekModel.TrDtE.ToString("0000/00/00")
        End If

        Me.cmbTr.SelectedValue = seekModel.Tr
        txtKinS.Value = seekModel.KinS
        ' Text is restored after Value so the box shows exactly what the user had typed, including
        ' an empty string.
        txtKinS.Text = seekModel.KinSText

        txtKinE.Value = seekModel.KinE
        txtKinE.Text = seekModel.KinEText

        txtKeyword.Text = seekModel.KeyWord
        txtKeyWordRireki.Text = seekModel.KeyWord_Rireki

        Dim JyunList As UICommon.GcComboBoxEx() = {cmbJyun1, cmbJyun2, cmbJyun3, cmbJyun4}
        ' Stored sort keys fill the combos from the first one, so keys saved from combos 1 and 3
        ' come back in combos 1 and 2.
        For i As Integer = 0 To seekModel.Jyun.Count - 1
            JyunList(i).SelectedCode = seekModel.Jyun(i)
        Next


        ' Only "0" leaves the box unchecked; any other value, including an empty one, checks it.
        If seekModel.DelFlg = "0" Then
            chkDelFlg.Checked = False
        Else
            chkDelFlg.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' データ登録処理
    ''' </summary>
    Private Function RegisterData() As Boolean
        ' The model is replaced only after validation passes, so a failed OK keeps the caller's
        ' previous conditions.
        If Not chkInputData() Then
            Return False
        Else
            Me.EditSeekModel = getFormValue()
            Return True
        End If
    End Function
    Private Function chkInputData() As Boolean
        '取引日付の範囲逆転チェック
        If Val(Me.txtTrDtS.Value) > 0 AndAlso Val(Me.txtTrDtE.Value) > 0 Then
            If Me.txtTrDtS.Value2 > Me.txtTrDtE.Value2 Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "取引日付の範囲が逆転しています。正しい範囲で入力してください。", "入力チェック")
                Me.txtTrDtS.Focus()
                Return False
            End If
        End If

        '金額の範囲逆転チェック
        If txtKinS.Text <> "" AndAlso Me.txtKinE.Text <> "" Then
            If Val(txtKinS.Value) > Val(Me.txtKinE.Value) Then
                UICommon.MsgUtility.ShowWarningMessage(Me, "金額の範囲が逆転しています。正しい範囲で入力してください。", "入力チェック")
                Me.txtKinS.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Private Function getFormValue() As D01DENSHIDA.B0100SeekModel
        Dim seekModel As New D01DENSHIDA.B0100SeekModel
        ' Val reads leading digits and stops at the first other character: "12a" gives 12, and an
        ' empty box gives 0, which setFormValue treats as unset.
        seekModel.Seq = Val(txtSeq.Text & "")

        seekModel.Kbn = getChkKbnData()
        seekModel.AllChk = chkAll.Checked
        seekModel.Kind = getChkKindData()
        If Val(Me.txtTrDtS.Value) > 0 Then
            ' The date is stored as a yyyyMMdd number, the form setFormValue expects; an unset
            ' date keeps the model's default.
            seekModel.TrDtS = Val(Me.txtTrDtS.Value2.ToString("yyyyMMdd"))
        End If
        If Val(Me.txtTrDtE.Value) > 0 Then
            seekModel.TrDtE = Val(Me.txtTrDtE.Value2.ToString("yyyyMMdd"))
        End If
        seekModel.Tr = Trim(Me.cmbTr.SelectedValue & "")

        seekModel.KinS = Val(txtKinS.Value & "")
        seekModel.KinSText = Trim(txtKinS.Text & "")

        seekModel.KinE = Val(txtKinE.Value & "")
        seekModel.KinEText = Trim(txtKinE.Text & "")

        seekModel.KeyWord = Trim(Me.txtKeyword.Text & "")
        seekModel.KeyWord_Rireki = Trim(Me.txtKeyWordRireki.Text & "")

        Dim JyunList As UICommon.GcComboBoxEx() = {cmbJyun1, cmbJyun2, cmbJyun3, cmbJyun4}
        ' Blank combos are skipped and repeated codes are kept once in combo order. For example,
        ' (D01TRDT, blank, D01KIN, D01TRDT) gives [D01TRDT, D01KIN].
        For i As Integer = 0 To JyunList.Length - 1
            Dim jyunTemp As String = Trim(JyunList(i).SelectedCode & "")
            If jyunTemp <> "" Then
                If Not (seekModel.Jyun.Contains(jyunTemp)) Then
                    seekModel.Jyun.Add(jyunTemp)
                End If
            End If
        Next

        ' Stored as "1" or "0", the two values setFormValue reads back.
        If Me.chkDelFlg.Checked Then
            seekModel.DelFlg = "1"
        Else
            seekModel.DelFlg = "0"
        End If
        Return seekModel
    End Function

    Private Function getChkKindData() As List(Of String)
        Dim kindList As New List(Of String)
        ' Collects the labels of checked boxes in box order. A box hidden by changedChkKind's
        ' "all" setting is still checked, so its empty label can appear in the list.
        If chkKind1.Checked Then
            kindList.Add(chkKind1.Text)
        End If
        If chkKind2.Checked Then
            kindList.Add(chkKind2.Text)
        End If
        If chkKind3.Checked Then
            kindList.Add(chkKind3.Text)
        End If
        If chkKind4.Checked Then
            kindList.Add(chkKind4.Text)
        End If
        If chkKind5.Checked Then
            kindList.Add(chkKind5.Text)
        End If
        If chkKind6.Checked Then
            kindList.Add(chkKind6.Text)
        End If
        If chkKind7.Checked Then
            kindList.Add(chkKind7.Text)
        End If
        If chkKind8.Checked Then
            kindList.Add(chkKind8.Text)
        End If
        If chkKind9.Checked Then
            kindList.Add(chkKind9.Text)
        End If
        If chkKind10.Checked Then
            kindList.Add(chkKind10.Text)
        End If

        Return kindList
    End Function
    Private Sub chkKind(ByVal chkList As List(Of String))
        ' Only ticks boxes whose label equals a stored kind and never unticks any. Kinds that
        ' match no label are ignored.
        For Each kind As String In chkList
            If Me.chkKind1.Text = kind Then
                Me.chkKind1.Checked = True
            End If
            If Me.chkKind2.Text = kind Then
                Me.chkKind2.Checked = True
            End If
            If Me.chkKind2.Text = kind Then
                chkKind2.Checked = True
            End If
            If Me.chkKind3.Text = kind Then
                chkKind3.Checked = True
            End If
            If Me.chkKind4.Text = kind Then
                chkKind4.Checked = True
            End If
            If Me.chkKind5.Text = kind Then
                chkKind5.Checked = True
            End If
            If Me.chkKind6.Text = kind Then
                chkKind6.Checked = True
            End If
            If Me.chkKind7.Text = kind Then
                chkKind7.Checked = True
            End If
            If Me.chkKind8.Text = kind Then
                chkKind8.Checked = True
            End If
            If Me.chkKind9.Text = kind Then
                chkKind9.Checked = True
            End If
            If Me.chkKind10.Text = kind Then
                chkKind10.Checked = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' すべてのチェックを連動
    ''' </summary>
    Private Sub changedChkKind()
        Dim kindChk As Boolean
        ' chkAll's state is copied to all ten boxes, visible or not.
        If Me.chkAll.Checked Then
            kindChk = True
        Else
            kindChk = False
        End If

        Me.chkKind1.Checked = kindChk
        Me.chkKind2.Checked = kindChk
        Me.chkKind3.Checked = kindChk
        Me.chkKind4.Checked = kindChk
        Me.chkKind5.Checked = kindChk
        Me.chkKind6.Checked = kindChk
        Me.chkKind7.Checked = kindChk
        Me.chkKind8.Checked = kindChk
        Me.chkKind9.Checked = kindChk
        Me.chkKind10.Checked = kindChk

    End Sub

    Private Function getChkKbnData() As List(Of String)
        Dim kbnList As New List(Of String)
        ' Seller and buyer are stored as these fixed strings, and chkKbn matches against the same
        ' literals.
        If chkUri.Checked Then
            kbnList.Add("売手")
        End If
        If chkKai.Checked Then
            kbnList.Add("買手")
        End If
        Return kbnList
    End Function
    Private Sub chkKbn(ByVal chkList As List(Of String))
        ' Strings other than the two literals are ignored, and boxes are only ever checked here,
        ' never cleared.
        For Each kbn As String In chkList
            Select Case kbn
                Case "売手"
                    chkUri.Checked = True
                Case "買手"
                    chkKai.Checked = True
            End Select
        Next
    End Sub
#End Region


End Class
