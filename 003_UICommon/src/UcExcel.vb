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
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return False

            Dim cols As New List(Of Integer)
            For c As Integer = 0 To sheet.ColumnCount - 1
                If hiddenExport OrElse (sheet.Columns(c).Visible AndAlso sheet.Columns(c).Width > 0) Then cols.Add(c)
            Next

            Dim rows As New List(Of Dictionary(Of String, Object))
            For r As Integer = -1 To sheet.RowCount - 1
                Dim row As New Dictionary(Of String, Object)
                For Each c As Integer In cols
                    row(c.ToString) = If(r < 0, sheet.Columns(c).Label, sheet.Cells(r, c).Value)
                Next
                rows.Add(row)
            Next

            MiniExcelLibs.MiniExcel.SaveAs(dlg.FileName, rows, False, overwriteFile:=True)
        End Using
        Return True
    End Function

End Class
