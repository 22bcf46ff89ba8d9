<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmB0120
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
        Dim NumberSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim DateYearDisplayField11 As GrapeCity.Win.Editors.Fields.DateYearDisplayField = New GrapeCity.Win.Editors.Fields.DateYearDisplayField()
        Dim DateLiteralDisplayField11 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField11 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField12 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField11 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateYearField11 As GrapeCity.Win.Editors.Fields.DateYearField = New GrapeCity.Win.Editors.Fields.DateYearField()
        Dim DateLiteralField11 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField11 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField12 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField11 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmB0120))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtFile = New UICommon.GcTextBoxEx(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnReference = New System.Windows.Forms.Button()
        Me.btnRegist = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.rdo8 = New System.Windows.Forms.RadioButton()
        Me.rdo2 = New System.Windows.Forms.RadioButton()
        Me.rdo1 = New System.Windows.Forms.RadioButton()
        Me.gbKind = New System.Windows.Forms.GroupBox()
        Me.rdo4 = New System.Windows.Forms.RadioButton()
        Me.rdo3 = New System.Windows.Forms.RadioButton()
        Me.rdo10 = New System.Windows.Forms.RadioButton()
        Me.rdo9 = New System.Windows.Forms.RadioButton()
        Me.rdo7 = New System.Windows.Forms.RadioButton()
        Me.rdo6 = New System.Windows.Forms.RadioButton()
        Me.rdo5 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtKin = New UICommon.GcNumberEx(Me.components)
        Me.txtBiko = New UICommon.GcTextBoxEx(Me.components)
        Me.txtRiyu = New UICommon.GcTextBoxEx(Me.components)
        Me.cmbTr = New UICommon.GcComboBoxEx(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddUser = New UICommon.GcTextBoxEx(Me.components)
        Me.txtUpdateUser = New UICommon.GcTextBoxEx(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDFile = New UICommon.GcTextBoxEx(Me.components)
        Me.txtAddDt = New UICommon.GcTextBoxEx(Me.components)
        Me.txtUpdateDt = New UICommon.GcTextBoxEx(Me.components)
        Me.txtTrDt = New UICommon.GcDateEx(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeq = New UICommon.GcTextBoxEx(Me.components)
        Me.txtDrop = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblRiyu = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gbKbn = New System.Windows.Forms.GroupBox()
        Me.rdoUri = New System.Windows.Forms.RadioButton()
        Me.rdoKai = New System.Windows.Forms.RadioButton()
        Me.tipTr = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTr = New System.Windows.Forms.PictureBox()
        Me.tipDFile = New System.Windows.Forms.ToolTip(Me.components)
        Me.picDFile = New System.Windows.Forms.PictureBox()
        Me.txtRefFilePath = New UICommon.GcTextBoxEx(Me.components)
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtAddUserId = New UICommon.GcTextBoxEx(Me.components)
        Me.txtUpdUserId = New UICommon.GcTextBoxEx(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbKind.SuspendLayout()
        CType(Me.txtKin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRiyu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbKbn.SuspendLayout()
        CType(Me.picTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefFilePath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddUserId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdUserId, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(856, 44)
        Me.PictureBox1.TabIndex = 998
        Me.PictureBox1.TabStop = False
        '
        'txtFile
        '
        Me.txtFile.AllowDrop = True
        Me.txtFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFile.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtFile.HighlightText = True
        Me.txtFile.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFile.Location = New System.Drawing.Point(142, 221)
        Me.txtFile.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(610, 25)
        Me.txtFile.TabIndex = 30
        Me.txtFile.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label10.Location = New System.Drawing.Point(32, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 25)
        Me.Label10.TabIndex = 900
        Me.Label10.Text = "登録ファイル"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReference
        '
        Me.btnReference.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.btnReference.Location = New System.Drawing.Point(758, 220)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(62, 27)
        Me.btnReference.TabIndex = 40
        Me.btnReference.Text = "参照"
        Me.btnReference.UseVisualStyleBackColor = True
        '
        'btnRegist
        '
        Me.btnRegist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegist.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegist.ForeColor = System.Drawing.Color.Blue
        Me.btnRegist.Location = New System.Drawing.Point(639, 5)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.Size = New System.Drawing.Size(100, 35)
        Me.btnRegist.TabIndex = 900
        Me.btnRegist.Text = "登 録"
        Me.btnRegist.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.Red
        Me.btnClose.Location = New System.Drawing.Point(745, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 910
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'rdo8
        '
        Me.rdo8.AutoSize = True
        Me.rdo8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo8.Location = New System.Drawing.Point(261, 41)
        Me.rdo8.Name = "rdo8"
        Me.rdo8.Size = New System.Drawing.Size(105, 19)
        Me.rdo8.TabIndex = 7
        Me.rdo8.Text = "　　　　　　　　"
        Me.rdo8.UseVisualStyleBackColor = True
        '
        'rdo2
        '
        Me.rdo2.AutoSize = True
        Me.rdo2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo2.Location = New System.Drawing.Point(136, 15)
        Me.rdo2.Name = "rdo2"
        Me.rdo2.Size = New System.Drawing.Size(105, 19)
        Me.rdo2.TabIndex = 1
        Me.rdo2.Text = "　　　　　　　　"
        Me.rdo2.UseVisualStyleBackColor = True
        '
        'rdo1
        '
        Me.rdo1.AutoSize = True
        Me.rdo1.Checked = True
        Me.rdo1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo1.Location = New System.Drawing.Point(12, 15)
        Me.rdo1.Name = "rdo1"
        Me.rdo1.Size = New System.Drawing.Size(105, 19)
        Me.rdo1.TabIndex = 0
        Me.rdo1.TabStop = True
        Me.rdo1.Text = "　　　　　　　　"
        Me.rdo1.UseVisualStyleBackColor = True
        '
        'gbKind
        '
        Me.gbKind.Controls.Add(Me.rdo4)
        Me.gbKind.Controls.Add(Me.rdo3)
        Me.gbKind.Controls.Add(Me.rdo10)
        Me.gbKind.Controls.Add(Me.rdo9)
        Me.gbKind.Controls.Add(Me.rdo7)
        Me.gbKind.Controls.Add(Me.rdo1)
        Me.gbKind.Controls.Add(Me.rdo6)
        Me.gbKind.Controls.Add(Me.rdo2)
        Me.gbKind.Controls.Add(Me.rdo5)
        Me.gbKind.Controls.Add(Me.rdo8)
        Me.gbKind.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.gbKind.Location = New System.Drawing.Point(142, 134)
        Me.gbKind.Name = "gbKind"
        Me.gbKind.Size = New System.Drawing.Size(678, 70)
        Me.gbKind.TabIndex = 20
        Me.gbKind.TabStop = False
        '
        'rdo4
        '
        Me.rdo4.AutoSize = True
        Me.rdo4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo4.Location = New System.Drawing.Point(386, 15)
        Me.rdo4.Name = "rdo4"
        Me.rdo4.Size = New System.Drawing.Size(105, 19)
        Me.rdo4.TabIndex = 3
        Me.rdo4.Text = "　　　　　　　　"
        Me.rdo4.UseVisualStyleBackColor = True
        '
        'rdo3
        '
        Me.rdo3.AutoSize = True
        Me.rdo3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo3.Location = New System.Drawing.Point(261, 15)
        Me.rdo3.Name = "rdo3"
        Me.rdo3.Size = New System.Drawing.Size(105, 19)
        Me.rdo3.TabIndex = 2
        Me.rdo3.Text = "　　　　　　　　"
        Me.rdo3.UseVisualStyleBackColor = True
        '
        'rdo10
        '
        Me.rdo10.AutoSize = True
        Me.rdo10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo10.Location = New System.Drawing.Point(522, 41)
        Me.rdo10.Name = "rdo10"
        Me.rdo10.Size = New System.Drawing.Size(105, 19)
        Me.rdo10.TabIndex = 9
        Me.rdo10.Text = "　　　　　　　　"
        Me.rdo10.UseVisualStyleBackColor = True
        '
        'rdo9
        '
        Me.rdo9.AutoSize = True
        Me.rdo9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo9.Location = New System.Drawing.Point(386, 41)
        Me.rdo9.Name = "rdo9"
        Me.rdo9.Size = New System.Drawing.Size(105, 19)
        Me.rdo9.TabIndex = 8
        Me.rdo9.Text = "　　　　　　　　"
        Me.rdo9.UseVisualStyleBackColor = True
        '
        'rdo7
        '
        Me.rdo7.AutoSize = True
        Me.rdo7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo7.Location = New System.Drawing.Point(136, 41)
        Me.rdo7.Name = "rdo7"
        Me.rdo7.Size = New System.Drawing.Size(105, 19)
        Me.rdo7.TabIndex = 6
        Me.rdo7.Text = "　　　　　　　　"
        Me.rdo7.UseVisualStyleBackColor = True
        '
        'rdo6
        '
        Me.rdo6.AutoSize = True
        Me.rdo6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo6.Location = New System.Drawing.Point(12, 41)
        Me.rdo6.Name = "rdo6"
        Me.rdo6.Size = New System.Drawing.Size(105, 19)
        Me.rdo6.TabIndex = 5
        Me.rdo6.Text = "　　　　　　　　"
        Me.rdo6.UseVisualStyleBackColor = True
        '
        'rdo5
        '
        Me.rdo5.AutoSize = True
        Me.rdo5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdo5.Location = New System.Drawing.Point(522, 15)
        Me.rdo5.Name = "rdo5"
        Me.rdo5.Size = New System.Drawing.Size(105, 19)
        Me.rdo5.TabIndex = 4
        Me.rdo5.Text = "　　　　　　　　"
        Me.rdo5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(32, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 25)
        Me.Label2.TabIndex = 900
        Me.Label2.Text = "種類"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label8.Location = New System.Drawing.Point(32, 333)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 25)
        Me.Label8.TabIndex = 900
        Me.Label8.Text = "取引先"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label11.Location = New System.Drawing.Point(320, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 25)
        Me.Label11.TabIndex = 900
        Me.Label11.Text = "金額"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label12.Location = New System.Drawing.Point(32, 446)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 25)
        Me.Label12.TabIndex = 900
        Me.Label12.Text = "備考"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label13.Location = New System.Drawing.Point(32, 531)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 25)
        Me.Label13.TabIndex = 900
        Me.Label13.Text = "訂正削除理由"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKin
        '
        Me.txtKin.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3}
        Me.txtKin.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField2, NumberIntegerPartDisplayField2})
        Me.txtKin.Fields.DecimalPart.MaxDigits = 0
        Me.txtKin.Fields.IntegerPart.MaxDigits = 9
        Me.txtKin.Fields.IntegerPart.MinDigits = 1
        Me.txtKin.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKin.HighlightText = True
        Me.txtKin.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKin.Location = New System.Drawing.Point(429, 277)
        Me.txtKin.MaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtKin.MinValue = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.txtKin.Name = "txtKin"
        Me.txtKin.Size = New System.Drawing.Size(113, 25)
        Me.txtKin.TabIndex = 70
        Me.txtKin.Value = Nothing
        '
        'txtBiko
        '
        Me.txtBiko.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBiko.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBiko.Location = New System.Drawing.Point(142, 446)
        Me.txtBiko.MaxLength = 500
        Me.txtBiko.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtBiko.Multiline = True
        Me.txtBiko.Name = "txtBiko"
        Me.txtBiko.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiko.Size = New System.Drawing.Size(678, 68)
        Me.txtBiko.TabIndex = 110
        '
        'txtRiyu
        '
        Me.txtRiyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRiyu.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRiyu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRiyu.Location = New System.Drawing.Point(142, 531)
        Me.txtRiyu.MaxLength = 500
        Me.txtRiyu.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtRiyu.Multiline = True
        Me.txtRiyu.Name = "txtRiyu"
        Me.txtRiyu.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRiyu.Size = New System.Drawing.Size(678, 68)
        Me.txtRiyu.TabIndex = 120
        '
        'cmbTr
        '
        Me.cmbTr.AutoConvert = False
        Me.cmbTr.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbTr.DropDown.AllowResize = False
        Me.cmbTr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTr.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTr.Format = "^\\/:*?""<>|"
        Me.cmbTr.HighlightText = True
        Me.cmbTr.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbTr.ListHeaderPane.Height = 22
        Me.cmbTr.ListHeaderPane.Visible = False
        Me.cmbTr.Location = New System.Drawing.Point(142, 333)
        Me.cmbTr.MaxLength = 50
        Me.cmbTr.Name = "cmbTr"
        Me.cmbTr.SelectedCode = ""
        Me.cmbTr.SelectedValue = ""
        Me.cmbTr.ShowRecommendedValue = True
        Me.cmbTr.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.cmbTr.Size = New System.Drawing.Size(466, 25)
        Me.cmbTr.TabIndex = 80
        Me.cmbTr.TextSubItemIndex = 1
        Me.cmbTr.UseCompatibleDrawing = True
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'lblDelete
        '
        Me.lblDelete.BackColor = System.Drawing.Color.Red
        Me.lblDelete.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblDelete.ForeColor = System.Drawing.Color.White
        Me.lblDelete.Location = New System.Drawing.Point(745, 56)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(100, 47)
        Me.lblDelete.TabIndex = 900
        Me.lblDelete.Text = "削除済"
        Me.lblDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDelete.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label4.Location = New System.Drawing.Point(32, 617)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 25)
        Me.Label4.TabIndex = 900
        Me.Label4.Text = "追加日時"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label5.Location = New System.Drawing.Point(32, 648)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 25)
        Me.Label5.TabIndex = 900
        Me.Label5.Text = "最終更新日時"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label6.Location = New System.Drawing.Point(320, 617)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 25)
        Me.Label6.TabIndex = 900
        Me.Label6.Text = "追加者"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label7.Location = New System.Drawing.Point(320, 648)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 25)
        Me.Label7.TabIndex = 900
        Me.Label7.Text = "最終更新者"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAddUser
        '
        Me.txtAddUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAddUser.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtAddUser.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddUser.HighlightText = True
        Me.txtAddUser.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddUser.Location = New System.Drawing.Point(429, 617)
        Me.txtAddUser.MaxLength = 300
        Me.txtAddUser.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtAddUser.Name = "txtAddUser"
        Me.txtAddUser.Size = New System.Drawing.Size(109, 25)
        Me.txtAddUser.TabIndex = 140
        '
        'txtUpdateUser
        '
        Me.txtUpdateUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUpdateUser.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtUpdateUser.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpdateUser.HighlightText = True
        Me.txtUpdateUser.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUpdateUser.Location = New System.Drawing.Point(429, 648)
        Me.txtUpdateUser.MaxLength = 300
        Me.txtUpdateUser.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtUpdateUser.Name = "txtUpdateUser"
        Me.txtUpdateUser.Size = New System.Drawing.Size(109, 25)
        Me.txtUpdateUser.TabIndex = 160
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label9.Location = New System.Drawing.Point(32, 389)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 39)
        Me.Label9.TabIndex = 900
        Me.Label9.Text = "電子取引" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDFile
        '
        Me.txtDFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDFile.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtDFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtDFile.HighlightText = True
        Me.txtDFile.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDFile.Location = New System.Drawing.Point(142, 389)
        Me.txtDFile.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtDFile.Name = "txtDFile"
        Me.txtDFile.Size = New System.Drawing.Size(466, 25)
        Me.txtDFile.TabIndex = 90
        Me.txtDFile.TabStop = False
        '
        'txtAddDt
        '
        Me.txtAddDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAddDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtAddDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddDt.HighlightText = True
        Me.txtAddDt.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddDt.Location = New System.Drawing.Point(142, 617)
        Me.txtAddDt.MaxLength = 300
        Me.txtAddDt.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtAddDt.Name = "txtAddDt"
        Me.txtAddDt.Size = New System.Drawing.Size(158, 25)
        Me.txtAddDt.TabIndex = 130
        '
        'txtUpdateDt
        '
        Me.txtUpdateDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUpdateDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtUpdateDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpdateDt.HighlightText = True
        Me.txtUpdateDt.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUpdateDt.Location = New System.Drawing.Point(142, 648)
        Me.txtUpdateDt.MaxLength = 300
        Me.txtUpdateDt.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtUpdateDt.Name = "txtUpdateDt"
        Me.txtUpdateDt.Size = New System.Drawing.Size(158, 25)
        Me.txtUpdateDt.TabIndex = 150
        '
        'txtTrDt
        '
        Me.txtTrDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DateYearDisplayField11.ShowLeadingZero = True
        DateLiteralDisplayField11.Text = "/"
        DateMonthDisplayField11.ShowLeadingZero = True
        DateLiteralDisplayField12.Text = "/"
        DateDayDisplayField11.ShowLeadingZero = True
        Me.txtTrDt.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateYearDisplayField11, DateLiteralDisplayField11, DateMonthDisplayField11, DateLiteralDisplayField12, DateDayDisplayField11})
        DateLiteralField11.Text = "/"
        DateLiteralField12.Text = "/"
        Me.txtTrDt.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateYearField11, DateLiteralField11, DateMonthField11, DateLiteralField12, DateDayField11})
        Me.txtTrDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtTrDt.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.txtTrDt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTrDt.Location = New System.Drawing.Point(142, 277)
        Me.txtTrDt.Name = "txtTrDt"
        Me.txtTrDt.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.txtTrDt.Size = New System.Drawing.Size(113, 25)
        Me.txtTrDt.TabIndex = 60
        Me.txtTrDt.Value = Nothing
        Me.txtTrDt.YMD = Nothing
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label14.Location = New System.Drawing.Point(32, 277)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(103, 25)
        Me.Label14.TabIndex = 900
        Me.Label14.Text = "取引日付"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(32, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 25)
        Me.Label3.TabIndex = 900
        Me.Label3.Text = "電子取引番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSeq
        '
        Me.txtSeq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSeq.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtSeq.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtSeq.HighlightText = True
        Me.txtSeq.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSeq.Location = New System.Drawing.Point(142, 80)
        Me.txtSeq.MaxLength = 300
        Me.txtSeq.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtSeq.Name = "txtSeq"
        Me.txtSeq.Size = New System.Drawing.Size(112, 25)
        Me.txtSeq.TabIndex = 0
        Me.txtSeq.TabStop = False
        '
        'txtDrop
        '
        Me.txtDrop.AllowDrop = True
        Me.txtDrop.BackColor = System.Drawing.Color.LightCyan
        Me.txtDrop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDrop.Location = New System.Drawing.Point(664, 254)
        Me.txtDrop.Name = "txtDrop"
        Me.txtDrop.Size = New System.Drawing.Size(156, 70)
        Me.txtDrop.TabIndex = 50
        Me.txtDrop.Text = "登録したいファイルを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ここに、ドラッグ＆ドロップ"
        Me.txtDrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.Red
        Me.lblFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFile.Location = New System.Drawing.Point(75, 245)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(62, 22)
        Me.lblFile.TabIndex = 900
        Me.lblFile.Text = "(必須入力)"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(75, 165)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(62, 22)
        Me.Label15.TabIndex = 900
        Me.Label15.Text = "(必須入力)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(75, 302)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(62, 22)
        Me.Label16.TabIndex = 900
        Me.Label16.Text = "(必須入力)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(75, 358)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(62, 22)
        Me.Label17.TabIndex = 900
        Me.Label17.Text = "(必須入力)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(360, 302)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(62, 22)
        Me.Label18.TabIndex = 900
        Me.Label18.Text = "(必須入力)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Location = New System.Drawing.Point(75, 471)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(62, 22)
        Me.Label19.TabIndex = 900
        Me.Label19.Text = "(任意入力)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Location = New System.Drawing.Point(32, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(239, 29)
        Me.Label20.TabIndex = 900
        Me.Label20.Text = "橙色の項目は入力不可"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRiyu
        '
        Me.lblRiyu.BackColor = System.Drawing.Color.Transparent
        Me.lblRiyu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRiyu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRiyu.ForeColor = System.Drawing.Color.Red
        Me.lblRiyu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRiyu.Location = New System.Drawing.Point(75, 556)
        Me.lblRiyu.Name = "lblRiyu"
        Me.lblRiyu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRiyu.Size = New System.Drawing.Size(62, 22)
        Me.lblRiyu.TabIndex = 900
        Me.lblRiyu.Text = "(必須入力)"
        Me.lblRiyu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(320, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 25)
        Me.Label1.TabIndex = 999
        Me.Label1.Text = "区分"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Location = New System.Drawing.Point(360, 105)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(62, 22)
        Me.Label21.TabIndex = 1000
        Me.Label21.Text = "(必須入力)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbKbn
        '
        Me.gbKbn.Controls.Add(Me.rdoUri)
        Me.gbKbn.Controls.Add(Me.rdoKai)
        Me.gbKbn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.gbKbn.Location = New System.Drawing.Point(429, 73)
        Me.gbKbn.Name = "gbKbn"
        Me.gbKbn.Size = New System.Drawing.Size(205, 41)
        Me.gbKbn.TabIndex = 10
        Me.gbKbn.TabStop = False
        '
        'rdoUri
        '
        Me.rdoUri.AutoSize = True
        Me.rdoUri.Checked = True
        Me.rdoUri.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdoUri.Location = New System.Drawing.Point(12, 15)
        Me.rdoUri.Name = "rdoUri"
        Me.rdoUri.Size = New System.Drawing.Size(55, 19)
        Me.rdoUri.TabIndex = 0
        Me.rdoUri.TabStop = True
        Me.rdoUri.Text = "売手"
        Me.rdoUri.UseVisualStyleBackColor = True
        '
        'rdoKai
        '
        Me.rdoKai.AutoSize = True
        Me.rdoKai.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdoKai.Location = New System.Drawing.Point(77, 15)
        Me.rdoKai.Name = "rdoKai"
        Me.rdoKai.Size = New System.Drawing.Size(116, 19)
        Me.rdoKai.TabIndex = 1
        Me.rdoKai.Text = "買手（支払分）"
        Me.rdoKai.UseVisualStyleBackColor = True
        '
        'tipTr
        '
        Me.tipTr.IsBalloon = True
        '
        'picTr
        '
        Me.picTr.Image = CType(resources.GetObject("picTr.Image"), System.Drawing.Image)
        Me.picTr.Location = New System.Drawing.Point(614, 336)
        Me.picTr.Name = "picTr"
        Me.picTr.Size = New System.Drawing.Size(19, 20)
        Me.picTr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTr.TabIndex = 1002
        Me.picTr.TabStop = False
        Me.tipTr.SetToolTip(Me.picTr, "ファイル名に使用できない文字（半角の \ / : * ? "" < > | ）は入力できません。")
        '
        'tipDFile
        '
        Me.tipDFile.IsBalloon = True
        '
        'picDFile
        '
        Me.picDFile.Image = CType(resources.GetObject("picDFile.Image"), System.Drawing.Image)
        Me.picDFile.Location = New System.Drawing.Point(614, 392)
        Me.picDFile.Name = "picDFile"
        Me.picDFile.Size = New System.Drawing.Size(19, 20)
        Me.picDFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDFile.TabIndex = 1002
        Me.picDFile.TabStop = False
        Me.tipDFile.SetToolTip(Me.picDFile, "[取引日付]_[取引先]_[金額]_[区分]_[種類][登録ファイルの拡張子]の形式で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "電子取引ファイルの保存先に「登録ファイル」が保存されます。")
        '
        'txtRefFilePath
        '
        Me.txtRefFilePath.AllowDrop = True
        Me.txtRefFilePath.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtRefFilePath.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtRefFilePath.HighlightText = True
        Me.txtRefFilePath.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRefFilePath.Location = New System.Drawing.Point(142, 249)
        Me.txtRefFilePath.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtRefFilePath.Name = "txtRefFilePath"
        Me.txtRefFilePath.Size = New System.Drawing.Size(466, 25)
        Me.txtRefFilePath.TabIndex = 1000
        Me.txtRefFilePath.Visible = False
        '
        'btnOpen
        '
        Me.btnOpen.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.btnOpen.Location = New System.Drawing.Point(664, 388)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(113, 27)
        Me.btnOpen.TabIndex = 100
        Me.btnOpen.TabStop = False
        Me.btnOpen.Text = "ファイルを表示"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'txtAddUserId
        '
        Me.txtAddUserId.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAddUserId.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtAddUserId.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddUserId.HighlightText = True
        Me.txtAddUserId.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddUserId.Location = New System.Drawing.Point(544, 617)
        Me.txtAddUserId.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtAddUserId.Name = "txtAddUserId"
        Me.txtAddUserId.Size = New System.Drawing.Size(109, 25)
        Me.txtAddUserId.TabIndex = 12
        Me.txtAddUserId.Visible = False
        '
        'txtUpdUserId
        '
        Me.txtUpdUserId.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUpdUserId.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtUpdUserId.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpdUserId.HighlightText = True
        Me.txtUpdUserId.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUpdUserId.Location = New System.Drawing.Point(544, 648)
        Me.txtUpdUserId.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtUpdUserId.Name = "txtUpdUserId"
        Me.txtUpdUserId.Size = New System.Drawing.Size(109, 25)
        Me.txtUpdUserId.TabIndex = 14
        Me.txtUpdUserId.Visible = False
        '
        'FrmB0120
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 689)
        Me.ControlBox = False
        Me.Controls.Add(Me.picTr)
        Me.Controls.Add(Me.picDFile)
        Me.Controls.Add(Me.gbKbn)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblRiyu)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txtDrop)
        Me.Controls.Add(Me.txtSeq)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTrDt)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtUpdateDt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDFile)
        Me.Controls.Add(Me.txtUpdUserId)
        Me.Controls.Add(Me.txtUpdateUser)
        Me.Controls.Add(Me.txtAddDt)
        Me.Controls.Add(Me.txtAddUserId)
        Me.Controls.Add(Me.txtAddUser)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDelete)
        Me.Controls.Add(Me.cmbTr)
        Me.Controls.Add(Me.txtRiyu)
        Me.Controls.Add(Me.txtBiko)
        Me.Controls.Add(Me.txtKin)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnRegist)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnReference)
        Me.Controls.Add(Me.txtRefFilePath)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.gbKind)
        Me.Name = "FrmB0120"
        Me.ShowInTaskbar = True
        Me.Text = "電子取引入力"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbKind.ResumeLayout(False)
        Me.gbKind.PerformLayout()
        CType(Me.txtKin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRiyu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbKbn.ResumeLayout(False)
        Me.gbKbn.PerformLayout()
        CType(Me.picTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefFilePath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddUserId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdUserId, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtFile As UICommon.GcTextBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnReference As System.Windows.Forms.Button
    Friend WithEvents btnRegist As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rdo8 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo1 As System.Windows.Forms.RadioButton
    Friend WithEvents gbKind As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rdo9 As System.Windows.Forms.RadioButton
    Friend WithEvents txtKin As UICommon.GcNumberEx
    Friend WithEvents txtBiko As UICommon.GcTextBoxEx
    Friend WithEvents txtRiyu As UICommon.GcTextBoxEx
    Friend WithEvents cmbTr As UICommon.GcComboBoxEx
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents rdo10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAddUser As UICommon.GcTextBoxEx
    Friend WithEvents txtUpdateUser As UICommon.GcTextBoxEx
    Friend WithEvents rdo5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDFile As UICommon.GcTextBoxEx
    Friend WithEvents rdo4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo7 As System.Windows.Forms.RadioButton
    Friend WithEvents txtAddDt As UICommon.GcTextBoxEx
    Friend WithEvents txtUpdateDt As UICommon.GcTextBoxEx
    Friend WithEvents txtTrDt As UICommon.GcDateEx
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSeq As UICommon.GcTextBoxEx
    Friend WithEvents txtDrop As System.Windows.Forms.Label
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents lblRiyu As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents gbKbn As System.Windows.Forms.GroupBox
    Friend WithEvents rdoUri As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKai As System.Windows.Forms.RadioButton
    Friend WithEvents tipDFile As System.Windows.Forms.ToolTip
    Friend WithEvents tipTr As System.Windows.Forms.ToolTip
    Friend WithEvents picDFile As System.Windows.Forms.PictureBox
    Friend WithEvents picTr As System.Windows.Forms.PictureBox
    Friend WithEvents txtRefFilePath As UICommon.GcTextBoxEx
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtAddUserId As UICommon.GcTextBoxEx
    Friend WithEvents txtUpdUserId As UICommon.GcTextBoxEx
End Class
