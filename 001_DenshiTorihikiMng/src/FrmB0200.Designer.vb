<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmB0200
    Inherits UICommon.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim FilterBarCellType1 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GcNumberCellType1 As GrapeCity.Win.Spread.InputMan.CellType.GcNumberCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcNumberCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.spdMain = New FarPoint.Win.Spread.FpSpread()
        Me.spdMain_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnExcel = New UICommon.UcExcel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnDetail = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeq = New UICommon.GcNumberEx(Me.components)
        Me.lblKenSuu = New System.Windows.Forms.Label()
        CType(Me.spdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spdMain_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.Red
        Me.btnClose.Location = New System.Drawing.Point(840, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 910
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'spdMain
        '
        Me.spdMain.AccessibleDescription = "spdMain, Sheet1, Row 0, Column 0"
        Me.spdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spdMain.EditModeReplace = True
        Me.spdMain.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spdMain.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spdMain.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spdMain.HorizontalScrollBar.Name = ""
        Me.spdMain.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.spdMain.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spdMain.Location = New System.Drawing.Point(15, 84)
        Me.spdMain.Name = "spdMain"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        FilterBarCellType1.FormatString = ""
        NamedStyle1.CellType = FilterBarCellType1
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.Renderer = FilterBarCellType1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.Empty
        NamedStyle4.CellType = GeneralCellType1
        NamedStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        NamedStyle4.Renderer = GeneralCellType1
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.spdMain.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spdMain.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spdMain_Sheet1})
        Me.spdMain.Size = New System.Drawing.Size(926, 374)
        Me.spdMain.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.spdMain.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4})
        Me.spdMain.TabIndex = 200
        Me.spdMain.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spdMain.VerticalScrollBar.Name = ""
        Me.spdMain.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.spdMain.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain.SetViewportLeftColumn(0, 0, 2)
        Me.spdMain.SetActiveViewport(0, 0, -1)
        '
        'spdMain_Sheet1
        '
        Me.spdMain_Sheet1.Reset()
        Me.spdMain_Sheet1.SheetName = "Sheet1"
        Me.spdMain_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spdMain_Sheet1.ColumnCount = 17
        Me.spdMain_Sheet1.ColumnHeader.RowCount = 2
        Me.spdMain_Sheet1.RowCount = 1
        Me.spdMain_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.[Default]
        Me.spdMain_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "訂正削除日時"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "訂正削除者"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "訂正削除理由"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 10
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "電子取引履歴データ"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "電子取引履歴番号"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 14).RowSpan = 2
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "電子取引ファイル"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 15).RowSpan = 2
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "　"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = " "
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "区分"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "種類"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "取引日付"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "取引先"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "金額"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "追加日時"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "追加者"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "最終更新日時"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "最終更新者"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "削除"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "電子取引履歴番号"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "電子取引ファイル"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "電子取引ファイル"
        Me.spdMain_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.SystemColors.Control
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        TextCellType1.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spdMain_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(0).Label = " "
        Me.spdMain_Sheet1.Columns.Get(0).Locked = True
        Me.spdMain_Sheet1.Columns.Get(0).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(0).Width = 147.0!
        Me.spdMain_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spdMain_Sheet1.Columns.Get(1).Label = " "
        Me.spdMain_Sheet1.Columns.Get(1).Locked = True
        Me.spdMain_Sheet1.Columns.Get(1).Width = 95.0!
        TextCellType3.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spdMain_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(2).Label = " "
        Me.spdMain_Sheet1.Columns.Get(2).Locked = True
        Me.spdMain_Sheet1.Columns.Get(2).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(2).Width = 542.0!
        TextCellType4.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spdMain_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(3).Label = "区分"
        Me.spdMain_Sheet1.Columns.Get(3).Locked = True
        Me.spdMain_Sheet1.Columns.Get(3).TabStop = False
        TextCellType5.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.spdMain_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(4).Label = "種類"
        Me.spdMain_Sheet1.Columns.Get(4).Locked = True
        Me.spdMain_Sheet1.Columns.Get(4).TabStop = False
        TextCellType6.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.spdMain_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(5).Label = "取引日付"
        Me.spdMain_Sheet1.Columns.Get(5).Locked = True
        Me.spdMain_Sheet1.Columns.Get(5).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(5).Width = 102.0!
        TextCellType7.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.spdMain_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(6).Label = "取引先"
        Me.spdMain_Sheet1.Columns.Get(6).Locked = True
        Me.spdMain_Sheet1.Columns.Get(6).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(6).Width = 191.0!
        GcNumberCellType1.ClearCollection = True
        GcNumberCellType1.Fields.IntegerPart.MinDigits = 1
        GcNumberCellType1.Fields.SignSuffix.NegativePattern = ""
        GcNumberCellType1.ReadOnly = True
        GcNumberCellType1.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "SetZero"), New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.Subtract, "SwitchSign"), New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.OemMinus, "SwitchSign"), New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(CType((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys), "ApplyRecommendedValue")})
        Me.spdMain_Sheet1.Columns.Get(7).CellType = GcNumberCellType1
        Me.spdMain_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spdMain_Sheet1.Columns.Get(7).Label = "金額"
        Me.spdMain_Sheet1.Columns.Get(7).Locked = True
        Me.spdMain_Sheet1.Columns.Get(7).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(7).Width = 85.0!
        TextCellType8.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.spdMain_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(8).Label = "追加日時"
        Me.spdMain_Sheet1.Columns.Get(8).Locked = True
        Me.spdMain_Sheet1.Columns.Get(8).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(8).Width = 150.0!
        TextCellType9.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.spdMain_Sheet1.Columns.Get(9).Label = "追加者"
        Me.spdMain_Sheet1.Columns.Get(9).Locked = True
        Me.spdMain_Sheet1.Columns.Get(9).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(9).Width = 90.0!
        TextCellType10.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.spdMain_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(10).Label = "最終更新日時"
        Me.spdMain_Sheet1.Columns.Get(10).Locked = True
        Me.spdMain_Sheet1.Columns.Get(10).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(10).Width = 150.0!
        TextCellType11.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.spdMain_Sheet1.Columns.Get(11).Label = "最終更新者"
        Me.spdMain_Sheet1.Columns.Get(11).Locked = True
        Me.spdMain_Sheet1.Columns.Get(11).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(11).Width = 106.0!
        TextCellType12.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.spdMain_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(12).Label = "削除"
        Me.spdMain_Sheet1.Columns.Get(12).Locked = True
        Me.spdMain_Sheet1.Columns.Get(12).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(12).Width = 46.0!
        Me.spdMain_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.spdMain_Sheet1.Columns.Get(13).Label = "電子取引履歴番号"
        Me.spdMain_Sheet1.Columns.Get(13).Locked = True
        Me.spdMain_Sheet1.Columns.Get(13).Visible = False
        Me.spdMain_Sheet1.Columns.Get(13).Width = 140.0!
        Me.spdMain_Sheet1.Columns.Get(14).CellType = TextCellType14
        Me.spdMain_Sheet1.Columns.Get(14).Label = "電子取引ファイル"
        Me.spdMain_Sheet1.Columns.Get(14).Locked = True
        Me.spdMain_Sheet1.Columns.Get(14).Visible = False
        Me.spdMain_Sheet1.Columns.Get(14).Width = 140.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "ﾌｧｲﾙ"
        Me.spdMain_Sheet1.Columns.Get(15).CellType = ButtonCellType1
        Me.spdMain_Sheet1.Columns.Get(15).Label = "電子取引ファイル"
        Me.spdMain_Sheet1.Columns.Get(15).Locked = False
        Me.spdMain_Sheet1.Columns.Get(15).Width = 50.0!
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "ダミー列"
        Me.spdMain_Sheet1.Columns.Get(16).CellType = ButtonCellType2
        Me.spdMain_Sheet1.Columns.Get(16).Visible = False
        Me.spdMain_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spdMain_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.FrozenColumnCount = 2
        Me.spdMain_Sheet1.FrozenTrailingColumnCount = 2
        Me.spdMain_Sheet1.Protect = True
        Me.spdMain_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spdMain_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain_Sheet1.RowHeader.Columns.Get(0).Width = 46.0!
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.SystemColors.Control
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spdMain_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.spdMain_Sheet1.Rows.Default.Resizable = False
        Me.spdMain_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spdMain_Sheet1.SheetCornerStyle.BackColor = System.Drawing.SystemColors.Control
        Me.spdMain_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.SheetCornerStyle.Locked = False
        Me.spdMain_Sheet1.SheetCornerStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spdMain_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.HiddenExport = True
        Me.btnExcel.Location = New System.Drawing.Point(912, 54)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(28, 26)
        Me.btnExcel.TabIndex = 110
        Me.btnExcel.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(953, 44)
        Me.PictureBox1.TabIndex = 1006
        Me.PictureBox1.TabStop = False
        '
        'btnDetail
        '
        Me.btnDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetail.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDetail.ForeColor = System.Drawing.Color.Blue
        Me.btnDetail.Location = New System.Drawing.Point(734, 5)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(100, 35)
        Me.btnDetail.TabIndex = 900
        Me.btnDetail.Text = "詳 細"
        Me.btnDetail.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(16, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 25)
        Me.Label3.TabIndex = 900
        Me.Label3.Text = "電子取引番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSeq
        '
        Me.txtSeq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSeq.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3}
        NumberIntegerPartDisplayField1.MinDigits = 1
        Me.txtSeq.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField1})
        Me.txtSeq.Fields.DecimalPart.MaxDigits = 0
        Me.txtSeq.Fields.IntegerPart.MaxDigits = 20
        Me.txtSeq.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeq.HighlightText = True
        Me.txtSeq.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSeq.Location = New System.Drawing.Point(129, 52)
        Me.txtSeq.MaxValue = New Decimal(New Integer() {-1185902881, 4, 0, 0})
        Me.txtSeq.MinValue = New Decimal(New Integer() {-1185902881, 4, 0, -2147483648})
        Me.txtSeq.Name = "txtSeq"
        Me.txtSeq.ReadOnly = True
        Me.txtSeq.Size = New System.Drawing.Size(112, 25)
        Me.txtSeq.TabIndex = 100
        Me.txtSeq.TabStop = False
        Me.txtSeq.Value = Nothing
        '
        'lblKenSuu
        '
        Me.lblKenSuu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKenSuu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKenSuu.Location = New System.Drawing.Point(252, 52)
        Me.lblKenSuu.Name = "lblKenSuu"
        Me.lblKenSuu.Size = New System.Drawing.Size(110, 25)
        Me.lblKenSuu.TabIndex = 1010
        Me.lblKenSuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmB0200
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 461)
        Me.Controls.Add(Me.lblKenSuu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSeq)
        Me.Controls.Add(Me.btnDetail)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.spdMain)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = My.Resources.Resources.DenshiTorihikiMng
        Me.Name = "FrmB0200"
        Me.ShowInTaskbar = True
        Me.Text = "電子取引履歴一覧"
        CType(Me.spdMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spdMain_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents spdMain As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spdMain_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExcel As UICommon.UcExcel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnDetail As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSeq As UICommon.GcNumberEx
    Friend WithEvents lblKenSuu As System.Windows.Forms.Label
End Class
