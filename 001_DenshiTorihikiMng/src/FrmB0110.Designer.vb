<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmB0110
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
        Dim DateTimePictureYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateYearDisplayField = New GrapeCity.Win.Editors.Fields.DateYearDisplayField()
        Dim LiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateTimePictureMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim LiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateTimePictureDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim YearField1 As GrapeCity.Win.Editors.Fields.DateYearField = New GrapeCity.Win.Editors.Fields.DateYearField()
        Dim LiteralField1 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim MonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim LiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DayField1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim DateTimePictureYearDisplayField3 As GrapeCity.Win.Editors.Fields.DateYearDisplayField = New GrapeCity.Win.Editors.Fields.DateYearDisplayField()
        Dim LiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateTimePictureMonthDisplayField3 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim LiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateTimePictureDayDisplayField3 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim YearField2 As GrapeCity.Win.Editors.Fields.DateYearField = New GrapeCity.Win.Editors.Fields.DateYearField()
        Dim LiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim MonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim LiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DayField2 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim NumberNumberDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberSignDisplayField3 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberNumberDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberSignDisplayField4 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberNumberDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtKeyword = New UICommon.GcTextBoxEx(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbTr = New UICommon.GcComboBoxEx(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.cmbJyun2 = New UICommon.GcComboBoxEx(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.cmbJyun3 = New UICommon.GcComboBoxEx(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.cmbJyun1 = New UICommon.GcComboBoxEx(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.cmbJyun4 = New UICommon.GcComboBoxEx(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTrDtS = New UICommon.GcDateEx(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.txtTrDtE = New UICommon.GcDateEx(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkKind10 = New System.Windows.Forms.CheckBox()
        Me.chkKind1 = New System.Windows.Forms.CheckBox()
        Me.chkKind9 = New System.Windows.Forms.CheckBox()
        Me.chkKind6 = New System.Windows.Forms.CheckBox()
        Me.chkKind8 = New System.Windows.Forms.CheckBox()
        Me.chkKind7 = New System.Windows.Forms.CheckBox()
        Me.chkKind5 = New System.Windows.Forms.CheckBox()
        Me.chkKind4 = New System.Windows.Forms.CheckBox()
        Me.chkKind3 = New System.Windows.Forms.CheckBox()
        Me.chkKind2 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeq = New UICommon.GcNumberEx(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkDelFlg = New System.Windows.Forms.CheckBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.txtKinE = New UICommon.GcNumberEx(Me.components)
        Me.txtKinS = New UICommon.GcNumberEx(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkUri = New System.Windows.Forms.CheckBox()
        Me.chkKai = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtKeyWordRireki = New UICommon.GcTextBoxEx(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        CType(Me.txtKeyword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJyun2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJyun3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJyun1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJyun4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrDtS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrDtE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKinE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKinS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeyWordRireki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Red
        Me.btnClose.Location = New System.Drawing.Point(430, 486)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(109, 40)
        Me.btnClose.TabIndex = 310
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(292, 486)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(109, 40)
        Me.btnOK.TabIndex = 300
        Me.btnOK.Text = "O K"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtKeyword
        '
        Me.txtKeyword.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtKeyword.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtKeyword.HighlightText = True
        Me.txtKeyword.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeyword.Location = New System.Drawing.Point(141, 293)
        Me.txtKeyword.MaxLength = 200
        Me.txtKeyword.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Character
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(369, 25)
        Me.txtKeyword.TabIndex = 100
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label6.Location = New System.Drawing.Point(28, 293)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 25)
        Me.Label6.TabIndex = 900
        Me.Label6.Text = "キーワード１"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(516, 293)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 25)
        Me.Label7.TabIndex = 900
        Me.Label7.Text = "（部分一致）"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label9.Location = New System.Drawing.Point(28, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 25)
        Me.Label9.TabIndex = 900
        Me.Label9.Text = "取引先"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTr
        '
        Me.cmbTr.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbTr.DropDown.AllowResize = False
        Me.cmbTr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTr.Ellipsis = GrapeCity.Win.Editors.EllipsisMode.EllipsisEnd
        Me.cmbTr.EllipsisString = ""
        Me.cmbTr.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.cmbTr.HighlightText = True
        Me.cmbTr.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbTr.ListHeaderPane.Height = 22
        Me.cmbTr.ListHeaderPane.Visible = False
        Me.cmbTr.Location = New System.Drawing.Point(141, 213)
        Me.cmbTr.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Character
        Me.cmbTr.Name = "cmbTr"
        Me.cmbTr.SelectedCode = ""
        Me.cmbTr.SelectedValue = ""
        Me.cmbTr.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.cmbTr.Size = New System.Drawing.Size(534, 25)
        Me.cmbTr.TabIndex = 70
        Me.cmbTr.TextSubItemIndex = 1
        Me.cmbTr.UseCompatibleDrawing = True
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label4.Location = New System.Drawing.Point(28, 403)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 25)
        Me.Label4.TabIndex = 900
        Me.Label4.Text = "表示順"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(259, 403)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 25)
        Me.Label10.TabIndex = 900
        Me.Label10.Text = "＞"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'cmbJyun2
        '
        Me.cmbJyun2.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbJyun2.DropDown.AllowResize = False
        Me.cmbJyun2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyun2.Ellipsis = GrapeCity.Win.Editors.EllipsisMode.EllipsisEnd
        Me.cmbJyun2.EllipsisString = ""
        Me.cmbJyun2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.cmbJyun2.HighlightText = True
        Me.cmbJyun2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbJyun2.ListHeaderPane.Height = 22
        Me.cmbJyun2.ListHeaderPane.Visible = False
        Me.cmbJyun2.Location = New System.Drawing.Point(279, 403)
        Me.cmbJyun2.Name = "cmbJyun2"
        Me.cmbJyun2.SelectedCode = ""
        Me.cmbJyun2.SelectedValue = ""
        Me.GcShortcut1.SetShortcuts(Me.cmbJyun2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, CType((System.Windows.Forms.Keys.Enter Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)}, New Object() {Me.cmbJyun2, Me.cmbJyun2}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.cmbJyun2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.cmbJyun2.Size = New System.Drawing.Size(120, 25)
        Me.cmbJyun2.TabIndex = 120
        Me.cmbJyun2.TextSubItemIndex = 1
        Me.cmbJyun2.UseCompatibleDrawing = True
        '
        'cmbJyun3
        '
        Me.cmbJyun3.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbJyun3.DropDown.AllowResize = False
        Me.cmbJyun3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyun3.Ellipsis = GrapeCity.Win.Editors.EllipsisMode.EllipsisEnd
        Me.cmbJyun3.EllipsisString = ""
        Me.cmbJyun3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.cmbJyun3.HighlightText = True
        Me.cmbJyun3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbJyun3.ListHeaderPane.Height = 22
        Me.cmbJyun3.ListHeaderPane.Visible = False
        Me.cmbJyun3.Location = New System.Drawing.Point(416, 403)
        Me.cmbJyun3.Name = "cmbJyun3"
        Me.cmbJyun3.SelectedCode = ""
        Me.cmbJyun3.SelectedValue = ""
        Me.GcShortcut1.SetShortcuts(Me.cmbJyun3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, CType((System.Windows.Forms.Keys.Enter Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)}, New Object() {Me.cmbJyun3, Me.cmbJyun3}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.cmbJyun3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.cmbJyun3.Size = New System.Drawing.Size(120, 25)
        Me.cmbJyun3.TabIndex = 130
        Me.cmbJyun3.TextSubItemIndex = 1
        Me.cmbJyun3.UseCompatibleDrawing = True
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Name = "DropDownButton11"
        '
        'cmbJyun1
        '
        Me.cmbJyun1.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbJyun1.DropDown.AllowResize = False
        Me.cmbJyun1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyun1.Ellipsis = GrapeCity.Win.Editors.EllipsisMode.EllipsisEnd
        Me.cmbJyun1.EllipsisString = ""
        Me.cmbJyun1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.cmbJyun1.HighlightText = True
        Me.cmbJyun1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbJyun1.ListHeaderPane.Height = 22
        Me.cmbJyun1.ListHeaderPane.Visible = False
        Me.cmbJyun1.Location = New System.Drawing.Point(141, 403)
        Me.cmbJyun1.Name = "cmbJyun1"
        Me.cmbJyun1.SelectedCode = ""
        Me.cmbJyun1.SelectedValue = ""
        Me.GcShortcut1.SetShortcuts(Me.cmbJyun1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, CType((System.Windows.Forms.Keys.Enter Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)}, New Object() {Me.cmbJyun1, Me.cmbJyun1}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.cmbJyun1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.cmbJyun1.Size = New System.Drawing.Size(120, 25)
        Me.cmbJyun1.TabIndex = 110
        Me.cmbJyun1.TextSubItemIndex = 1
        Me.cmbJyun1.UseCompatibleDrawing = True
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'cmbJyun4
        '
        Me.cmbJyun4.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbJyun4.DropDown.AllowResize = False
        Me.cmbJyun4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyun4.Ellipsis = GrapeCity.Win.Editors.EllipsisMode.EllipsisEnd
        Me.cmbJyun4.EllipsisString = ""
        Me.cmbJyun4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.cmbJyun4.HighlightText = True
        Me.cmbJyun4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbJyun4.ListHeaderPane.Height = 22
        Me.cmbJyun4.ListHeaderPane.Visible = False
        Me.cmbJyun4.Location = New System.Drawing.Point(555, 403)
        Me.cmbJyun4.Name = "cmbJyun4"
        Me.cmbJyun4.SelectedCode = ""
        Me.cmbJyun4.SelectedValue = ""
        Me.GcShortcut1.SetShortcuts(Me.cmbJyun4, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, CType((System.Windows.Forms.Keys.Enter Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)}, New Object() {Me.cmbJyun4, Me.cmbJyun4}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.cmbJyun4.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.cmbJyun4.Size = New System.Drawing.Size(120, 25)
        Me.cmbJyun4.TabIndex = 140
        Me.cmbJyun4.TextSubItemIndex = 1
        Me.cmbJyun4.UseCompatibleDrawing = True
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(397, 403)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 25)
        Me.Label12.TabIndex = 900
        Me.Label12.Text = "＞"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(535, 403)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 25)
        Me.Label19.TabIndex = 900
        Me.Label19.Text = "＞"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label18.Location = New System.Drawing.Point(28, 173)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 25)
        Me.Label18.TabIndex = 900
        Me.Label18.Text = "取引日付"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label20.Location = New System.Drawing.Point(28, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(108, 25)
        Me.Label20.TabIndex = 900
        Me.Label20.Text = "種類"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(260, 179)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 15)
        Me.Label21.TabIndex = 900
        Me.Label21.Text = "～"
        '
        'txtTrDtS
        '
        Me.txtTrDtS.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DateTimePictureYearDisplayField2.ShowLeadingZero = True
        LiteralDisplayField3.Text = "/"
        DateTimePictureMonthDisplayField2.ShowLeadingZero = True
        LiteralDisplayField4.Text = "/"
        DateTimePictureDayDisplayField2.ShowLeadingZero = True
        Me.txtTrDtS.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateTimePictureYearDisplayField2, LiteralDisplayField3, DateTimePictureMonthDisplayField2, LiteralDisplayField4, DateTimePictureDayDisplayField2})
        LiteralField1.Text = "/"
        LiteralField2.Text = "/"
        Me.txtTrDtS.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {YearField1, LiteralField1, MonthField1, LiteralField2, DayField1})
        Me.txtTrDtS.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtTrDtS.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.txtTrDtS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTrDtS.Location = New System.Drawing.Point(141, 173)
        Me.txtTrDtS.Name = "txtTrDtS"
        Me.txtTrDtS.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.txtTrDtS.Size = New System.Drawing.Size(113, 25)
        Me.txtTrDtS.TabIndex = 50
        Me.txtTrDtS.Value = Nothing
        Me.txtTrDtS.YMD = UICommon.YMDType.None
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Name = "DropDownButton9"
        '
        'txtTrDtE
        '
        Me.txtTrDtE.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DateTimePictureYearDisplayField3.ShowLeadingZero = True
        LiteralDisplayField5.Text = "/"
        DateTimePictureMonthDisplayField3.ShowLeadingZero = True
        LiteralDisplayField6.Text = "/"
        DateTimePictureDayDisplayField3.ShowLeadingZero = True
        Me.txtTrDtE.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateTimePictureYearDisplayField3, LiteralDisplayField5, DateTimePictureMonthDisplayField3, LiteralDisplayField6, DateTimePictureDayDisplayField3})
        LiteralField3.Text = "/"
        LiteralField4.Text = "/"
        Me.txtTrDtE.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {YearField2, LiteralField3, MonthField2, LiteralField4, DayField2})
        Me.txtTrDtE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtTrDtE.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.txtTrDtE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTrDtE.Location = New System.Drawing.Point(288, 173)
        Me.txtTrDtE.Name = "txtTrDtE"
        Me.txtTrDtE.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.txtTrDtE.Size = New System.Drawing.Size(113, 25)
        Me.txtTrDtE.TabIndex = 60
        Me.txtTrDtE.Value = Nothing
        Me.txtTrDtE.YMD = UICommon.YMDType.None
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Name = "DropDownButton10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(261, 258)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 15)
        Me.Label1.TabIndex = 900
        Me.Label1.Text = "～"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(28, 253)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 25)
        Me.Label2.TabIndex = 900
        Me.Label2.Text = "金額"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkKind10)
        Me.GroupBox1.Controls.Add(Me.chkKind1)
        Me.GroupBox1.Controls.Add(Me.chkKind9)
        Me.GroupBox1.Controls.Add(Me.chkKind6)
        Me.GroupBox1.Controls.Add(Me.chkKind8)
        Me.GroupBox1.Controls.Add(Me.chkKind7)
        Me.GroupBox1.Controls.Add(Me.chkKind5)
        Me.GroupBox1.Controls.Add(Me.chkKind4)
        Me.GroupBox1.Controls.Add(Me.chkKind3)
        Me.GroupBox1.Controls.Add(Me.chkKind2)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(141, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(660, 70)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        '
        'chkKind10
        '
        Me.chkKind10.AutoSize = True
        Me.chkKind10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind10.Location = New System.Drawing.Point(523, 42)
        Me.chkKind10.Name = "chkKind10"
        Me.chkKind10.Size = New System.Drawing.Size(106, 19)
        Me.chkKind10.TabIndex = 100
        Me.chkKind10.Text = "　　　　　　　　"
        Me.chkKind10.UseVisualStyleBackColor = True
        '
        'chkKind1
        '
        Me.chkKind1.AutoSize = True
        Me.chkKind1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind1.Location = New System.Drawing.Point(12, 15)
        Me.chkKind1.Name = "chkKind1"
        Me.chkKind1.Size = New System.Drawing.Size(106, 19)
        Me.chkKind1.TabIndex = 10
        Me.chkKind1.Text = "　　　　　　　　"
        Me.chkKind1.UseVisualStyleBackColor = True
        '
        'chkKind9
        '
        Me.chkKind9.AutoSize = True
        Me.chkKind9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind9.Location = New System.Drawing.Point(385, 42)
        Me.chkKind9.Name = "chkKind9"
        Me.chkKind9.Size = New System.Drawing.Size(106, 19)
        Me.chkKind9.TabIndex = 90
        Me.chkKind9.Text = "　　　　　　　　"
        Me.chkKind9.UseVisualStyleBackColor = True
        '
        'chkKind6
        '
        Me.chkKind6.AutoSize = True
        Me.chkKind6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind6.Location = New System.Drawing.Point(12, 42)
        Me.chkKind6.Name = "chkKind6"
        Me.chkKind6.Size = New System.Drawing.Size(106, 19)
        Me.chkKind6.TabIndex = 60
        Me.chkKind6.Text = "　　　　　　　　"
        Me.chkKind6.UseVisualStyleBackColor = True
        '
        'chkKind8
        '
        Me.chkKind8.AutoSize = True
        Me.chkKind8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind8.Location = New System.Drawing.Point(257, 42)
        Me.chkKind8.Name = "chkKind8"
        Me.chkKind8.Size = New System.Drawing.Size(106, 19)
        Me.chkKind8.TabIndex = 80
        Me.chkKind8.Text = "　　　　　　　　"
        Me.chkKind8.UseVisualStyleBackColor = True
        '
        'chkKind7
        '
        Me.chkKind7.AutoSize = True
        Me.chkKind7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind7.Location = New System.Drawing.Point(132, 42)
        Me.chkKind7.Name = "chkKind7"
        Me.chkKind7.Size = New System.Drawing.Size(106, 19)
        Me.chkKind7.TabIndex = 70
        Me.chkKind7.Text = "　　　　　　　　"
        Me.chkKind7.UseVisualStyleBackColor = True
        '
        'chkKind5
        '
        Me.chkKind5.AutoSize = True
        Me.chkKind5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind5.Location = New System.Drawing.Point(523, 15)
        Me.chkKind5.Name = "chkKind5"
        Me.chkKind5.Size = New System.Drawing.Size(106, 19)
        Me.chkKind5.TabIndex = 50
        Me.chkKind5.Text = "　　　　　　　　"
        Me.chkKind5.UseVisualStyleBackColor = True
        '
        'chkKind4
        '
        Me.chkKind4.AutoSize = True
        Me.chkKind4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind4.Location = New System.Drawing.Point(385, 15)
        Me.chkKind4.Name = "chkKind4"
        Me.chkKind4.Size = New System.Drawing.Size(106, 19)
        Me.chkKind4.TabIndex = 40
        Me.chkKind4.Text = "　　　　　　　　"
        Me.chkKind4.UseVisualStyleBackColor = True
        '
        'chkKind3
        '
        Me.chkKind3.AutoSize = True
        Me.chkKind3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind3.Location = New System.Drawing.Point(257, 15)
        Me.chkKind3.Name = "chkKind3"
        Me.chkKind3.Size = New System.Drawing.Size(106, 19)
        Me.chkKind3.TabIndex = 30
        Me.chkKind3.Text = "　　　　　　　　"
        Me.chkKind3.UseVisualStyleBackColor = True
        '
        'chkKind2
        '
        Me.chkKind2.AutoSize = True
        Me.chkKind2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKind2.Location = New System.Drawing.Point(132, 15)
        Me.chkKind2.Name = "chkKind2"
        Me.chkKind2.Size = New System.Drawing.Size(106, 19)
        Me.chkKind2.TabIndex = 20
        Me.chkKind2.Text = "　　　　　　　　"
        Me.chkKind2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(28, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 25)
        Me.Label3.TabIndex = 900
        Me.Label3.Text = "電子取引番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSeq
        '
        Me.txtSeq.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberNumberDisplayField1.GroupSizes = New Integer() {0}
        NumberNumberDisplayField1.MinDigits = 0
        Me.txtSeq.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberNumberDisplayField1})
        Me.txtSeq.Fields.DecimalPart.MaxDigits = 0
        Me.txtSeq.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.txtSeq.Fields.IntegerPart.MaxDigits = 9
        Me.txtSeq.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeq.HighlightText = True
        Me.txtSeq.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSeq.Location = New System.Drawing.Point(141, 16)
        Me.txtSeq.MaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtSeq.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSeq.Name = "txtSeq"
        Me.txtSeq.Size = New System.Drawing.Size(112, 25)
        Me.txtSeq.TabIndex = 10
        Me.txtSeq.Value = Nothing
        Me.txtSeq.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label5.Location = New System.Drawing.Point(28, 443)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 25)
        Me.Label5.TabIndex = 900
        Me.Label5.Text = "削除済"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDelFlg
        '
        Me.chkDelFlg.AutoSize = True
        Me.chkDelFlg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkDelFlg.Location = New System.Drawing.Point(143, 447)
        Me.chkDelFlg.Name = "chkDelFlg"
        Me.chkDelFlg.Size = New System.Drawing.Size(167, 19)
        Me.chkDelFlg.TabIndex = 150
        Me.chkDelFlg.Text = "削除分のデータも表示"
        Me.chkDelFlg.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkAll.Location = New System.Drawing.Point(66, 132)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(69, 19)
        Me.chkAll.TabIndex = 900
        Me.chkAll.Text = "すべて"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'txtKinE
        '
        Me.txtKinE.AllowDeleteToNull = True
        Me.txtKinE.AlternateText.DisplayZero.Text = "0"
        Me.txtKinE.AlternateText.Zero.Text = "0"
        Me.txtKinE.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberNumberDisplayField2.GroupSizes = New Integer() {3}
        NumberNumberDisplayField2.MinDigits = 0
        Me.txtKinE.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField3, NumberNumberDisplayField2})
        Me.txtKinE.Fields.DecimalPart.MaxDigits = 0
        Me.txtKinE.Fields.IntegerPart.MaxDigits = 9
        Me.txtKinE.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKinE.HighlightText = True
        Me.txtKinE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKinE.Location = New System.Drawing.Point(288, 253)
        Me.txtKinE.MaxValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.txtKinE.MinValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.txtKinE.Name = "txtKinE"
        Me.txtKinE.Size = New System.Drawing.Size(112, 25)
        Me.txtKinE.TabIndex = 90
        Me.txtKinE.Value = Nothing
        '
        'txtKinS
        '
        Me.txtKinS.AllowDeleteToNull = True
        Me.txtKinS.AlternateText.DisplayZero.Text = "0"
        Me.txtKinS.AlternateText.Zero.Text = "0"
        Me.txtKinS.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberNumberDisplayField3.GroupSizes = New Integer() {3}
        NumberNumberDisplayField3.MinDigits = 0
        Me.txtKinS.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField4, NumberNumberDisplayField3})
        Me.txtKinS.Fields.DecimalPart.MaxDigits = 0
        Me.txtKinS.Fields.IntegerPart.MaxDigits = 9
        Me.txtKinS.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKinS.HighlightText = True
        Me.txtKinS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKinS.Location = New System.Drawing.Point(141, 253)
        Me.txtKinS.MaxValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.txtKinS.MinValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.txtKinS.Name = "txtKinS"
        Me.txtKinS.Size = New System.Drawing.Size(112, 25)
        Me.txtKinS.TabIndex = 80
        Me.txtKinS.Value = Nothing
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label8.Location = New System.Drawing.Point(28, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 25)
        Me.Label8.TabIndex = 900
        Me.Label8.Text = "区分"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUri
        '
        Me.chkUri.AutoSize = True
        Me.chkUri.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkUri.Location = New System.Drawing.Point(153, 60)
        Me.chkUri.Name = "chkUri"
        Me.chkUri.Size = New System.Drawing.Size(56, 19)
        Me.chkUri.TabIndex = 20
        Me.chkUri.Text = "売手"
        Me.chkUri.UseVisualStyleBackColor = True
        '
        'chkKai
        '
        Me.chkKai.AutoSize = True
        Me.chkKai.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.chkKai.Location = New System.Drawing.Point(219, 60)
        Me.chkKai.Name = "chkKai"
        Me.chkKai.Size = New System.Drawing.Size(117, 19)
        Me.chkKai.TabIndex = 30
        Me.chkKai.Text = "買手（支払分）"
        Me.chkKai.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(143, 321)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 12)
        Me.Label11.TabIndex = 1001
        Me.Label11.Text = "登録ファイル、備考"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label13.Location = New System.Drawing.Point(28, 348)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 25)
        Me.Label13.TabIndex = 900
        Me.Label13.Text = "キーワード２"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKeyWordRireki
        '
        Me.txtKeyWordRireki.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtKeyWordRireki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtKeyWordRireki.HighlightText = True
        Me.txtKeyWordRireki.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeyWordRireki.Location = New System.Drawing.Point(141, 348)
        Me.txtKeyWordRireki.MaxLength = 200
        Me.txtKeyWordRireki.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Character
        Me.txtKeyWordRireki.Name = "txtKeyWordRireki"
        Me.txtKeyWordRireki.Size = New System.Drawing.Size(369, 25)
        Me.txtKeyWordRireki.TabIndex = 101
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(516, 348)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 25)
        Me.Label14.TabIndex = 900
        Me.Label14.Text = "（部分一致）"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(143, 376)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(218, 12)
        Me.Label15.TabIndex = 1001
        Me.Label15.Text = "履歴の登録ファイル、備考、訂正削除理由"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmB0110
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(824, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.chkUri)
        Me.Controls.Add(Me.chkKai)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkDelFlg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtKinE)
        Me.Controls.Add(Me.txtSeq)
        Me.Controls.Add(Me.txtKinS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtTrDtS)
        Me.Controls.Add(Me.txtTrDtE)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cmbJyun4)
        Me.Controls.Add(Me.cmbJyun1)
        Me.Controls.Add(Me.cmbJyun3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtKeyWordRireki)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.cmbJyun2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbTr)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label19)
        Me.Name = "FrmB0110"
        Me.Text = "電子取引一覧 表示条件変更"
        CType(Me.txtKeyword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJyun2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJyun3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJyun1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJyun4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrDtS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrDtE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKinE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKinS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeyWordRireki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As UICommon.GcTextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTr As UICommon.GcComboBoxEx
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents chkKakuninZumi As System.Windows.Forms.CheckBox
    Friend WithEvents chkShinseiChu As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents cmbJyun2 As UICommon.GcComboBoxEx
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents cmbJyun3 As UICommon.GcComboBoxEx
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents cmbJyun1 As UICommon.GcComboBoxEx
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents cmbJyun4 As UICommon.GcComboBoxEx
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTrDtS As UICommon.GcDateEx
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents txtTrDtE As UICommon.GcDateEx
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkKind10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKind2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSeq As UICommon.GcNumberEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkDelFlg As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents txtKinE As UICommon.GcNumberEx
    Friend WithEvents txtKinS As UICommon.GcNumberEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkUri As System.Windows.Forms.CheckBox
    Friend WithEvents chkKai As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtKeyWordRireki As UICommon.GcTextBoxEx
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
