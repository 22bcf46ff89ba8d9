<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFormSettings
    Inherits BaseForm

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
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim ColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer6 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer3 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim ColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer4 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim ColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer5 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim FilterBarCellType7 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DefaultFocusIndicatorRenderer2 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim FilterBarCellType12 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim ColumnHeaderRenderer22 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim RowHeaderRenderer22 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType7 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer7 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.mrsList = New FarPoint.Win.Spread.FpSpread()
        Me.mrsList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.mrsTerminalList = New FarPoint.Win.Spread.FpSpread()
        Me.mrsTerminalList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.mrsList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrsList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrsTerminalList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrsTerminalList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.PictureZoomEffect = False
        ColumnHeaderRenderer2.TextRotationAngle = 0R
        ColumnHeaderRenderer2.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
        RowHeaderRenderer2.PictureZoomEffect = False
        RowHeaderRenderer2.TextRotationAngle = 0R
        RowHeaderRenderer2.ZoomFactor = 1.0!
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.PictureZoomEffect = False
        ColumnHeaderRenderer1.TextRotationAngle = 0R
        ColumnHeaderRenderer1.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.PictureZoomEffect = False
        RowHeaderRenderer1.TextRotationAngle = 0R
        RowHeaderRenderer1.ZoomFactor = 1.0!
        '
        'ColumnHeaderRenderer6
        '
        ColumnHeaderRenderer6.Name = "ColumnHeaderRenderer6"
        ColumnHeaderRenderer6.PictureZoomEffect = False
        ColumnHeaderRenderer6.TextRotationAngle = 0R
        ColumnHeaderRenderer6.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer6
        '
        RowHeaderRenderer6.Name = "RowHeaderRenderer6"
        RowHeaderRenderer6.PictureZoomEffect = False
        RowHeaderRenderer6.TextRotationAngle = 0R
        RowHeaderRenderer6.ZoomFactor = 1.0!
        '
        'ColumnHeaderRenderer3
        '
        ColumnHeaderRenderer3.Name = "ColumnHeaderRenderer3"
        ColumnHeaderRenderer3.PictureZoomEffect = False
        ColumnHeaderRenderer3.TextRotationAngle = 0R
        ColumnHeaderRenderer3.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer3
        '
        RowHeaderRenderer3.Name = "RowHeaderRenderer3"
        RowHeaderRenderer3.PictureZoomEffect = False
        RowHeaderRenderer3.TextRotationAngle = 0R
        RowHeaderRenderer3.ZoomFactor = 1.0!
        '
        'ColumnHeaderRenderer4
        '
        ColumnHeaderRenderer4.Name = "ColumnHeaderRenderer4"
        ColumnHeaderRenderer4.PictureZoomEffect = False
        ColumnHeaderRenderer4.TextRotationAngle = 0R
        ColumnHeaderRenderer4.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer4
        '
        RowHeaderRenderer4.Name = "RowHeaderRenderer4"
        RowHeaderRenderer4.PictureZoomEffect = False
        RowHeaderRenderer4.TextRotationAngle = 0R
        RowHeaderRenderer4.ZoomFactor = 1.0!
        '
        'ColumnHeaderRenderer5
        '
        ColumnHeaderRenderer5.Name = "ColumnHeaderRenderer5"
        ColumnHeaderRenderer5.PictureZoomEffect = False
        ColumnHeaderRenderer5.TextRotationAngle = 0R
        ColumnHeaderRenderer5.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer5
        '
        RowHeaderRenderer5.Name = "RowHeaderRenderer5"
        RowHeaderRenderer5.PictureZoomEffect = False
        RowHeaderRenderer5.TextRotationAngle = 0R
        RowHeaderRenderer5.ZoomFactor = 1.0!
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDel.Font = New System.Drawing.Font("MS UI Gothic", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDel.Location = New System.Drawing.Point(480, 12)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(98, 35)
        Me.btnDel.TabIndex = 900
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(586, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(98, 35)
        Me.btnClose.TabIndex = 990
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'mrsList
        '
        Me.mrsList.AccessibleDescription = "mrsList, Sheet1, Row 0, Column 0"
        Me.mrsList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.mrsList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.mrsList.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.mrsList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.mrsList.HorizontalScrollBar.Name = ""
        Me.mrsList.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.mrsList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.mrsList.Location = New System.Drawing.Point(23, 193)
        Me.mrsList.Name = "mrsList"
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        FilterBarCellType7.FormatString = ""
        NamedStyle2.CellType = FilterBarCellType7
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.Renderer = FilterBarCellType7
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.SystemColors.Control
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.Renderer = ColumnHeaderRenderer7
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle9.BackColor = System.Drawing.SystemColors.Control
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.Renderer = RowHeaderRenderer7
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.Color.Empty
        NamedStyle3.CellType = GeneralCellType2
        NamedStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle3.Renderer = GeneralCellType2
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.mrsList.RetainSelectionBlock = False
        Me.mrsList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.mrsList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.mrsList_Sheet1})
        Me.mrsList.Size = New System.Drawing.Size(660, 625)
        Me.mrsList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.mrsList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle2, NamedStyle7, NamedStyle9, NamedStyle3})
        Me.mrsList.TabIndex = 1002
        Me.mrsList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.mrsList.VerticalScrollBar.Name = ""
        Me.mrsList.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.mrsList.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.mrsList.SetViewportLeftColumn(0, 0, 3)
        Me.mrsList.SetActiveViewport(0, 1, -1)
        '
        'mrsList_Sheet1
        '
        Me.mrsList_Sheet1.Reset()
        Me.mrsList_Sheet1.SheetName = "Sheet1"
        Me.mrsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.mrsList_Sheet1.ColumnCount = 5
        Me.mrsList_Sheet1.RowCount = 0
        Me.mrsList_Sheet1.ActiveColumnIndex = -1
        Me.mrsList_Sheet1.ActiveRowIndex = -1
        Me.mrsList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.mrsList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.mrsList_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.mrsList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.mrsList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "RowHeaderDefault"
        Me.mrsList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.mrsList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "画面ID"
        Me.mrsList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "名称"
        Me.mrsList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "画面サイズ(横, 高さ)"
        Me.mrsList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "画面位置(X座標, Y座標)"
        Me.mrsList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.mrsList_Sheet1.Columns.Get(0).CellPadding.Left = 5
        Me.mrsList_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.mrsList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(0).Label = " "
        Me.mrsList_Sheet1.Columns.Get(0).Locked = False
        Me.mrsList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(0).Width = 30.0!
        TextCellType9.ReadOnly = True
        TextCellType9.Static = True
        Me.mrsList_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.mrsList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(1).Label = "画面ID"
        Me.mrsList_Sheet1.Columns.Get(1).Locked = True
        Me.mrsList_Sheet1.Columns.Get(1).TabStop = True
        Me.mrsList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(1).Width = 212.0!
        TextCellType10.ReadOnly = True
        TextCellType10.Static = True
        Me.mrsList_Sheet1.Columns.Get(2).CellType = TextCellType10
        Me.mrsList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.mrsList_Sheet1.Columns.Get(2).Label = "名称"
        Me.mrsList_Sheet1.Columns.Get(2).Locked = True
        Me.mrsList_Sheet1.Columns.Get(2).TabStop = True
        Me.mrsList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(2).Visible = False
        Me.mrsList_Sheet1.Columns.Get(2).Width = 226.0!
        TextCellType11.ReadOnly = True
        TextCellType11.Static = True
        Me.mrsList_Sheet1.Columns.Get(3).CellType = TextCellType11
        Me.mrsList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(3).Label = "画面サイズ(横, 高さ)"
        Me.mrsList_Sheet1.Columns.Get(3).Locked = True
        Me.mrsList_Sheet1.Columns.Get(3).TabStop = True
        Me.mrsList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(3).Width = 180.0!
        Me.mrsList_Sheet1.Columns.Get(4).CellType = TextCellType9
        Me.mrsList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(4).Label = "画面位置(X座標, Y座標)"
        Me.mrsList_Sheet1.Columns.Get(4).Locked = True
        Me.mrsList_Sheet1.Columns.Get(4).TabStop = True
        Me.mrsList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.Columns.Get(4).Width = 180.0!
        Me.mrsList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.DefaultStyle.Locked = False
        Me.mrsList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.mrsList_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.mrsList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.mrsList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.mrsList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.mrsList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.FrozenColumnCount = 2
        Me.mrsList_Sheet1.GrayAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.mrsList_Sheet1.Protect = True
        Me.mrsList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.mrsList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.mrsList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.mrsList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.mrsList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.mrsList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.mrsList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.Rows.Default.Resizable = False
        Me.mrsList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsList_Sheet1.SheetCornerStyle.Locked = False
        Me.mrsList_Sheet1.SheetCornerStyle.Parent = "RowHeaderDefault"
        Me.mrsList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.chkAll.Location = New System.Drawing.Point(25, 172)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(63, 19)
        Me.chkAll.TabIndex = 1003
        Me.chkAll.TabStop = False
        Me.chkAll.Text = "すべて"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(194, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(489, 30)
        Me.Label2.TabIndex = 1004
        Me.Label2.Text = "端末情報の画面サイズより画面位置が大きい場合に背景色を黄色で表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（複数画面の場合は、合計の画面サイズで判定しま" &
    "す）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(22, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 1006
        Me.Label1.Text = "端末情報："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.BackColor = System.Drawing.SystemColors.Info
        Me.lblSize.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSize.Location = New System.Drawing.Point(145, 24)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(0, 15)
        Me.lblSize.TabIndex = 1006
        Me.lblSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mrsTerminalList
        '
        Me.mrsTerminalList.AccessibleDescription = "mrsList, Sheet1, Row 0, Column 0"
        Me.mrsTerminalList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.mrsTerminalList.FocusRenderer = DefaultFocusIndicatorRenderer2
        Me.mrsTerminalList.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.mrsTerminalList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.mrsTerminalList.HorizontalScrollBar.Name = ""
        Me.mrsTerminalList.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.mrsTerminalList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.mrsTerminalList.Location = New System.Drawing.Point(23, 41)
        Me.mrsTerminalList.Name = "mrsTerminalList"
        NamedStyle10.BackColor = System.Drawing.SystemColors.Control
        FilterBarCellType12.FormatString = ""
        NamedStyle10.CellType = FilterBarCellType12
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.Renderer = FilterBarCellType12
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.SystemColors.Control
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderRenderer22.Name = ""
        ColumnHeaderRenderer22.PictureZoomEffect = False
        ColumnHeaderRenderer22.TextRotationAngle = 0R
        ColumnHeaderRenderer22.ZoomFactor = 1.0!
        NamedStyle5.Renderer = ColumnHeaderRenderer22
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Control
        NamedStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderRenderer22.Name = ""
        RowHeaderRenderer22.PictureZoomEffect = False
        RowHeaderRenderer22.TextRotationAngle = 0R
        RowHeaderRenderer22.ZoomFactor = 1.0!
        NamedStyle8.Renderer = RowHeaderRenderer22
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.Empty
        NamedStyle4.CellType = GeneralCellType7
        NamedStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle4.Renderer = GeneralCellType7
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.mrsTerminalList.RetainSelectionBlock = False
        Me.mrsTerminalList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.mrsTerminalList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.mrsTerminalList_Sheet1})
        Me.mrsTerminalList.Size = New System.Drawing.Size(432, 97)
        Me.mrsTerminalList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.mrsTerminalList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle10, NamedStyle5, NamedStyle8, NamedStyle4})
        Me.mrsTerminalList.TabIndex = 1007
        Me.mrsTerminalList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.mrsTerminalList.VerticalScrollBar.Name = ""
        Me.mrsTerminalList.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.mrsTerminalList.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.mrsTerminalList.SetViewportLeftColumn(0, 0, 2)
        Me.mrsTerminalList.SetActiveViewport(0, 1, -1)
        '
        'mrsTerminalList_Sheet1
        '
        Me.mrsTerminalList_Sheet1.Reset()
        Me.mrsTerminalList_Sheet1.SheetName = "Sheet1"
        Me.mrsTerminalList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.mrsTerminalList_Sheet1.ColumnCount = 2
        Me.mrsTerminalList_Sheet1.RowCount = 0
        Me.mrsTerminalList_Sheet1.ActiveColumnIndex = -1
        Me.mrsTerminalList_Sheet1.ActiveRowIndex = -1
        Me.mrsTerminalList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.mrsTerminalList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.mrsTerminalList_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.mrsTerminalList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.mrsTerminalList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "RowHeaderDefault"
        Me.mrsTerminalList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "端末名"
        Me.mrsTerminalList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "画面サイズ(横, 高さ)"
        Me.mrsTerminalList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsTerminalList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        TextCellType1.ReadOnly = True
        TextCellType1.Static = True
        Me.mrsTerminalList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.mrsTerminalList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.mrsTerminalList_Sheet1.Columns.Get(0).Label = "端末名"
        Me.mrsTerminalList_Sheet1.Columns.Get(0).Locked = True
        Me.mrsTerminalList_Sheet1.Columns.Get(0).TabStop = True
        Me.mrsTerminalList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsTerminalList_Sheet1.Columns.Get(0).Width = 204.0!
        TextCellType2.ReadOnly = True
        TextCellType2.Static = True
        Me.mrsTerminalList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.mrsTerminalList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.mrsTerminalList_Sheet1.Columns.Get(1).Label = "画面サイズ(横, 高さ)"
        Me.mrsTerminalList_Sheet1.Columns.Get(1).Locked = True
        Me.mrsTerminalList_Sheet1.Columns.Get(1).TabStop = True
        Me.mrsTerminalList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsTerminalList_Sheet1.Columns.Get(1).Width = 170.0!
        Me.mrsTerminalList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.DefaultStyle.Locked = False
        Me.mrsTerminalList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.mrsTerminalList_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsTerminalList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.mrsTerminalList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.mrsTerminalList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.mrsTerminalList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.mrsTerminalList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.FrozenColumnCount = 2
        Me.mrsTerminalList_Sheet1.GrayAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.mrsTerminalList_Sheet1.Protect = True
        Me.mrsTerminalList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.mrsTerminalList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.mrsTerminalList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.mrsTerminalList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.mrsTerminalList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.mrsTerminalList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.mrsTerminalList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.Rows.Default.Resizable = False
        Me.mrsTerminalList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.mrsTerminalList_Sheet1.SheetCornerStyle.Locked = False
        Me.mrsTerminalList_Sheet1.SheetCornerStyle.Parent = "RowHeaderDefault"
        Me.mrsTerminalList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.mrsTerminalList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.mrsTerminalList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ColumnHeaderRenderer7
        '
        ColumnHeaderRenderer7.Name = "ColumnHeaderRenderer7"
        ColumnHeaderRenderer7.PictureZoomEffect = False
        ColumnHeaderRenderer7.TextRotationAngle = 0R
        ColumnHeaderRenderer7.ZoomFactor = 1.0!
        '
        'RowHeaderRenderer7
        '
        RowHeaderRenderer7.Name = "RowHeaderRenderer7"
        RowHeaderRenderer7.PictureZoomEffect = False
        RowHeaderRenderer7.TextRotationAngle = 0R
        RowHeaderRenderer7.ZoomFactor = 1.0!
        '
        'FrmFormSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 830)
        Me.ControlBox = False
        Me.Controls.Add(Me.mrsTerminalList)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.mrsList)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "FrmFormSettings"
        Me.Text = "FrmFormSettings　画面位置サイズチェック"
        CType(Me.mrsList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrsList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrsTerminalList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrsTerminalList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnDel As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents mrsList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents mrsList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkAll As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblSize As Label
    Friend WithEvents mrsTerminalList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents mrsTerminalList_Sheet1 As FarPoint.Win.Spread.SheetView

End Class
