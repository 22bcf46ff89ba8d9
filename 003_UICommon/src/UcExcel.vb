''' <summary>
''' Excel出力ボタン
''' </summary>
Public Class UcExcel
    Inherits UserControl

    Private WithEvents btnExcel As New Button

    Public Sub New()
        btnExcel.Dock = DockStyle.Fill
        btnExcel.Text = "X"
        btnExcel.Font = New Font(Me.Font, FontStyle.Bold)
        btnExcel.ForeColor = Color.White
        btnExcel.BackColor = Color.SeaGreen
        Me.Controls.Add(btnExcel)
        Me.Size = New Size(28, 26)
    End Sub

    ''' <summary>デザイナで設定される（出力は SaveListToExcel の引数による）</summary>
    Public Property HiddenExport As Boolean

    'ボタンのクリックをこのコントロールのClickとして通知する
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' OnClick raises this UserControl's own Click. A form therefore handles UcExcel.Click and
        ' never needs to reach the inner button.
        Me.OnClick(e)
    End Sub

    ''' <summary>
    ''' 一覧（列見出しとセルの値）をExcelファイルに保存する
    ''' </summary>
    ''' <param name="hiddenExport">True なら非表示の列も出力する</param>
    ''' <returns>保存した場合 True</returns>
    Public Function SaveListToExcel(owner As Form, sheet As FarPoint.Win.Spread.SheetView, hiddenExport As Boolean) As Boolean
        Using dlg As New SaveFileDialog
            dlg.Filter = "Excel ブック (*.xlsx)|*.xlsx"
            dlg.FileName = owner.Text & ".xlsx"
            ' Canceling the dialog returns False and writes nothing. The suggested file name is
            ' the owner form's title plus ".xlsx".
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return False

            Dim cols As New List(Of Integer)
            For c As Integer = 0 To sheet.ColumnCount - 1
                ' A column is exported when hiddenExport is True, or when it is both visible and
                ' wider than 0. A visible column of width 0 counts as hidden.
                If hiddenExport OrElse (sheet.Columns(c).Visible AndAlso sheet.Columns(c).Width > 0) Then cols.Add(c)
            Next

            Dim rows As New List(Of Dictionary(Of String, Object))
            ' Starting at -1 makes the first dictionary the header row. The keys are column
            ' indexes as text; for example, with columns 1 and 2 hidden the keys are "0", "3", and
            ' so on.
            For r As Integer = -1 To sheet.RowCount - 1
                Dim row As New Dictionary(Of String, Object)
                For Each c As Integer In cols
                    row(c.ToString) = If(r < 0, HeaderText(sheet, c), sheet.Cells(r, c).Value)
                Next
                rows.Add(row)
            Next

            ' The third argument, printHeader, is False, so MiniExcel writes no row of dictionary
            ' keys and the -1 row serves as the header. overwriteFile replaces any existing file.
            MiniExcelLibs.MiniExcel.SaveAs(dlg.FileName, rows, False, overwriteFile:=True)
        End Using
        Return True
    End Function

    ''' <summary>列見出し：画面と同じく、下の見出し行から空白でない最初の値（2段見出しの結合セルも）</summary>
    Private Shared Function HeaderText(sheet As FarPoint.Win.Spread.SheetView, c As Integer) As String
        ' For example, if the bottom header row is blank and the top row holds "合計", the result is
        ' "合計". If every header row is blank, the result is "".
        For hr As Integer = sheet.ColumnHeader.RowCount - 1 To 0 Step -1
            Dim v As String = Trim(sheet.ColumnHeader.Cells(hr, c).Value & "")
            If v <> "" Then Return v
        Next
        Return ""
    End Function

End Class
