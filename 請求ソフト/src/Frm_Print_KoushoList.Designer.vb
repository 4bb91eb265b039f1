<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Print_KoushoList
    Inherits Frm_Base_Sub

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
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.btnShisetsuKensaku = New System.Windows.Forms.Button()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.lblNenrei = New System.Windows.Forms.Label()
        Me.cmbNenrei = New System.Windows.Forms.ComboBox()
        Me.dtpZaisekiYMD = New System.Windows.Forms.DateTimePicker()
        Me.btnSearch_Kikan = New System.Windows.Forms.Button()
        Me.lblZaisekiYMD = New System.Windows.Forms.Label()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.rdbSeinenYMD = New System.Windows.Forms.RadioButton()
        Me.rdbJidouShimei = New System.Windows.Forms.RadioButton()
        Me.btnExcelOutput = New System.Windows.Forms.Button()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExcelOutput2 = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        Me.grpGroupBox3.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(648, 144)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "施設・事業所情報"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.btnShisetsuKensaku)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(632, 107)
        Me.pnlPanel1.TabIndex = 0
        '
        'txtShisetsuKb
        '
        Me.txtShisetsuKb.Enabled = False
        Me.txtShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtShisetsuKb.Location = New System.Drawing.Point(144, 72)
        Me.txtShisetsuKb.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuKb.Name = "txtShisetsuKb"
        Me.txtShisetsuKb.Size = New System.Drawing.Size(280, 40)
        Me.txtShisetsuKb.TabIndex = 2
        '
        'btnShisetsuKensaku
        '
        Me.btnShisetsuKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShisetsuKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuKensaku.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnShisetsuKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuKensaku.Location = New System.Drawing.Point(528, 71)
        Me.btnShisetsuKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuKensaku.Name = "btnShisetsuKensaku"
        Me.btnShisetsuKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnShisetsuKensaku.TabIndex = 4
        Me.btnShisetsuKensaku.Text = "検　索"
        Me.btnShisetsuKensaku.UseVisualStyleBackColor = False
        '
        'lblShisetsuKb
        '
        Me.lblShisetsuKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShisetsuKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuKb.Location = New System.Drawing.Point(8, 72)
        Me.lblShisetsuKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuKb.Name = "lblShisetsuKb"
        Me.lblShisetsuKb.Size = New System.Drawing.Size(136, 30)
        Me.lblShisetsuKb.TabIndex = 5
        Me.lblShisetsuKb.Text = "施設・事業所種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Enabled = False
        Me.txtShisetsuCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtShisetsuCd.Location = New System.Drawing.Point(144, 8)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.MaxLength = 13
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 40)
        Me.txtShisetsuCd.TabIndex = 1
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Enabled = False
        Me.txtShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtShisetsuNm.Location = New System.Drawing.Point(144, 40)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(480, 40)
        Me.txtShisetsuNm.TabIndex = 3
        '
        'lblShisetsuNm
        '
        Me.lblShisetsuNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShisetsuNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuNm.Location = New System.Drawing.Point(8, 40)
        Me.lblShisetsuNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuNm.Name = "lblShisetsuNm"
        Me.lblShisetsuNm.Size = New System.Drawing.Size(117, 30)
        Me.lblShisetsuNm.TabIndex = 0
        Me.lblShisetsuNm.Text = "施設・事業所名"
        Me.lblShisetsuNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuCd
        '
        Me.lblShisetsuCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuCd.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShisetsuCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuCd.Location = New System.Drawing.Point(8, 8)
        Me.lblShisetsuCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuCd.Name = "lblShisetsuCd"
        Me.lblShisetsuCd.Size = New System.Drawing.Size(136, 30)
        Me.lblShisetsuCd.TabIndex = 0
        Me.lblShisetsuCd.Text = "施設・事業所番号"
        Me.lblShisetsuCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(552, 366)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(8, 192)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Size = New System.Drawing.Size(648, 80)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "印刷条件"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.lblNenrei)
        Me.pnlPanel2.Controls.Add(Me.cmbNenrei)
        Me.pnlPanel2.Controls.Add(Me.dtpZaisekiYMD)
        Me.pnlPanel2.Controls.Add(Me.btnSearch_Kikan)
        Me.pnlPanel2.Controls.Add(Me.lblZaisekiYMD)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(632, 48)
        Me.pnlPanel2.TabIndex = 0
        '
        'lblNenrei
        '
        Me.lblNenrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNenrei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNenrei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNenrei.Location = New System.Drawing.Point(320, 10)
        Me.lblNenrei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNenrei.Name = "lblNenrei"
        Me.lblNenrei.Size = New System.Drawing.Size(86, 29)
        Me.lblNenrei.TabIndex = 0
        Me.lblNenrei.Text = "クラス年齢"
        Me.lblNenrei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNenrei.Visible = False
        '
        'cmbNenrei
        '
        Me.cmbNenrei.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbNenrei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNenrei.FormattingEnabled = True
        Me.cmbNenrei.ItemHeight = 23
        Me.cmbNenrei.Location = New System.Drawing.Point(408, 10)
        Me.cmbNenrei.Name = "cmbNenrei"
        Me.cmbNenrei.Size = New System.Drawing.Size(80, 29)
        Me.cmbNenrei.TabIndex = 6
        Me.cmbNenrei.Visible = False
        '
        'dtpZaisekiYMD
        '
        Me.dtpZaisekiYMD.CustomFormat = "yyyy年M月"
        Me.dtpZaisekiYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpZaisekiYMD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpZaisekiYMD.Location = New System.Drawing.Point(89, 10)
        Me.dtpZaisekiYMD.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpZaisekiYMD.Name = "dtpZaisekiYMD"
        Me.dtpZaisekiYMD.Size = New System.Drawing.Size(128, 40)
        Me.dtpZaisekiYMD.TabIndex = 5
        Me.dtpZaisekiYMD.Value = New Date(2014, 4, 1, 0, 0, 0, 0)
        '
        'btnSearch_Kikan
        '
        Me.btnSearch_Kikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSearch_Kikan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch_Kikan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSearch_Kikan.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSearch_Kikan.Location = New System.Drawing.Point(864, 11)
        Me.btnSearch_Kikan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSearch_Kikan.Name = "btnSearch_Kikan"
        Me.btnSearch_Kikan.Size = New System.Drawing.Size(96, 31)
        Me.btnSearch_Kikan.TabIndex = 5
        Me.btnSearch_Kikan.Text = "検　索"
        Me.btnSearch_Kikan.UseVisualStyleBackColor = False
        '
        'lblZaisekiYMD
        '
        Me.lblZaisekiYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblZaisekiYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblZaisekiYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZaisekiYMD.Location = New System.Drawing.Point(8, 10)
        Me.lblZaisekiYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZaisekiYMD.Name = "lblZaisekiYMD"
        Me.lblZaisekiYMD.Size = New System.Drawing.Size(79, 29)
        Me.lblZaisekiYMD.TabIndex = 0
        Me.lblZaisekiYMD.Text = "対象年月"
        Me.lblZaisekiYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpGroupBox3
        '
        Me.grpGroupBox3.Controls.Add(Me.pnlPanel3)
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox3.Location = New System.Drawing.Point(8, 272)
        Me.grpGroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox3.Size = New System.Drawing.Size(648, 80)
        Me.grpGroupBox3.TabIndex = 2
        Me.grpGroupBox3.TabStop = False
        Me.grpGroupBox3.Text = "ソート順序"
        '
        'pnlPanel3
        '
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.rdbSeinenYMD)
        Me.pnlPanel3.Controls.Add(Me.rdbJidouShimei)
        Me.pnlPanel3.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(632, 48)
        Me.pnlPanel3.TabIndex = 0
        '
        'rdbSeinenYMD
        '
        Me.rdbSeinenYMD.AutoSize = True
        Me.rdbSeinenYMD.Location = New System.Drawing.Point(328, 11)
        Me.rdbSeinenYMD.Name = "rdbSeinenYMD"
        Me.rdbSeinenYMD.Size = New System.Drawing.Size(128, 37)
        Me.rdbSeinenYMD.TabIndex = 8
        Me.rdbSeinenYMD.Text = "生年月日"
        Me.rdbSeinenYMD.UseVisualStyleBackColor = True
        '
        'rdbJidouShimei
        '
        Me.rdbJidouShimei.AutoSize = True
        Me.rdbJidouShimei.Checked = True
        Me.rdbJidouShimei.Location = New System.Drawing.Point(24, 11)
        Me.rdbJidouShimei.Name = "rdbJidouShimei"
        Me.rdbJidouShimei.Size = New System.Drawing.Size(170, 37)
        Me.rdbJidouShimei.TabIndex = 7
        Me.rdbJidouShimei.TabStop = True
        Me.rdbJidouShimei.Text = "児童氏名(ｶﾅ)"
        Me.rdbJidouShimei.UseVisualStyleBackColor = True
        '
        'btnExcelOutput
        '
        Me.btnExcelOutput.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExcelOutput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcelOutput.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExcelOutput.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcelOutput.Location = New System.Drawing.Point(438, 366)
        Me.btnExcelOutput.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcelOutput.Name = "btnExcelOutput"
        Me.btnExcelOutput.Size = New System.Drawing.Size(107, 31)
        Me.btnExcelOutput.TabIndex = 9
        Me.btnExcelOutput.Text = "Excel出力"
        Me.btnExcelOutput.UseVisualStyleBackColor = False
        '
        'lblFooter
        '
        Me.lblFooter.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblFooter.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFooter.Location = New System.Drawing.Point(0, 360)
        Me.lblFooter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(664, 43)
        Me.lblFooter.TabIndex = 10
        Me.lblFooter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnExcelOutput2
        '
        Me.btnExcelOutput2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExcelOutput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcelOutput2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExcelOutput2.ForeColor = System.Drawing.Color.Pink
        Me.btnExcelOutput2.Location = New System.Drawing.Point(72, 366)
        Me.btnExcelOutput2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcelOutput2.Name = "btnExcelOutput2"
        Me.btnExcelOutput2.Size = New System.Drawing.Size(207, 31)
        Me.btnExcelOutput2.TabIndex = 9
        Me.btnExcelOutput2.Text = "Excel出力（マクロなし）"
        Me.ToolTip2.SetToolTip(Me.btnExcelOutput2, "マクロ付きのExcelが保存できない場合、こちらのボタンから出力してください。")
        Me.btnExcelOutput2.UseVisualStyleBackColor = False
        '
        'Frm_Print_KoushoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 403)
        Me.Controls.Add(Me.btnExcelOutput2)
        Me.Controls.Add(Me.btnExcelOutput)
        Me.Controls.Add(Me.grpGroupBox3)
        Me.Controls.Add(Me.grpGroupBox2)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Controls.Add(Me.lblFooter)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Print_KoushoList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "降所・降園一覧Excel"
        Me.Controls.SetChildIndex(Me.lblFooter, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox2, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox3, 0)
        Me.Controls.SetChildIndex(Me.btnExcelOutput, 0)
        Me.Controls.SetChildIndex(Me.btnExcelOutput2, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.grpGroupBox3.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        Me.pnlPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblShisetsuNm As System.Windows.Forms.Label
    Friend WithEvents txtShisetsuNm As System.Windows.Forms.TextBox
    Friend WithEvents btnShisetsuKensaku As System.Windows.Forms.Button
    Friend WithEvents txtShisetsuCd As System.Windows.Forms.TextBox
    Friend WithEvents lblShisetsuCd As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents txtShisetsuKb As System.Windows.Forms.TextBox
    Friend WithEvents lblShisetsuKb As System.Windows.Forms.Label
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents grpGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpZaisekiYMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch_Kikan As System.Windows.Forms.Button
    Friend WithEvents lblZaisekiYMD As System.Windows.Forms.Label
    Friend WithEvents cmbNenrei As System.Windows.Forms.ComboBox
    Friend WithEvents lblNenrei As System.Windows.Forms.Label
    Friend WithEvents grpGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel3 As System.Windows.Forms.Panel
    Friend WithEvents rdbSeinenYMD As System.Windows.Forms.RadioButton
    Friend WithEvents rdbJidouShimei As System.Windows.Forms.RadioButton
    Friend WithEvents btnExcelOutput As System.Windows.Forms.Button
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnExcelOutput2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As ToolTip
End Class
