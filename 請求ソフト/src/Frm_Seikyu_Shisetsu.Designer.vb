Partial Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFold = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.tabShisetsu = New System.Windows.Forms.TabControl()
        Me.tapJoseiMeisai = New System.Windows.Forms.TabPage()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.btnHosei_Josei = New System.Windows.Forms.Button()
        Me.txtJoseiSouGaku_Sagaku = New System.Windows.Forms.TextBox()
        Me.lblJoseiSouGaku_Sagaku = New System.Windows.Forms.Label()
        Me.txtJoseiSouGaku_Shiharai = New System.Windows.Forms.TextBox()
        Me.lblJoseiSouGaku_Shiharai = New System.Windows.Forms.Label()
        Me.dgvJosei = New System.Windows.Forms.DataGridView()
        Me.dgcSeikyuCd_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRiyouNaiyou_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTanka_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuryo_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKinGaku_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJosan_Flg_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNiniKingaku_Flg_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShikyuzumi_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSagaku_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSanteiSbt_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBunruiCd_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShoguKaizenKasan_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTaishouYM1 = New System.Windows.Forms.TextBox()
        Me.txtJoseiSouGaku1 = New System.Windows.Forms.TextBox()
        Me.lblJoseiSouGaku1 = New System.Windows.Forms.Label()
        Me.lblTaishouYM1 = New System.Windows.Forms.Label()
        Me.tapSonota = New System.Windows.Forms.TabPage()
        Me.pnlPanel4 = New System.Windows.Forms.Panel()
        Me.btnHosei_Josei_Keisan = New System.Windows.Forms.Button()
        Me.txtTaishouYM2 = New System.Windows.Forms.TextBox()
        Me.lblTaishouYM2 = New System.Windows.Forms.Label()
        Me.dgvSonota = New System.Windows.Forms.DataGridView()
        Me.txtSonotaSouGaku_Shiharai = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku_Shiharai = New System.Windows.Forms.Label()
        Me.txtSonotaSouGaku_Sagaku = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku_Sagaku = New System.Windows.Forms.Label()
        Me.txtSonotaSouGaku1 = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku1 = New System.Windows.Forms.Label()
        Me.tapGoukei = New System.Windows.Forms.TabPage()
        Me.pnlPanel5 = New System.Windows.Forms.Panel()
        Me.lblKyufuGaku_JyoseiSougaku = New System.Windows.Forms.Label()
        Me.txtKyufuGaku2 = New System.Windows.Forms.TextBox()
        Me.lblKyufuGaku2 = New System.Windows.Forms.Label()
        Me.txtSagakuSouGaku = New System.Windows.Forms.TextBox()
        Me.lblSagakuSouGaku = New System.Windows.Forms.Label()
        Me.txtSikyuzumiSouGaku = New System.Windows.Forms.TextBox()
        Me.lblSikyuzumiSouGaku = New System.Windows.Forms.Label()
        Me.txtSonotaSouGaku2 = New System.Windows.Forms.TextBox()
        Me.lblSyukeiRan = New System.Windows.Forms.Label()
        Me.txtTaishouYM3 = New System.Windows.Forms.TextBox()
        Me.txtSeikyuGaku = New System.Windows.Forms.TextBox()
        Me.txtJoseiSouGaku2 = New System.Windows.Forms.TextBox()
        Me.lblSeikyuGaku = New System.Windows.Forms.Label()
        Me.lblSonotaSouGaku2 = New System.Windows.Forms.Label()
        Me.lblJoseiSouGaku2 = New System.Windows.Forms.Label()
        Me.lblTaishouYM3 = New System.Windows.Forms.Label()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.lblSeikyuYMD = New System.Windows.Forms.Label()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.lblKago = New System.Windows.Forms.Label()
        Me.lblShimeDate = New System.Windows.Forms.Label()
        Me.lblSeikyuSbt = New System.Windows.Forms.Label()
        Me.lblMax_Han = New System.Windows.Forms.Label()
        Me.lblKakuteiFlg = New System.Windows.Forms.Label()
        Me.lblSaishinsei = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgcSeikyuCd_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuCd_Old_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSonotaSbt_Sonota = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcKinGaku_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShikyuzumi_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSagaku_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSonotaKoumoku_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBunruiCd_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.tabShisetsu.SuspendLayout()
        Me.tapJoseiMeisai.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        CType(Me.dgvJosei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tapSonota.SuspendLayout()
        Me.pnlPanel4.SuspendLayout()
        CType(Me.dgvSonota, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tapGoukei.SuspendLayout()
        Me.pnlPanel5.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.CausesValidation = False
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(232, 649)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 106
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.btnFold)
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(994, 123)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "施設・事業所情報"
        '
        'btnFold
        '
        Me.btnFold.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFold.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFold.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnFold.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFold.Location = New System.Drawing.Point(146, 0)
        Me.btnFold.Name = "btnFold"
        Me.btnFold.Size = New System.Drawing.Size(22, 29)
        Me.btnFold.TabIndex = 134
        Me.btnFold.Text = "＜"
        Me.btnFold.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(978, 91)
        Me.pnlPanel1.TabIndex = 0
        '
        'txtShisetsuKb
        '
        Me.txtShisetsuKb.Enabled = False
        Me.txtShisetsuKb.Location = New System.Drawing.Point(448, 8)
        Me.txtShisetsuKb.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuKb.Name = "txtShisetsuKb"
        Me.txtShisetsuKb.Size = New System.Drawing.Size(264, 29)
        Me.txtShisetsuKb.TabIndex = 3
        '
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Enabled = False
        Me.txtShisetsuCd.Location = New System.Drawing.Point(160, 8)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(GCOLOR_HOSEI, 29)
        Me.txtShisetsuCd.TabIndex = 1
        '
        'lblShisetsuCd
        '
        Me.lblShisetsuCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuCd.Location = New System.Drawing.Point(24, 8)
        Me.lblShisetsuCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuCd.Name = "lblShisetsuCd"
        Me.lblShisetsuCd.Size = New System.Drawing.Size(136, 29)
        Me.lblShisetsuCd.TabIndex = 0
        Me.lblShisetsuCd.Text = "施設・事業所番号"
        Me.lblShisetsuCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuKb
        '
        Me.lblShisetsuKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuKb.Location = New System.Drawing.Point(312, 8)
        Me.lblShisetsuKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuKb.Name = "lblShisetsuKb"
        Me.lblShisetsuKb.Size = New System.Drawing.Size(132, 29)
        Me.lblShisetsuKb.TabIndex = 0
        Me.lblShisetsuKb.Text = "施設・事業所種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuNm
        '
        Me.lblShisetsuNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuNm.Location = New System.Drawing.Point(24, 40)
        Me.lblShisetsuNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuNm.Name = "lblShisetsuNm"
        Me.lblShisetsuNm.Size = New System.Drawing.Size(120, 29)
        Me.lblShisetsuNm.TabIndex = 0
        Me.lblShisetsuNm.Text = "施設・事業所名"
        Me.lblShisetsuNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Enabled = False
        Me.txtShisetsuNm.Location = New System.Drawing.Point(160, 40)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(552, 29)
        Me.txtShisetsuNm.TabIndex = 2
        '
        'tabShisetsu
        '
        Me.tabShisetsu.Controls.Add(Me.tapJoseiMeisai)
        Me.tabShisetsu.Controls.Add(Me.tapSonota)
        Me.tabShisetsu.Controls.Add(Me.tapGoukei)
        Me.tabShisetsu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabShisetsu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tabShisetsu.ItemSize = New System.Drawing.Size(180, 30)
        Me.tabShisetsu.Location = New System.Drawing.Point(0, 0)
        Me.tabShisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.tabShisetsu.Name = "tabShisetsu"
        Me.tabShisetsu.Padding = New System.Drawing.Point(6, 6)
        Me.tabShisetsu.SelectedIndex = 0
        Me.tabShisetsu.Size = New System.Drawing.Size(994, 456)
        Me.tabShisetsu.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabShisetsu.TabIndex = 4
        '
        'tapJoseiMeisai
        '
        Me.tapJoseiMeisai.BackColor = System.Drawing.Color.White
        Me.tapJoseiMeisai.Controls.Add(Me.pnlPanel2)
        Me.tapJoseiMeisai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tapJoseiMeisai.Location = New System.Drawing.Point(4, 34)
        Me.tapJoseiMeisai.Margin = New System.Windows.Forms.Padding(4)
        Me.tapJoseiMeisai.Name = "tapJoseiMeisai"
        Me.tapJoseiMeisai.Padding = New System.Windows.Forms.Padding(4)
        Me.tapJoseiMeisai.Size = New System.Drawing.Size(986, 418)
        Me.tapJoseiMeisai.TabIndex = 2
        Me.tapJoseiMeisai.Text = "助成明細"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnHosei_Josei)
        Me.pnlPanel2.Controls.Add(Me.txtJoseiSouGaku_Sagaku)
        Me.pnlPanel2.Controls.Add(Me.lblJoseiSouGaku_Sagaku)
        Me.pnlPanel2.Controls.Add(Me.txtJoseiSouGaku_Shiharai)
        Me.pnlPanel2.Controls.Add(Me.lblJoseiSouGaku_Shiharai)
        Me.pnlPanel2.Controls.Add(Me.dgvJosei)
        Me.pnlPanel2.Controls.Add(Me.txtTaishouYM1)
        Me.pnlPanel2.Controls.Add(Me.txtJoseiSouGaku1)
        Me.pnlPanel2.Controls.Add(Me.lblJoseiSouGaku1)
        Me.pnlPanel2.Controls.Add(Me.lblTaishouYM1)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(975, 402)
        Me.pnlPanel2.TabIndex = 0
        '
        'btnHosei_Josei
        '
        Me.btnHosei_Josei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHosei_Josei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHosei_Josei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHosei_Josei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnHosei_Josei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnHosei_Josei.Location = New System.Drawing.Point(871, 354)
        Me.btnHosei_Josei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHosei_Josei.Name = "btnHosei_Josei"
        Me.btnHosei_Josei.Size = New System.Drawing.Size(96, 31)
        Me.btnHosei_Josei.TabIndex = 133
        Me.btnHosei_Josei.Text = "補　正"
        Me.btnHosei_Josei.UseVisualStyleBackColor = False
        '
        'txtJoseiSouGaku_Sagaku
        '
        Me.txtJoseiSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJoseiSouGaku_Sagaku.Enabled = False
        Me.txtJoseiSouGaku_Sagaku.Location = New System.Drawing.Point(865, 126)
        Me.txtJoseiSouGaku_Sagaku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJoseiSouGaku_Sagaku.Name = "txtJoseiSouGaku_Sagaku"
        Me.txtJoseiSouGaku_Sagaku.Size = New System.Drawing.Size(104, 29)
        Me.txtJoseiSouGaku_Sagaku.TabIndex = SHOGUKAIZENKASAN_NO
        Me.txtJoseiSouGaku_Sagaku.Text = "0"
        Me.txtJoseiSouGaku_Sagaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoseiSouGaku_Sagaku
        '
        Me.lblJoseiSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoseiSouGaku_Sagaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku_Sagaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJoseiSouGaku_Sagaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJoseiSouGaku_Sagaku.Location = New System.Drawing.Point(697, 126)
        Me.lblJoseiSouGaku_Sagaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJoseiSouGaku_Sagaku.Name = "lblJoseiSouGaku_Sagaku"
        Me.lblJoseiSouGaku_Sagaku.Size = New System.Drawing.Size(160, 29)
        Me.lblJoseiSouGaku_Sagaku.TabIndex = BUNRUICD_NO
        Me.lblJoseiSouGaku_Sagaku.Text = "助成金額(差額)"
        Me.lblJoseiSouGaku_Sagaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJoseiSouGaku_Shiharai
        '
        Me.txtJoseiSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJoseiSouGaku_Shiharai.Enabled = False
        Me.txtJoseiSouGaku_Shiharai.Location = New System.Drawing.Point(865, 95)
        Me.txtJoseiSouGaku_Shiharai.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJoseiSouGaku_Shiharai.Name = "txtJoseiSouGaku_Shiharai"
        Me.txtJoseiSouGaku_Shiharai.Size = New System.Drawing.Size(104, 29)
        Me.txtJoseiSouGaku_Shiharai.TabIndex = 9
        Me.txtJoseiSouGaku_Shiharai.Text = "0"
        Me.txtJoseiSouGaku_Shiharai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoseiSouGaku_Shiharai
        '
        Me.lblJoseiSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoseiSouGaku_Shiharai.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku_Shiharai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJoseiSouGaku_Shiharai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJoseiSouGaku_Shiharai.Location = New System.Drawing.Point(697, 95)
        Me.lblJoseiSouGaku_Shiharai.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJoseiSouGaku_Shiharai.Name = "lblJoseiSouGaku_Shiharai"
        Me.lblJoseiSouGaku_Shiharai.Size = New System.Drawing.Size(160, 29)
        Me.lblJoseiSouGaku_Shiharai.TabIndex = 8
        Me.lblJoseiSouGaku_Shiharai.Text = "助成金額(支給実績)"
        Me.lblJoseiSouGaku_Shiharai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvJosei
        '
        Me.dgvJosei.AllowUserToAddRows = False
        Me.dgvJosei.AllowUserToDeleteRows = False
        Me.dgvJosei.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvJosei.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvJosei.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvJosei.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJosei.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvJosei.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJosei.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSeikyuCd_Josei, Me.dgcRiyouNaiyou_Josei, Me.dgcTanka_Josei, Me.dgcSuryo_Josei, Me.dgcKinGaku_Josei, Me.dgcJosan_Flg_Josei, Me.dgcNiniKingaku_Flg_Josei, Me.dgcShikyuzumi_Josei, Me.dgcSagaku_Josei, Me.dgcSanteiSbt_Josei, Me.dgcBunruiCd_Josei, Me.dgcShoguKaizenKasan_Josei})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvJosei.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvJosei.Location = New System.Drawing.Point(8, 16)
        Me.dgvJosei.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvJosei.MultiSelect = False
        Me.dgvJosei.Name = "dgvJosei"
        Me.dgvJosei.RowHeadersVisible = False
        Me.dgvJosei.RowTemplate.Height = 21
        Me.dgvJosei.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvJosei.Size = New System.Drawing.Size(681, 370)
        Me.dgvJosei.StandardTab = True
        Me.dgvJosei.TabIndex = 5
        '
        'dgcSeikyuCd_Josei
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgcSeikyuCd_Josei.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcSeikyuCd_Josei.Frozen = True
        Me.dgcSeikyuCd_Josei.HeaderText = "請求コード"
        Me.dgcSeikyuCd_Josei.Name = "dgcSeikyuCd_Josei"
        Me.dgcSeikyuCd_Josei.ReadOnly = True
        Me.dgcSeikyuCd_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Josei.Width = 95
        '
        'dgcRiyouNaiyou_Josei
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        Me.dgcRiyouNaiyou_Josei.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcRiyouNaiyou_Josei.Frozen = True
        Me.dgcRiyouNaiyou_Josei.HeaderText = "利用内容"
        Me.dgcRiyouNaiyou_Josei.Name = "dgcRiyouNaiyou_Josei"
        Me.dgcRiyouNaiyou_Josei.ReadOnly = True
        Me.dgcRiyouNaiyou_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcRiyouNaiyou_Josei.Width = 275
        '
        'dgcTanka_Josei
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTanka_Josei.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcTanka_Josei.HeaderText = "単価"
        Me.dgcTanka_Josei.MaxInputLength = 9
        Me.dgcTanka_Josei.Name = "dgcTanka_Josei"
        Me.dgcTanka_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTanka_Josei.Width = 110
        '
        'dgcSuryo_Josei
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcSuryo_Josei.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcSuryo_Josei.HeaderText = "数量"
        Me.dgcSuryo_Josei.MaxInputLength = 5
        Me.dgcSuryo_Josei.Name = "dgcSuryo_Josei"
        Me.dgcSuryo_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSuryo_Josei.Width = 65
        '
        'dgcKinGaku_Josei
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcKinGaku_Josei.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcKinGaku_Josei.HeaderText = "算定額"
        Me.dgcKinGaku_Josei.MaxInputLength = 9
        Me.dgcKinGaku_Josei.Name = "dgcKinGaku_Josei"
        Me.dgcKinGaku_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKinGaku_Josei.Width = 110
        '
        'dgcJosan_Flg_Josei
        '
        Me.dgcJosan_Flg_Josei.HeaderText = "乗算フラグ"
        Me.dgcJosan_Flg_Josei.Name = "dgcJosan_Flg_Josei"
        Me.dgcJosan_Flg_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcJosan_Flg_Josei.Visible = False
        '
        'dgcNiniKingaku_Flg_Josei
        '
        Me.dgcNiniKingaku_Flg_Josei.HeaderText = "任意金額フラグ"
        Me.dgcNiniKingaku_Flg_Josei.Name = "dgcNiniKingaku_Flg_Josei"
        Me.dgcNiniKingaku_Flg_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcNiniKingaku_Flg_Josei.Visible = False
        '
        'dgcShikyuzumi_Josei
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcShikyuzumi_Josei.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcShikyuzumi_Josei.HeaderText = "支給実績"
        Me.dgcShikyuzumi_Josei.Name = "dgcShikyuzumi_Josei"
        Me.dgcShikyuzumi_Josei.ReadOnly = True
        Me.dgcShikyuzumi_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShikyuzumi_Josei.Width = 110
        '
        'dgcSagaku_Josei
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSagaku_Josei.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcSagaku_Josei.HeaderText = "差額"
        Me.dgcSagaku_Josei.Name = "dgcSagaku_Josei"
        Me.dgcSagaku_Josei.ReadOnly = True
        Me.dgcSagaku_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSagaku_Josei.Width = 110
        '
        'dgcSanteiSbt_Josei
        '
        Me.dgcSanteiSbt_Josei.HeaderText = "公定価格算定種別"
        Me.dgcSanteiSbt_Josei.Name = "dgcSanteiSbt_Josei"
        Me.dgcSanteiSbt_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSanteiSbt_Josei.Visible = False
        Me.dgcSanteiSbt_Josei.Width = 200
        '
        'dgcBunruiCd_Josei
        '
        Me.dgcBunruiCd_Josei.HeaderText = "分類コード"
        Me.dgcBunruiCd_Josei.Name = "dgcBunruiCd_Josei"
        Me.dgcBunruiCd_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcBunruiCd_Josei.Visible = False
        Me.dgcBunruiCd_Josei.Width = 150
        '
        'dgcShoguKaizenKasan_Josei
        '
        Me.dgcShoguKaizenKasan_Josei.HeaderText = "処遇改善加算"
        Me.dgcShoguKaizenKasan_Josei.Name = "dgcShoguKaizenKasan_Josei"
        Me.dgcShoguKaizenKasan_Josei.Visible = False
        '
        'txtTaishouYM1
        '
        Me.txtTaishouYM1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTaishouYM1.Enabled = False
        Me.txtTaishouYM1.Location = New System.Drawing.Point(865, 16)
        Me.txtTaishouYM1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaishouYM1.Name = "txtTaishouYM1"
        Me.txtTaishouYM1.Size = New System.Drawing.Size(104, 29)
        Me.txtTaishouYM1.TabIndex = 6
        Me.txtTaishouYM1.Text = "2014年4月"
        '
        'txtJoseiSouGaku1
        '
        Me.txtJoseiSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJoseiSouGaku1.Enabled = False
        Me.txtJoseiSouGaku1.Location = New System.Drawing.Point(865, 64)
        Me.txtJoseiSouGaku1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJoseiSouGaku1.Name = "txtJoseiSouGaku1"
        Me.txtJoseiSouGaku1.Size = New System.Drawing.Size(104, 29)
        Me.txtJoseiSouGaku1.TabIndex = 7
        Me.txtJoseiSouGaku1.Text = "0"
        Me.txtJoseiSouGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoseiSouGaku1
        '
        Me.lblJoseiSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoseiSouGaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJoseiSouGaku1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJoseiSouGaku1.Location = New System.Drawing.Point(697, 64)
        Me.lblJoseiSouGaku1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJoseiSouGaku1.Name = "lblJoseiSouGaku1"
        Me.lblJoseiSouGaku1.Size = New System.Drawing.Size(160, 29)
        Me.lblJoseiSouGaku1.TabIndex = 0
        Me.lblJoseiSouGaku1.Text = "d'.助成金額"
        Me.lblJoseiSouGaku1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaishouYM1
        '
        Me.lblTaishouYM1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaishouYM1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishouYM1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM1.Location = New System.Drawing.Point(697, 16)
        Me.lblTaishouYM1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM1.Name = "lblTaishouYM1"
        Me.lblTaishouYM1.Size = New System.Drawing.Size(160, 29)
        Me.lblTaishouYM1.TabIndex = 0
        Me.lblTaishouYM1.Text = "支給対象年月"
        Me.lblTaishouYM1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tapSonota
        '
        Me.tapSonota.BackColor = System.Drawing.Color.White
        Me.tapSonota.Controls.Add(Me.pnlPanel4)
        Me.tapSonota.Location = New System.Drawing.Point(4, 34)
        Me.tapSonota.Margin = New System.Windows.Forms.Padding(4)
        Me.tapSonota.Name = "tapSonota"
        Me.tapSonota.Padding = New System.Windows.Forms.Padding(4)
        Me.tapSonota.Size = New System.Drawing.Size(986, 418)
        Me.tapSonota.TabIndex = 4
        Me.tapSonota.Text = "その他"
        '
        'pnlPanel4
        '
        Me.pnlPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel4.Controls.Add(Me.btnHosei_Josei_Keisan)
        Me.pnlPanel4.Controls.Add(Me.txtTaishouYM2)
        Me.pnlPanel4.Controls.Add(Me.lblTaishouYM2)
        Me.pnlPanel4.Controls.Add(Me.dgvSonota)
        Me.pnlPanel4.Controls.Add(Me.txtSonotaSouGaku_Shiharai)
        Me.pnlPanel4.Controls.Add(Me.lblSonotaSouGaku_Shiharai)
        Me.pnlPanel4.Controls.Add(Me.txtSonotaSouGaku_Sagaku)
        Me.pnlPanel4.Controls.Add(Me.lblSonotaSouGaku_Sagaku)
        Me.pnlPanel4.Controls.Add(Me.txtSonotaSouGaku1)
        Me.pnlPanel4.Controls.Add(Me.lblSonotaSouGaku1)
        Me.pnlPanel4.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel4.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel4.Name = "pnlPanel4"
        Me.pnlPanel4.Size = New System.Drawing.Size(970, 400)
        Me.pnlPanel4.TabIndex = 0
        '
        'btnHosei_Josei_Keisan
        '
        Me.btnHosei_Josei_Keisan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHosei_Josei_Keisan.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHosei_Josei_Keisan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHosei_Josei_Keisan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnHosei_Josei_Keisan.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnHosei_Josei_Keisan.Location = New System.Drawing.Point(720, 353)
        Me.btnHosei_Josei_Keisan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHosei_Josei_Keisan.Name = "btnHosei_Josei_Keisan"
        Me.btnHosei_Josei_Keisan.Size = New System.Drawing.Size(244, 31)
        Me.btnHosei_Josei_Keisan.TabIndex = 135
        Me.btnHosei_Josei_Keisan.Text = "物価高騰対応加算の金額計算"
        Me.btnHosei_Josei_Keisan.UseVisualStyleBackColor = False
        '
        'txtTaishouYM2
        '
        Me.txtTaishouYM2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTaishouYM2.Enabled = False
        Me.txtTaishouYM2.Location = New System.Drawing.Point(860, 16)
        Me.txtTaishouYM2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaishouYM2.Name = "txtTaishouYM2"
        Me.txtTaishouYM2.Size = New System.Drawing.Size(104, 29)
        Me.txtTaishouYM2.TabIndex = 64
        Me.txtTaishouYM2.Text = "2014年4月"
        '
        'lblTaishouYM2
        '
        Me.lblTaishouYM2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaishouYM2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishouYM2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM2.Location = New System.Drawing.Point(666, 16)
        Me.lblTaishouYM2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM2.Name = "lblTaishouYM2"
        Me.lblTaishouYM2.Size = New System.Drawing.Size(192, 29)
        Me.lblTaishouYM2.TabIndex = 63
        Me.lblTaishouYM2.Text = "支給対象年月"
        Me.lblTaishouYM2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvSonota
        '
        Me.dgvSonota.AllowUserToResizeColumns = False
        Me.dgvSonota.AllowUserToResizeRows = False
        Me.dgvSonota.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSonota.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSonota.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvSonota.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSonota.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSeikyuCd_Sonota, Me.dgcSeikyuCd_Old_Sonota, Me.dgcSonotaSbt_Sonota, Me.dgcKinGaku_Sonota, Me.dgcShikyuzumi_Sonota, Me.dgcSagaku_Sonota, Me.dgcSonotaKoumoku_Sonota, Me.dgcBunruiCd_Sonota})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSonota.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSonota.Location = New System.Drawing.Point(8, 16)
        Me.dgvSonota.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSonota.Name = "dgvSonota"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSonota.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSonota.RowHeadersWidth = 30
        Me.dgvSonota.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSonota.RowTemplate.Height = 21
        Me.dgvSonota.Size = New System.Drawing.Size(650, 368)
        Me.dgvSonota.StandardTab = True
        Me.dgvSonota.TabIndex = 62
        '
        'txtSonotaSouGaku_Shiharai
        '
        Me.txtSonotaSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSonotaSouGaku_Shiharai.Enabled = False
        Me.txtSonotaSouGaku_Shiharai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtSonotaSouGaku_Shiharai.Location = New System.Drawing.Point(860, 95)
        Me.txtSonotaSouGaku_Shiharai.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonotaSouGaku_Shiharai.Name = "txtSonotaSouGaku_Shiharai"
        Me.txtSonotaSouGaku_Shiharai.Size = New System.Drawing.Size(104, 29)
        Me.txtSonotaSouGaku_Shiharai.TabIndex = 60
        Me.txtSonotaSouGaku_Shiharai.TabStop = False
        Me.txtSonotaSouGaku_Shiharai.Text = "0"
        Me.txtSonotaSouGaku_Shiharai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSonotaSouGaku_Shiharai
        '
        Me.lblSonotaSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSonotaSouGaku_Shiharai.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku_Shiharai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSonotaSouGaku_Shiharai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSonotaSouGaku_Shiharai.Location = New System.Drawing.Point(666, 95)
        Me.lblSonotaSouGaku_Shiharai.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSonotaSouGaku_Shiharai.Name = "lblSonotaSouGaku_Shiharai"
        Me.lblSonotaSouGaku_Shiharai.Size = New System.Drawing.Size(192, 29)
        Me.lblSonotaSouGaku_Shiharai.TabIndex = 59
        Me.lblSonotaSouGaku_Shiharai.Text = "その他総額(支給実績)"
        Me.lblSonotaSouGaku_Shiharai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku_Sagaku
        '
        Me.txtSonotaSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSonotaSouGaku_Sagaku.Enabled = False
        Me.txtSonotaSouGaku_Sagaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtSonotaSouGaku_Sagaku.Location = New System.Drawing.Point(860, 126)
        Me.txtSonotaSouGaku_Sagaku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonotaSouGaku_Sagaku.Name = "txtSonotaSouGaku_Sagaku"
        Me.txtSonotaSouGaku_Sagaku.Size = New System.Drawing.Size(104, 29)
        Me.txtSonotaSouGaku_Sagaku.TabIndex = 58
        Me.txtSonotaSouGaku_Sagaku.TabStop = False
        Me.txtSonotaSouGaku_Sagaku.Text = "0"
        Me.txtSonotaSouGaku_Sagaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSonotaSouGaku_Sagaku
        '
        Me.lblSonotaSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSonotaSouGaku_Sagaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku_Sagaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSonotaSouGaku_Sagaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSonotaSouGaku_Sagaku.Location = New System.Drawing.Point(666, 126)
        Me.lblSonotaSouGaku_Sagaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSonotaSouGaku_Sagaku.Name = "lblSonotaSouGaku_Sagaku"
        Me.lblSonotaSouGaku_Sagaku.Size = New System.Drawing.Size(192, 29)
        Me.lblSonotaSouGaku_Sagaku.TabIndex = 57
        Me.lblSonotaSouGaku_Sagaku.Text = "その他総額(差額)"
        Me.lblSonotaSouGaku_Sagaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku1
        '
        Me.txtSonotaSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSonotaSouGaku1.Enabled = False
        Me.txtSonotaSouGaku1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtSonotaSouGaku1.Location = New System.Drawing.Point(860, 64)
        Me.txtSonotaSouGaku1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonotaSouGaku1.Name = "txtSonotaSouGaku1"
        Me.txtSonotaSouGaku1.Size = New System.Drawing.Size(104, 29)
        Me.txtSonotaSouGaku1.TabIndex = 56
        Me.txtSonotaSouGaku1.TabStop = False
        Me.txtSonotaSouGaku1.Text = "0"
        Me.txtSonotaSouGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSonotaSouGaku1
        '
        Me.lblSonotaSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSonotaSouGaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSonotaSouGaku1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSonotaSouGaku1.Location = New System.Drawing.Point(666, 64)
        Me.lblSonotaSouGaku1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSonotaSouGaku1.Name = "lblSonotaSouGaku1"
        Me.lblSonotaSouGaku1.Size = New System.Drawing.Size(192, 29)
        Me.lblSonotaSouGaku1.TabIndex = 55
        Me.lblSonotaSouGaku1.Text = "e.その他総額"
        Me.lblSonotaSouGaku1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tapGoukei
        '
        Me.tapGoukei.Controls.Add(Me.pnlPanel5)
        Me.tapGoukei.Location = New System.Drawing.Point(4, 34)
        Me.tapGoukei.Name = "tapGoukei"
        Me.tapGoukei.Size = New System.Drawing.Size(986, 418)
        Me.tapGoukei.TabIndex = 6
        Me.tapGoukei.Text = "合計(請求金額)"
        Me.tapGoukei.UseVisualStyleBackColor = True
        '
        'pnlPanel5
        '
        Me.pnlPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel5.Controls.Add(Me.lblKyufuGaku_JyoseiSougaku)
        Me.pnlPanel5.Controls.Add(Me.txtKyufuGaku2)
        Me.pnlPanel5.Controls.Add(Me.lblKyufuGaku2)
        Me.pnlPanel5.Controls.Add(Me.txtSagakuSouGaku)
        Me.pnlPanel5.Controls.Add(Me.lblSagakuSouGaku)
        Me.pnlPanel5.Controls.Add(Me.txtSikyuzumiSouGaku)
        Me.pnlPanel5.Controls.Add(Me.lblSikyuzumiSouGaku)
        Me.pnlPanel5.Controls.Add(Me.txtSonotaSouGaku2)
        Me.pnlPanel5.Controls.Add(Me.lblSyukeiRan)
        Me.pnlPanel5.Controls.Add(Me.txtTaishouYM3)
        Me.pnlPanel5.Controls.Add(Me.txtSeikyuGaku)
        Me.pnlPanel5.Controls.Add(Me.txtJoseiSouGaku2)
        Me.pnlPanel5.Controls.Add(Me.lblSeikyuGaku)
        Me.pnlPanel5.Controls.Add(Me.lblSonotaSouGaku2)
        Me.pnlPanel5.Controls.Add(Me.lblJoseiSouGaku2)
        Me.pnlPanel5.Controls.Add(Me.lblTaishouYM3)
        Me.pnlPanel5.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel5.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel5.Name = "pnlPanel5"
        Me.pnlPanel5.Size = New System.Drawing.Size(970, 400)
        Me.pnlPanel5.TabIndex = 1
        '
        'lblKyufuGaku_JyoseiSougaku
        '
        Me.lblKyufuGaku_JyoseiSougaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKyufuGaku_JyoseiSougaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKyufuGaku_JyoseiSougaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKyufuGaku_JyoseiSougaku.Location = New System.Drawing.Point(390, 135)
        Me.lblKyufuGaku_JyoseiSougaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKyufuGaku_JyoseiSougaku.Name = "lblKyufuGaku_JyoseiSougaku"
        Me.lblKyufuGaku_JyoseiSougaku.Size = New System.Drawing.Size(176, 20)
        Me.lblKyufuGaku_JyoseiSougaku.TabIndex = 70
        Me.lblKyufuGaku_JyoseiSougaku.Text = "c+d"
        Me.lblKyufuGaku_JyoseiSougaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKyufuGaku2
        '
        Me.txtKyufuGaku2.Enabled = False
        Me.txtKyufuGaku2.Location = New System.Drawing.Point(216, 58)
        Me.txtKyufuGaku2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKyufuGaku2.Name = "txtKyufuGaku2"
        Me.txtKyufuGaku2.Size = New System.Drawing.Size(126, 29)
        Me.txtKyufuGaku2.TabIndex = 69
        Me.txtKyufuGaku2.Text = "0"
        Me.txtKyufuGaku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKyufuGaku2
        '
        Me.lblKyufuGaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKyufuGaku2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKyufuGaku2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKyufuGaku2.Location = New System.Drawing.Point(30, 58)
        Me.lblKyufuGaku2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKyufuGaku2.Name = "lblKyufuGaku2"
        Me.lblKyufuGaku2.Size = New System.Drawing.Size(184, 29)
        Me.lblKyufuGaku2.TabIndex = 68
        Me.lblKyufuGaku2.Text = "c.給付額"
        Me.lblKyufuGaku2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSagakuSouGaku
        '
        Me.txtSagakuSouGaku.Enabled = False
        Me.txtSagakuSouGaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtSagakuSouGaku.Location = New System.Drawing.Point(568, 188)
        Me.txtSagakuSouGaku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSagakuSouGaku.Name = "txtSagakuSouGaku"
        Me.txtSagakuSouGaku.Size = New System.Drawing.Size(126, 29)
        Me.txtSagakuSouGaku.TabIndex = 67
        Me.txtSagakuSouGaku.TabStop = False
        Me.txtSagakuSouGaku.Text = "0"
        Me.txtSagakuSouGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSagakuSouGaku
        '
        Me.lblSagakuSouGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSagakuSouGaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSagakuSouGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSagakuSouGaku.Location = New System.Drawing.Point(390, 188)
        Me.lblSagakuSouGaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSagakuSouGaku.Name = "lblSagakuSouGaku"
        Me.lblSagakuSouGaku.Size = New System.Drawing.Size(176, 29)
        Me.lblSagakuSouGaku.TabIndex = 66
        Me.lblSagakuSouGaku.Text = "請求金額[合計(差額)]"
        Me.lblSagakuSouGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSikyuzumiSouGaku
        '
        Me.txtSikyuzumiSouGaku.Enabled = False
        Me.txtSikyuzumiSouGaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtSikyuzumiSouGaku.Location = New System.Drawing.Point(568, 157)
        Me.txtSikyuzumiSouGaku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSikyuzumiSouGaku.Name = "txtSikyuzumiSouGaku"
        Me.txtSikyuzumiSouGaku.Size = New System.Drawing.Size(126, 29)
        Me.txtSikyuzumiSouGaku.TabIndex = 65
        Me.txtSikyuzumiSouGaku.TabStop = False
        Me.txtSikyuzumiSouGaku.Text = "0"
        Me.txtSikyuzumiSouGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSikyuzumiSouGaku
        '
        Me.lblSikyuzumiSouGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSikyuzumiSouGaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSikyuzumiSouGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSikyuzumiSouGaku.Location = New System.Drawing.Point(390, 157)
        Me.lblSikyuzumiSouGaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSikyuzumiSouGaku.Name = "lblSikyuzumiSouGaku"
        Me.lblSikyuzumiSouGaku.Size = New System.Drawing.Size(176, 29)
        Me.lblSikyuzumiSouGaku.TabIndex = 64
        Me.lblSikyuzumiSouGaku.Text = "合計(支給実績)"
        Me.lblSikyuzumiSouGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku2
        '
        Me.txtSonotaSouGaku2.Enabled = False
        Me.txtSonotaSouGaku2.Location = New System.Drawing.Point(216, 120)
        Me.txtSonotaSouGaku2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonotaSouGaku2.Name = "txtSonotaSouGaku2"
        Me.txtSonotaSouGaku2.Size = New System.Drawing.Size(126, 29)
        Me.txtSonotaSouGaku2.TabIndex = 42
        Me.txtSonotaSouGaku2.Text = "0"
        Me.txtSonotaSouGaku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSyukeiRan
        '
        Me.lblSyukeiRan.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSyukeiRan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSyukeiRan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSyukeiRan.Location = New System.Drawing.Point(22, 24)
        Me.lblSyukeiRan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSyukeiRan.Name = "lblSyukeiRan"
        Me.lblSyukeiRan.Size = New System.Drawing.Size(BCOLOR_HOSEI, 29)
        Me.lblSyukeiRan.TabIndex = 1
        Me.lblSyukeiRan.Text = "請求額集計欄"
        Me.lblSyukeiRan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTaishouYM3
        '
        Me.txtTaishouYM3.Enabled = False
        Me.txtTaishouYM3.Location = New System.Drawing.Point(568, 58)
        Me.txtTaishouYM3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaishouYM3.Name = "txtTaishouYM3"
        Me.txtTaishouYM3.Size = New System.Drawing.Size(126, 29)
        Me.txtTaishouYM3.TabIndex = 43
        Me.txtTaishouYM3.Text = "2014年4月"
        '
        'txtSeikyuGaku
        '
        Me.txtSeikyuGaku.Enabled = False
        Me.txtSeikyuGaku.Location = New System.Drawing.Point(568, 104)
        Me.txtSeikyuGaku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSeikyuGaku.Name = "txtSeikyuGaku"
        Me.txtSeikyuGaku.Size = New System.Drawing.Size(126, 29)
        Me.txtSeikyuGaku.TabIndex = 44
        Me.txtSeikyuGaku.Text = "0"
        Me.txtSeikyuGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtJoseiSouGaku2
        '
        Me.txtJoseiSouGaku2.Enabled = False
        Me.txtJoseiSouGaku2.Location = New System.Drawing.Point(216, 89)
        Me.txtJoseiSouGaku2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJoseiSouGaku2.Name = "txtJoseiSouGaku2"
        Me.txtJoseiSouGaku2.Size = New System.Drawing.Size(126, 29)
        Me.txtJoseiSouGaku2.TabIndex = 41
        Me.txtJoseiSouGaku2.Text = "0"
        Me.txtJoseiSouGaku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSeikyuGaku
        '
        Me.lblSeikyuGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSeikyuGaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuGaku.Location = New System.Drawing.Point(390, 104)
        Me.lblSeikyuGaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuGaku.Name = "lblSeikyuGaku"
        Me.lblSeikyuGaku.Size = New System.Drawing.Size(176, 29)
        Me.lblSeikyuGaku.TabIndex = 0
        Me.lblSeikyuGaku.Text = "合計(算定金額)"
        Me.lblSeikyuGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSonotaSouGaku2
        '
        Me.lblSonotaSouGaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSonotaSouGaku2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSonotaSouGaku2.Location = New System.Drawing.Point(30, 120)
        Me.lblSonotaSouGaku2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSonotaSouGaku2.Name = "lblSonotaSouGaku2"
        Me.lblSonotaSouGaku2.Size = New System.Drawing.Size(184, 29)
        Me.lblSonotaSouGaku2.TabIndex = 0
        Me.lblSonotaSouGaku2.Text = "(e.その他)"
        Me.lblSonotaSouGaku2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJoseiSouGaku2
        '
        Me.lblJoseiSouGaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJoseiSouGaku2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJoseiSouGaku2.Location = New System.Drawing.Point(30, 89)
        Me.lblJoseiSouGaku2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJoseiSouGaku2.Name = "lblJoseiSouGaku2"
        Me.lblJoseiSouGaku2.Size = New System.Drawing.Size(184, 29)
        Me.lblJoseiSouGaku2.TabIndex = 0
        Me.lblJoseiSouGaku2.Text = "d.助成総額"
        Me.lblJoseiSouGaku2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaishouYM3
        '
        Me.lblTaishouYM3.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishouYM3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM3.Location = New System.Drawing.Point(390, 58)
        Me.lblTaishouYM3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM3.Name = "lblTaishouYM3"
        Me.lblTaishouYM3.Size = New System.Drawing.Size(176, 29)
        Me.lblTaishouYM3.TabIndex = 0
        Me.lblTaishouYM3.Text = "支給対象年月"
        Me.lblTaishouYM3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExec
        '
        Me.btnExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(GCOLOR_HOSEI, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(896, 649)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 107
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblHan
        '
        Me.lblHan.BackColor = System.Drawing.Color.White
        Me.lblHan.Location = New System.Drawing.Point(872, 656)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(15, 15)
        Me.lblHan.TabIndex = 116
        Me.lblHan.Visible = False
        '
        'lblSeikyuYMD
        '
        Me.lblSeikyuYMD.BackColor = System.Drawing.Color.White
        Me.lblSeikyuYMD.Location = New System.Drawing.Point(776, 656)
        Me.lblSeikyuYMD.Name = "lblSeikyuYMD"
        Me.lblSeikyuYMD.Size = New System.Drawing.Size(15, 15)
        Me.lblSeikyuYMD.TabIndex = 122
        Me.lblSeikyuYMD.Visible = False
        '
        'lblErr
        '
        Me.lblErr.BackColor = System.Drawing.Color.White
        Me.lblErr.Location = New System.Drawing.Point(800, 656)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(15, 15)
        Me.lblErr.TabIndex = 124
        Me.lblErr.Visible = False
        '
        'lblKago
        '
        Me.lblKago.BackColor = System.Drawing.Color.White
        Me.lblKago.Location = New System.Drawing.Point(824, 656)
        Me.lblKago.Name = "lblKago"
        Me.lblKago.Size = New System.Drawing.Size(15, 15)
        Me.lblKago.TabIndex = 123
        Me.lblKago.Visible = False
        '
        'lblShimeDate
        '
        Me.lblShimeDate.BackColor = System.Drawing.Color.White
        Me.lblShimeDate.Location = New System.Drawing.Point(688, 656)
        Me.lblShimeDate.Name = "lblShimeDate"
        Me.lblShimeDate.Size = New System.Drawing.Size(79, 15)
        Me.lblShimeDate.TabIndex = 121
        Me.lblShimeDate.Visible = False
        '
        'lblSeikyuSbt
        '
        Me.lblSeikyuSbt.BackColor = System.Drawing.Color.White
        Me.lblSeikyuSbt.Location = New System.Drawing.Point(664, 656)
        Me.lblSeikyuSbt.Name = "lblSeikyuSbt"
        Me.lblSeikyuSbt.Size = New System.Drawing.Size(15, 15)
        Me.lblSeikyuSbt.TabIndex = 125
        Me.lblSeikyuSbt.Visible = False
        '
        'lblMax_Han
        '
        Me.lblMax_Han.BackColor = System.Drawing.Color.White
        Me.lblMax_Han.Location = New System.Drawing.Point(640, 656)
        Me.lblMax_Han.Name = "lblMax_Han"
        Me.lblMax_Han.Size = New System.Drawing.Size(15, 15)
        Me.lblMax_Han.TabIndex = 126
        Me.lblMax_Han.Visible = False
        '
        'lblKakuteiFlg
        '
        Me.lblKakuteiFlg.BackColor = System.Drawing.Color.White
        Me.lblKakuteiFlg.Location = New System.Drawing.Point(616, 656)
        Me.lblKakuteiFlg.Name = "lblKakuteiFlg"
        Me.lblKakuteiFlg.Size = New System.Drawing.Size(15, 15)
        Me.lblKakuteiFlg.TabIndex = 134
        Me.lblKakuteiFlg.Visible = False
        '
        'lblSaishinsei
        '
        Me.lblSaishinsei.BackColor = System.Drawing.Color.White
        Me.lblSaishinsei.Location = New System.Drawing.Point(592, 656)
        Me.lblSaishinsei.Name = "lblSaishinsei"
        Me.lblSaishinsei.Size = New System.Drawing.Size(15, 15)
        Me.lblSaishinsei.TabIndex = 135
        Me.lblSaishinsei.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 51)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(1)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpGroupBox1)
        Me.SplitContainer1.Panel1MinSize = 2
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabShisetsu)
        Me.SplitContainer1.Panel2MinSize = 2
        Me.SplitContainer1.Size = New System.Drawing.Size(994, 580)
        Me.SplitContainer1.SplitterDistance = 123
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 134
        '
        'dgcSeikyuCd_Sonota
        '
        Me.dgcSeikyuCd_Sonota.Frozen = True
        Me.dgcSeikyuCd_Sonota.HeaderText = "請求コード"
        Me.dgcSeikyuCd_Sonota.Name = "dgcSeikyuCd_Sonota"
        Me.dgcSeikyuCd_Sonota.ReadOnly = True
        Me.dgcSeikyuCd_Sonota.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuCd_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Sonota.Width = 95
        '
        'dgcSeikyuCd_Old_Sonota
        '
        Me.dgcSeikyuCd_Old_Sonota.Frozen = True
        Me.dgcSeikyuCd_Old_Sonota.HeaderText = "請求コード_前回値"
        Me.dgcSeikyuCd_Old_Sonota.Name = "dgcSeikyuCd_Old_Sonota"
        Me.dgcSeikyuCd_Old_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Old_Sonota.Visible = False
        Me.dgcSeikyuCd_Old_Sonota.Width = 170
        '
        'dgcSonotaSbt_Sonota
        '
        Me.dgcSonotaSbt_Sonota.DataPropertyName = "SONOTASBT"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.dgcSonotaSbt_Sonota.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcSonotaSbt_Sonota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dgcSonotaSbt_Sonota.Frozen = True
        Me.dgcSonotaSbt_Sonota.HeaderText = "その他種別"
        Me.dgcSonotaSbt_Sonota.Name = "dgcSonotaSbt_Sonota"
        Me.dgcSonotaSbt_Sonota.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSonotaSbt_Sonota.Width = 195
        '
        'dgcKinGaku_Sonota
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = "0"
        Me.dgcKinGaku_Sonota.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcKinGaku_Sonota.HeaderText = "算定額"
        Me.dgcKinGaku_Sonota.MaxInputLength = 9
        Me.dgcKinGaku_Sonota.Name = "dgcKinGaku_Sonota"
        Me.dgcKinGaku_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKinGaku_Sonota.Width = 110
        '
        'dgcShikyuzumi_Sonota
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgcShikyuzumi_Sonota.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcShikyuzumi_Sonota.HeaderText = "支給実績"
        Me.dgcShikyuzumi_Sonota.MaxInputLength = 9
        Me.dgcShikyuzumi_Sonota.Name = "dgcShikyuzumi_Sonota"
        Me.dgcShikyuzumi_Sonota.ReadOnly = True
        Me.dgcShikyuzumi_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShikyuzumi_Sonota.Width = 110
        '
        'dgcSagaku_Sonota
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgcSagaku_Sonota.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgcSagaku_Sonota.HeaderText = "差額"
        Me.dgcSagaku_Sonota.MaxInputLength = 9
        Me.dgcSagaku_Sonota.Name = "dgcSagaku_Sonota"
        Me.dgcSagaku_Sonota.ReadOnly = True
        Me.dgcSagaku_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSagaku_Sonota.Width = 110
        '
        'dgcSonotaKoumoku_Sonota
        '
        Me.dgcSonotaKoumoku_Sonota.HeaderText = "備考"
        Me.dgcSonotaKoumoku_Sonota.MaxInputLength = 100
        Me.dgcSonotaKoumoku_Sonota.Name = "dgcSonotaKoumoku_Sonota"
        Me.dgcSonotaKoumoku_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSonotaKoumoku_Sonota.Width = 240
        '
        'dgcBunruiCd_Sonota
        '
        Me.dgcBunruiCd_Sonota.HeaderText = "分類コード"
        Me.dgcBunruiCd_Sonota.Name = "dgcBunruiCd_Sonota"
        Me.dgcBunruiCd_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcBunruiCd_Sonota.Visible = False
        Me.dgcBunruiCd_Sonota.Width = 120
        '
        'Frm_Seikyu_Shisetsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblSaishinsei)
        Me.Controls.Add(Me.lblKakuteiFlg)
        Me.Controls.Add(Me.lblMax_Han)
        Me.Controls.Add(Me.lblSeikyuSbt)
        Me.Controls.Add(Me.lblShimeDate)
        Me.Controls.Add(Me.lblErr)
        Me.Controls.Add(Me.lblKago)
        Me.Controls.Add(Me.lblSeikyuYMD)
        Me.Controls.Add(Me.lblHan)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBack)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Seikyu_Shisetsu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.lblHan, 0)
        Me.Controls.SetChildIndex(Me.lblSeikyuYMD, 0)
        Me.Controls.SetChildIndex(Me.lblKago, 0)
        Me.Controls.SetChildIndex(Me.lblErr, 0)
        Me.Controls.SetChildIndex(Me.lblShimeDate, 0)
        Me.Controls.SetChildIndex(Me.lblSeikyuSbt, 0)
        Me.Controls.SetChildIndex(Me.lblMax_Han, 0)
        Me.Controls.SetChildIndex(Me.lblKakuteiFlg, 0)
        Me.Controls.SetChildIndex(Me.lblSaishinsei, 0)
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.tabShisetsu.ResumeLayout(False)
        Me.tapJoseiMeisai.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.pnlPanel2.PerformLayout()
        CType(Me.dgvJosei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tapSonota.ResumeLayout(False)
        Me.pnlPanel4.ResumeLayout(False)
        Me.pnlPanel4.PerformLayout()
        CType(Me.dgvSonota, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tapGoukei.ResumeLayout(False)
        Me.pnlPanel5.ResumeLayout(False)
        Me.pnlPanel5.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
