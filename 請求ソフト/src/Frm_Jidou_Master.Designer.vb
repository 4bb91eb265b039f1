Partial Class Frm_Jidou_Master
    Inherits Frm_Base_Main

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFoldJidouKensaku = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.btnShowRirekiList = New System.Windows.Forms.Button()
        Me.dtpTaisyouYM = New System.Windows.Forms.DateTimePicker()
        Me.lblTaisyoYM = New System.Windows.Forms.Label()
        Me.chkTekiyou = New System.Windows.Forms.CheckBox()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.txtNendoShitei = New System.Windows.Forms.TextBox()
        Me.cmbNenrei = New System.Windows.Forms.ComboBox()
        Me.chkTaisho = New System.Windows.Forms.CheckBox()
        Me.lblNenrei = New System.Windows.Forms.Label()
        Me.lblNendoShitei = New System.Windows.Forms.Label()
        Me.txtJidouShiNm = New System.Windows.Forms.TextBox()
        Me.txtJidouMeiNm = New System.Windows.Forms.TextBox()
        Me.txtJidouCd = New System.Windows.Forms.TextBox()
        Me.lblJidouCd = New System.Windows.Forms.Label()
        Me.lblJidouShiNm = New System.Windows.Forms.Label()
        Me.lblJidouMeiNm = New System.Windows.Forms.Label()
        Me.btnJidouKensaku = New System.Windows.Forms.Button()
        Me.grpGroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnCSV = New System.Windows.Forms.Button()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnFoldShisetsuKensaku = New System.Windows.Forms.Button()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.btnShisetsuKensaku = New System.Windows.Forms.Button()
        Me.btnNendoKoushin = New System.Windows.Forms.Button()
        Me.dgvJidou_Master = New System.Windows.Forms.DataGridView()
        Me.btnShinki = New System.Windows.Forms.Button()
        Me.btnTaisho = New System.Windows.Forms.Button()
        Me.btnFukusha = New System.Windows.Forms.Button()
        Me.btnRireki = New System.Windows.Forms.Button()
        Me.btnKakoRireki = New System.Windows.Forms.Button()
        Me.btnSyusei = New System.Windows.Forms.Button()
        Me.btnSansho = New System.Windows.Forms.Button()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.btnEnchouTime = New System.Windows.Forms.Button()
        Me.btnZenSentaku = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dgcJidouMasterPk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaisho = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcNenrei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouShimei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouShi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouMei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouSeinenYMD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNinteiKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHoikuHituyoRyo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHogoshaShimei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHogoshaShi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHogoshaMei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouYMD_Kaishi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouYMD_Syuryo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNyushoYMD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaishoYMD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHutanKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKuniHutanKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKyoudaiKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHutanGaku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSiKijyunHoiku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIgai = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcJidouCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNinteiYMD_Kaishi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNinteiYMD_Syuryo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcZip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJusho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHosokuKyuhu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHosokuYMD_Kaishi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHosokuYMD_Syuryo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJuGyoin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEnchoRiyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShouGaijiHoiku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShogainintei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShogaijihoiku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFukushokuhi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUpdateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpGroupBox2.SuspendLayout
        Me.pnlPanel1.SuspendLayout
        Me.grpGroupBox4.SuspendLayout
        Me.pnlPanel3.SuspendLayout
        Me.grpGroupBox1.SuspendLayout
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainer1.Panel1.SuspendLayout
        Me.SplitContainer1.Panel2.SuspendLayout
        Me.SplitContainer1.SuspendLayout
        CType(Me.SplitContainer2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainer2.Panel1.SuspendLayout
        Me.SplitContainer2.Panel2.SuspendLayout
        Me.SplitContainer2.SuspendLayout
        Me.grpGroupBox3.SuspendLayout
        Me.pnlPanel2.SuspendLayout
        CType(Me.dgvJidou_Master,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Controls.Add(Me.btnFoldJidouKensaku)
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Size = New System.Drawing.Size(248, 440)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = false
        Me.grpGroupBox2.Text = "検索条件"
        '
        'btnFoldJidouKensaku
        '
        Me.btnFoldJidouKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnFoldJidouKensaku.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFoldJidouKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFoldJidouKensaku.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnFoldJidouKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFoldJidouKensaku.Location = New System.Drawing.Point(cHOSOKUKYUHU, 0)
        Me.btnFoldJidouKensaku.Name = "btnFoldJidouKensaku"
        Me.btnFoldJidouKensaku.Size = New System.Drawing.Size(NINTEISHO_NO, JUGYOUINWAKJIOU_FLG)
        Me.btnFoldJidouKensaku.TabIndex = 116
        Me.btnFoldJidouKensaku.Text = "＜"
        Me.btnFoldJidouKensaku.UseVisualStyleBackColor = false
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.pnlPanel1.Controls.Add(Me.btnShowRirekiList)
        Me.pnlPanel1.Controls.Add(Me.dtpTaisyouYM)
        Me.pnlPanel1.Controls.Add(Me.lblTaisyoYM)
        Me.pnlPanel1.Controls.Add(Me.chkTekiyou)
        Me.pnlPanel1.Controls.Add(Me.lblNendo)
        Me.pnlPanel1.Controls.Add(Me.txtNendoShitei)
        Me.pnlPanel1.Controls.Add(Me.cmbNenrei)
        Me.pnlPanel1.Controls.Add(Me.chkTaisho)
        Me.pnlPanel1.Controls.Add(Me.lblNenrei)
        Me.pnlPanel1.Controls.Add(Me.lblNendoShitei)
        Me.pnlPanel1.Controls.Add(Me.txtJidouShiNm)
        Me.pnlPanel1.Controls.Add(Me.txtJidouMeiNm)
        Me.pnlPanel1.Controls.Add(Me.txtJidouCd)
        Me.pnlPanel1.Controls.Add(Me.lblJidouCd)
        Me.pnlPanel1.Controls.Add(Me.lblJidouShiNm)
        Me.pnlPanel1.Controls.Add(Me.lblJidouMeiNm)
        Me.pnlPanel1.Controls.Add(Me.btnJidouKensaku)
        Me.pnlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel1.Location = New System.Drawing.Point(4, 26)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(240, 410)
        Me.pnlPanel1.TabIndex = 0
        '
        'btnShowRirekiList
        '
        Me.btnShowRirekiList.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnShowRirekiList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowRirekiList.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnShowRirekiList.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShowRirekiList.Location = New System.Drawing.Point(8, 368)
        Me.btnShowRirekiList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShowRirekiList.Name = "btnShowRirekiList"
        Me.btnShowRirekiList.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnShowRirekiList.TabIndex = TAISHO_DATE
        Me.btnShowRirekiList.Text = "履歴一覧"
        Me.btnShowRirekiList.UseVisualStyleBackColor = false
        Me.btnShowRirekiList.Visible = false
        '
        'dtpTaisyouYM
        '
        Me.dtpTaisyouYM.CustomFormat = "yyyy年M月"
        Me.dtpTaisyouYM.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.dtpTaisyouYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaisyouYM.Location = New System.Drawing.Point(8, 256)
        Me.dtpTaisyouYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaisyouYM.Name = "dtpTaisyouYM"
        Me.dtpTaisyouYM.ShowCheckBox = true
        Me.dtpTaisyouYM.Size = New System.Drawing.Size(150, 29)
        Me.dtpTaisyouYM.TabIndex = 7
        Me.dtpTaisyouYM.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblTaisyoYM
        '
        Me.lblTaisyoYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblTaisyoYM.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblTaisyoYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaisyoYM.Location = New System.Drawing.Point(8, 232)
        Me.lblTaisyoYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaisyoYM.Name = "lblTaisyoYM"
        Me.lblTaisyoYM.Size = New System.Drawing.Size(88, 29)
        Me.lblTaisyoYM.TabIndex = NYUSHO_DATE
        Me.lblTaisyoYM.Text = "対象年月"
        Me.lblTaisyoYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTekiyou
        '
        Me.chkTekiyou.AutoSize = true
        Me.chkTekiyou.Location = New System.Drawing.Point(16, 328)
        Me.chkTekiyou.Name = "chkTekiyou"
        Me.chkTekiyou.Size = New System.Drawing.Size(164, cZIP)
        Me.chkTekiyou.TabIndex = 9
        Me.chkTekiyou.Text = "適用履歴を表示する"
        Me.chkTekiyou.UseVisualStyleBackColor = true
        '
        'lblNendo
        '
        Me.lblNendo.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblNendo.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblNendo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNendo.Location = New System.Drawing.Point(75, 200)
        Me.lblNendo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(cSHIGAIJIDOU_FLG, 29)
        Me.lblNendo.TabIndex = 0
        Me.lblNendo.Text = "年度"
        Me.lblNendo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNendoShitei
        '
        Me.txtNendoShitei.Location = New System.Drawing.Point(8, 200)
        Me.txtNendoShitei.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNendoShitei.MaxLength = 4
        Me.txtNendoShitei.Name = "txtNendoShitei"
        Me.txtNendoShitei.Size = New System.Drawing.Size(64, 29)
        Me.txtNendoShitei.TabIndex = 5
        Me.txtNendoShitei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbNenrei
        '
        Me.cmbNenrei.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbNenrei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNenrei.FormattingEnabled = true
        Me.cmbNenrei.Location = New System.Drawing.Point(128, 200)
        Me.cmbNenrei.Name = "cmbNenrei"
        Me.cmbNenrei.Size = New System.Drawing.Size(cSHIKIJUN_HOIKURYO, JUGYOUINWAKJIOU_FLG)
        Me.cmbNenrei.TabIndex = 6
        '
        'chkTaisho
        '
        Me.chkTaisho.AutoSize = true
        Me.chkTaisho.Checked = true
        Me.chkTaisho.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTaisho.Location = New System.Drawing.Point(16, 296)
        Me.chkTaisho.Name = "chkTaisho"
        Me.chkTaisho.Size = New System.Drawing.Size(194, cZIP)
        Me.chkTaisho.TabIndex = 8
        Me.chkTaisho.Text = "退所している児童を除く"
        Me.chkTaisho.UseVisualStyleBackColor = true
        '
        'lblNenrei
        '
        Me.lblNenrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblNenrei.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblNenrei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNenrei.Location = New System.Drawing.Point(124, 176)
        Me.lblNenrei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNenrei.Name = "lblNenrei"
        Me.lblNenrei.Size = New System.Drawing.Size(88, 29)
        Me.lblNenrei.TabIndex = 13
        Me.lblNenrei.Text = "クラス年齢"
        Me.lblNenrei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNendoShitei
        '
        Me.lblNendoShitei.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblNendoShitei.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblNendoShitei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNendoShitei.Location = New System.Drawing.Point(8, 176)
        Me.lblNendoShitei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNendoShitei.Name = "lblNendoShitei"
        Me.lblNendoShitei.Size = New System.Drawing.Size(cSHOGAININTEI_KBN, 29)
        Me.lblNendoShitei.TabIndex = 9
        Me.lblNendoShitei.Text = "年度指定(西暦)"
        Me.lblNendoShitei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouShiNm
        '
        Me.txtJidouShiNm.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouShiNm.Location = New System.Drawing.Point(8, 88)
        Me.txtJidouShiNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouShiNm.MaxLength = cJIDOU_NAME
        Me.txtJidouShiNm.Name = "txtJidouShiNm"
        Me.txtJidouShiNm.Size = New System.Drawing.Size(216, 29)
        Me.txtJidouShiNm.TabIndex = 3
        '
        'txtJidouMeiNm
        '
        Me.txtJidouMeiNm.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouMeiNm.Location = New System.Drawing.Point(8, 144)
        Me.txtJidouMeiNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouMeiNm.MaxLength = cJIDOU_NAME
        Me.txtJidouMeiNm.Name = "txtJidouMeiNm"
        Me.txtJidouMeiNm.Size = New System.Drawing.Size(216, 29)
        Me.txtJidouMeiNm.TabIndex = 4
        '
        'txtJidouCd
        '
        Me.txtJidouCd.Location = New System.Drawing.Point(8, 32)
        Me.txtJidouCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouCd.MaxLength = 13
        Me.txtJidouCd.Name = "txtJidouCd"
        Me.txtJidouCd.Size = New System.Drawing.Size(128, 29)
        Me.txtJidouCd.TabIndex = 2
        '
        'lblJidouCd
        '
        Me.lblJidouCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblJidouCd.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblJidouCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouCd.Location = New System.Drawing.Point(8, 8)
        Me.lblJidouCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouCd.Name = "lblJidouCd"
        Me.lblJidouCd.Size = New System.Drawing.Size(88, 29)
        Me.lblJidouCd.TabIndex = 0
        Me.lblJidouCd.Text = "認定証番号"
        Me.lblJidouCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJidouShiNm
        '
        Me.lblJidouShiNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblJidouShiNm.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblJidouShiNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouShiNm.Location = New System.Drawing.Point(8, 64)
        Me.lblJidouShiNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouShiNm.Name = "lblJidouShiNm"
        Me.lblJidouShiNm.Size = New System.Drawing.Size(cTAISHO_DATE, 29)
        Me.lblJidouShiNm.TabIndex = 0
        Me.lblJidouShiNm.Text = "児童氏(ｶﾅ)"
        Me.lblJidouShiNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJidouMeiNm
        '
        Me.lblJidouMeiNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblJidouMeiNm.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblJidouMeiNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouMeiNm.Location = New System.Drawing.Point(8, cSHOGAININTEI_KBN)
        Me.lblJidouMeiNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouMeiNm.Name = "lblJidouMeiNm"
        Me.lblJidouMeiNm.Size = New System.Drawing.Size(cTAISHO_DATE, 29)
        Me.lblJidouMeiNm.TabIndex = 0
        Me.lblJidouMeiNm.Text = "児童名(ｶﾅ)"
        Me.lblJidouMeiNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnJidouKensaku
        '
        Me.btnJidouKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnJidouKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouKensaku.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnJidouKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouKensaku.Location = New System.Drawing.Point(128, 368)
        Me.btnJidouKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnJidouKensaku.Name = "btnJidouKensaku"
        Me.btnJidouKensaku.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnJidouKensaku.TabIndex = 10
        Me.btnJidouKensaku.Text = "検　索"
        Me.btnJidouKensaku.UseVisualStyleBackColor = false
        '
        'grpGroupBox4
        '
        Me.grpGroupBox4.Controls.Add(Me.pnlPanel3)
        Me.grpGroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpGroupBox4.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.grpGroupBox4.Location = New System.Drawing.Point(0, 450)
        Me.grpGroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox4.Name = "grpGroupBox4"
        Me.grpGroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox4.Size = New System.Drawing.Size(248, 96)
        Me.grpGroupBox4.TabIndex = 12
        Me.grpGroupBox4.TabStop = false
        Me.grpGroupBox4.Text = "ファイル取込"
        '
        'pnlPanel3
        '
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.pnlPanel3.Controls.Add(Me.btnExcel)
        Me.pnlPanel3.Controls.Add(Me.btnCSV)
        Me.pnlPanel3.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(232, 64)
        Me.pnlPanel3.TabIndex = 0
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnExcel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcel.Location = New System.Drawing.Point(69, 16)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnExcel.TabIndex = 13
        Me.btnExcel.Text = "Excel取込"
        Me.btnExcel.UseVisualStyleBackColor = false
        '
        'btnCSV
        '
        Me.btnCSV.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCSV.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnCSV.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCSV.Location = New System.Drawing.Point(cSHOGAININTEI_KBN, 16)
        Me.btnCSV.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCSV.Name = "btnCSV"
        Me.btnCSV.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnCSV.TabIndex = NYUSHO_DATE
        Me.btnCSV.Text = "CSV取込"
        Me.btnCSV.UseVisualStyleBackColor = false
        Me.btnCSV.Visible = false
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.Controls.Add(Me.SplitContainer1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox1.Size = New System.Drawing.Size(992, 576)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = false
        Me.grpGroupBox1.Text = "児童情報"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = true
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 26)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpGroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpGroupBox2)
        Me.SplitContainer1.Panel1MinSize = NINTEISHO_NO
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2MinSize = NINTEISHO_NO
        Me.SplitContainer1.Size = New System.Drawing.Size(984, 546)
        Me.SplitContainer1.SplitterDistance = 248
        Me.SplitContainer1.TabIndex = 116
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = true
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(1)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.grpGroupBox3)
        Me.SplitContainer2.Panel1MinSize = NINTEISHO_NO
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnNendoKoushin)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvJidou_Master)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnShinki)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnTaisho)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnFukusha)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnRireki)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnKakoRireki)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnSyusei)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnSansho)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnSakujo)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnEnchouTime)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnZenSentaku)
        Me.SplitContainer2.Panel2MinSize = NINTEISHO_NO
        Me.SplitContainer2.Size = New System.Drawing.Size(726, 545)
        Me.SplitContainer2.SplitterDistance = 113
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'grpGroupBox3
        '
        Me.grpGroupBox3.Controls.Add(Me.btnFoldShisetsuKensaku)
        Me.grpGroupBox3.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.grpGroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox3.Size = New System.Drawing.Size(726, 113)
        Me.grpGroupBox3.TabIndex = 10
        Me.grpGroupBox3.TabStop = false
        Me.grpGroupBox3.Text = "施設・事業所情報"
        '
        'btnFoldShisetsuKensaku
        '
        Me.btnFoldShisetsuKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnFoldShisetsuKensaku.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFoldShisetsuKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFoldShisetsuKensaku.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnFoldShisetsuKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFoldShisetsuKensaku.Location = New System.Drawing.Point(144, 2)
        Me.btnFoldShisetsuKensaku.Name = "btnFoldShisetsuKensaku"
        Me.btnFoldShisetsuKensaku.Size = New System.Drawing.Size(NINTEISHO_NO, JUGYOUINWAKJIOU_FLG)
        Me.btnFoldShisetsuKensaku.TabIndex = cSHOGAIJI_KBN
        Me.btnFoldShisetsuKensaku.Text = "∧"
        Me.btnFoldShisetsuKensaku.UseVisualStyleBackColor = false
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.pnlPanel2.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel2.Controls.Add(Me.txtShisetsuKb)
        Me.pnlPanel2.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel2.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel2.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel2.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel2.Controls.Add(Me.btnShisetsuKensaku)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(704, cSHIKIJUN_HOIKURYO)
        Me.pnlPanel2.TabIndex = 0
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtShisetsuNm.Enabled = false
        Me.txtShisetsuNm.Location = New System.Drawing.Point(137, cSHIGAIJIDOU_FLG)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(450, 29)
        Me.txtShisetsuNm.TabIndex = 2
        '
        'txtShisetsuKb
        '
        Me.txtShisetsuKb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtShisetsuKb.Enabled = false
        Me.txtShisetsuKb.Location = New System.Drawing.Point(416, 8)
        Me.txtShisetsuKb.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuKb.Name = "txtShisetsuKb"
        Me.txtShisetsuKb.Size = New System.Drawing.Size(274, 29)
        Me.txtShisetsuKb.TabIndex = 3
        '
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Enabled = false
        Me.txtShisetsuCd.Location = New System.Drawing.Point(137, 8)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 29)
        Me.txtShisetsuCd.TabIndex = 1
        '
        'lblShisetsuCd
        '
        Me.lblShisetsuCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblShisetsuCd.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblShisetsuCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuCd.Location = New System.Drawing.Point(5, 8)
        Me.lblShisetsuCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuCd.Name = "lblShisetsuCd"
        Me.lblShisetsuCd.Size = New System.Drawing.Size(130, 29)
        Me.lblShisetsuCd.TabIndex = 0
        Me.lblShisetsuCd.Text = "施設・事業所番号"
        Me.lblShisetsuCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuKb
        '
        Me.lblShisetsuKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblShisetsuKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuKb.Location = New System.Drawing.Point(280, 8)
        Me.lblShisetsuKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuKb.Name = "lblShisetsuKb"
        Me.lblShisetsuKb.Size = New System.Drawing.Size(130, 29)
        Me.lblShisetsuKb.TabIndex = 0
        Me.lblShisetsuKb.Text = "施設・事業所種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuNm
        '
        Me.lblShisetsuNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.lblShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11!)
        Me.lblShisetsuNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuNm.Location = New System.Drawing.Point(5, cSHIGAIJIDOU_FLG)
        Me.lblShisetsuNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuNm.Name = "lblShisetsuNm"
        Me.lblShisetsuNm.Size = New System.Drawing.Size(cSHOGAININTEI_KBN, 29)
        Me.lblShisetsuNm.TabIndex = 0
        Me.lblShisetsuNm.Text = "施設・事業所名"
        Me.lblShisetsuNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShisetsuKensaku
        '
        Me.btnShisetsuKensaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnShisetsuKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnShisetsuKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuKensaku.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuKensaku.Location = New System.Drawing.Point(594, 39)
        Me.btnShisetsuKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuKensaku.Name = "btnShisetsuKensaku"
        Me.btnShisetsuKensaku.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnShisetsuKensaku.TabIndex = 11
        Me.btnShisetsuKensaku.Text = "検　索"
        Me.btnShisetsuKensaku.UseVisualStyleBackColor = false
        '
        'btnNendoKoushin
        '
        Me.btnNendoKoushin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnNendoKoushin.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnNendoKoushin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNendoKoushin.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnNendoKoushin.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnNendoKoushin.Location = New System.Drawing.Point(449, 4)
        Me.btnNendoKoushin.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNendoKoushin.Name = "btnNendoKoushin"
        Me.btnNendoKoushin.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnNendoKoushin.TabIndex = cSHOGAIJI_KBN
        Me.btnNendoKoushin.Text = "年度更新"
        Me.btnNendoKoushin.UseVisualStyleBackColor = false
        '
        'dgvJidou_Master
        '
        Me.dgvJidou_Master.AllowUserToAddRows = false
        Me.dgvJidou_Master.AllowUserToDeleteRows = false
        Me.dgvJidou_Master.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvJidou_Master.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvJidou_Master.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvJidou_Master.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvJidou_Master.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJidou_Master.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcJidouMasterPk, Me.dgcTaisho, Me.dgcNenrei, Me.dgcJidouShimei, Me.dgcJidouShi, Me.dgcJidouMei, Me.dgcJidouSeinenYMD, Me.dgcNinteiKb, Me.dgcHoikuHituyoRyo, Me.dgcHogoshaShimei, Me.dgcHogoshaShi, Me.dgcHogoshaMei, Me.dgcTekiyouYMD_Kaishi, Me.dgcTekiyouYMD_Syuryo, Me.dgcNyushoYMD, Me.dgcTaishoYMD, Me.dgcHutanKb, Me.dgcKuniHutanKb, Me.dgcKyoudaiKb, Me.dgcHutanGaku, Me.dgcSiKijyunHoiku, Me.dgcIgai, Me.dgcJidouCd, Me.dgcNinteiYMD_Kaishi, Me.dgcNinteiYMD_Syuryo, Me.dgcZip, Me.dgcJusho, Me.dgcHosokuKyuhu, Me.dgcHosokuYMD_Kaishi, Me.dgcHosokuYMD_Syuryo, Me.dgcJuGyoin, Me.dgcEnchoRiyou, Me.dgcShouGaijiHoiku, Me.dgcShogainintei, Me.dgcShogaijihoiku, Me.dgcFukushokuhi, Me.dgcUpdateTime})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvJidou_Master.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvJidou_Master.Location = New System.Drawing.Point(4, 38)
        Me.dgvJidou_Master.Margin = New System.Windows.Forms.Padding(1)
        Me.dgvJidou_Master.MultiSelect = false
        Me.dgvJidou_Master.Name = "dgvJidou_Master"
        Me.dgvJidou_Master.RowHeadersVisible = false
        Me.dgvJidou_Master.RowTemplate.Height = 21
        Me.dgvJidou_Master.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJidou_Master.Size = New System.Drawing.Size(713, 364)
        Me.dgvJidou_Master.StandardTab = true
        Me.dgvJidou_Master.TabIndex = TAISHO_DATE
        '
        'btnShinki
        '
        Me.btnShinki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnShinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnShinki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShinki.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnShinki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShinki.Location = New System.Drawing.Point(190, 404)
        Me.btnShinki.Margin = New System.Windows.Forms.Padding(1)
        Me.btnShinki.Name = "btnShinki"
        Me.btnShinki.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnShinki.TabIndex = 17
        Me.btnShinki.Text = "新規登録"
        Me.btnShinki.UseVisualStyleBackColor = false
        '
        'btnTaisho
        '
        Me.btnTaisho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnTaisho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnTaisho.Enabled = false
        Me.btnTaisho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTaisho.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnTaisho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnTaisho.Location = New System.Drawing.Point(93, 404)
        Me.btnTaisho.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTaisho.Name = "btnTaisho"
        Me.btnTaisho.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnTaisho.TabIndex = NINTEISHO_NO
        Me.btnTaisho.Text = "退　所"
        Me.btnTaisho.UseVisualStyleBackColor = false
        '
        'btnFukusha
        '
        Me.btnFukusha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnFukusha.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnFukusha.Enabled = false
        Me.btnFukusha.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFukusha.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnFukusha.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFukusha.Location = New System.Drawing.Point(279, 404)
        Me.btnFukusha.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFukusha.Name = "btnFukusha"
        Me.btnFukusha.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnFukusha.TabIndex = 24
        Me.btnFukusha.Text = "複　写"
        Me.btnFukusha.UseVisualStyleBackColor = false
        '
        'btnRireki
        '
        Me.btnRireki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnRireki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnRireki.Enabled = false
        Me.btnRireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRireki.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnRireki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnRireki.Location = New System.Drawing.Point(368, 404)
        Me.btnRireki.Margin = New System.Windows.Forms.Padding(1)
        Me.btnRireki.Name = "btnRireki"
        Me.btnRireki.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnRireki.TabIndex = 18
        Me.btnRireki.Text = "履歴追加"
        Me.btnRireki.UseVisualStyleBackColor = false
        '
        'btnKakoRireki
        '
        Me.btnKakoRireki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnKakoRireki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnKakoRireki.Enabled = false
        Me.btnKakoRireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKakoRireki.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnKakoRireki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKakoRireki.Location = New System.Drawing.Point(457, 404)
        Me.btnKakoRireki.Margin = New System.Windows.Forms.Padding(1)
        Me.btnKakoRireki.Name = "btnKakoRireki"
        Me.btnKakoRireki.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnKakoRireki.TabIndex = 116
        Me.btnKakoRireki.Text = "履歴分割"
        Me.btnKakoRireki.UseVisualStyleBackColor = false
        '
        'btnSyusei
        '
        Me.btnSyusei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnSyusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnSyusei.Enabled = false
        Me.btnSyusei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSyusei.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSyusei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSyusei.Location = New System.Drawing.Point(546, 404)
        Me.btnSyusei.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSyusei.Name = "btnSyusei"
        Me.btnSyusei.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnSyusei.TabIndex = cJIDOU_NAME
        Me.btnSyusei.Text = "修　正"
        Me.btnSyusei.UseVisualStyleBackColor = false
        '
        'btnSansho
        '
        Me.btnSansho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnSansho.Enabled = false
        Me.btnSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSansho.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSansho.Location = New System.Drawing.Point(635, 404)
        Me.btnSansho.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSansho.Name = "btnSansho"
        Me.btnSansho.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnSansho.TabIndex = 20
        Me.btnSansho.Text = "参　照"
        Me.btnSansho.UseVisualStyleBackColor = false
        '
        'btnSakujo
        '
        Me.btnSakujo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnSakujo.Enabled = false
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.Location = New System.Drawing.Point(4, 404)
        Me.btnSakujo.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(88, cJIDOU_ADDRESS1)
        Me.btnSakujo.TabIndex = 16
        Me.btnSakujo.Text = "削　除"
        Me.btnSakujo.UseVisualStyleBackColor = false
        '
        'btnEnchouTime
        '
        Me.btnEnchouTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnEnchouTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnEnchouTime.Enabled = false
        Me.btnEnchouTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnchouTime.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnEnchouTime.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEnchouTime.Location = New System.Drawing.Point(555, 4)
        Me.btnEnchouTime.Margin = New System.Windows.Forms.Padding(2)
        Me.btnEnchouTime.Name = "btnEnchouTime"
        Me.btnEnchouTime.Size = New System.Drawing.Size(160, cJIDOU_ADDRESS1)
        Me.btnEnchouTime.TabIndex = cJIDOU_HOGOSHANAME
        Me.btnEnchouTime.Text = "延長利用時間登録"
        Me.btnEnchouTime.UseVisualStyleBackColor = false
        '
        'btnZenSentaku
        '
        Me.btnZenSentaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnZenSentaku.Enabled = false
        Me.btnZenSentaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZenSentaku.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.btnZenSentaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnZenSentaku.Location = New System.Drawing.Point(3, 4)
        Me.btnZenSentaku.Margin = New System.Windows.Forms.Padding(2)
        Me.btnZenSentaku.Name = "btnZenSentaku"
        Me.btnZenSentaku.Size = New System.Drawing.Size(96, cJIDOU_ADDRESS1)
        Me.btnZenSentaku.TabIndex = 21
        Me.btnZenSentaku.Text = "全選択"
        Me.btnZenSentaku.UseVisualStyleBackColor = false
        '
        'dgcJidouMasterPk
        '
        Me.dgcJidouMasterPk.Frozen = true
        Me.dgcJidouMasterPk.HeaderText = "児童マスタPK"
        Me.dgcJidouMasterPk.Name = "dgcJidouMasterPk"
        Me.dgcJidouMasterPk.ReadOnly = true
        Me.dgcJidouMasterPk.Visible = false
        Me.dgcJidouMasterPk.Width = 110
        '
        'dgcTaisho
        '
        Me.dgcTaisho.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcTaisho.Frozen = true
        Me.dgcTaisho.HeaderText = "退所"
        Me.dgcTaisho.Name = "dgcTaisho"
        Me.dgcTaisho.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTaisho.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcTaisho.Width = 50
        '
        'dgcNenrei
        '
        Me.dgcNenrei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcNenrei.Frozen = true
        Me.dgcNenrei.HeaderText = "ｸﾗｽ年齢"
        Me.dgcNenrei.Name = "dgcNenrei"
        Me.dgcNenrei.ReadOnly = true
        Me.dgcNenrei.Width = 75
        '
        'dgcJidouShimei
        '
        Me.dgcJidouShimei.Frozen = true
        Me.dgcJidouShimei.HeaderText = "児童氏名"
        Me.dgcJidouShimei.Name = "dgcJidouShimei"
        Me.dgcJidouShimei.ReadOnly = true
        Me.dgcJidouShimei.Width = 95
        '
        'dgcJidouShi
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcJidouShi.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcJidouShi.HeaderText = "児童氏(ｶﾅ)"
        Me.dgcJidouShi.Name = "dgcJidouShi"
        Me.dgcJidouShi.ReadOnly = true
        Me.dgcJidouShi.Width = 110
        '
        'dgcJidouMei
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcJidouMei.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcJidouMei.HeaderText = "児童名(ｶﾅ)"
        Me.dgcJidouMei.Name = "dgcJidouMei"
        Me.dgcJidouMei.ReadOnly = true
        Me.dgcJidouMei.Width = 110
        '
        'dgcJidouSeinenYMD
        '
        DataGridViewCellStyle6.Format = "D"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcJidouSeinenYMD.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcJidouSeinenYMD.HeaderText = "児童生年月日"
        Me.dgcJidouSeinenYMD.Name = "dgcJidouSeinenYMD"
        Me.dgcJidouSeinenYMD.ReadOnly = true
        Me.dgcJidouSeinenYMD.Width = 125
        '
        'dgcNinteiKb
        '
        Me.dgcNinteiKb.HeaderText = "認定区分"
        Me.dgcNinteiKb.Name = "dgcNinteiKb"
        Me.dgcNinteiKb.ReadOnly = true
        Me.dgcNinteiKb.Width = 95
        '
        'dgcHoikuHituyoRyo
        '
        Me.dgcHoikuHituyoRyo.HeaderText = "保育必要量"
        Me.dgcHoikuHituyoRyo.Name = "dgcHoikuHituyoRyo"
        Me.dgcHoikuHituyoRyo.ReadOnly = true
        Me.dgcHoikuHituyoRyo.Width = 110
        '
        'dgcHogoshaShimei
        '
        Me.dgcHogoshaShimei.HeaderText = "保護者氏名"
        Me.dgcHogoshaShimei.Name = "dgcHogoshaShimei"
        Me.dgcHogoshaShimei.ReadOnly = true
        Me.dgcHogoshaShimei.Width = 110
        '
        'dgcHogoshaShi
        '
        Me.dgcHogoshaShi.HeaderText = "保護者氏(ｶﾅ)"
        Me.dgcHogoshaShi.Name = "dgcHogoshaShi"
        Me.dgcHogoshaShi.ReadOnly = true
        Me.dgcHogoshaShi.Width = 125
        '
        'dgcHogoshaMei
        '
        Me.dgcHogoshaMei.HeaderText = "保護者名(ｶﾅ)"
        Me.dgcHogoshaMei.Name = "dgcHogoshaMei"
        Me.dgcHogoshaMei.ReadOnly = true
        Me.dgcHogoshaMei.Width = 125
        '
        'dgcTekiyouYMD_Kaishi
        '
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgcTekiyouYMD_Kaishi.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcTekiyouYMD_Kaishi.HeaderText = "適用期間(開始)"
        Me.dgcTekiyouYMD_Kaishi.Name = "dgcTekiyouYMD_Kaishi"
        Me.dgcTekiyouYMD_Kaishi.ReadOnly = true
        Me.dgcTekiyouYMD_Kaishi.Width = 139
        '
        'dgcTekiyouYMD_Syuryo
        '
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgcTekiyouYMD_Syuryo.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcTekiyouYMD_Syuryo.HeaderText = "適用期間(終了)"
        Me.dgcTekiyouYMD_Syuryo.Name = "dgcTekiyouYMD_Syuryo"
        Me.dgcTekiyouYMD_Syuryo.ReadOnly = true
        Me.dgcTekiyouYMD_Syuryo.Width = 139
        '
        'dgcNyushoYMD
        '
        DataGridViewCellStyle9.Format = "D"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcNyushoYMD.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcNyushoYMD.HeaderText = "入所日"
        Me.dgcNyushoYMD.Name = "dgcNyushoYMD"
        Me.dgcNyushoYMD.ReadOnly = true
        Me.dgcNyushoYMD.Width = cSHIKIJUN_HOIKURYO
        '
        'dgcTaishoYMD
        '
        DataGridViewCellStyle10.Format = "D"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dgcTaishoYMD.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcTaishoYMD.HeaderText = "退所日"
        Me.dgcTaishoYMD.Name = "dgcTaishoYMD"
        Me.dgcTaishoYMD.ReadOnly = true
        Me.dgcTaishoYMD.Width = cSHIKIJUN_HOIKURYO
        '
        'dgcHutanKb
        '
        Me.dgcHutanKb.HeaderText = "負担区分（市）"
        Me.dgcHutanKb.Name = "dgcHutanKb"
        Me.dgcHutanKb.ReadOnly = true
        Me.dgcHutanKb.Width = 140
        '
        'dgcKuniHutanKb
        '
        Me.dgcKuniHutanKb.HeaderText = "減免区分"
        Me.dgcKuniHutanKb.Name = "dgcKuniHutanKb"
        Me.dgcKuniHutanKb.ReadOnly = true
        Me.dgcKuniHutanKb.Width = 95
        '
        'dgcKyoudaiKb
        '
        Me.dgcKyoudaiKb.HeaderText = "きょうだい区分"
        Me.dgcKyoudaiKb.Name = "dgcKyoudaiKb"
        Me.dgcKyoudaiKb.ReadOnly = true
        Me.dgcKyoudaiKb.Width = 140
        '
        'dgcHutanGaku
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcHutanGaku.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcHutanGaku.HeaderText = "利用者負担額"
        Me.dgcHutanGaku.Name = "dgcHutanGaku"
        Me.dgcHutanGaku.ReadOnly = true
        Me.dgcHutanGaku.Width = 125
        '
        'dgcSiKijyunHoiku
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSiKijyunHoiku.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcSiKijyunHoiku.HeaderText = "市基準保育料"
        Me.dgcSiKijyunHoiku.Name = "dgcSiKijyunHoiku"
        Me.dgcSiKijyunHoiku.ReadOnly = true
        Me.dgcSiKijyunHoiku.Width = 125
        '
        'dgcIgai
        '
        Me.dgcIgai.HeaderText = "以外の児童"
        Me.dgcIgai.Name = "dgcIgai"
        Me.dgcIgai.ReadOnly = true
        Me.dgcIgai.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcIgai.Width = 91
        '
        'dgcJidouCd
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgcJidouCd.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcJidouCd.HeaderText = "認定証番号"
        Me.dgcJidouCd.Name = "dgcJidouCd"
        Me.dgcJidouCd.ReadOnly = true
        Me.dgcJidouCd.Width = 110
        '
        'dgcNinteiYMD_Kaishi
        '
        DataGridViewCellStyle14.Format = "D"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.dgcNinteiYMD_Kaishi.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcNinteiYMD_Kaishi.HeaderText = "認定有効期間(開始)"
        Me.dgcNinteiYMD_Kaishi.Name = "dgcNinteiYMD_Kaishi"
        Me.dgcNinteiYMD_Kaishi.ReadOnly = true
        Me.dgcNinteiYMD_Kaishi.Width = 169
        '
        'dgcNinteiYMD_Syuryo
        '
        DataGridViewCellStyle15.Format = "D"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.dgcNinteiYMD_Syuryo.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcNinteiYMD_Syuryo.HeaderText = "認定有効期間(終了)"
        Me.dgcNinteiYMD_Syuryo.Name = "dgcNinteiYMD_Syuryo"
        Me.dgcNinteiYMD_Syuryo.ReadOnly = true
        Me.dgcNinteiYMD_Syuryo.Width = 169
        '
        'dgcZip
        '
        Me.dgcZip.HeaderText = "郵便番号"
        Me.dgcZip.Name = "dgcZip"
        Me.dgcZip.Width = 95
        '
        'dgcJusho
        '
        Me.dgcJusho.HeaderText = "住所"
        Me.dgcJusho.Name = "dgcJusho"
        Me.dgcJusho.Width = 65
        '
        'dgcHosokuKyuhu
        '
        Me.dgcHosokuKyuhu.HeaderText = "補足給付"
        Me.dgcHosokuKyuhu.Name = "dgcHosokuKyuhu"
        Me.dgcHosokuKyuhu.ReadOnly = true
        Me.dgcHosokuKyuhu.Width = 95
        '
        'dgcHosokuYMD_Kaishi
        '
        DataGridViewCellStyle16.Format = "D"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.dgcHosokuYMD_Kaishi.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcHosokuYMD_Kaishi.HeaderText = "補足給付適用期間(開始)"
        Me.dgcHosokuYMD_Kaishi.Name = "dgcHosokuYMD_Kaishi"
        Me.dgcHosokuYMD_Kaishi.ReadOnly = true
        Me.dgcHosokuYMD_Kaishi.Width = 199
        '
        'dgcHosokuYMD_Syuryo
        '
        DataGridViewCellStyle17.Format = "D"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.dgcHosokuYMD_Syuryo.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcHosokuYMD_Syuryo.HeaderText = "補足給付適用期間(終了)"
        Me.dgcHosokuYMD_Syuryo.Name = "dgcHosokuYMD_Syuryo"
        Me.dgcHosokuYMD_Syuryo.ReadOnly = true
        Me.dgcHosokuYMD_Syuryo.Width = 199
        '
        'dgcJuGyoin
        '
        Me.dgcJuGyoin.HeaderText = "従業員枠児童"
        Me.dgcJuGyoin.Name = "dgcJuGyoin"
        Me.dgcJuGyoin.ReadOnly = true
        Me.dgcJuGyoin.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcJuGyoin.Width = 106
        '
        'dgcEnchoRiyou
        '
        Me.dgcEnchoRiyou.HeaderText = "延長利用区分"
        Me.dgcEnchoRiyou.Name = "dgcEnchoRiyou"
        Me.dgcEnchoRiyou.ReadOnly = true
        Me.dgcEnchoRiyou.Width = 125
        '
        'dgcShouGaijiHoiku
        '
        Me.dgcShouGaijiHoiku.HeaderText = "障害児区分"
        Me.dgcShouGaijiHoiku.Name = "dgcShouGaijiHoiku"
        Me.dgcShouGaijiHoiku.ReadOnly = true
        Me.dgcShouGaijiHoiku.Width = 110
        '
        'dgcShogainintei
        '
        Me.dgcShogainintei.HeaderText = "障害認定区分"
        Me.dgcShogainintei.Name = "dgcShogainintei"
        Me.dgcShogainintei.ReadOnly = true
        Me.dgcShogainintei.Width = 125
        '
        'dgcShogaijihoiku
        '
        Me.dgcShogaijihoiku.HeaderText = "障害児保育区分"
        Me.dgcShogaijihoiku.Name = "dgcShogaijihoiku"
        Me.dgcShogaijihoiku.ReadOnly = true
        Me.dgcShogaijihoiku.Width = 140
        '
        'dgcFukushokuhi
        '
        Me.dgcFukushokuhi.HeaderText = "副食費徴収免除区分"
        Me.dgcFukushokuhi.Name = "dgcFukushokuhi"
        Me.dgcFukushokuhi.ReadOnly = true
        Me.dgcFukushokuhi.Width = 140
        '
        'dgcUpdateTime
        '
        DataGridViewCellStyle18.Format = "F"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.dgcUpdateTime.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcUpdateTime.HeaderText = "更新日時"
        Me.dgcUpdateTime.Name = "dgcUpdateTime"
        Me.dgcUpdateTime.ReadOnly = true
        Me.dgcUpdateTime.Width = 150
        '
        'Frm_Jidou_Master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Jidou_Master"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.grpGroupBox2.ResumeLayout(false)
        Me.pnlPanel1.ResumeLayout(false)
        Me.pnlPanel1.PerformLayout
        Me.grpGroupBox4.ResumeLayout(false)
        Me.pnlPanel3.ResumeLayout(false)
        Me.grpGroupBox1.ResumeLayout(false)
        Me.SplitContainer1.Panel1.ResumeLayout(false)
        Me.SplitContainer1.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer1.ResumeLayout(false)
        Me.SplitContainer2.Panel1.ResumeLayout(false)
        Me.SplitContainer2.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer2,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer2.ResumeLayout(false)
        Me.grpGroupBox3.ResumeLayout(false)
        Me.pnlPanel2.ResumeLayout(false)
        Me.pnlPanel2.PerformLayout
        CType(Me.dgvJidou_Master,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class
