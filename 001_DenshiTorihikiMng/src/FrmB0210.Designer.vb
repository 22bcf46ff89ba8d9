<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmB0210
    Inherits UICommon.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim NumberSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim DateYearDisplayField4 As GrapeCity.Win.Editors.Fields.DateYearDisplayField = New GrapeCity.Win.Editors.Fields.DateYearDisplayField()
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateYearField1 As GrapeCity.Win.Editors.Fields.DateYearField = New GrapeCity.Win.Editors.Fields.DateYearField()
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtFile = New UICommon.GcTextBoxEx(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtKin = New UICommon.GcNumberEx(Me.components)
        Me.txtBiko = New UICommon.GcTextBoxEx(Me.components)
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddUser = New UICommon.GcTextBoxEx(Me.components)
        Me.txtRUpdateUser = New UICommon.GcTextBoxEx(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDFile = New UICommon.GcTextBoxEx(Me.components)
        Me.txtAddDt = New UICommon.GcTextBoxEx(Me.components)
        Me.txtRUpdateDt = New UICommon.GcTextBoxEx(Me.components)
        Me.txtTrDt = New UICommon.GcDateEx(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeq = New UICommon.GcTextBoxEx(Me.components)
        Me.txtKind = New UICommon.GcTextBoxEx(Me.components)
        Me.txtTr = New UICommon.GcTextBoxEx(Me.components)
        Me.txtRiyu = New UICommon.GcTextBoxEx(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtUpdateDt = New UICommon.GcTextBoxEx(Me.components)
        Me.txtUpdateUser = New UICommon.GcTextBoxEx(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gbKind = New System.Windows.Forms.GroupBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtKbn = New UICommon.GcTextBoxEx(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRirekiSeq = New UICommon.GcTextBoxEx(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRUpdateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRUpdateDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRiyu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbKind.SuspendLayout()
        CType(Me.txtKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRirekiSeq, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PictureBox1.Size = New System.Drawing.Size(792, 44)
        Me.PictureBox1.TabIndex = 998
        Me.PictureBox1.TabStop = False
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFile.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtFile.HighlightText = True
        Me.txtFile.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFile.Location = New System.Drawing.Point(123, 113)
        Me.txtFile.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(466, 25)
        Me.txtFile.TabIndex = 3
        Me.txtFile.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label10.Location = New System.Drawing.Point(14, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 25)
        Me.Label10.TabIndex = 900
        Me.Label10.Text = "登録ファイル"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.Red
        Me.btnClose.Location = New System.Drawing.Point(681, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 300
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(299, 73)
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
        Me.Label8.Location = New System.Drawing.Point(14, 193)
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
        Me.Label11.Location = New System.Drawing.Point(299, 153)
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
        Me.Label12.Location = New System.Drawing.Point(14, 287)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 25)
        Me.Label12.TabIndex = 900
        Me.Label12.Text = "備考"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKin
        '
        Me.txtKin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtKin.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3}
        Me.txtKin.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField2, NumberIntegerPartDisplayField1})
        Me.txtKin.Fields.DecimalPart.MaxDigits = 0
        Me.txtKin.Fields.IntegerPart.MaxDigits = 9
        Me.txtKin.Fields.IntegerPart.MinDigits = 1
        Me.txtKin.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKin.HighlightText = True
        Me.txtKin.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKin.Location = New System.Drawing.Point(408, 153)
        Me.txtKin.MaxValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.txtKin.MinValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.txtKin.Name = "txtKin"
        Me.txtKin.ReadOnly = True
        Me.txtKin.Size = New System.Drawing.Size(95, 25)
        Me.txtKin.TabIndex = 5
        Me.txtKin.TabStop = False
        Me.txtKin.Value = Nothing
        '
        'txtBiko
        '
        Me.txtBiko.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBiko.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBiko.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBiko.Location = New System.Drawing.Point(123, 287)
        Me.txtBiko.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtBiko.Multiline = True
        Me.txtBiko.Name = "txtBiko"
        Me.txtBiko.ReadOnly = True
        Me.txtBiko.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiko.Size = New System.Drawing.Size(610, 68)
        Me.txtBiko.TabIndex = 9
        Me.txtBiko.TabStop = False
        '
        'lblDelete
        '
        Me.lblDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDelete.BackColor = System.Drawing.Color.Red
        Me.lblDelete.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblDelete.ForeColor = System.Drawing.Color.White
        Me.lblDelete.Location = New System.Drawing.Point(681, 55)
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
        Me.Label4.Location = New System.Drawing.Point(14, 370)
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
        Me.Label5.Location = New System.Drawing.Point(14, 410)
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
        Me.Label6.Location = New System.Drawing.Point(299, 370)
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
        Me.Label7.Location = New System.Drawing.Point(299, 410)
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
        Me.txtAddUser.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtAddUser.HighlightText = True
        Me.txtAddUser.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddUser.Location = New System.Drawing.Point(408, 370)
        Me.txtAddUser.MaxLength = 300
        Me.txtAddUser.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtAddUser.Name = "txtAddUser"
        Me.txtAddUser.ReadOnly = True
        Me.txtAddUser.Size = New System.Drawing.Size(109, 25)
        Me.txtAddUser.TabIndex = 11
        Me.txtAddUser.TabStop = False
        '
        'txtRUpdateUser
        '
        Me.txtRUpdateUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRUpdateUser.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtRUpdateUser.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtRUpdateUser.HighlightText = True
        Me.txtRUpdateUser.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRUpdateUser.Location = New System.Drawing.Point(408, 410)
        Me.txtRUpdateUser.MaxLength = 300
        Me.txtRUpdateUser.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtRUpdateUser.Name = "txtRUpdateUser"
        Me.txtRUpdateUser.ReadOnly = True
        Me.txtRUpdateUser.Size = New System.Drawing.Size(109, 25)
        Me.txtRUpdateUser.TabIndex = 13
        Me.txtRUpdateUser.TabStop = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label9.Location = New System.Drawing.Point(14, 233)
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
        Me.txtDFile.Location = New System.Drawing.Point(123, 233)
        Me.txtDFile.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtDFile.Name = "txtDFile"
        Me.txtDFile.ReadOnly = True
        Me.txtDFile.Size = New System.Drawing.Size(466, 25)
        Me.txtDFile.TabIndex = 7
        Me.txtDFile.TabStop = False
        '
        'txtAddDt
        '
        Me.txtAddDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAddDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtAddDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtAddDt.HighlightText = True
        Me.txtAddDt.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddDt.Location = New System.Drawing.Point(123, 370)
        Me.txtAddDt.MaxLength = 300
        Me.txtAddDt.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtAddDt.Name = "txtAddDt"
        Me.txtAddDt.ReadOnly = True
        Me.txtAddDt.Size = New System.Drawing.Size(158, 25)
        Me.txtAddDt.TabIndex = 10
        Me.txtAddDt.TabStop = False
        '
        'txtRUpdateDt
        '
        Me.txtRUpdateDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRUpdateDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtRUpdateDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtRUpdateDt.HighlightText = True
        Me.txtRUpdateDt.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRUpdateDt.Location = New System.Drawing.Point(123, 410)
        Me.txtRUpdateDt.MaxLength = 300
        Me.txtRUpdateDt.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtRUpdateDt.Name = "txtRUpdateDt"
        Me.txtRUpdateDt.ReadOnly = True
        Me.txtRUpdateDt.Size = New System.Drawing.Size(158, 25)
        Me.txtRUpdateDt.TabIndex = 12
        Me.txtRUpdateDt.TabStop = False
        '
        'txtTrDt
        '
        Me.txtTrDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTrDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DateYearDisplayField4.ShowLeadingZero = True
        DateLiteralDisplayField1.Text = "/"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "/"
        DateDayDisplayField2.ShowLeadingZero = True
        Me.txtTrDt.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateYearDisplayField4, DateLiteralDisplayField1, DateMonthDisplayField2, DateLiteralDisplayField2, DateDayDisplayField2})
        DateLiteralField1.Text = "/"
        DateLiteralField2.Text = "/"
        Me.txtTrDt.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateYearField1, DateLiteralField1, DateMonthField1, DateLiteralField2, DateDayField1})
        Me.txtTrDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtTrDt.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.txtTrDt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTrDt.Location = New System.Drawing.Point(123, 153)
        Me.txtTrDt.Name = "txtTrDt"
        Me.txtTrDt.ReadOnly = True
        Me.txtTrDt.Size = New System.Drawing.Size(114, 25)
        Me.txtTrDt.TabIndex = 4
        Me.txtTrDt.TabStop = False
        Me.txtTrDt.Value = Nothing
        Me.txtTrDt.YMD = GrapeCity.Win.Editors.YMDKind.YMD
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label14.Location = New System.Drawing.Point(14, 153)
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
        Me.Label3.Location = New System.Drawing.Point(14, 33)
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
        Me.txtSeq.Location = New System.Drawing.Point(123, 33)
        Me.txtSeq.MaxLength = 300
        Me.txtSeq.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtSeq.Name = "txtSeq"
        Me.txtSeq.ReadOnly = True
        Me.txtSeq.Size = New System.Drawing.Size(114, 25)
        Me.txtSeq.TabIndex = 0
        Me.txtSeq.TabStop = False
        '
        'txtKind
        '
        Me.txtKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtKind.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtKind.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtKind.HighlightText = True
        Me.txtKind.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKind.Location = New System.Drawing.Point(408, 73)
        Me.txtKind.MaxLength = 300
        Me.txtKind.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtKind.Name = "txtKind"
        Me.txtKind.ReadOnly = True
        Me.txtKind.Size = New System.Drawing.Size(114, 25)
        Me.txtKind.TabIndex = 2
        Me.txtKind.TabStop = False
        '
        'txtTr
        '
        Me.txtTr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTr.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtTr.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtTr.HighlightText = True
        Me.txtTr.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTr.Location = New System.Drawing.Point(123, 193)
        Me.txtTr.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtTr.Name = "txtTr"
        Me.txtTr.ReadOnly = True
        Me.txtTr.Size = New System.Drawing.Size(466, 25)
        Me.txtTr.TabIndex = 6
        Me.txtTr.TabStop = False
        '
        'txtRiyu
        '
        Me.txtRiyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRiyu.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRiyu.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRiyu.Location = New System.Drawing.Point(146, 116)
        Me.txtRiyu.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtRiyu.Multiline = True
        Me.txtRiyu.Name = "txtRiyu"
        Me.txtRiyu.ReadOnly = True
        Me.txtRiyu.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRiyu.Size = New System.Drawing.Size(610, 68)
        Me.txtRiyu.TabIndex = 2
        Me.txtRiyu.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label13.Location = New System.Drawing.Point(37, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 25)
        Me.Label13.TabIndex = 900
        Me.Label13.Text = "訂正削除理由"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUpdateDt
        '
        Me.txtUpdateDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUpdateDt.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtUpdateDt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtUpdateDt.HighlightText = True
        Me.txtUpdateDt.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUpdateDt.Location = New System.Drawing.Point(146, 64)
        Me.txtUpdateDt.MaxLength = 300
        Me.txtUpdateDt.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtUpdateDt.Name = "txtUpdateDt"
        Me.txtUpdateDt.ReadOnly = True
        Me.txtUpdateDt.Size = New System.Drawing.Size(158, 25)
        Me.txtUpdateDt.TabIndex = 0
        Me.txtUpdateDt.TabStop = False
        '
        'txtUpdateUser
        '
        Me.txtUpdateUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUpdateUser.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtUpdateUser.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtUpdateUser.HighlightText = True
        Me.txtUpdateUser.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUpdateUser.Location = New System.Drawing.Point(431, 64)
        Me.txtUpdateUser.MaxLength = 300
        Me.txtUpdateUser.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtUpdateUser.Name = "txtUpdateUser"
        Me.txtUpdateUser.ReadOnly = True
        Me.txtUpdateUser.Size = New System.Drawing.Size(109, 25)
        Me.txtUpdateUser.TabIndex = 1
        Me.txtUpdateUser.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(322, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 25)
        Me.Label1.TabIndex = 900
        Me.Label1.Text = "訂正削除者"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label15.Location = New System.Drawing.Point(37, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 25)
        Me.Label15.TabIndex = 900
        Me.Label15.Text = "訂正削除日時"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbKind
        '
        Me.gbKind.Controls.Add(Me.btnOpen)
        Me.gbKind.Controls.Add(Me.txtKbn)
        Me.gbKind.Controls.Add(Me.Label16)
        Me.gbKind.Controls.Add(Me.Label3)
        Me.gbKind.Controls.Add(Me.Label2)
        Me.gbKind.Controls.Add(Me.Label10)
        Me.gbKind.Controls.Add(Me.Label14)
        Me.gbKind.Controls.Add(Me.txtRUpdateUser)
        Me.gbKind.Controls.Add(Me.txtRUpdateDt)
        Me.gbKind.Controls.Add(Me.txtAddUser)
        Me.gbKind.Controls.Add(Me.txtTrDt)
        Me.gbKind.Controls.Add(Me.txtDFile)
        Me.gbKind.Controls.Add(Me.txtAddDt)
        Me.gbKind.Controls.Add(Me.txtTr)
        Me.gbKind.Controls.Add(Me.txtSeq)
        Me.gbKind.Controls.Add(Me.Label8)
        Me.gbKind.Controls.Add(Me.txtBiko)
        Me.gbKind.Controls.Add(Me.Label11)
        Me.gbKind.Controls.Add(Me.Label9)
        Me.gbKind.Controls.Add(Me.Label12)
        Me.gbKind.Controls.Add(Me.txtKin)
        Me.gbKind.Controls.Add(Me.Label4)
        Me.gbKind.Controls.Add(Me.Label5)
        Me.gbKind.Controls.Add(Me.Label6)
        Me.gbKind.Controls.Add(Me.Label7)
        Me.gbKind.Controls.Add(Me.txtKind)
        Me.gbKind.Controls.Add(Me.txtFile)
        Me.gbKind.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.gbKind.Location = New System.Drawing.Point(23, 213)
        Me.gbKind.Name = "gbKind"
        Me.gbKind.Size = New System.Drawing.Size(745, 455)
        Me.gbKind.TabIndex = 10
        Me.gbKind.TabStop = False
        Me.gbKind.Text = "電子取引履歴データ"
        '
        'btnOpen
        '
        Me.btnOpen.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.btnOpen.Location = New System.Drawing.Point(620, 232)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(113, 27)
        Me.btnOpen.TabIndex = 8
        Me.btnOpen.TabStop = False
        Me.btnOpen.Text = "ファイルを表示"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'txtKbn
        '
        Me.txtKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtKbn.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtKbn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtKbn.HighlightText = True
        Me.txtKbn.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKbn.Location = New System.Drawing.Point(123, 73)
        Me.txtKbn.MaxLength = 300
        Me.txtKbn.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtKbn.Name = "txtKbn"
        Me.txtKbn.ReadOnly = True
        Me.txtKbn.Size = New System.Drawing.Size(114, 25)
        Me.txtKbn.TabIndex = 1
        Me.txtKbn.TabStop = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.Label16.Location = New System.Drawing.Point(14, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 25)
        Me.Label16.TabIndex = 900
        Me.Label16.Text = "区分"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRirekiSeq
        '
        Me.txtRirekiSeq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRirekiSeq.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtRirekiSeq.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.txtRirekiSeq.HighlightText = True
        Me.txtRirekiSeq.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRirekiSeq.Location = New System.Drawing.Point(642, 190)
        Me.txtRirekiSeq.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtRirekiSeq.Name = "txtRirekiSeq"
        Me.txtRirekiSeq.ReadOnly = True
        Me.txtRirekiSeq.Size = New System.Drawing.Size(114, 25)
        Me.txtRirekiSeq.TabIndex = 3
        Me.txtRirekiSeq.TabStop = False
        Me.txtRirekiSeq.Visible = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(506, 190)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(130, 25)
        Me.Label17.TabIndex = 900
        Me.Label17.Text = "電子取引履歴番号"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label17.Visible = False
        '
        'FrmB0210
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 689)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtRirekiSeq)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtUpdateDt)
        Me.Controls.Add(Me.txtUpdateUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtRiyu)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.gbKind)
        Me.Name = "FrmB0210"
        Me.ShowInTaskbar = True
        Me.Text = "電子取引履歴詳細"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRUpdateUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRUpdateDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRiyu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateDt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbKind.ResumeLayout(False)
        CType(Me.txtKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRirekiSeq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtFile As UICommon.GcTextBoxEx
    Friend WithEvents Label10 As Label
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents btnClose As Button
    Friend WithEvents rdb8 As RadioButton
    Friend WithEvents rdb2 As RadioButton
    Friend WithEvents rdb1 As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents rdb9 As RadioButton
    Friend WithEvents txtKin As UICommon.GcNumberEx
    Friend WithEvents txtBiko As UICommon.GcTextBoxEx
    Friend WithEvents lblDelete As Label
    Friend WithEvents rdb10 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtAddUser As UICommon.GcTextBoxEx
    Friend WithEvents txtRUpdateUser As UICommon.GcTextBoxEx
    Friend WithEvents rdb5 As RadioButton
    Friend WithEvents rdb6 As RadioButton
    Friend WithEvents Label9 As Label
    Friend WithEvents txtDFile As UICommon.GcTextBoxEx
    Friend WithEvents rdb4 As RadioButton
    Friend WithEvents rdb3 As RadioButton
    Friend WithEvents rdb7 As RadioButton
    Friend WithEvents txtAddDt As UICommon.GcTextBoxEx
    Friend WithEvents txtRUpdateDt As UICommon.GcTextBoxEx
    Friend WithEvents txtTrDt As UICommon.GcDateEx
    Friend WithEvents Label14 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSeq As UICommon.GcTextBoxEx
    Friend WithEvents txtKind As UICommon.GcTextBoxEx
    Friend WithEvents txtTr As UICommon.GcTextBoxEx
    Friend WithEvents txtRiyu As UICommon.GcTextBoxEx
    Friend WithEvents Label13 As Label
    Friend WithEvents txtUpdateDt As UICommon.GcTextBoxEx
    Friend WithEvents txtUpdateUser As UICommon.GcTextBoxEx
    Friend WithEvents Label1 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents gbKind As GroupBox
    Friend WithEvents txtKbn As UICommon.GcTextBoxEx
    Friend WithEvents Label16 As Label
    Friend WithEvents btnOpen As Button
    Friend WithEvents txtRirekiSeq As UICommon.GcTextBoxEx
    Friend WithEvents Label17 As Label
End Class
