<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmM0100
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
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spdMain = New FarPoint.Win.Spread.FpSpread()
        Me.spdMain_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUSERID = New UICommon.GcTextBoxEx(Me.components)
        Me.txtUSERNAME = New UICommon.GcTextBoxEx(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cmbBUNRUIKBN = New UICommon.GcComboBoxEx(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.chkDelDisp = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GrpMnt = New System.Windows.Forms.GroupBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnExcel = New UICommon.UcExcel()
        CType(Me.spdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spdMain_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUSERID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUSERNAME, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cmbBUNRUIKBN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpMnt.SuspendLayout()
        Me.SuspendLayout()
        '
        'spdMain
        '
        Me.spdMain.AccessibleDescription = "spdMain, Sheet1, Row 0, Column 0, 1111111111"
        Me.spdMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.spdMain.EditModeReplace = True
        Me.spdMain.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spdMain.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spdMain.HorizontalScrollBar.Name = ""
        Me.spdMain.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.spdMain.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.spdMain.Location = New System.Drawing.Point(29, 114)
        Me.spdMain.Name = "spdMain"
        Me.spdMain.RetainSelectionBlock = False
        Me.spdMain.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.spdMain.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spdMain_Sheet1})
        Me.spdMain.Size = New System.Drawing.Size(853, 298)
        Me.spdMain.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.spdMain.TabIndex = 6
        Me.spdMain.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spdMain.VerticalScrollBar.Name = ""
        Me.spdMain.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.spdMain.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        '
        'spdMain_Sheet1
        '
        Me.spdMain_Sheet1.Reset()
        Me.spdMain_Sheet1.SheetName = "Sheet1"
        Me.spdMain_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spdMain_Sheet1.ColumnCount = 7
        Me.spdMain_Sheet1.RowCount = 1
        Me.spdMain_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.spdMain_Sheet1.ColumnFooter.Columns.Default.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.spdMain_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ColumnFooter.Rows.Default.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ユーザーID"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "ユーザー名"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "カナ"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "分類区分"
        Me.spdMain_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "備考"
        Me.spdMain_Sheet1.ColumnHeader.Columns.Default.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spdMain_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ColumnHeader.Rows.Default.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spdMain_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(0).Label = "ユーザーID"
        Me.spdMain_Sheet1.Columns.Get(0).Locked = True
        Me.spdMain_Sheet1.Columns.Get(0).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(0).Width = 76.0!
        Me.spdMain_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.spdMain_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.spdMain_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(1).Label = "ユーザー名"
        Me.spdMain_Sheet1.Columns.Get(1).Locked = True
        Me.spdMain_Sheet1.Columns.Get(1).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(1).Width = 136.0!
        Me.spdMain_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.spdMain_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.spdMain_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(2).Label = "カナ"
        Me.spdMain_Sheet1.Columns.Get(2).Locked = True
        Me.spdMain_Sheet1.Columns.Get(2).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(2).Width = 209.0!
        Me.spdMain_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.spdMain_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.spdMain_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(3).Label = "分類区分"
        Me.spdMain_Sheet1.Columns.Get(3).Locked = True
        Me.spdMain_Sheet1.Columns.Get(3).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(3).Width = 94.0!
        Me.spdMain_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.spdMain_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.spdMain_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spdMain_Sheet1.Columns.Get(4).Label = "備考"
        Me.spdMain_Sheet1.Columns.Get(4).Locked = True
        Me.spdMain_Sheet1.Columns.Get(4).TabStop = False
        Me.spdMain_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.Columns.Get(4).Width = 288.0!
        Me.spdMain_Sheet1.Columns.Get(5).Visible = False
        Me.spdMain_Sheet1.Columns.Get(6).Visible = False
        Me.spdMain_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.DefaultStyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.spdMain_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.DefaultStyle.Locked = True
        Me.spdMain_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.spdMain_Sheet1.FilterBar.DefaultStyle.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spdMain_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.FilterBarHeaderStyle.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spdMain_Sheet1.Protect = True
        Me.spdMain_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spdMain_Sheet1.RowHeader.Columns.Default.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.RowHeader.DefaultStyle.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spdMain_Sheet1.RowHeader.Rows.Default.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.Rows.Default.Resizable = False
        Me.spdMain_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spdMain_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spdMain_Sheet1.SheetCornerStyle.Locked = False
        Me.spdMain_Sheet1.SheetCornerStyle.Parent = "RowHeaderDefault"
        Me.spdMain_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spdMain_Sheet1.SheetCornerStyle.VisualStyles = CType(0, FarPoint.Win.VisualStyles)
        Me.spdMain_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(22, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(79, 25)
        Me.Label2.TabIndex = 691
        Me.Label2.Text = "ユーザーID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(5, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(96, 25)
        Me.Label1.TabIndex = 730
        Me.Label1.Text = "ユーザー名・カナ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUSERID
        '
        Me.txtUSERID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUSERID.Format = "A9"
        Me.txtUSERID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUSERID.Location = New System.Drawing.Point(101, 21)
        Me.txtUSERID.MaxLength = 100
        Me.txtUSERID.Name = "txtUSERID"
        Me.txtUSERID.Size = New System.Drawing.Size(140, 19)
        Me.txtUSERID.TabIndex = 0
        '
        'txtUSERNAME
        '
        Me.txtUSERNAME.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUSERNAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUSERNAME.Location = New System.Drawing.Point(101, 46)
        Me.txtUSERNAME.MaxLength = 100
        Me.txtUSERNAME.Name = "txtUSERNAME"
        Me.txtUSERNAME.Size = New System.Drawing.Size(165, 19)
        Me.txtUSERNAME.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(256, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(52, 25)
        Me.Label5.TabIndex = 739
        Me.Label5.Text = "を含む"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(254, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(52, 25)
        Me.Label6.TabIndex = 763
        Me.Label6.Text = "で始まる"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClear)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.cmbBUNRUIKBN)
        Me.GroupBox1.Controls.Add(Me.chkDelDisp)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtUSERNAME)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtUSERID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(29, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 101)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索条件"
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.Location = New System.Drawing.Point(500, 31)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(89, 25)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(500, 62)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(89, 25)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "検　索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cmbBUNRUIKBN
        '
        Me.cmbBUNRUIKBN.BackColor = System.Drawing.Color.White
        Me.cmbBUNRUIKBN.DropDown.AllowResize = False
        Me.cmbBUNRUIKBN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBUNRUIKBN.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBUNRUIKBN.ListHeaderPane.Height = 19
        Me.cmbBUNRUIKBN.ListHeaderPane.Visible = False
        Me.cmbBUNRUIKBN.Location = New System.Drawing.Point(101, 70)
        Me.cmbBUNRUIKBN.Name = "cmbBUNRUIKBN"
        Me.cmbBUNRUIKBN.SelectedCode = ""
        Me.cmbBUNRUIKBN.SelectedValue = ""
        Me.cmbBUNRUIKBN.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.cmbBUNRUIKBN.Size = New System.Drawing.Size(164, 20)
        Me.cmbBUNRUIKBN.TabIndex = 2
        Me.cmbBUNRUIKBN.TextSubItemIndex = 1
        Me.cmbBUNRUIKBN.UseCompatibleDrawing = True
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'chkDelDisp
        '
        Me.chkDelDisp.AutoSize = True
        Me.chkDelDisp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDelDisp.Location = New System.Drawing.Point(356, 72)
        Me.chkDelDisp.Name = "chkDelDisp"
        Me.chkDelDisp.Size = New System.Drawing.Size(115, 16)
        Me.chkDelDisp.TabIndex = 3
        Me.chkDelDisp.Text = "削除データも表示"
        Me.chkDelDisp.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(7, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(94, 25)
        Me.Label3.TabIndex = 771
        Me.Label3.Text = "利用者の分類"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnEnter
        '
        Me.btnEnter.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnter.Location = New System.Drawing.Point(682, 440)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(107, 30)
        Me.btnEnter.TabIndex = 11
        Me.btnEnter.Text = "ＯＫ"
        Me.btnEnter.UseVisualStyleBackColor = True
        Me.btnEnter.Visible = False
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDel.Location = New System.Drawing.Point(344, 19)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(107, 30)
        Me.btnDel.TabIndex = 10
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnUpdate.Location = New System.Drawing.Point(232, 19)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(107, 30)
        Me.btnUpdate.TabIndex = 9
        Me.btnUpdate.Text = "修正"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(9, 19)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(107, 30)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.Text = "新規追加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Red
        Me.btnCancel.Location = New System.Drawing.Point(794, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(107, 30)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GrpMnt
        '
        Me.GrpMnt.Controls.Add(Me.btnDel)
        Me.GrpMnt.Controls.Add(Me.btnUpdate)
        Me.GrpMnt.Controls.Add(Me.btnAdd)
        Me.GrpMnt.Controls.Add(Me.btnCopy)
        Me.GrpMnt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.GrpMnt.Location = New System.Drawing.Point(29, 421)
        Me.GrpMnt.Name = "GrpMnt"
        Me.GrpMnt.Size = New System.Drawing.Size(460, 60)
        Me.GrpMnt.TabIndex = 10
        Me.GrpMnt.TabStop = False
        Me.GrpMnt.Text = "マスタ変更"
        '
        'btnCopy
        '
        Me.btnCopy.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.Blue
        Me.btnCopy.Location = New System.Drawing.Point(120, 19)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(107, 30)
        Me.btnCopy.TabIndex = 8
        Me.btnCopy.Text = "コピーして追加"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.HiddenExport = True
        Me.btnExcel.Location = New System.Drawing.Point(854, 82)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(28, 26)
        Me.btnExcel.TabIndex = 13
        Me.btnExcel.TabStop = False
        '
        'FrmM0100
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(924, 492)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.GrpMnt)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.spdMain)
        Me.Icon = My.Resources.Resources.DenshiTorihikiMng
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(930, 520)
        Me.Name = "FrmM0100"
        Me.Text = "利用者一覧"
        CType(Me.spdMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spdMain_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUSERID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUSERNAME, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cmbBUNRUIKBN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpMnt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents spdMain As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spdMain_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents Label2 As Label
    Public WithEvents Label1 As Label
    Friend WithEvents txtUSERID As UICommon.GcTextBoxEx
    Friend WithEvents txtUSERNAME As UICommon.GcTextBoxEx
    Public WithEvents Label5 As Label
    Public WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Public WithEvents Label3 As Label
    Friend WithEvents chkDelDisp As CheckBox
    Friend WithEvents cmbBUNRUIKBN As UICommon.GcComboBoxEx
    Friend WithEvents btnClear As Button
    Friend WithEvents btnSearch As Button
    Friend WithEvents btnEnter As Button
    Friend WithEvents btnDel As Button
    Friend WithEvents btnUpdate As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents GrpMnt As GroupBox
    Friend WithEvents btnCopy As Button
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btnExcel As UICommon.UcExcel
End Class
