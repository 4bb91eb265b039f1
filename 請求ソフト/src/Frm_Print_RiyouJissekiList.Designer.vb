<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Print_RiyouJissekiList
    Inherits 請求ソフト.Frm_Base_Sub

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
        Me.lblSeikyuSbt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnHansuHyoji = New System.Windows.Forms.Button()
        Me.lblSeikyuDate = New System.Windows.Forms.Label()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.lblHansu = New System.Windows.Forms.Label()
        Me.cmbHansu = New System.Windows.Forms.ComboBox()
        Me.dtpTaishouYM = New System.Windows.Forms.DateTimePicker()
        Me.btnSearch_Kikan = New System.Windows.Forms.Button()
        Me.lblTaishouYM = New System.Windows.Forms.Label()
        Me.btnExcelOutput = New System.Windows.Forms.Button()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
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
        Me.txtShisetsuKb.TabIndex = 3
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
        Me.txtShisetsuNm.TabIndex = 2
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
        Me.btnBack.Location = New System.Drawing.Point(552, 356)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 10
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
        Me.grpGroupBox2.Size = New System.Drawing.Size(648, 154)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "印刷条件"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.lblSeikyuSbt)
        Me.pnlPanel2.Controls.Add(Me.Label1)
        Me.pnlPanel2.Controls.Add(Me.btnHansuHyoji)
        Me.pnlPanel2.Controls.Add(Me.lblSeikyuDate)
        Me.pnlPanel2.Controls.Add(Me.lblHan)
        Me.pnlPanel2.Controls.Add(Me.lblHansu)
        Me.pnlPanel2.Controls.Add(Me.cmbHansu)
        Me.pnlPanel2.Controls.Add(Me.dtpTaishouYM)
        Me.pnlPanel2.Controls.Add(Me.btnSearch_Kikan)
        Me.pnlPanel2.Controls.Add(Me.lblTaishouYM)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(632, 122)
        Me.pnlPanel2.TabIndex = 0
        '
        'lblSeikyuSbt
        '
        Me.lblSeikyuSbt.AutoSize = True
        Me.lblSeikyuSbt.Location = New System.Drawing.Point(434, 17)
        Me.lblSeikyuSbt.Name = "lblSeikyuSbt"
        Me.lblSeikyuSbt.Size = New System.Drawing.Size(279, 33)
        Me.lblSeikyuSbt.TabIndex = 7
        Me.lblSeikyuSbt.Text = "請求種別保持する用ラベル"
        Me.lblSeikyuSbt.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(917, 33)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "※最新の版が初期表示されます。過去の利用実績を出力する場合は変更してください。"
        '
        'btnHansuHyoji
        '
        Me.btnHansuHyoji.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHansuHyoji.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHansuHyoji.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHansuHyoji.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnHansuHyoji.Location = New System.Drawing.Point(235, 9)
        Me.btnHansuHyoji.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHansuHyoji.Name = "btnHansuHyoji"
        Me.btnHansuHyoji.Size = New System.Drawing.Size(96, 31)
        Me.btnHansuHyoji.TabIndex = 2
        Me.btnHansuHyoji.Text = "版数表示"
        Me.btnHansuHyoji.UseVisualStyleBackColor = False
        '
        'lblSeikyuDate
        '
        Me.lblSeikyuDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuDate.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuDate.Location = New System.Drawing.Point(209, 51)
        Me.lblSeikyuDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuDate.Name = "lblSeikyuDate"
        Me.lblSeikyuDate.Size = New System.Drawing.Size(415, 29)
        Me.lblSeikyuDate.TabIndex = 0
        Me.lblSeikyuDate.Text = "（請求年月日：2016年9月30日）"
        Me.lblSeikyuDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHan
        '
        Me.lblHan.AutoSize = True
        Me.lblHan.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHan.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHan.Location = New System.Drawing.Point(176, 54)
        Me.lblHan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(37, 33)
        Me.lblHan.TabIndex = 0
        Me.lblHan.Text = "版"
        Me.lblHan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHansu
        '
        Me.lblHansu.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHansu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHansu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHansu.Location = New System.Drawing.Point(8, 51)
        Me.lblHansu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHansu.Name = "lblHansu"
        Me.lblHansu.Size = New System.Drawing.Size(52, 29)
        Me.lblHansu.TabIndex = 0
        Me.lblHansu.Text = "版数"
        Me.lblHansu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbHansu
        '
        Me.cmbHansu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbHansu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHansu.FormattingEnabled = True
        Me.cmbHansu.ItemHeight = 23
        Me.cmbHansu.Location = New System.Drawing.Point(89, 51)
        Me.cmbHansu.Name = "cmbHansu"
        Me.cmbHansu.Size = New System.Drawing.Size(80, 29)
        Me.cmbHansu.TabIndex = 3
        '
        'dtpTaishouYM
        '
        Me.dtpTaishouYM.CustomFormat = "yyyy年M月"
        Me.dtpTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishouYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishouYM.Location = New System.Drawing.Point(89, 10)
        Me.dtpTaishouYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishouYM.Name = "dtpTaishouYM"
        Me.dtpTaishouYM.Size = New System.Drawing.Size(128, 40)
        Me.dtpTaishouYM.TabIndex = 1
        Me.dtpTaishouYM.Value = New Date(2014, 4, 1, 0, 0, 0, 0)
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
        'lblTaishouYM
        '
        Me.lblTaishouYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishouYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM.Location = New System.Drawing.Point(8, 10)
        Me.lblTaishouYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM.Name = "lblTaishouYM"
        Me.lblTaishouYM.Size = New System.Drawing.Size(79, 29)
        Me.lblTaishouYM.TabIndex = 0
        Me.lblTaishouYM.Text = "対象年月"
        Me.lblTaishouYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExcelOutput
        '
        Me.btnExcelOutput.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExcelOutput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcelOutput.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExcelOutput.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcelOutput.Location = New System.Drawing.Point(438, 356)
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
        Me.lblFooter.Location = New System.Drawing.Point(0, 350)
        Me.lblFooter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(664, 43)
        Me.lblFooter.TabIndex = 10
        Me.lblFooter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_Print_RiyouJissekiList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 390)
        Me.Controls.Add(Me.btnExcelOutput)
        Me.Controls.Add(Me.grpGroupBox2)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Controls.Add(Me.lblFooter)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Print_RiyouJissekiList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "児童利用実績一覧"
        Me.Controls.SetChildIndex(Me.lblFooter, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox2, 0)
        Me.Controls.SetChildIndex(Me.btnExcelOutput, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.pnlPanel2.PerformLayout()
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
    Friend WithEvents dtpTaishouYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch_Kikan As System.Windows.Forms.Button
    Friend WithEvents lblTaishouYM As System.Windows.Forms.Label
    Friend WithEvents cmbHansu As System.Windows.Forms.ComboBox
    Friend WithEvents lblHansu As System.Windows.Forms.Label
    Friend WithEvents btnExcelOutput As System.Windows.Forms.Button
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblHan As System.Windows.Forms.Label
    Friend WithEvents btnHansuHyoji As System.Windows.Forms.Button
    Friend WithEvents lblSeikyuDate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSeikyuSbt As Label
End Class
