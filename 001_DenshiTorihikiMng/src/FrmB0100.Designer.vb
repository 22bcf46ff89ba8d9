Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmB0100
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmB0100))
        Dim DefaultFocusIndicatorRenderer3 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim FilterBarDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim FilterBarCellType1 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim HeaderDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim RowHeaderDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim DataAreaDefault11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GcNumberCellType2 As GrapeCity.Win.Spread.InputMan.CellType.GcNumberCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcNumberCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.processKiller = New System.Windows.Forms.Timer(Me.components)
        Me.btnDisp = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnRireki = New System.Windows.Forms.Button()
        Me.spdMain = New FarPoint.Win.Spread.FpSpread()
        Me.spdMain_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnExcel = New UICommon.UcExcel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblKenSuu = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnReDisp = New System.Windows.Forms.Button()
        Me.tmrReDisp = New System.Windows.Forms.Timer(Me.components)
        Me.chkReDisp = New System.Windows.Forms.CheckBox()
        CType(Me.spdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spdMain_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSetting
        '
        Me.btnSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSetting.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnSetting.Image = CType(resources.GetObject("btnSetting.Image"), System.Drawing.Image)
        Me.btnSetting.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSetting.Location = New System.Drawing.Point(15, 5)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(100, 35)
        Me.btnSetting.TabIndex = 900
        Me.btnSetting.TabStop = False
        Me.btnSetting.Text = "   設定"
        Me.btnSetting.UseVisualStyleBackColor = False
        '
        'processKiller
        '
        Me.processKiller.Interval = 1000
        '
        'btnDisp
        '
        Me.btnDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDisp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDisp.ForeColor = System.Drawing.Color.Black
        Me.btnDisp.Location = New System.Drawing.Point(310, 5)
        Me.btnDisp.Name = "btnDisp"
        Me.btnDisp.Size = New System.Drawing.Size(99, 35)
        Me.btnDisp.TabIndex = 910
        Me.btnDisp.Text = "絞り込み"
        Me.btnDisp.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(647, 5)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(100, 35)
        Me.btnDelete.TabIndex = 950
        Me.btnDelete.Text = "削除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(435, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(100, 35)
        Me.btnAdd.TabIndex = 930
        Me.btnAdd.Text = "追 加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.Red
        Me.btnClose.Location = New System.Drawing.Point(773, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 960
        Me.btnClose.Text = "終了"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnUpdate.Location = New System.Drawing.Point(541, 5)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(100, 35)
        Me.btnUpdate.TabIndex = 940
        Me.btnUpdate.Text = "訂正"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnRireki
        '
        Me.btnRireki.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRireki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnRireki.ForeColor = System.Drawing.Color.Black
        Me.btnRireki.Location = New System.Drawing.Point(204, 5)
        Me.btnRireki.Name = "btnRireki"
        Me.btnRireki.Size = New System.Drawing.Size(100, 35)
        Me.btnRireki.TabIndex = 920
        Me.btnRireki.Text = "履歴表示"
        Me.btnRireki.UseVisualStyleBackColor = True
        Me.btnRireki.Visible = False
        '
        'spdMain
        '
        Me.spdMain.AccessibleDescription = "spdMain, Sheet1, Row 0, Column 0"
        Me.spdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spdMain.FocusRenderer = DefaultFocusIndicatorRenderer3
        Me.spdMain.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spdMain.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spdMain.HorizontalScrollBar.Name = ""
        Me.spdMain.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.spdMain.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spdMain.Location = New System.Drawing.Point(15, 84)
        Me.spdMain.Name = "spdMain"
        FilterBarDefault1.BackColor = System.Drawing.SystemColors.Control
        FilterBarCellType1.FormatString = ""
        FilterBarDefault1.CellType = FilterBarCellType1
        FilterBarDefault1.ForeColor = System.Drawing.SystemColors.ControlText
        FilterBarDefault1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FilterBarDefault1.Renderer = FilterBarCellType1
        FilterBarDefault1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        HeaderDefault1.BackColor = System.Drawing.SystemColors.Control
        HeaderDefault1.ForeColor = System.Drawing.SystemColors.ControlText
        HeaderDefault1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        HeaderDefault1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderDefault1.BackColor = System.Drawing.SystemColors.Control
        RowHeaderDefault1.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderDefault1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderDefault1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        DataAreaDefault11.BackColor = System.Drawing.Color.Empty
        DataAreaDefault11.CellType = GeneralCellType1
        DataAreaDefault11.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefault11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        DataAreaDefault11.Renderer = GeneralCellType1
        DataAreaDefault11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spdMain.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spdMain.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spdMain_Sheet1})
        Me.spdMain.Size = New System.Drawing.Size(858, 474)
        Me.spdMain.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.spdMain.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {FilterBarDefault1, HeaderDefault1, RowHeaderDefault1, DataAreaDefault11})
        Me.spdMain.TabIndex = 200
        Me.spdMain.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spdMain.VerticalScrollBar.Name = ""
        Me.spdMain.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.spdMain.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spdMain.SetViewportLeftColumn(0, 0, 4)
        Me.spdMain.SetActiveViewport(0, 0, -1)
        '
        'spdMain_Sheet1
        '
        Me.spdMain_Sheet1.Reset()
        Me.spdMain_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spdMain_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spdMain_Sheet1.ColumnCount = 18
        Me.spdMain_Sheet1.RowCount = 1
        Me.spdMain_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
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
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "電子取引番号"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "区分"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "種類"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "取引日付"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "取引先"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "金額"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "登録ファイル"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "電子取引ファイル"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "備考"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "追加日時"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "追加者"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "最終更新日時"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "最終更新者"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "削除"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "履歴有無"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "　"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "　"
        Me.spdMain_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.SystemColors.Control
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spdMain_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spdMain_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        TextCellType1.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spdMain_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(0).Label = "電子取引番号"
        Me.spdMain_Sheet1.Columns.Get(0).Locked = True
        Me.spdMain_Sheet1.Columns.Get(0).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(0).Width = 116.0!
        TextCellType2.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spdMain_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(1).Label = "区分"
        Me.spdMain_Sheet1.Columns.Get(1).Locked = True
        TextCellType3.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spdMain_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(2).Label = "種類"
        Me.spdMain_Sheet1.Columns.Get(2).Locked = True
        Me.spdMain_Sheet1.Columns.Get(2).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(2).Width = 67.0!
        TextCellType4.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spdMain_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(3).Label = "取引日付"
        Me.spdMain_Sheet1.Columns.Get(3).Locked = True
        Me.spdMain_Sheet1.Columns.Get(3).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(3).Width = 92.0!
        TextCellType5.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.spdMain_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(4).Label = "取引先"
        Me.spdMain_Sheet1.Columns.Get(4).Locked = True
        Me.spdMain_Sheet1.Columns.Get(4).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(4).Width = 205.0!
        GcNumberCellType2.ClearCollection = True
        GcNumberCellType2.Fields.IntegerPart.MinDigits = 1
        GcNumberCellType2.Fields.SignSuffix.NegativePattern = ""
        GcNumberCellType2.ReadOnly = True
        GcNumberCellType2.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "SetZero"), New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.Subtract, "SwitchSign"), New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.OemMinus, "SwitchSign"), New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Control, "ApplyRecommendedValue")})
        Me.spdMain_Sheet1.Columns.Get(5).CellType = GcNumberCellType2
        Me.spdMain_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spdMain_Sheet1.Columns.Get(5).Label = "金額"
        Me.spdMain_Sheet1.Columns.Get(5).Locked = True
        Me.spdMain_Sheet1.Columns.Get(5).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(5).Width = 85.0!
        TextCellType6.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.spdMain_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(6).Label = "登録ファイル"
        Me.spdMain_Sheet1.Columns.Get(6).Locked = True
        Me.spdMain_Sheet1.Columns.Get(6).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(6).Width = 218.0!
        TextCellType7.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.spdMain_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(7).Label = "電子取引ファイル"
        Me.spdMain_Sheet1.Columns.Get(7).Locked = True
        Me.spdMain_Sheet1.Columns.Get(7).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(7).Width = 380.0!
        TextCellType8.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.spdMain_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(8).Label = "備考"
        Me.spdMain_Sheet1.Columns.Get(8).Locked = True
        Me.spdMain_Sheet1.Columns.Get(8).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(8).Width = 249.0!
        TextCellType9.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.spdMain_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(9).Label = "追加日時"
        Me.spdMain_Sheet1.Columns.Get(9).Locked = True
        Me.spdMain_Sheet1.Columns.Get(9).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(9).Width = 150.0!
        TextCellType10.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.spdMain_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(10).Label = "追加者"
        Me.spdMain_Sheet1.Columns.Get(10).Locked = True
        Me.spdMain_Sheet1.Columns.Get(10).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(10).Width = 90.0!
        TextCellType11.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.spdMain_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(11).Label = "最終更新日時"
        Me.spdMain_Sheet1.Columns.Get(11).Locked = True
        Me.spdMain_Sheet1.Columns.Get(11).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(11).Width = 150.0!
        TextCellType12.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.spdMain_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(12).Label = "最終更新者"
        Me.spdMain_Sheet1.Columns.Get(12).Locked = True
        Me.spdMain_Sheet1.Columns.Get(12).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(12).Width = 101.0!
        TextCellType13.ReadOnly = True
        Me.spdMain_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.spdMain_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(13).Label = "削除"
        Me.spdMain_Sheet1.Columns.Get(13).Locked = True
        Me.spdMain_Sheet1.Columns.Get(13).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(13).Width = 48.0!
        Me.spdMain_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(14).Label = "履歴有無"
        Me.spdMain_Sheet1.Columns.Get(14).Locked = True
        Me.spdMain_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(14).Visible = False
        Me.spdMain_Sheet1.Columns.Get(14).Width = 80.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "ﾌｧｲﾙ"
        Me.spdMain_Sheet1.Columns.Get(15).CellType = ButtonCellType1
        Me.spdMain_Sheet1.Columns.Get(15).Label = "　"
        Me.spdMain_Sheet1.Columns.Get(15).Locked = False
        Me.spdMain_Sheet1.Columns.Get(15).Resizable = False
        Me.spdMain_Sheet1.Columns.Get(15).Width = 50.0!
        Me.spdMain_Sheet1.Columns.Get(16).BackColor = System.Drawing.SystemColors.Control
        Me.spdMain_Sheet1.Columns.Get(16).Label = "　"
        Me.spdMain_Sheet1.Columns.Get(16).Locked = False
        Me.spdMain_Sheet1.Columns.Get(16).Resizable = False
        Me.spdMain_Sheet1.Columns.Get(16).Width = 50.0!
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "ダミー列"
        Me.spdMain_Sheet1.Columns.Get(17).CellType = ButtonCellType2
        Me.spdMain_Sheet1.Columns.Get(17).Visible = False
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
        Me.spdMain_Sheet1.FrozenColumnCount = 4
        Me.spdMain_Sheet1.FrozenTrailingColumnCount = 3
        Me.spdMain_Sheet1.Protect = True
        Me.spdMain_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spdMain_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spdMain_Sheet1.RowHeader.Columns.Get(0).Width = 46.0!
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.SystemColors.Control
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spdMain_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spdMain_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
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
        Me.btnExcel.Location = New System.Drawing.Point(844, 54)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(28, 26)
        Me.btnExcel.TabIndex = 120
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
        Me.PictureBox1.Size = New System.Drawing.Size(885, 44)
        Me.PictureBox1.TabIndex = 1006
        Me.PictureBox1.TabStop = False
        '
        'lblKenSuu
        '
        Me.lblKenSuu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKenSuu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKenSuu.Location = New System.Drawing.Point(14, 52)
        Me.lblKenSuu.Name = "lblKenSuu"
        Me.lblKenSuu.Size = New System.Drawing.Size(110, 25)
        Me.lblKenSuu.TabIndex = 1007
        Me.lblKenSuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblVersion.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(129, 13)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(96, 23)
        Me.lblVersion.TabIndex = 1008
        Me.lblVersion.Text = "Ver"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReDisp
        '
        Me.btnReDisp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.btnReDisp.Location = New System.Drawing.Point(129, 51)
        Me.btnReDisp.Name = "btnReDisp"
        Me.btnReDisp.Size = New System.Drawing.Size(69, 27)
        Me.btnReDisp.TabIndex = 100
        Me.btnReDisp.TabStop = False
        Me.btnReDisp.Text = "再表示"
        Me.btnReDisp.UseVisualStyleBackColor = True
        '
        'tmrReDisp
        '
        '
        'chkReDisp
        '
        Me.chkReDisp.AutoSize = True
        Me.chkReDisp.Location = New System.Drawing.Point(220, 59)
        Me.chkReDisp.Name = "chkReDisp"
        Me.chkReDisp.Size = New System.Drawing.Size(141, 16)
        Me.chkReDisp.TabIndex = 110
        Me.chkReDisp.TabStop = False
        Me.chkReDisp.Text = "一定周期で再表示する"
        Me.chkReDisp.UseVisualStyleBackColor = True
        '
        'FrmB0100
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.chkReDisp)
        Me.Controls.Add(Me.btnReDisp)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblKenSuu)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.spdMain)
        Me.Controls.Add(Me.btnDisp)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.btnRireki)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = My.Resources.Resources.DenshiTorihikiMng
        Me.Name = "FrmB0100"
        Me.ShowInTaskbar = True
        Me.Text = "電子取引一覧"
        CType(Me.spdMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spdMain_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents processKiller As System.Windows.Forms.Timer
    Friend WithEvents btnDisp As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRireki As System.Windows.Forms.Button
    Friend WithEvents spdMain As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spdMain_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExcel As UICommon.UcExcel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblKenSuu As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnReDisp As Button
    Friend WithEvents tmrReDisp As Timer
    Friend WithEvents chkReDisp As CheckBox
End Class
