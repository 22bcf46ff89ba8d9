Imports System.Reflection
Imports System.Xml
Imports FarPoint.Win.Spread
Imports UICommon

''' <summary>
''' Tests of the shared form base class and its helper forms and controls, each run against files in
''' the UICommon assembly's folder. Window bounds go through FormSettingSave and FormSettingLoad, an
''' edit is detected by ItemValueSave and ItemValueHasChanged, and the Excel export and the
''' FrmFormSettings screen are driven by UiDriver. UiDriver answers the modal file dialog and
''' message boxes while the code under test waits in them. Each test deletes its settings or output
''' file first, so nothing saved by an earlier run is read back.
''' </summary>
Public Class UICommonTests

    Private ReadOnly Property Dir As String
        Get
            ' The settings XML files and the Excel file are all written here, next to the UICommon
            ' assembly.
            Return Path.GetDirectoryName(GetType(BaseForm).Assembly.Location)
        End Get
    End Property

    ''' <summary>
    ''' The form is shown before its bounds are set, with a manual start position, so the saved
    ''' values are the ones given here.
    ''' </summary>
    Private Sub SaveBounds(name As String, bounds As Rectangle, programId As String)
        Using f As New BaseForm With {.Name = name, .StartPosition = FormStartPosition.Manual}
            f.Show()
            f.Bounds = bounds
            f.FormSettingSave(f.Controls, programId)
        End Using
    End Sub

    <Fact>
    Public Sub FormSettingSaveIsRestoredByFormSettingLoadForEachForm()
        ' With the program id "DenshiTorihikiMng", the settings go to this file, so it is deleted
        ' first to start empty.
        File.Delete(Path.Combine(Dir, "FormSettings_DenshiTorihikiMng.xml"))
        SaveBounds("FrmB0100", New Rectangle(40, 30, 700, 500), "DenshiTorihikiMng")
        SaveBounds("FrmC0100", New Rectangle(120, 90, 400, 300), "DenshiTorihikiMng")
        ' A second save of FrmB0100 must replace its first entry (40,30,700,500) and leave
        ' FrmC0100 as it was.
        SaveBounds("FrmB0100", New Rectangle(50, 60, 720, 520), "DenshiTorihikiMng")
        For Each t In {("FrmB0100", New Rectangle(50, 60, 720, 520)), ("FrmC0100", New Rectangle(120, 90, 400, 300))}
            Using f As New BaseForm With {.Name = t.Item1}
                ' The settings are loaded before Show, and the bounds are checked after it.
                f.FormSettingLoad("DenshiTorihikiMng")
                f.Show()
                Assert.Equal(t.Item2, f.Bounds)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ItemValueHasChangedOnlyAfterAnEdit()
        ' The text box sits inside a panel, so the snapshot must reach nested controls.
        Using f As New BaseForm, pnl As New Panel, txt As New TextBox With {.Text = "A"}, chk As New CheckBox
            pnl.Controls.Add(txt)
            f.Controls.AddRange({pnl, chk})
            f.ItemValueSave(f)
            Assert.False(f.ItemValueHasChanged(f))
            txt.Text = "B"
            Assert.True(f.ItemValueHasChanged(f))
            ' Putting the text back alone would report no change, so the checked check box is what
            ' makes this True.
            txt.Text = "A"
            chk.Checked = True
            Assert.True(f.ItemValueHasChanged(f))
        End Using
    End Sub

    <Fact>
    Public Sub SaveListToExcelWritesHeadersAndValuesOfVisibleColumns()
        Dim xlsx = Path.Combine(Dir, "一覧.xlsx")
        File.Delete(xlsx)
        Dim sh As New SheetView
        Using owner As New Form With {.Text = "一覧"}, spd As New FpSpread, uc As New UcExcel
            spd.Sheets.Add(sh)
            owner.Controls.AddRange({spd, uc})
            sh.ColumnCount = 3
            sh.RowCount = 2
            sh.Columns(0).Label = "取引先"
            sh.Columns(1).Label = "ID"
            ' The hidden ID column (values 7 and 8) must not reach the file.
            sh.Columns(1).Visible = False
            sh.Columns(2).Label = "金額"
            sh.Cells(0, 0).Value = "A社" : sh.Cells(0, 1).Value = 7 : sh.Cells(0, 2).Value = 1000
            sh.Cells(1, 0).Value = "B社" : sh.Cells(1, 1).Value = 8 : sh.Cells(1, 2).Value = 2500
            owner.Show()
            Dim ok As Boolean
            Dim ui As New UiDriver
            ui.FileDialog(xlsx, "Save")
            ui.Run(Sub() ok = uc.SaveListToExcel(owner, sh, False))
            Assert.True(ok)
        End Using
        ' MiniExcel returns the header row as the first data row, so headers and values compare as
        ' one list.
        Dim rows = MiniExcelLibs.MiniExcel.Query(xlsx).Cast(Of IDictionary(Of String, Object))().
            Select(Function(r) String.Join("|", r.Values)).ToList()
        Assert.Equal({"取引先|金額", "A社|1000", "B社|2500"}, rows)
    End Sub

    Private Shared Function Fld(Of T)(owner As Object, name As String) As T
        ' Only the "_"-prefixed field of the form's own type is found, and a missing field fails
        ' with a null reference.
        Dim fi = owner.GetType().GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(fi.GetValue(owner), T)
    End Function

    ' 行のセルをマウスでクリックしたのと同じ
    Private Shared Sub ClickCell(spd As FpSpread, row As Integer, col As Integer)
        ' The FpSpread takes its clicks through a DataGridView child control.
        Dim g = spd.Controls.OfType(Of DataGridView)().First()
        g.CurrentCell = g(col, row)
        GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(g, {New DataGridViewCellMouseEventArgs(col, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
    End Sub

    <Fact>
    Public Sub FrmFormSettingsListsSavedFormsAndDeletesTheCheckedOne()
        Dim xml = Path.Combine(Dir, "FormSettings.xml")
        File.Delete(xml)
        ' An empty program id writes FormSettings.xml. FrmOffScreen at X = -50 lies partly off the
        ' screen.
        SaveBounds("FrmSample", New Rectangle(100, 80, 400, 300), "")
        SaveBounds("FrmOffScreen", New Rectangle(-50, 120, 320, 240), "")
        Dim listed As New List(Of String)
        Dim offScreenBack As Color
        Dim ui As New UiDriver
        Using frm As New FrmFormSettings
            ui.OnForm(Of FrmFormSettings)(Sub(f)
                                              Dim sh = Fld(Of SheetView)(f, "mrsList_Sheet1")
                                              For r = 0 To sh.RowCount - 1
                                                  listed.Add(sh.Cells(r, 1).Value & " " & sh.Cells(r, 3).Value & " " & sh.Cells(r, 4).Value)
                                              Next
                                              ' Rows are sorted by name, so row 0 is FrmOffScreen,
                                              ' and its location cell is marked yellow.
                                              offScreenBack = sh.Cells(0, 4).BackColor
                                              ClickCell(Fld(Of FpSpread)(f, "mrsList"), 0, 0)
                                              Fld(Of Button)(f, "btnDel").PerformClick()
                                          End Sub)
            ' The delete click opens this confirmation. The step that closes the form runs only
            ' after this one has been dequeued.
            ui.Answer("削除確認", DialogResult.OK)
            ui.OnForm(Of FrmFormSettings)(Sub(f) f.Close())
            ui.Run(Sub() frm.ShowDialog())
            Dim after = Fld(Of SheetView)(frm, "mrsList_Sheet1")
            Assert.Equal(1, after.RowCount)
            Assert.Equal("FrmSample", after.Cells(0, 1).Value)
        End Using
        ' The listing was collected inside the step and is checked here, after Run returned.
        Assert.Equal({"FrmOffScreen 320, 240 -50, 120", "FrmSample 400, 300 100, 80"}, listed)
        Assert.Equal(Color.Yellow, offScreenBack)
        Dim doc As New XmlDocument
        doc.Load(xml)
        Assert.Equal({"FrmSample"}, doc.GetElementsByTagName("form").Cast(Of XmlElement)().Select(Function(e) e.GetAttribute("name")))
    End Sub

End Class
