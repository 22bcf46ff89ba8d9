' Shows the connected screens and the window settings saved in an XML file in the application
' folder, and deletes the ticked settings from that file. The Shown handler runs FormInitialize,
' showTerminalListData and showListData in that order. showTerminalListData adds every screen's
' height and width into two fields, and showListData uses those totals as the upper bounds for
' each saved top and left position, marking any position outside them red on yellow. Deleting
' reloads and rewrites the file once for each ticked row, then rebuilds the list from the file.
Imports FarPoint.Win.Spread.Model
Imports System.IO
Imports System.Xml

Public Class FrmFormSettings

    ''' <summary>
    ''' Each member is a column index in the saved-settings sheet, so chk through pos map to columns
    ''' 0 to 4.
    ''' </summary>
    Public Enum listCol
        chk
        id
        nm
        size
        pos
    End Enum

    ''' <summary>
    ''' Column indexes in the screen sheet: device name is column 0 and the "W x H" size text is
    ''' column 1.
    ''' </summary>
    Public Enum listTerminalCol
        dev
        size
    End Enum

    ''' <summary>
    ''' Sums of the bounds of all screens, added up by showTerminalListData. With two 1920x1080
    ''' screens these become 2160 and 3840, and showListData uses them as the highest allowed top
    ''' and left.
    ''' </summary>
    Dim _TerminalHeight As Integer
    Dim _TerminalWidth As Integer

    ''' <summary>
    ''' Both reading and deleting resolve this name against the application directory, so each works
    ''' on the same file.
    ''' </summary>
    Const FormSettingsFileName As String = "FormSettings.xml"

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            ' Showing and repainting here lets the empty form appear before the Shown handler
            ' starts loading the lists.
            Me.Show()
            Me.Refresh()
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' フォーム表示時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim ProgressDialog As ProgressDialog = New ProgressDialog

        Try

            ' The order is needed: the sheets are cleared first, and the screen totals must be
            ' summed before showListData compares saved positions against them.
            FormInitialize()
            showTerminalListData()
            showListData()

            Me.Focus()
            Me.Activate()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' Any error from closing is swallowed so it cannot replace the message shown for the
            ' real failure.
            Try : ProgressDialog.Close() : Catch ex As Exception : End Try
        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 削除ボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDel.Click
        Try
            '削除確認メッセージ
            Dim ans As DialogResult = MsgUtility.ShowConfirmMessage(Me, "選択した画面情報を削除します。" & vbCrLf & "よろしいですか？", "削除確認")
            ' Any answer other than OK leaves the file untouched.
            If ans <> DialogResult.OK Then Exit Sub

            Dim fileName As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, FormSettingsFileName)
            ' One document object is reused: every Load inside the loop replaces its whole content
            ' with the current file.
            Dim xmlDoc As XmlDocument = New XmlDocument

            ' For each ticked row the file is loaded again, the matching entries are removed and
            ' the file is saved. Each save therefore builds on the previous one. The sheet is not
            ' rebuilt until the loop ends, so the row indexes stay valid.
            For r As Integer = 1 To mrsList_Sheet1.RowCount
                With mrsList_Sheet1
                    '削除チェックがONの行を探す
                    If Trim(.Cells(r - 1, CInt(listCol.chk)).Value & "") = "True" Then
                        Dim settingsElement As XmlElement
                        Using sr As New StreamReader(fileName)
                            xmlDoc.Load(sr)
                        End Using
                        '設定情報ノード取得
                        settingsElement = xmlDoc.DocumentElement

                        '画面情報削除
                        removeFormNode(Trim(.Cells(r - 1, CInt(listCol.id)).Value & ""), settingsElement)

                        'ファイル保存
                        xmlDoc.Save(fileName)

                    End If
                End With
            Next
            showListData()

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' すべてチェック操作時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim row As Integer
            Dim checked As Boolean
            ' The header box's state is copied to every row's delete check, ticking or clearing
            ' them all at once.
            If chkAll.Checked = True Then
                checked = True
            Else
                checked = False
            End If
            For row = 1 To mrsList_Sheet1.RowCount
                With mrsList_Sheet1
                    '一覧の削除チェックをON/OFFにする
                    .Cells(row - 1, CInt(listCol.chk)).Value = checked
                End With
            Next

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 端末情報一覧クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrsTerminalList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles mrsTerminalList.CellClick
        Try

            ' Cancelling a click on the column header stops the grid from handling that click in
            ' its default way.
            If e.ColumnHeader Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' 端末情報一覧ダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrsTerminalList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles mrsTerminalList.CellDoubleClick
        Try

            If e.ColumnHeader Then
                e.Cancel = True
                Exit Sub
            End If


        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ''' <summary>
    ''' 画面情報一覧クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrsList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles mrsList.CellClick
        Try

            ' Same header guard as the screen sheet, applied to the saved-settings sheet.
            If e.ColumnHeader Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' 画面情報一覧ダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrsList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles mrsList.CellDoubleClick
        Try

            If e.ColumnHeader Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "予期せぬエラーが発生しました" & vbCrLf & ex.ToString(), Me.Text & " " & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 画面初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormInitialize()

        ItemClear(Me.Controls)

        ' Rows are removed before the sheet setup so the setup starts from an empty sheet.
        mrsTerminalList_Sheet1.RowCount = 0
        SpdUtility.CellSheetInit(mrsTerminalList, True, True, False)
        ' Row style 0 gets the odd colour and style 1 gets the even colour, which alternates the
        ' row backgrounds.
        mrsTerminalList_Sheet1.AlternatingRows(0).BackColor = SpdUtility.SpdOddColor
        mrsTerminalList_Sheet1.AlternatingRows(1).BackColor = SpdUtility.SpdEvenColor

        '一覧シートの初期化
        mrsList_Sheet1.RowCount = 0
        SpdUtility.CellSheetInit(mrsList, True, True, False)
        mrsList_Sheet1.AlternatingRows(0).BackColor = SpdUtility.SpdOddColor
        mrsList_Sheet1.AlternatingRows(1).BackColor = SpdUtility.SpdEvenColor

    End Sub

    ''' <summary>
    ''' Fills one row per screen and adds each screen's bounds into the two total fields that
    ''' showListData later uses.
    ''' </summary>
    Private Sub showTerminalListData()
        Dim ProgressDialog As ProgressDialog = New ProgressDialog

        Try
            ' データを表示する
            With mrsTerminalList_Sheet1
                mrsTerminalList.SuspendLayout()
                .RowCount = 0

                'プログレス表示
                ProgressDialog.Minimum = 0
                ' The dialog is shown with an empty range first, because the real range is set
                ' only after it is on screen.
                ProgressDialog.Maximum = 0
                ProgressDialog.Value = 0
                ProgressDialog.Message = "処理中です..."

                ProgressDialog.Show(Me)
                ProgressDialog.Minimum = 0
                ' The range is the screen count plus 2 while Value stops at the count. With 2
                ' screens, Maximum is 4 and the bar ends at 2.
                ProgressDialog.Maximum = Screen.AllScreens.Count + 2
                ProgressDialog.Value = 0
                ProgressDialog.Message = "表示中です..."

                With mrsTerminalList_Sheet1
                    mrsTerminalList.SuspendLayout()
                    .RowCount = 0
                    ' Rows are created up front so that each cell can be written by the running
                    ' index i.
                    .RowCount = Screen.AllScreens.Count

                    Dim i As Integer = 0
                    For Each scr As Screen In Screen.AllScreens
                        .Cells(i, listTerminalCol.dev).Value = scr.DeviceName
                        .Cells(i, listTerminalCol.size).Value = scr.Bounds.Width & " x " & scr.Bounds.Height
                        ' Heights and widths are summed across all screens, whatever their
                        ' arrangement. A screen of 1920x1080 adds 1080 and 1920.
                        _TerminalHeight += scr.Bounds.Height
                        _TerminalWidth += scr.Bounds.Width
                        i += 1
                        ProgressDialog.Value = i ' プログレス更新
                    Next

                    ' Sorting by device name ascending happens after filling, so the final row
                    ' order can differ from the enumeration order.
                    mrsTerminalList_Sheet1.SortRows(listTerminalCol.dev, True, False)
                    SpdUtility.SetAndShowActiveCell(mrsTerminalList, 0, 0)
                    mrsTerminalList.ResumeLayout(True)
                End With
            End With

        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "画面表示時にエラーが発生しました" & ex.ToString, Me.Text + " showListData")
        Finally
            Try
                ' Repeated here so the layout is resumed even when an exception skips the call
                ' inside the Try block.
                mrsTerminalList.ResumeLayout(True)
                ProgressDialog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' 一覧の再描画処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showListData()
        ' Rebuilds the saved-settings sheet from the file: one row per form element, then sorted
        ' by id.
        Dim ProgressDialog As ProgressDialog = New ProgressDialog
        Dim dispRowCount As Integer = 0

        Try

            With mrsList_Sheet1
                mrsList.SuspendLayout()
                .RowCount = 0
            End With

            'プログレス表示
            ProgressDialog.Minimum = 0
            ProgressDialog.Maximum = 0
            ProgressDialog.Value = 0
            ProgressDialog.Message = "処理中です..."

            ProgressDialog.Show(Me)

            '　設定ファイル読込
            Dim nodes As XmlNodeList = getFormNodeList()
            ' When the file does not exist the sheet stays empty. The Finally block still runs, so
            ' the dialog is closed and the layout resumed.
            If nodes Is Nothing Then Exit Sub

            ProgressDialog.Minimum = 0
            ProgressDialog.Maximum = nodes.Count + 2
            ProgressDialog.Value = 0
            ProgressDialog.Message = "表示中です..."

            With mrsList_Sheet1
                mrsList.SuspendLayout()
                .RowCount = 0
                ' The row count comes from the node count, so each form element gets exactly one
                ' row at index dispRowCount.
                .RowCount = nodes.Count

                dispRowCount = 0
                For Each node As Object In nodes
                    ' The check starts as "", so no row matches "True" in btnDel_Click until the
                    ' user ticks it.
                    .Cells(dispRowCount, listCol.chk).Value = ""
                    .Cells(dispRowCount, listCol.id).Value = getXmlAttrValue(node, "name")
                    ' A missing attribute reads as "", so a form with neither width nor height
                    ' shows ", ".
                    .Cells(dispRowCount, listCol.size).Value = getXmlAttrValue(node, "width") & ", " & getXmlAttrValue(node, "height")
                    .Cells(dispRowCount, listCol.pos).Value = getXmlAttrValue(node, "left") & ", " & getXmlAttrValue(node, "top")

                    ' Val reads the leading number and gives 0 for empty or non-numeric text, so a
                    ' missing top or left passes. With totals 2160 and 3840, top=1200 and left=100
                    ' pass, but left=-8 or top=2500 marks the cell red on yellow.
                    If (CInt(Val(getXmlAttrValue(node, "top") & "")) >= 0 AndAlso
                        CInt(Val(getXmlAttrValue(node, "left") & "")) >= 0 AndAlso
                        CInt(Val(getXmlAttrValue(node, "top") & "")) <= _TerminalHeight AndAlso
                        CInt(Val(getXmlAttrValue(node, "left") & "")) <= _TerminalWidth) = False Then
                        .Cells(dispRowCount, listCol.pos).ForeColor = Color.Red
                        .Cells(dispRowCount, listCol.pos).BackColor = Color.Yellow
                    End If

                    dispRowCount += 1
                    ProgressDialog.Value = dispRowCount ' プログレス更新
                Next

                ' Rows are sorted by id after filling, so a row's final position does not follow
                ' the file order.
                mrsList_Sheet1.SortRows(listCol.id, True, False)
                SpdUtility.SetAndShowActiveCell(mrsList, 0, 0)
                mrsList.ResumeLayout(True)
                mrsList.Focus()


            End With
        Catch ex As Exception
            MsgUtility.ShowErrMessage(Me, "画面表示時にエラーが発生しました" & ex.ToString, Me.Text + " showListData")
        Finally
            Try
                mrsList.ResumeLayout(True)
                ProgressDialog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' 指定した名前のformノードを削除する
    ''' </summary>
    ''' <param name="formName"></param>
    ''' <param name="settingsElement"></param>
    ''' <remarks></remarks>
    Private Sub removeFormNode(ByVal formName As String, ByVal settingsElement As XmlElement)
        ' Removes every direct child form element of settingsElement whose name matches, so
        ' duplicate entries go together. The XML of each one is written to the console before it
        ' is removed.
        Dim nodes As XmlNodeList = getFormNodeList(formName, settingsElement)

        For i As Integer = 0 To nodes.Count - 1
            Console.WriteLine(nodes(i).OuterXml)
            '指定したノードを削除
            settingsElement.RemoveChild(nodes(i))
        Next
    End Sub

    ''' <summary>
    ''' formNodeのlistを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFormNodeList() As XmlNodeList
        ' Reads the whole file. GetElementsByTagName finds form elements at any depth, while the
        ' two-argument overload looks only at direct children of the element it is given.
        Dim fileName As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, FormSettingsFileName)
        Dim xmlDoc As XmlDocument = New XmlDocument

        ' A missing file is reported as Nothing rather than as an empty list. showListData checks
        ' for this.
        If Not System.IO.File.Exists(fileName) Then
            Return Nothing
        End If

        '　設定ファイル読込
        Using sr As New StreamReader(fileName)
            xmlDoc.Load(sr)
        End Using

        Return xmlDoc.GetElementsByTagName("form")

    End Function


    ''' <summary>
    ''' 指定した名前のformノードを返す
    ''' </summary>
    ''' <param name="formName"></param>
    ''' <param name="settingsElement"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFormNodeList(ByVal formName As String, ByVal settingsElement As XmlElement) As XmlNodeList
        ' Matches form elements directly under settingsElement whose name attribute equals
        ' formName exactly, with case counted.
        Return settingsElement.SelectNodes("form[@name='" & formName & "']")
    End Function


    ''' <summary>
    ''' A missing attribute gives "" instead of Nothing, and the value is trimmed, so callers can
    ''' concatenate and compare without null checks.
    ''' </summary>
    Private Function getXmlAttrValue(node As XmlNode, attrName As String) As String
        Dim attr As XmlAttribute = node.Attributes(attrName)
        If attr Is Nothing Then
            Return ""
        End If

        Return Trim(attr.Value & "")
    End Function


End Class
