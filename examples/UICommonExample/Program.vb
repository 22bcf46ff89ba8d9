''' <summary>
''' UICommon の使用例：画面の位置とサイズを BaseForm で FormSettings.xml に保存し、FrmFormSettings で一覧する
''' </summary>
Module Program

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()

        ' 画面ID を空にすると実行ファイルと同じフォルダの FormSettings.xml に保存される
        SaveForm("FrmSample", New Rectangle(100, 80, 400, 300))
        SaveForm("FrmOffScreen", New Rectangle(-50, 120, 320, 240))   ' 画面外の位置は一覧で強調される

        ' Run blocks until the settings list form is closed.
        Application.Run(New UICommon.FrmFormSettings)
    End Sub

    Private Sub SaveForm(name As String, bounds As Rectangle)
        ' The form is never shown. Using disposes it right after its bounds are saved.
        Using frm As New UICommon.BaseForm
            frm.Name = name
            frm.StartPosition = FormStartPosition.Manual
            frm.Bounds = bounds
            frm.FormSettingSave(frm.Controls, "")
        End Using
    End Sub

End Module
