<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmM0210
    Inherits UICommon.BaseForm

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.FpSpread5 = New FarPoint.Win.Spread.FpSpread()
        Me.txtDELKAFLG = New UICommon.GcTextBoxEx(Me.components)
        Me.txtUPDKAFLG = New UICommon.GcTextBoxEx(Me.components)
        Me.txtADDKAFLG = New UICommon.GcTextBoxEx(Me.components)
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSORTNO = New UICommon.GcTextBoxEx(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtKEYNAME = New UICommon.GcTextBoxEx(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtKEYCD = New UICommon.GcTextBoxEx(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBIKO = New UICommon.GcTextBoxEx(Me.components)
        CType(Me.FpSpread5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDELKAFLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUPDKAFLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtADDKAFLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSORTNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKEYNAME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKEYCD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBIKO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(518, 35)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(89, 39)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "検　索"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'FpSpread5
        '
        Me.FpSpread5.AccessibleDescription = "FpSpread5, Sheet1, Row 0, Column 0, 300"
        Me.FpSpread5.EditModeReplace = True
        Me.FpSpread5.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.FpSpread5.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread5.HorizontalScrollBar.Name = ""
        Me.FpSpread5.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread5.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread5.Location = New System.Drawing.Point(12, 93)
        Me.FpSpread5.Name = "FpSpread5"
        Me.FpSpread5.RetainSelectionBlock = False
        Me.FpSpread5.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread5.Size = New System.Drawing.Size(687, 320)
        Me.FpSpread5.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.FpSpread5.TabIndex = 3
        Me.FpSpread5.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread5.VerticalScrollBar.Name = ""
        Me.FpSpread5.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread5.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'txtDELKAFLG
        '
        Me.txtDELKAFLG.BackColor = System.Drawing.Color.Lavender
        Me.txtDELKAFLG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDELKAFLG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDELKAFLG.Location = New System.Drawing.Point(229, 225)
        Me.txtDELKAFLG.MaxLength = 10
        Me.txtDELKAFLG.Name = "txtDELKAFLG"
        Me.txtDELKAFLG.ReadOnly = True
        Me.txtDELKAFLG.Size = New System.Drawing.Size(76, 19)
        Me.txtDELKAFLG.TabIndex = 6
        Me.txtDELKAFLG.TabStop = False
        Me.txtDELKAFLG.Visible = False
        '
        'txtUPDKAFLG
        '
        Me.txtUPDKAFLG.BackColor = System.Drawing.Color.Lavender
        Me.txtUPDKAFLG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUPDKAFLG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUPDKAFLG.Location = New System.Drawing.Point(147, 225)
        Me.txtUPDKAFLG.MaxLength = 10
        Me.txtUPDKAFLG.Name = "txtUPDKAFLG"
        Me.txtUPDKAFLG.ReadOnly = True
        Me.txtUPDKAFLG.Size = New System.Drawing.Size(76, 19)
        Me.txtUPDKAFLG.TabIndex = 5
        Me.txtUPDKAFLG.TabStop = False
        Me.txtUPDKAFLG.Visible = False
        '
        'txtADDKAFLG
        '
        Me.txtADDKAFLG.BackColor = System.Drawing.Color.Lavender
        Me.txtADDKAFLG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtADDKAFLG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtADDKAFLG.Location = New System.Drawing.Point(65, 225)
        Me.txtADDKAFLG.MaxLength = 10
        Me.txtADDKAFLG.Name = "txtADDKAFLG"
        Me.txtADDKAFLG.ReadOnly = True
        Me.txtADDKAFLG.Size = New System.Drawing.Size(76, 19)
        Me.txtADDKAFLG.TabIndex = 4
        Me.txtADDKAFLG.TabStop = False
        Me.txtADDKAFLG.Visible = False
        '
        'btnEnter
        '
        Me.btnEnter.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnter.Location = New System.Drawing.Point(353, 214)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(107, 30)
        Me.btnEnter.TabIndex = 7
        Me.btnEnter.Text = "登録"
        Me.btnEnter.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(465, 214)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(107, 30)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(-12, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(77, 25)
        Me.Label2.TabIndex = 992
        Me.Label2.Text = "備考"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSORTNO
        '
        Me.txtSORTNO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSORTNO.Format = "9"
        Me.txtSORTNO.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSORTNO.Location = New System.Drawing.Point(65, 185)
        Me.txtSORTNO.MaxLength = 3
        Me.txtSORTNO.Name = "txtSORTNO"
        Me.txtSORTNO.Size = New System.Drawing.Size(44, 19)
        Me.txtSORTNO.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(-14, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(79, 25)
        Me.Label1.TabIndex = 989
        Me.Label1.Text = "表示順"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKEYNAME
        '
        Me.txtKEYNAME.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKEYNAME.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtKEYNAME.Location = New System.Drawing.Point(65, 56)
        Me.txtKEYNAME.MaxLength = 255
        Me.txtKEYNAME.Name = "txtKEYNAME"
        Me.txtKEYNAME.Size = New System.Drawing.Size(298, 19)
        Me.txtKEYNAME.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(-12, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(77, 25)
        Me.Label7.TabIndex = 984
        Me.Label7.Text = "*コード名"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKEYCD
        '
        Me.txtKEYCD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKEYCD.Format = "@A9"
        Me.txtKEYCD.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtKEYCD.Location = New System.Drawing.Point(65, 25)
        Me.txtKEYCD.MaxLength = 50
        Me.txtKEYCD.Name = "txtKEYCD"
        Me.txtKEYCD.Size = New System.Drawing.Size(191, 19)
        Me.txtKEYCD.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(-14, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(79, 25)
        Me.Label5.TabIndex = 982
        Me.Label5.Text = "*コード"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBIKO
        '
        Me.txtBIKO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.txtBIKO.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBIKO.Location = New System.Drawing.Point(65, 88)
        Me.txtBIKO.MaxLength = 250
        Me.txtBIKO.MaxLengthUnit = GrapeCity.Win.Editors.LengthUnit.Byte
        Me.txtBIKO.Multiline = True
        Me.txtBIKO.Name = "txtBIKO"
        Me.txtBIKO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBIKO.Size = New System.Drawing.Size(507, 82)
        Me.txtBIKO.TabIndex = 993
        '
        'FrmM0210
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(601, 274)
        Me.Controls.Add(Me.txtBIKO)
        Me.Controls.Add(Me.txtDELKAFLG)
        Me.Controls.Add(Me.txtUPDKAFLG)
        Me.Controls.Add(Me.txtADDKAFLG)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSORTNO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtKEYNAME)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtKEYCD)
        Me.Controls.Add(Me.Label5)
        Me.Icon = My.Resources.Resources.DenshiTorihikiMng
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 230)
        Me.Name = "FrmM0210"
        Me.Text = "システム情報入力"
        CType(Me.FpSpread5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDELKAFLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUPDKAFLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtADDKAFLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSORTNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKEYNAME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKEYCD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBIKO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FpSpread5 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents txtKEYNAME As UICommon.GcTextBoxEx
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtKEYCD As UICommon.GcTextBoxEx
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSORTNO As UICommon.GcTextBoxEx
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtADDKAFLG As UICommon.GcTextBoxEx
    Friend WithEvents txtUPDKAFLG As UICommon.GcTextBoxEx
    Friend WithEvents txtDELKAFLG As UICommon.GcTextBoxEx
    Friend WithEvents txtBIKO As UICommon.GcTextBoxEx

End Class
