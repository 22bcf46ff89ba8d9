' Drives a help and about window with a tree of topics, a version-history grid, company
' information, web links and buttons that open the manual and a user screen. Load empties the grid
' and fills the company label; Shown then fills the grid from VNAIYO, puts the link texts in place
' and selects the first tree node. Selecting that node raises AfterSelect, which picks the panel
' to show. Each link handler opens whatever text its label holds, so links work only once Shown
' has set that text.
Imports UICommon
Public Class FrmC9900

#Region "メンバ変数"

    ''' <summary>
    ''' Relative path that btnManual_Click appends to the application directory, so it must start
    ''' with a backslash.
    ''' </summary>
    Dim _manualfile As String = "\manual\" + "電子取引データ管理システム_操作説明書.pdf"
    ''' <summary>
    ''' Number of grid rows Shown creates and fills from VNAIYO. It must not exceed VNAIYO's first
    ''' dimension (10 rows), or the fill loop indexes past the array and the Catch in Shown reports
    ''' the error.
    ''' </summary>
    Dim VCount As Integer = 10

    ''' <summary>
    ''' One row per grid line: version, update date, change text. Rows with blank version and date
    ''' continue the entry above, and their indented text reads as sub-items of it.
    ''' </summary>
    Dim VNAIYO(,) As String = {{"1.0.0", "2021/11/22", "電子取引データ管理システム リリース"}, _
                               {"1.0.1", "2021/12/01", "区分（買手／売手）を追加"}, _
                               {"1.0.2", "2022/07/14", "ユーザーIDの桁数を「20」→「100」に変更"}, _
                               {"1.0.3", "2022/10/11", "機能改善"}, _
                               {"", "", "    GUI改善"}, _
                               {"", "", "　　検索機能改善"}, _
                               {"", "", "機能追加"}, _
                               {"", "", "    マルチユーザー対応"}, _
                               {"", "2023/12/26", "機能改善"}, _
                               {"", "", "    GUI改善"}}
    'システムの補足情報
    Dim comInfo As String = ("所在地：　〒000-0000　東京都見本区見本町1丁目1-1　見本ビル1F " + ControlChars.CrLf + ControlChars.CrLf + "電話番号：　000-000-0000" & ControlChars.CrLf & _
    "ＦＡＸ　：　000-000-0001 " + ControlChars.CrLf + ControlChars.CrLf & _
    "設立：　2004年1月(平成16年) " + ControlChars.CrLf + ControlChars.CrLf & _
    "資本金：　500万円 " + ControlChars.CrLf + ControlChars.CrLf & _
    "役員　代表取締役：　山田　太郎" + ControlChars.CrLf & _
    "　　　取締役　　：　鈴木　一郎 " + ControlChars.CrLf + ControlChars.CrLf & _
    "業務内容：" + ControlChars.CrLf & _
    "  ソフトウェアの設計・開発・販売・コンピュータハードウェアの販売、保守" + ControlChars.CrLf & _
    "  コンピュータのデータ入力請負" + ControlChars.CrLf & _
    "  コンピュータ並びに関連機器の導入指導" + ControlChars.CrLf & _
    "  コンピュータに関する講演会、研修会の開催" + ControlChars.CrLf & _
    "  コンピュータの関連機器、付属品の販売" + ControlChars.CrLf & _
    "  通信機器の販売、施工、保守" + ControlChars.CrLf & _
    "  インターネットを利用した各種情報サービス業" + ControlChars.CrLf & _
    "  労働者派遣事業に関する業務" + ControlChars.CrLf)

    ''' <summary>
    ''' The three link texts below are copied into the link labels in Shown and opened by the
    ''' matching LinkClicked handlers.
    ''' </summary>
    Dim _comUrl As String = "https://www.sample-soft.example/"
    Dim _comDenshiTorihikiMngUrl As String = "https://www.sample-soft.example/inquiry.html?k=13"
    Dim _comQUrl As String = "https://www.sample-soft.example/inquiry.html?k=5"
    ''' <summary>
    ''' Shown in lblMensekiInfo by Shown; the embedded CrLf splits it over two lines.
    ''' </summary>
    Dim _comMensekiInfo As String = "本ソフトウエアを用いたことによる如何なる事象に対して、本ソフトウエアの著作権者・配布者は" _
    & ControlChars.CrLf & "一切の責任を負いません。"

#End Region

#Region "列挙体"
    'col定義********************************************

    '========================
    'spdVer
    '========================
    Private Enum colIndex_spdVer As Integer
        ''' <summary>
        ''' These values must match the column order in spdVer_Sheet1 (Ver, 更新日, 修正内容).
        ''' </summary>
        VER = 0
        UPDDT = 1
        UPDNAIYO = 2
    End Enum
#End Region

#Region "リンクラベルクリックイベント"
    ''' <summary>
    ''' Marks the link visited and passes the label's current text to Process.Start, which opens it
    ''' with the shell's default handler. If the text is empty or cannot be started, the exception
    ''' is caught and shown with the method name in the caption.
    ''' </summary>
    Private Sub lnkCompany_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCompany.LinkClicked
        Try
            lnkCompany.LinkVisited = True
            Dim url As String = lnkCompany.Text
            System.Diagnostics.Process.Start(url)

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as lnkCompany_LinkClicked, but for the lnkCompanyDenshiTorihikiMng label.
    ''' </summary>
    Private Sub lnkCompanyDenshiChoboMng_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCompanyDenshiTorihikiMng.LinkClicked
        Try
            lnkCompanyDenshiTorihikiMng.LinkVisited = True
            Dim url As String = lnkCompanyDenshiTorihikiMng.Text
            System.Diagnostics.Process.Start(url)

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as lnkCompany_LinkClicked, but for the question link label.
    ''' </summary>
    Private Sub lnkCompanyQ_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCompanyQ.LinkClicked
        Try
            lnkCompanyQ.LinkVisited = True
            Dim url As String = lnkCompanyQ.Text
            System.Diagnostics.Process.Start(url)

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "TreeView選択変更イベント"
    ''' <summary>
    ''' Hides all five panels first, so that at most one stays visible after any selection.
    ''' </summary>
    Private Sub TrvHelp_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrvHelp.AfterSelect
        Try
            pnlNode1.Visible = False
            pnlNode2.Visible = False
            pnlNode3.Visible = False
            pnlNode4.Visible = False
            pnlNode5.Visible = False

            ' Exact node names show their panel and return at once; only names that match none of
            ' them fall through to the "Node2_" check below.
            Select Case e.Node.Name
                Case "Node1"
                    pnlNode1.Dock = DockStyle.Fill
                    pnlNode1.Visible = True
                    Exit Sub
                Case "Node2"
                    pnlNode2.Dock = DockStyle.Fill
                    pnlNode2.Visible = True
                    Exit Sub
                Case "Node3"
                    pnlNode3.Dock = DockStyle.Fill
                    pnlNode3.Visible = True
                    Exit Sub
                Case "Node4"
                    pnlNode4.Dock = DockStyle.Fill
                    pnlNode4.Visible = True
                    Exit Sub
                Case "Node5"
                    pnlNode5.Dock = DockStyle.Fill
                    pnlNode5.Visible = True
                    Exit Sub
            End Select

            ' Child nodes named "Node2_<version>" show the version panel and highlight the
            ' matching grid row.
            If InStr(e.Node.Name, "Node2_") > 0 Then
                pnlNode2.Dock = DockStyle.Fill
                pnlNode2.Visible = True
                ' For a name beginning "Node2_", InStr returns 1, so the start passed is 7, the
                ' first position after the underscore; the rest of the name is used as the version
                ' key.
                Dim selectKey As String = Common.Utility.MidB(e.Node.Name, InStr(e.Node.Name, "Node2") + 6, Common.Utility.LenB(e.Node.Name))

                ' Every row is visited: the row whose version cell equals the key is coloured and
                ' scrolled into view, and every other row loses its highlight, so an earlier
                ' selection is cleared.
                For idx As Integer = 0 To spdVer_Sheet1.RowCount - 1
                    If spdVer_Sheet1.Cells(idx, colIndex_spdVer.VER).Value = selectKey Then
                        spdVer_Sheet1.Cells(idx, colIndex_spdVer.VER, idx, colIndex_spdVer.UPDNAIYO).BackColor = Color.Aqua
                        spdVer_Sheet1.SetActiveCell(idx, colIndex_spdVer.VER)
                        spdVer.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                        spdVer.Focus()
                    Else
                        spdVer_Sheet1.Cells(idx, colIndex_spdVer.VER, idx, colIndex_spdVer.UPDNAIYO).ResetBackColor()
                    End If
                Next
            End If
        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "画面ロード"
    ''' <summary>
    ''' Runs before Shown. The grid starts with no rows and lnkCompany with no text; both are filled
    ''' in Shown.
    ''' </summary>
    Private Sub FrmC9900_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            spdVer_Sheet1.RowCount = 0
            lblCompany.AutoSize = True
            lblCompany.Text = comInfo
            lnkCompany.Text = ""

            ' Shows and repaints the form so the company label is drawn before Shown does the grid
            ' work.
            Me.Show()
            Me.Refresh()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)

        End Try
    End Sub

#End Region

#Region "画面表示後"
    Private Sub FrmC9900_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try

            ' Appends the edition suffix to the title once per Shown, chosen by
            ' GlobalInfo.MultiUserFlg.
            If GlobalInfo.MultiUserFlg Then
                Me.Text = Me.Text & "（マルチユーザー版）"
            Else
                Me.Text = Me.Text & "（スタンドアロン版）"
            End If

            ' The grid row count must be set before the loop below, because the loop bound is read
            ' from it.
            spdVer_Sheet1.RowCount = Me.VCount

            ' Layout is suspended while cells and heights change and resumed with a forced layout
            ' afterwards.
            spdVer.SuspendLayout()
            'バージョン修正履歴用に設定
            Dim naiyoCellType As New FarPoint.Win.Spread.CellType.TextCellType
            naiyoCellType.WordWrap = True
            naiyoCellType.Multiline = True
            spdVer_Sheet1.Columns(colIndex_spdVer.UPDNAIYO).CellType = naiyoCellType

            For idx As Integer = 0 To spdVer_Sheet1.RowCount - 1
                spdVer_Sheet1.Cells(idx, colIndex_spdVer.VER).Value = Me.VNAIYO(idx, 0)
                spdVer_Sheet1.Cells(idx, colIndex_spdVer.UPDDT).Value = Me.VNAIYO(idx, 1)
                spdVer_Sheet1.Cells(idx, colIndex_spdVer.UPDNAIYO).Value = Me.VNAIYO(idx, 2)
                ' Row height follows the number of CrLf-separated lines in the change text.
                spdVer_Sheet1.Cells(idx, colIndex_spdVer.UPDNAIYO).Row.Height = getRowHeight(Me.VNAIYO(idx, 2))
            Next

            spdVer.ResumeLayout(True)

            lblCompany.Refresh()

            '会社情報等の設定
            lnkCompany.Text = _comUrl
            lnkCompanyDenshiTorihikiMng.Text = _comDenshiTorihikiMngUrl
            lnkCompanyQ.Text = _comQUrl
            lblMensekiInfo.Text = _comMensekiInfo
            ' Selecting the first node raises AfterSelect, so the first topic's panel is shown
            ' without a click.
            TrvHelp.SelectedNode = TrvHelp.Nodes(0)

            Me.Activate()

        Catch ex As Exception
            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)

        End Try
    End Sub
#End Region

#Region "操作マニュアルボタン"
    ''' <summary>
    ''' UseShellExecute opens the PDF in the viewer registered for that file type. Dispose in
    ''' Finally frees only this Process object and does not close the viewer.
    ''' </summary>
    Private Sub btnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        Dim process As New System.Diagnostics.Process()
        ' DirectoryPath has no trailing backslash, and _manualfile supplies it.
        Dim filePath As String = My.Application.Info.DirectoryPath & _manualfile

        Try
            process.StartInfo.UseShellExecute = True
            process.StartInfo.FileName = filePath
            process.StartInfo.CreateNoWindow = True
            process.Start()
        Catch ex As Exception

            UICommon.MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" + vbCrLf + ex.ToString, Me.Text + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Finally
            process.Dispose()
        End Try

    End Sub
#End Region

#Region "「ユーザー登録」ボタン押下イベント"
    ''' <summary>
    ''' 「ユーザー登録」ボタン押下
    ''' </summary>
    Private Sub btnUserEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserEntry.Click

        'ユーザー登録画面
        Using frm As New FrmA0100
            ' Opens the user screen modally in add mode; Using disposes the form once the dialog
            ' closes.
            frm.gameMode = Enums.EditMode.addData
            frm.ShowDialog(Me)

        End Using
    End Sub
#End Region

#Region "「ユーザー変更」ボタン押下イベント"
    ''' <summary>
    ''' 「ユーザー変更」ボタン押下
    ''' </summary>
    Private Sub btnUserUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserUpdate.Click

        'ユーザー登録画面
        Using frm As New FrmA0100
            ' Same screen as btnUserEntry_Click, opened in edit mode.
            frm.gameMode = Enums.EditMode.editData
            frm.ShowDialog(Me)

        End Using
    End Sub
#End Region

#Region "改行シーケンス数から、必要な行数を割り出す"

    ''' <summary>
    ''' Returns 18 multiplied by the number of lines, where lines are one more than the count of
    ''' CrLf pairs. Example: "a" &amp; CrLf &amp; "b" finds one CrLf at position 2, so lineCount is
    ''' 2 and the result is 36. Text with no CrLf, or Nothing (for which InStr returns 0), gives 18.
    ''' </summary>
    Private Function getRowHeight(ByVal data As String) As Integer
        Try
            Dim startPos As Integer = 1
            Dim curPos As Integer = 1
            Dim lineCount As Integer = 1
            Dim rowHeight As Integer = 18

            While (curPos > 0)
                curPos = InStr(startPos, data, ControlChars.CrLf)
                If curPos > 0 Then
                    lineCount = lineCount + 1
                    ' Resumes the search one character past the CR. The LF there cannot start
                    ' another CrLf, so each pair is counted once.
                    startPos = curPos + 1
                End If
            End While
            Return rowHeight * lineCount
        Catch ex As Exception
            ' Rethrows without handling, so the Catch in Shown reports any failure.
            Throw

        End Try

    End Function

#End Region
End Class
