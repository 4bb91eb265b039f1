Partial Class Frm_Seikyu_Jidou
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblHoikuHitsuyoryo = New System.Windows.Forms.Label()
        Me.lblHutanGaku_Shi = New System.Windows.Forms.Label()
        Me.txtSyojitsuJidouSu = New System.Windows.Forms.TextBox()
        Me.lblSyojitsuJidouSu = New System.Windows.Forms.Label()
        Me.dgcHi_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcYoubi_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcYasumi_Riyou = New CheckBoxColumn()
        Me.dgcAsa_Riyou = New CheckBoxColumn()
        Me.dgcYu_Riyou = New CheckBoxColumn()
        Me.dgcTa_Riyou = New CheckBoxColumn()
        Me.dgcRiyouKaishi_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRiyouSyuryo_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAzukari_Riyou = New CheckBoxColumn()
        Me.dgcJ_Asa_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc_Asa_H_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc_Yu_H_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJ_Yu_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJ_Azukari_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSoJikan_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKingaku_Riyou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCoreTime_Start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCoreTime_End = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcStdTime_Start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcStdTime_End = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuCd_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuCd_Old_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSonotaSbt_Sonota = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcKinGaku_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShikyuzumi_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSagaku_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSonotaKoumoku_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBunruiCd_Sonota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnFold = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtFukushokuhiMenjo_FLG = New System.Windows.Forms.TextBox()
        Me.txtTokureiHAndF_FLG = New System.Windows.Forms.TextBox()
        Me.txtTokureiHAndF_Shiharai = New System.Windows.Forms.TextBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tabJidou = New System.Windows.Forms.TabControl()
        Me.tapGoukei = New System.Windows.Forms.TabPage()
        Me.pnlPanel8 = New System.Windows.Forms.Panel()
        Me.txtJoseiSouGaku2 = New System.Windows.Forms.TextBox()
        Me.txtKyuhuGaku = New System.Windows.Forms.TextBox()
        Me.txtkouteiKakakuSouGaku2 = New System.Windows.Forms.TextBox()
        Me.lblKyuhuGaku = New System.Windows.Forms.Label()
        Me.lblHutanGaku = New System.Windows.Forms.Label()
        Me.lblSeikyuGaku = New System.Windows.Forms.Label()
        Me.lblTaishouYM4 = New System.Windows.Forms.Label()
        Me.lblkouteiKakakuSouGaku2 = New System.Windows.Forms.Label()
        Me.lblSyukeiRan = New System.Windows.Forms.Label()
        Me.tapKouteiKakaku = New System.Windows.Forms.TabPage()
        Me.tapJoseiMeisai = New System.Windows.Forms.TabPage()
        Me.tapRiyouZisseki = New System.Windows.Forms.TabPage()
        Me.txtSeikyuGaku = New System.Windows.Forms.TextBox()
        Me.txtSonotaSouGaku2 = New System.Windows.Forms.TextBox()
        Me.txtHutanGaku = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku2 = New System.Windows.Forms.Label()
        Me.lblJoseiSouGaku2 = New System.Windows.Forms.Label()
        Me.lblCdefg = New System.Windows.Forms.Label()
        Me.pnlPanel4 = New System.Windows.Forms.Panel()
        Me.txtKouteiKakakuSouGaku1 = New System.Windows.Forms.TextBox()
        Me.lblKouteiKakakuSouGaku1 = New System.Windows.Forms.Label()
        Me.lblTaishouYM1 = New System.Windows.Forms.Label()
        Me.dgvKouteiKakaku = New System.Windows.Forms.DataGridView()
        Me.pnlPanel6 = New System.Windows.Forms.Panel()
        Me.txtJoseiSouGaku1 = New System.Windows.Forms.TextBox()
        Me.lblJoseiSouGaku1 = New System.Windows.Forms.Label()
        Me.lblTaishouYM3 = New System.Windows.Forms.Label()
        Me.pnlPanel5 = New System.Windows.Forms.Panel()
        Me.txtEnchoSouGaku1 = New System.Windows.Forms.TextBox()
        Me.dgvRiyouZisseki = New System.Windows.Forms.DataGridView()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.lblHosokuKyuhu_Inf = New System.Windows.Forms.Label()
        Me.lblHutanKb_Inf = New System.Windows.Forms.Label()
        Me.lblNinteiKb_Inf = New System.Windows.Forms.Label()
        Me.btnJidouKensaku = New System.Windows.Forms.Button()
        Me.lblNenrei_Inf = New System.Windows.Forms.Label()
        Me.lblJidouCd_Kensaku = New System.Windows.Forms.Label()
        Me.txtJidouCd_Kensaku = New System.Windows.Forms.TextBox()
        Me.lblSeinenYMD_Inf = New System.Windows.Forms.Label()
        Me.lblEnchoSouGaku1 = New System.Windows.Forms.Label()
        Me.lblTaishouYM2 = New System.Windows.Forms.Label()
        Me.tapSonota = New System.Windows.Forms.TabPage()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.txtHutanGaku_Inf = New System.Windows.Forms.TextBox()
        Me.lblHutanGaku_Inf = New System.Windows.Forms.Label()
        Me.lblTaishoYMD_Inf = New System.Windows.Forms.Label()
        Me.lblNyushoYMD_Inf = New System.Windows.Forms.Label()
        Me.lblJidouShi_Kensaku = New System.Windows.Forms.Label()
        Me.txtJidouMei_Kensaku = New System.Windows.Forms.TextBox()
        Me.lblJidouMei_Kensaku = New System.Windows.Forms.Label()
        Me.txtJidouShi_Kensaku = New System.Windows.Forms.TextBox()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.btnShisetsu = New System.Windows.Forms.Button()
        Me.btnJidou = New System.Windows.Forms.Button()
        Me.cmbNenrei_Kensaku = New System.Windows.Forms.ComboBox()
        Me.lblNenrei_Kensaku = New System.Windows.Forms.Label()
        Me.txtHutanKb_Inf = New System.Windows.Forms.TextBox()
        Me.txtNinteiKb_Inf = New System.Windows.Forms.TextBox()
        Me.txtSeinenYMD_Inf = New System.Windows.Forms.TextBox()
        Me.txtNyushoYMD_Inf = New System.Windows.Forms.TextBox()
        Me.txtTaishoYMD_Inf = New System.Windows.Forms.TextBox()
        Me.txtHosokuKyuhu_Inf = New System.Windows.Forms.TextBox()
        Me.txtNenrei_Inf = New System.Windows.Forms.TextBox()
        Me.txtTaishouYM1 = New System.Windows.Forms.TextBox()
        Me.txtTaishouYM2 = New System.Windows.Forms.TextBox()
        Me.txtTaishouYM3 = New System.Windows.Forms.TextBox()
        Me.txtTaishouYM4 = New System.Windows.Forms.TextBox()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.txtJidouShimei_Inf = New System.Windows.Forms.TextBox()
        Me.lblJidouShimei_Inf = New System.Windows.Forms.Label()
        Me.lblJidouCd_Inf = New System.Windows.Forms.Label()
        Me.txtJidouCd_Inf = New System.Windows.Forms.TextBox()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.lblKago = New System.Windows.Forms.Label()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.lblSeikyuYMD = New System.Windows.Forms.Label()
        Me.lblShimeDate = New System.Windows.Forms.Label()
        Me.lblJidouMasterPk = New System.Windows.Forms.Label()
        Me.JidouMeiNm = New System.Windows.Forms.Label()
        Me.JidouShiNm = New System.Windows.Forms.Label()
        Me.lblJidouCd = New System.Windows.Forms.Label()
        Me.lblSyuryoYM = New System.Windows.Forms.Label()
        Me.lblKaishiYM = New System.Windows.Forms.Label()
        Me.lblNenrei = New System.Windows.Forms.Label()
        Me.lblMax_Han = New System.Windows.Forms.Label()
        Me.lblShougai = New System.Windows.Forms.Label()
        Me.lblSeikyuSbt = New System.Windows.Forms.Label()
        Me.txtKouteiKakakuSouGaku_Sagaku = New System.Windows.Forms.TextBox()
        Me.lblKouteiKakakuSouGaku_Sagaku = New System.Windows.Forms.Label()
        Me.txtKouteiKakakuSouGaku_Shiharai = New System.Windows.Forms.TextBox()
        Me.lblKouteiKakakuSouGaku_Shiharai = New System.Windows.Forms.Label()
        Me.btnHosei_Koutei = New System.Windows.Forms.Button()
        Me.txtJoseiSouGaku_Sagaku = New System.Windows.Forms.TextBox()
        Me.txtJoseiSouGaku_Shiharai = New System.Windows.Forms.TextBox()
        Me.lblJoseiSouGaku_Sagaku = New System.Windows.Forms.Label()
        Me.lblJoseiSouGaku_Shiharai = New System.Windows.Forms.Label()
        Me.pnlPanel7 = New System.Windows.Forms.Panel()
        Me.txtSonotaSouGaku1 = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku1 = New System.Windows.Forms.Label()
        Me.btnHosei_Josei = New System.Windows.Forms.Button()
        Me.txtSonotaSouGaku_Shiharai = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku_Shiharai = New System.Windows.Forms.Label()
        Me.txtSonotaSouGaku_Sagaku = New System.Windows.Forms.TextBox()
        Me.lblSonotaSouGaku_Sagaku = New System.Windows.Forms.Label()
        Me.txtSagakuSouGaku = New System.Windows.Forms.TextBox()
        Me.lblSagakuSouGaku = New System.Windows.Forms.Label()
        Me.txtSikyuzumiSouGaku = New System.Windows.Forms.TextBox()
        Me.lblSikyuzumiSouGaku = New System.Windows.Forms.Label()
        Me.dgvSonota = New System.Windows.Forms.DataGridView()
        Me.dgvJosei = New System.Windows.Forms.DataGridView()
        Me.txtTaishouYM5 = New System.Windows.Forms.TextBox()
        Me.lblTaishouYM5 = New System.Windows.Forms.Label()
        Me.txtGenmenKb_Inf = New System.Windows.Forms.TextBox()
        Me.lblGenmenKb_Inf = New System.Windows.Forms.Label()
        Me.txtAzukari_Inf = New System.Windows.Forms.TextBox()
        Me.lblKakuteiFlg = New System.Windows.Forms.Label()
        Me.cmbAzukariSyubetu = New System.Windows.Forms.ComboBox()
        Me.lblItijiAzukari = New System.Windows.Forms.Label()
        Me.lblHoikuryoGenmen = New System.Windows.Forms.Label()
        Me.txtHoikuryoGenmen = New System.Windows.Forms.TextBox()
        Me.txtSyougaijiKasan = New System.Windows.Forms.TextBox()
        Me.txtItijiAzukari = New System.Windows.Forms.TextBox()
        Me.lblAzukariSyubetu = New System.Windows.Forms.Label()
        Me.lblSyougaijiKasan = New System.Windows.Forms.Label()
        Me.btnIkkatu = New System.Windows.Forms.Button()
        Me.lblKaisyoJikan_kara_Day = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Day_E = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Day_S = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Sun = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Sut = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_kara_Sut = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Sat_E = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Sat_S = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_kara_Sun = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Sun_E = New System.Windows.Forms.Label()
        Me.lblKaisyoJikan_Sun_S = New System.Windows.Forms.Label()
        Me.lblSaishinsei = New System.Windows.Forms.Label()
        Me.txtShisetsuHutanGaku = New System.Windows.Forms.TextBox()
        Me.lblShisetsuHutanGaku = New System.Windows.Forms.Label()
        Me.txtHutanGaku_Shi = New System.Windows.Forms.TextBox()
        Me.dgcSeikyuCd_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRiyouNaiyou_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKinGaku_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShikyuzumi_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSagaku_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSanteiSbt_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBunruiCd_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShoguKaizenKasan_Koutei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuCd_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRiyouNaiyou_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKinGaku_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShikyuzumi_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSagaku_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSanteiSbt_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBunruiCd_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShoguKaizenKasan_Josei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblKaisyoJikan_Mon = New System.Windows.Forms.Label()
        Me.txtSHOGAIJI_KBN = New System.Windows.Forms.TextBox()
        Me.txtGenmenKb = New System.Windows.Forms.TextBox()
        Me.txtSHIGAIJIDOU_FLG = New System.Windows.Forms.TextBox()
        Me.tmrFileResult = New System.Windows.Forms.Timer(Me.components)
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.txtHoikuHitsuyoryo = New System.Windows.Forms.TextBox()
        Me.grpGroupBox1.SuspendLayout()
        Me.tabJidou.SuspendLayout()
        Me.tapGoukei.SuspendLayout()
        Me.pnlPanel8.SuspendLayout()
        Me.tapKouteiKakaku.SuspendLayout()
        Me.tapJoseiMeisai.SuspendLayout()
        Me.tapRiyouZisseki.SuspendLayout()
        Me.pnlPanel4.SuspendLayout()
        Me.pnlPanel6.SuspendLayout()
        Me.pnlPanel5.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.tapSonota.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        Me.pnlPanel7.SuspendLayout()
        CType(Me.dgvKouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRiyouZisseki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSonota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJosei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel3)
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Controls.Add(Me.btnFold)
        Me.grpGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(994, 250)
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
        Me.pnlPanel1.Controls.Add(Me.btnShisetsu)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.txtSyojitsuJidouSu)
        Me.pnlPanel1.Controls.Add(Me.lblSyojitsuJidouSu)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(978, 70)
        Me.pnlPanel1.TabIndex = 1
        '
        'lblShisetsuCd
        '
        Me.lblShisetsuCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuCd.Location = New System.Drawing.Point(8, 4)
        Me.lblShisetsuCd.Name = "lblShisetsuCd"
        Me.lblShisetsuCd.Size = New System.Drawing.Size(136, 29)
        Me.lblShisetsuCd.TabIndex = 0
        Me.lblShisetsuCd.Text = "施設・事業所番号"
        Me.lblShisetsuCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Enabled = False
        Me.txtShisetsuCd.Location = New System.Drawing.Point(148, 4)
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(110, 29)
        Me.txtShisetsuCd.TabIndex = 2
        '
        'lblShisetsuKb
        '
        Me.lblShisetsuKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuKb.Location = New System.Drawing.Point(270, 4)
        Me.lblShisetsuKb.Name = "lblShisetsuKb"
        Me.lblShisetsuKb.Size = New System.Drawing.Size(136, 29)
        Me.lblShisetsuKb.TabIndex = 0
        Me.lblShisetsuKb.Text = "施設・事業所種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuKb
        '
        Me.txtShisetsuKb.Enabled = False
        Me.txtShisetsuKb.Location = New System.Drawing.Point(410, 4)
        Me.txtShisetsuKb.Name = "txtShisetsuKb"
        Me.txtShisetsuKb.Size = New System.Drawing.Size(264, 29)
        Me.txtShisetsuKb.TabIndex = 3
        '
        'lblSyojitsuJidouSu
        '
        Me.lblSyojitsuJidouSu.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSyojitsuJidouSu.Location = New System.Drawing.Point(686, 4)
        Me.lblSyojitsuJidouSu.Name = "lblSyojitsuJidouSu"
        Me.lblSyojitsuJidouSu.Size = New System.Drawing.Size(100, 29)
        Me.lblSyojitsuJidouSu.TabIndex = 0
        Me.lblSyojitsuJidouSu.Text = "初日児童数"
        Me.lblSyojitsuJidouSu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSyojitsuJidouSu
        '
        Me.txtSyojitsuJidouSu.Enabled = False
        Me.txtSyojitsuJidouSu.Location = New System.Drawing.Point(790, 4)
        Me.txtSyojitsuJidouSu.Name = "txtSyojitsuJidouSu"
        Me.txtSyojitsuJidouSu.Size = New System.Drawing.Size(80, 29)
        Me.txtSyojitsuJidouSu.TabIndex = 4
        Me.txtSyojitsuJidouSu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblShisetsuNm
        '
        Me.lblShisetsuNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuNm.Location = New System.Drawing.Point(8, 37)
        Me.lblShisetsuNm.Name = "lblShisetsuNm"
        Me.lblShisetsuNm.Size = New System.Drawing.Size(136, 29)
        Me.lblShisetsuNm.TabIndex = 0
        Me.lblShisetsuNm.Text = "施設・事業所名"
        Me.lblShisetsuNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Enabled = False
        Me.txtShisetsuNm.Location = New System.Drawing.Point(148, 37)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(526, 29)
        Me.txtShisetsuNm.TabIndex = 5
        '
        'btnShisetsu
        '
        Me.btnShisetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnShisetsu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsu.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsu.Location = New System.Drawing.Point(790, 36)
        Me.btnShisetsu.Name = "btnShisetsu"
        Me.btnShisetsu.Size = New System.Drawing.Size(180, 31)
        Me.btnShisetsu.TabIndex = 6
        Me.btnShisetsu.Text = "施設・事業所情報"
        Me.btnShisetsu.UseVisualStyleBackColor = False
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnJidou)
        Me.pnlPanel2.Controls.Add(Me.btnJidouKensaku)
        Me.pnlPanel2.Controls.Add(Me.cmbNenrei_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.lblNenrei_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.txtJidouMei_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.lblJidouMei_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.txtJidouShi_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.lblJidouShi_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.txtJidouCd_Kensaku)
        Me.pnlPanel2.Controls.Add(Me.lblJidouCd_Kensaku)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 98)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(978, 37)
        Me.pnlPanel2.TabIndex = 7
        '
        'lblJidouCd_Kensaku
        '
        Me.lblJidouCd_Kensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouCd_Kensaku.Location = New System.Drawing.Point(8, 4)
        Me.lblJidouCd_Kensaku.Name = "lblJidouCd_Kensaku"
        Me.lblJidouCd_Kensaku.Size = New System.Drawing.Size(88, 29)
        Me.lblJidouCd_Kensaku.TabIndex = 0
        Me.lblJidouCd_Kensaku.Text = "児童番号"
        Me.lblJidouCd_Kensaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouCd_Kensaku
        '
        Me.txtJidouCd_Kensaku.Location = New System.Drawing.Point(100, 4)
        Me.txtJidouCd_Kensaku.Name = "txtJidouCd_Kensaku"
        Me.txtJidouCd_Kensaku.Size = New System.Drawing.Size(150, 29)
        Me.txtJidouCd_Kensaku.TabIndex = 8
        Me.txtJidouCd_Kensaku.MaxLength = 13
        '
        'lblJidouShi_Kensaku
        '
        Me.lblJidouShi_Kensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouShi_Kensaku.Location = New System.Drawing.Point(258, 4)
        Me.lblJidouShi_Kensaku.Name = "lblJidouShi_Kensaku"
        Me.lblJidouShi_Kensaku.Size = New System.Drawing.Size(68, 29)
        Me.lblJidouShi_Kensaku.TabIndex = 0
        Me.lblJidouShi_Kensaku.Text = "氏(カナ)"
        Me.lblJidouShi_Kensaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouShi_Kensaku
        '
        Me.txtJidouShi_Kensaku.Location = New System.Drawing.Point(330, 4)
        Me.txtJidouShi_Kensaku.Name = "txtJidouShi_Kensaku"
        Me.txtJidouShi_Kensaku.Size = New System.Drawing.Size(110, 29)
        Me.txtJidouShi_Kensaku.TabIndex = 9
        '
        'lblJidouMei_Kensaku
        '
        Me.lblJidouMei_Kensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouMei_Kensaku.Location = New System.Drawing.Point(448, 4)
        Me.lblJidouMei_Kensaku.Name = "lblJidouMei_Kensaku"
        Me.lblJidouMei_Kensaku.Size = New System.Drawing.Size(68, 29)
        Me.lblJidouMei_Kensaku.TabIndex = 0
        Me.lblJidouMei_Kensaku.Text = "名(カナ)"
        Me.lblJidouMei_Kensaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouMei_Kensaku
        '
        Me.txtJidouMei_Kensaku.Location = New System.Drawing.Point(520, 4)
        Me.txtJidouMei_Kensaku.Name = "txtJidouMei_Kensaku"
        Me.txtJidouMei_Kensaku.Size = New System.Drawing.Size(110, 29)
        Me.txtJidouMei_Kensaku.TabIndex = 10
        '
        'lblNenrei_Kensaku
        '
        Me.lblNenrei_Kensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNenrei_Kensaku.Location = New System.Drawing.Point(638, 4)
        Me.lblNenrei_Kensaku.Name = "lblNenrei_Kensaku"
        Me.lblNenrei_Kensaku.Size = New System.Drawing.Size(48, 29)
        Me.lblNenrei_Kensaku.TabIndex = 0
        Me.lblNenrei_Kensaku.Text = "学年"
        Me.lblNenrei_Kensaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbNenrei_Kensaku
        '
        Me.cmbNenrei_Kensaku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNenrei_Kensaku.FormattingEnabled = True
        Me.cmbNenrei_Kensaku.Location = New System.Drawing.Point(690, 4)
        Me.cmbNenrei_Kensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbNenrei_Kensaku.Name = "cmbNenrei_Kensaku"
        Me.cmbNenrei_Kensaku.Size = New System.Drawing.Size(100, 30)
        Me.cmbNenrei_Kensaku.TabIndex = 11
        '
        'btnJidouKensaku
        '
        Me.btnJidouKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnJidouKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouKensaku.Location = New System.Drawing.Point(798, 3)
        Me.btnJidouKensaku.Name = "btnJidouKensaku"
        Me.btnJidouKensaku.Size = New System.Drawing.Size(80, 31)
        Me.btnJidouKensaku.TabIndex = 12
        Me.btnJidouKensaku.Text = "検　索"
        Me.btnJidouKensaku.UseVisualStyleBackColor = False
        '
        'btnJidou
        '
        Me.btnJidou.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnJidou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidou.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidou.Location = New System.Drawing.Point(884, 3)
        Me.btnJidou.Name = "btnJidou"
        Me.btnJidou.Size = New System.Drawing.Size(88, 31)
        Me.btnJidou.TabIndex = 13
        Me.btnJidou.Text = "児童情報"
        Me.btnJidou.UseVisualStyleBackColor = False
        '
        'pnlPanel3
        '
        Me.pnlPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.txtHosokuKyuhu_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblHosokuKyuhu_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtHutanGaku_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblHutanGaku_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtTaishoYMD_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblTaishoYMD_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtNyushoYMD_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblNyushoYMD_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtGenmenKb_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblGenmenKb_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtHutanKb_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblHutanKb_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtHoikuHitsuyoryo)
        Me.pnlPanel3.Controls.Add(Me.lblHoikuHitsuyoryo)
        Me.pnlPanel3.Controls.Add(Me.txtNinteiKb_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblNinteiKb_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtNenrei_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblNenrei_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtSeinenYMD_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblSeinenYMD_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtJidouShimei_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblJidouShimei_Inf)
        Me.pnlPanel3.Controls.Add(Me.txtJidouCd_Inf)
        Me.pnlPanel3.Controls.Add(Me.lblJidouCd_Inf)
        Me.pnlPanel3.Location = New System.Drawing.Point(8, 139)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(978, 103)
        Me.pnlPanel3.TabIndex = 14
        '
        'lblJidouCd_Inf
        '
        Me.lblJidouCd_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouCd_Inf.Location = New System.Drawing.Point(8, 4)
        Me.lblJidouCd_Inf.Name = "lblJidouCd_Inf"
        Me.lblJidouCd_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblJidouCd_Inf.TabIndex = 0
        Me.lblJidouCd_Inf.Text = "児童番号"
        Me.lblJidouCd_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouCd_Inf
        '
        Me.txtJidouCd_Inf.Enabled = False
        Me.txtJidouCd_Inf.Location = New System.Drawing.Point(112, 4)
        Me.txtJidouCd_Inf.Name = "txtJidouCd_Inf"
        Me.txtJidouCd_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtJidouCd_Inf.TabIndex = 15
        '
        'lblJidouShimei_Inf
        '
        Me.lblJidouShimei_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouShimei_Inf.Location = New System.Drawing.Point(250, 4)
        Me.lblJidouShimei_Inf.Name = "lblJidouShimei_Inf"
        Me.lblJidouShimei_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblJidouShimei_Inf.TabIndex = 0
        Me.lblJidouShimei_Inf.Text = "児童氏名"
        Me.lblJidouShimei_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouShimei_Inf
        '
        Me.txtJidouShimei_Inf.Enabled = False
        Me.txtJidouShimei_Inf.Location = New System.Drawing.Point(354, 4)
        Me.txtJidouShimei_Inf.Name = "txtJidouShimei_Inf"
        Me.txtJidouShimei_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtJidouShimei_Inf.TabIndex = 16
        '
        'lblSeinenYMD_Inf
        '
        Me.lblSeinenYMD_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeinenYMD_Inf.Location = New System.Drawing.Point(492, 4)
        Me.lblSeinenYMD_Inf.Name = "lblSeinenYMD_Inf"
        Me.lblSeinenYMD_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblSeinenYMD_Inf.TabIndex = 0
        Me.lblSeinenYMD_Inf.Text = "生年月日"
        Me.lblSeinenYMD_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSeinenYMD_Inf
        '
        Me.txtSeinenYMD_Inf.Enabled = False
        Me.txtSeinenYMD_Inf.Location = New System.Drawing.Point(596, 4)
        Me.txtSeinenYMD_Inf.Name = "txtSeinenYMD_Inf"
        Me.txtSeinenYMD_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtSeinenYMD_Inf.TabIndex = 17
        '
        'lblNenrei_Inf
        '
        Me.lblNenrei_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNenrei_Inf.Location = New System.Drawing.Point(734, 4)
        Me.lblNenrei_Inf.Name = "lblNenrei_Inf"
        Me.lblNenrei_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblNenrei_Inf.TabIndex = 0
        Me.lblNenrei_Inf.Text = "学年"
        Me.lblNenrei_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNenrei_Inf
        '
        Me.txtNenrei_Inf.Enabled = False
        Me.txtNenrei_Inf.Location = New System.Drawing.Point(838, 4)
        Me.txtNenrei_Inf.Name = "txtNenrei_Inf"
        Me.txtNenrei_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtNenrei_Inf.TabIndex = 18
        '
        'lblNinteiKb_Inf
        '
        Me.lblNinteiKb_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNinteiKb_Inf.Location = New System.Drawing.Point(8, 37)
        Me.lblNinteiKb_Inf.Name = "lblNinteiKb_Inf"
        Me.lblNinteiKb_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblNinteiKb_Inf.TabIndex = 0
        Me.lblNinteiKb_Inf.Text = "認定区分"
        Me.lblNinteiKb_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNinteiKb_Inf
        '
        Me.txtNinteiKb_Inf.Enabled = False
        Me.txtNinteiKb_Inf.Location = New System.Drawing.Point(112, 37)
        Me.txtNinteiKb_Inf.Name = "txtNinteiKb_Inf"
        Me.txtNinteiKb_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtNinteiKb_Inf.TabIndex = 19
        '
        'lblHoikuHitsuyoryo
        '
        Me.lblHoikuHitsuyoryo.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHoikuHitsuyoryo.Location = New System.Drawing.Point(250, 37)
        Me.lblHoikuHitsuyoryo.Name = "lblHoikuHitsuyoryo"
        Me.lblHoikuHitsuyoryo.Size = New System.Drawing.Size(100, 29)
        Me.lblHoikuHitsuyoryo.TabIndex = 0
        Me.lblHoikuHitsuyoryo.Text = "保育必要量"
        Me.lblHoikuHitsuyoryo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHoikuHitsuyoryo
        '
        Me.txtHoikuHitsuyoryo.Enabled = False
        Me.txtHoikuHitsuyoryo.Location = New System.Drawing.Point(354, 37)
        Me.txtHoikuHitsuyoryo.Name = "txtHoikuHitsuyoryo"
        Me.txtHoikuHitsuyoryo.Size = New System.Drawing.Size(130, 29)
        Me.txtHoikuHitsuyoryo.TabIndex = 20
        '
        'lblHutanKb_Inf
        '
        Me.lblHutanKb_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHutanKb_Inf.Location = New System.Drawing.Point(492, 37)
        Me.lblHutanKb_Inf.Name = "lblHutanKb_Inf"
        Me.lblHutanKb_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblHutanKb_Inf.TabIndex = 0
        Me.lblHutanKb_Inf.Text = "負担区分"
        Me.lblHutanKb_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHutanKb_Inf
        '
        Me.txtHutanKb_Inf.Enabled = False
        Me.txtHutanKb_Inf.Location = New System.Drawing.Point(596, 37)
        Me.txtHutanKb_Inf.Name = "txtHutanKb_Inf"
        Me.txtHutanKb_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtHutanKb_Inf.TabIndex = 21
        '
        'lblGenmenKb_Inf
        '
        Me.lblGenmenKb_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblGenmenKb_Inf.Location = New System.Drawing.Point(734, 37)
        Me.lblGenmenKb_Inf.Name = "lblGenmenKb_Inf"
        Me.lblGenmenKb_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblGenmenKb_Inf.TabIndex = 0
        Me.lblGenmenKb_Inf.Text = "国徴収区分"
        Me.lblGenmenKb_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGenmenKb_Inf
        '
        Me.txtGenmenKb_Inf.Enabled = False
        Me.txtGenmenKb_Inf.Location = New System.Drawing.Point(838, 37)
        Me.txtGenmenKb_Inf.Name = "txtGenmenKb_Inf"
        Me.txtGenmenKb_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtGenmenKb_Inf.TabIndex = 22
        '
        'lblNyushoYMD_Inf
        '
        Me.lblNyushoYMD_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNyushoYMD_Inf.Location = New System.Drawing.Point(8, 70)
        Me.lblNyushoYMD_Inf.Name = "lblNyushoYMD_Inf"
        Me.lblNyushoYMD_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblNyushoYMD_Inf.TabIndex = 0
        Me.lblNyushoYMD_Inf.Text = "入所年月日"
        Me.lblNyushoYMD_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNyushoYMD_Inf
        '
        Me.txtNyushoYMD_Inf.Enabled = False
        Me.txtNyushoYMD_Inf.Location = New System.Drawing.Point(112, 70)
        Me.txtNyushoYMD_Inf.Name = "txtNyushoYMD_Inf"
        Me.txtNyushoYMD_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtNyushoYMD_Inf.TabIndex = 23
        '
        'lblTaishoYMD_Inf
        '
        Me.lblTaishoYMD_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishoYMD_Inf.Location = New System.Drawing.Point(250, 70)
        Me.lblTaishoYMD_Inf.Name = "lblTaishoYMD_Inf"
        Me.lblTaishoYMD_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblTaishoYMD_Inf.TabIndex = 0
        Me.lblTaishoYMD_Inf.Text = "退所年月日"
        Me.lblTaishoYMD_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaishoYMD_Inf
        '
        Me.txtTaishoYMD_Inf.Enabled = False
        Me.txtTaishoYMD_Inf.Location = New System.Drawing.Point(354, 70)
        Me.txtTaishoYMD_Inf.Name = "txtTaishoYMD_Inf"
        Me.txtTaishoYMD_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtTaishoYMD_Inf.TabIndex = 24
        '
        'lblHutanGaku_Inf
        '
        Me.lblHutanGaku_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHutanGaku_Inf.Location = New System.Drawing.Point(492, 70)
        Me.lblHutanGaku_Inf.Name = "lblHutanGaku_Inf"
        Me.lblHutanGaku_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblHutanGaku_Inf.TabIndex = 0
        Me.lblHutanGaku_Inf.Text = "市基準保育料"
        Me.lblHutanGaku_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHutanGaku_Inf
        '
        Me.txtHutanGaku_Inf.Enabled = False
        Me.txtHutanGaku_Inf.Location = New System.Drawing.Point(596, 70)
        Me.txtHutanGaku_Inf.Name = "txtHutanGaku_Inf"
        Me.txtHutanGaku_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtHutanGaku_Inf.TabIndex = 25
        Me.txtHutanGaku_Inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHosokuKyuhu_Inf
        '
        Me.lblHosokuKyuhu_Inf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHosokuKyuhu_Inf.Location = New System.Drawing.Point(734, 70)
        Me.lblHosokuKyuhu_Inf.Name = "lblHosokuKyuhu_Inf"
        Me.lblHosokuKyuhu_Inf.Size = New System.Drawing.Size(100, 29)
        Me.lblHosokuKyuhu_Inf.TabIndex = 0
        Me.lblHosokuKyuhu_Inf.Text = "補足給付"
        Me.lblHosokuKyuhu_Inf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHosokuKyuhu_Inf
        '
        Me.txtHosokuKyuhu_Inf.Enabled = False
        Me.txtHosokuKyuhu_Inf.Location = New System.Drawing.Point(838, 70)
        Me.txtHosokuKyuhu_Inf.Name = "txtHosokuKyuhu_Inf"
        Me.txtHosokuKyuhu_Inf.Size = New System.Drawing.Size(130, 29)
        Me.txtHosokuKyuhu_Inf.TabIndex = 26
        '
        'tabJidou
        '
        Me.tabJidou.Controls.Add(Me.tapKouteiKakaku)
        Me.tabJidou.Controls.Add(Me.tapJoseiMeisai)
        Me.tabJidou.Controls.Add(Me.tapRiyouZisseki)
        Me.tabJidou.Controls.Add(Me.tapSonota)
        Me.tabJidou.Controls.Add(Me.tapGoukei)
        Me.tabJidou.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabJidou.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tabJidou.ItemSize = New System.Drawing.Size(180, 30)
        Me.tabJidou.Location = New System.Drawing.Point(0, 0)
        Me.tabJidou.Margin = New System.Windows.Forms.Padding(4)
        Me.tabJidou.Name = "tabJidou"
        Me.tabJidou.Padding = New System.Drawing.Point(6, 6)
        Me.tabJidou.SelectedIndex = 0
        Me.tabJidou.Size = New System.Drawing.Size(994, 329)
        Me.tabJidou.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabJidou.TabIndex = 4
        '
        'tapKouteiKakaku
        '
        Me.tapKouteiKakaku.BackColor = System.Drawing.Color.White
        Me.tapKouteiKakaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tapKouteiKakaku.Controls.Add(Me.pnlPanel4)
        Me.tapKouteiKakaku.Location = New System.Drawing.Point(4, 34)
        Me.tapKouteiKakaku.Margin = New System.Windows.Forms.Padding(4)
        Me.tapKouteiKakaku.Name = "tapKouteiKakaku"
        Me.tapKouteiKakaku.Padding = New System.Windows.Forms.Padding(4)
        Me.tapKouteiKakaku.Size = New System.Drawing.Size(986, 291)
        Me.tapKouteiKakaku.TabIndex = 0
        Me.tapKouteiKakaku.Text = "公定価格"
        '
        'pnlPanel4
        '
        Me.pnlPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel4.Controls.Add(Me.btnHosei_Koutei)
        Me.pnlPanel4.Controls.Add(Me.txtKouteiKakakuSouGaku_Sagaku)
        Me.pnlPanel4.Controls.Add(Me.lblKouteiKakakuSouGaku_Sagaku)
        Me.pnlPanel4.Controls.Add(Me.txtKouteiKakakuSouGaku_Shiharai)
        Me.pnlPanel4.Controls.Add(Me.lblKouteiKakakuSouGaku_Shiharai)
        Me.pnlPanel4.Controls.Add(Me.txtKouteiKakakuSouGaku1)
        Me.pnlPanel4.Controls.Add(Me.lblKouteiKakakuSouGaku1)
        Me.pnlPanel4.Controls.Add(Me.txtTaishouYM1)
        Me.pnlPanel4.Controls.Add(Me.lblTaishouYM1)
        Me.pnlPanel4.Controls.Add(Me.dgvKouteiKakaku)
        Me.pnlPanel4.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel4.Name = "pnlPanel4"
        Me.pnlPanel4.Size = New System.Drawing.Size(970, 275)
        Me.pnlPanel4.TabIndex = 27
        '
        'dgvKouteiKakaku
        '
        Me.dgvKouteiKakaku.AllowUserToAddRows = False
        Me.dgvKouteiKakaku.AllowUserToDeleteRows = False
        Me.dgvKouteiKakaku.AllowUserToResizeRows = False
        Me.dgvKouteiKakaku.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKouteiKakaku.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKouteiKakaku.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvKouteiKakaku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKouteiKakaku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSeikyuCd_Koutei, Me.dgcRiyouNaiyou_Koutei, Me.dgcKinGaku_Koutei, Me.dgcShikyuzumi_Koutei, Me.dgcSagaku_Koutei, Me.dgcSanteiSbt_Koutei, Me.dgcBunruiCd_Koutei, Me.dgcShoguKaizenKasan_Koutei})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKouteiKakaku.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvKouteiKakaku.Location = New System.Drawing.Point(8, 8)
        Me.dgvKouteiKakaku.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvKouteiKakaku.MultiSelect = False
        Me.dgvKouteiKakaku.Name = "dgvKouteiKakaku"
        Me.dgvKouteiKakaku.RowHeadersVisible = False
        Me.dgvKouteiKakaku.RowTemplate.Height = 21
        Me.dgvKouteiKakaku.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvKouteiKakaku.Size = New System.Drawing.Size(684, 259)
        Me.dgvKouteiKakaku.StandardTab = True
        Me.dgvKouteiKakaku.TabIndex = 32
        Me.dgvKouteiKakaku.Tag = "1"
        '
        'dgcSeikyuCd_Koutei
        '
        Me.dgcSeikyuCd_Koutei.HeaderText = "請求コード"
        Me.dgcSeikyuCd_Koutei.Name = "dgcSeikyuCd_Koutei"
        Me.dgcSeikyuCd_Koutei.ReadOnly = True
        Me.dgcSeikyuCd_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Koutei.Width = 95
        '
        'dgcRiyouNaiyou_Koutei
        '
        Me.dgcRiyouNaiyou_Koutei.HeaderText = "利用内容"
        Me.dgcRiyouNaiyou_Koutei.Name = "dgcRiyouNaiyou_Koutei"
        Me.dgcRiyouNaiyou_Koutei.ReadOnly = True
        Me.dgcRiyouNaiyou_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcRiyouNaiyou_Koutei.Width = 235
        '
        'dgcKinGaku_Koutei
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgcKinGaku_Koutei.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcKinGaku_Koutei.HeaderText = "算定額"
        Me.dgcKinGaku_Koutei.MaxInputLength = 9
        Me.dgcKinGaku_Koutei.Name = "dgcKinGaku_Koutei"
        Me.dgcKinGaku_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKinGaku_Koutei.Width = 110
        '
        'dgcShikyuzumi_Koutei
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgcShikyuzumi_Koutei.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcShikyuzumi_Koutei.HeaderText = "支給実績"
        Me.dgcShikyuzumi_Koutei.Name = "dgcShikyuzumi_Koutei"
        Me.dgcShikyuzumi_Koutei.ReadOnly = True
        Me.dgcShikyuzumi_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShikyuzumi_Koutei.Width = 110
        '
        'dgcSagaku_Koutei
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgcSagaku_Koutei.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcSagaku_Koutei.HeaderText = "差額"
        Me.dgcSagaku_Koutei.Name = "dgcSagaku_Koutei"
        Me.dgcSagaku_Koutei.ReadOnly = True
        Me.dgcSagaku_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSagaku_Koutei.Width = 110
        '
        'dgcSanteiSbt_Koutei
        '
        Me.dgcSanteiSbt_Koutei.HeaderText = "公定価格算定種別"
        Me.dgcSanteiSbt_Koutei.Name = "dgcSanteiSbt_Koutei"
        Me.dgcSanteiSbt_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSanteiSbt_Koutei.Visible = False
        Me.dgcSanteiSbt_Koutei.Width = 100
        '
        'dgcBunruiCd_Koutei
        '
        Me.dgcBunruiCd_Koutei.HeaderText = "分類コード"
        Me.dgcBunruiCd_Koutei.Name = "dgcBunruiCd_Koutei"
        Me.dgcBunruiCd_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcBunruiCd_Koutei.Visible = False
        Me.dgcBunruiCd_Koutei.Width = 100
        '
        'dgcShoguKaizenKasan_Koutei
        '
        Me.dgcShoguKaizenKasan_Koutei.HeaderText = "処遇改善加算"
        Me.dgcShoguKaizenKasan_Koutei.Name = "dgcShoguKaizenKasan_Koutei"
        Me.dgcShoguKaizenKasan_Koutei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShoguKaizenKasan_Koutei.Visible = False
        Me.dgcShoguKaizenKasan_Koutei.Width = 100
        '
        'lblTaishouYM1
        '
        Me.lblTaishouYM1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaishouYM1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM1.Location = New System.Drawing.Point(700, 8)
        Me.lblTaishouYM1.Name = "lblTaishouYM1"
        Me.lblTaishouYM1.Size = New System.Drawing.Size(160, 29)
        Me.lblTaishouYM1.TabIndex = 0
        Me.lblTaishouYM1.Text = "支給対象年月"
        Me.lblTaishouYM1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaishouYM1
        '
        Me.txtTaishouYM1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTaishouYM1.Location = New System.Drawing.Point(864, 8)
        Me.txtTaishouYM1.Name = "txtTaishouYM1"
        Me.txtTaishouYM1.ReadOnly = True
        Me.txtTaishouYM1.Size = New System.Drawing.Size(100, 29)
        Me.txtTaishouYM1.TabIndex = 33
        '
        'lblKouteiKakakuSouGaku1
        '
        Me.lblKouteiKakakuSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKouteiKakakuSouGaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKouteiKakakuSouGaku1.Location = New System.Drawing.Point(700, 45)
        Me.lblKouteiKakakuSouGaku1.Name = "lblKouteiKakakuSouGaku1"
        Me.lblKouteiKakakuSouGaku1.Size = New System.Drawing.Size(160, 29)
        Me.lblKouteiKakakuSouGaku1.TabIndex = 0
        Me.lblKouteiKakakuSouGaku1.Text = "公定価格総額"
        Me.lblKouteiKakakuSouGaku1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKouteiKakakuSouGaku1
        '
        Me.txtKouteiKakakuSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKouteiKakakuSouGaku1.Enabled = False
        Me.txtKouteiKakakuSouGaku1.Location = New System.Drawing.Point(864, 45)
        Me.txtKouteiKakakuSouGaku1.Name = "txtKouteiKakakuSouGaku1"
        Me.txtKouteiKakakuSouGaku1.Size = New System.Drawing.Size(100, 29)
        Me.txtKouteiKakakuSouGaku1.TabIndex = 34
        Me.txtKouteiKakakuSouGaku1.Text = "0"
        Me.txtKouteiKakakuSouGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKouteiKakakuSouGaku_Shiharai
        '
        Me.lblKouteiKakakuSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKouteiKakakuSouGaku_Shiharai.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKouteiKakakuSouGaku_Shiharai.Location = New System.Drawing.Point(700, 78)
        Me.lblKouteiKakakuSouGaku_Shiharai.Name = "lblKouteiKakakuSouGaku_Shiharai"
        Me.lblKouteiKakakuSouGaku_Shiharai.Size = New System.Drawing.Size(160, 29)
        Me.lblKouteiKakakuSouGaku_Shiharai.TabIndex = 0
        Me.lblKouteiKakakuSouGaku_Shiharai.Text = "公定価格(支給実績)"
        Me.lblKouteiKakakuSouGaku_Shiharai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKouteiKakakuSouGaku_Shiharai
        '
        Me.txtKouteiKakakuSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKouteiKakakuSouGaku_Shiharai.Enabled = False
        Me.txtKouteiKakakuSouGaku_Shiharai.Location = New System.Drawing.Point(864, 78)
        Me.txtKouteiKakakuSouGaku_Shiharai.Name = "txtKouteiKakakuSouGaku_Shiharai"
        Me.txtKouteiKakakuSouGaku_Shiharai.Size = New System.Drawing.Size(100, 29)
        Me.txtKouteiKakakuSouGaku_Shiharai.TabIndex = 35
        Me.txtKouteiKakakuSouGaku_Shiharai.Text = "0"
        Me.txtKouteiKakakuSouGaku_Shiharai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKouteiKakakuSouGaku_Sagaku
        '
        Me.lblKouteiKakakuSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKouteiKakakuSouGaku_Sagaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKouteiKakakuSouGaku_Sagaku.Location = New System.Drawing.Point(700, 111)
        Me.lblKouteiKakakuSouGaku_Sagaku.Name = "lblKouteiKakakuSouGaku_Sagaku"
        Me.lblKouteiKakakuSouGaku_Sagaku.Size = New System.Drawing.Size(160, 29)
        Me.lblKouteiKakakuSouGaku_Sagaku.TabIndex = 0
        Me.lblKouteiKakakuSouGaku_Sagaku.Text = "公定価格(差額)"
        Me.lblKouteiKakakuSouGaku_Sagaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKouteiKakakuSouGaku_Sagaku
        '
        Me.txtKouteiKakakuSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKouteiKakakuSouGaku_Sagaku.Enabled = False
        Me.txtKouteiKakakuSouGaku_Sagaku.Location = New System.Drawing.Point(864, 111)
        Me.txtKouteiKakakuSouGaku_Sagaku.Name = "txtKouteiKakakuSouGaku_Sagaku"
        Me.txtKouteiKakakuSouGaku_Sagaku.Size = New System.Drawing.Size(100, 29)
        Me.txtKouteiKakakuSouGaku_Sagaku.TabIndex = 36
        Me.txtKouteiKakakuSouGaku_Sagaku.Text = "0"
        Me.txtKouteiKakakuSouGaku_Sagaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnHosei_Koutei
        '
        Me.btnHosei_Koutei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHosei_Koutei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHosei_Koutei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHosei_Koutei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnHosei_Koutei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnHosei_Koutei.Location = New System.Drawing.Point(868, 236)
        Me.btnHosei_Koutei.Name = "btnHosei_Koutei"
        Me.btnHosei_Koutei.Size = New System.Drawing.Size(96, 31)
        Me.btnHosei_Koutei.TabIndex = 37
        Me.btnHosei_Koutei.Text = "補　正"
        Me.btnHosei_Koutei.UseVisualStyleBackColor = False
        '
        'tapJoseiMeisai
        '
        Me.tapJoseiMeisai.BackColor = System.Drawing.Color.White
        Me.tapJoseiMeisai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tapJoseiMeisai.Controls.Add(Me.pnlPanel6)
        Me.tapJoseiMeisai.Location = New System.Drawing.Point(4, 34)
        Me.tapJoseiMeisai.Margin = New System.Windows.Forms.Padding(4)
        Me.tapJoseiMeisai.Name = "tapJoseiMeisai"
        Me.tapJoseiMeisai.Padding = New System.Windows.Forms.Padding(4)
        Me.tapJoseiMeisai.Size = New System.Drawing.Size(986, 291)
        Me.tapJoseiMeisai.TabIndex = 1
        Me.tapJoseiMeisai.Text = "助成明細"
        '
        'pnlPanel6
        '
        Me.pnlPanel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel6.Controls.Add(Me.btnHosei_Josei)
        Me.pnlPanel6.Controls.Add(Me.txtJoseiSouGaku_Sagaku)
        Me.pnlPanel6.Controls.Add(Me.lblJoseiSouGaku_Sagaku)
        Me.pnlPanel6.Controls.Add(Me.txtJoseiSouGaku_Shiharai)
        Me.pnlPanel6.Controls.Add(Me.lblJoseiSouGaku_Shiharai)
        Me.pnlPanel6.Controls.Add(Me.txtJoseiSouGaku1)
        Me.pnlPanel6.Controls.Add(Me.lblJoseiSouGaku1)
        Me.pnlPanel6.Controls.Add(Me.txtTaishouYM3)
        Me.pnlPanel6.Controls.Add(Me.lblTaishouYM3)
        Me.pnlPanel6.Controls.Add(Me.dgvJosei)
        Me.pnlPanel6.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel6.Name = "pnlPanel6"
        Me.pnlPanel6.Size = New System.Drawing.Size(970, 275)
        Me.pnlPanel6.TabIndex = 28
        '
        'dgvJosei
        '
        Me.dgvJosei.AllowUserToAddRows = False
        Me.dgvJosei.AllowUserToDeleteRows = False
        Me.dgvJosei.AllowUserToResizeRows = False
        Me.dgvJosei.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvJosei.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJosei.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvJosei.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJosei.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSeikyuCd_Josei, Me.dgcRiyouNaiyou_Josei, Me.dgcKinGaku_Josei, Me.dgcShikyuzumi_Josei, Me.dgcSagaku_Josei, Me.dgcSanteiSbt_Josei, Me.dgcBunruiCd_Josei, Me.dgcShoguKaizenKasan_Josei})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvJosei.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvJosei.Location = New System.Drawing.Point(8, 8)
        Me.dgvJosei.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvJosei.MultiSelect = False
        Me.dgvJosei.Name = "dgvJosei"
        Me.dgvJosei.RowHeadersVisible = False
        Me.dgvJosei.RowTemplate.Height = 21
        Me.dgvJosei.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvJosei.Size = New System.Drawing.Size(684, 259)
        Me.dgvJosei.StandardTab = True
        Me.dgvJosei.TabIndex = 38
        Me.dgvJosei.Tag = "2"
        '
        'dgcSeikyuCd_Josei
        '
        Me.dgcSeikyuCd_Josei.HeaderText = "請求コード"
        Me.dgcSeikyuCd_Josei.Name = "dgcSeikyuCd_Josei"
        Me.dgcSeikyuCd_Josei.ReadOnly = True
        Me.dgcSeikyuCd_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Josei.Width = 95
        '
        'dgcRiyouNaiyou_Josei
        '
        Me.dgcRiyouNaiyou_Josei.HeaderText = "利用内容"
        Me.dgcRiyouNaiyou_Josei.Name = "dgcRiyouNaiyou_Josei"
        Me.dgcRiyouNaiyou_Josei.ReadOnly = True
        Me.dgcRiyouNaiyou_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcRiyouNaiyou_Josei.Width = 235
        '
        'dgcKinGaku_Josei
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgcKinGaku_Josei.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcKinGaku_Josei.HeaderText = "算定額"
        Me.dgcKinGaku_Josei.MaxInputLength = 9
        Me.dgcKinGaku_Josei.Name = "dgcKinGaku_Josei"
        Me.dgcKinGaku_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKinGaku_Josei.Width = 110
        '
        'dgcShikyuzumi_Josei
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgcShikyuzumi_Josei.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcShikyuzumi_Josei.HeaderText = "支給実績"
        Me.dgcShikyuzumi_Josei.Name = "dgcShikyuzumi_Josei"
        Me.dgcShikyuzumi_Josei.ReadOnly = True
        Me.dgcShikyuzumi_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShikyuzumi_Josei.Width = 110
        '
        'dgcSagaku_Josei
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgcSagaku_Josei.DefaultCellStyle = DataGridViewCellStyle10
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
        Me.dgcSanteiSbt_Josei.Width = 100
        '
        'dgcBunruiCd_Josei
        '
        Me.dgcBunruiCd_Josei.HeaderText = "分類コード"
        Me.dgcBunruiCd_Josei.Name = "dgcBunruiCd_Josei"
        Me.dgcBunruiCd_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcBunruiCd_Josei.Visible = False
        Me.dgcBunruiCd_Josei.Width = 100
        '
        'dgcShoguKaizenKasan_Josei
        '
        Me.dgcShoguKaizenKasan_Josei.HeaderText = "処遇改善加算"
        Me.dgcShoguKaizenKasan_Josei.Name = "dgcShoguKaizenKasan_Josei"
        Me.dgcShoguKaizenKasan_Josei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShoguKaizenKasan_Josei.Visible = False
        Me.dgcShoguKaizenKasan_Josei.Width = 100
        '
        'lblTaishouYM3
        '
        Me.lblTaishouYM3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaishouYM3.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM3.Location = New System.Drawing.Point(700, 8)
        Me.lblTaishouYM3.Name = "lblTaishouYM3"
        Me.lblTaishouYM3.Size = New System.Drawing.Size(160, 29)
        Me.lblTaishouYM3.TabIndex = 0
        Me.lblTaishouYM3.Text = "支給対象年月"
        Me.lblTaishouYM3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaishouYM3
        '
        Me.txtTaishouYM3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTaishouYM3.Location = New System.Drawing.Point(864, 8)
        Me.txtTaishouYM3.Name = "txtTaishouYM3"
        Me.txtTaishouYM3.ReadOnly = True
        Me.txtTaishouYM3.Size = New System.Drawing.Size(100, 29)
        Me.txtTaishouYM3.TabIndex = 39
        '
        'lblJoseiSouGaku1
        '
        Me.lblJoseiSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoseiSouGaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku1.Location = New System.Drawing.Point(700, 45)
        Me.lblJoseiSouGaku1.Name = "lblJoseiSouGaku1"
        Me.lblJoseiSouGaku1.Size = New System.Drawing.Size(160, 29)
        Me.lblJoseiSouGaku1.TabIndex = 0
        Me.lblJoseiSouGaku1.Text = "d'.助成金額"
        Me.lblJoseiSouGaku1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJoseiSouGaku1
        '
        Me.txtJoseiSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJoseiSouGaku1.Enabled = False
        Me.txtJoseiSouGaku1.Location = New System.Drawing.Point(864, 45)
        Me.txtJoseiSouGaku1.Name = "txtJoseiSouGaku1"
        Me.txtJoseiSouGaku1.Size = New System.Drawing.Size(100, 29)
        Me.txtJoseiSouGaku1.TabIndex = 40
        Me.txtJoseiSouGaku1.Text = "0"
        Me.txtJoseiSouGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoseiSouGaku_Shiharai
        '
        Me.lblJoseiSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoseiSouGaku_Shiharai.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku_Shiharai.Location = New System.Drawing.Point(700, 78)
        Me.lblJoseiSouGaku_Shiharai.Name = "lblJoseiSouGaku_Shiharai"
        Me.lblJoseiSouGaku_Shiharai.Size = New System.Drawing.Size(160, 29)
        Me.lblJoseiSouGaku_Shiharai.TabIndex = 0
        Me.lblJoseiSouGaku_Shiharai.Text = "助成金額(支給実績)"
        Me.lblJoseiSouGaku_Shiharai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJoseiSouGaku_Shiharai
        '
        Me.txtJoseiSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJoseiSouGaku_Shiharai.Enabled = False
        Me.txtJoseiSouGaku_Shiharai.Location = New System.Drawing.Point(864, 78)
        Me.txtJoseiSouGaku_Shiharai.Name = "txtJoseiSouGaku_Shiharai"
        Me.txtJoseiSouGaku_Shiharai.Size = New System.Drawing.Size(100, 29)
        Me.txtJoseiSouGaku_Shiharai.TabIndex = 41
        Me.txtJoseiSouGaku_Shiharai.Text = "0"
        Me.txtJoseiSouGaku_Shiharai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoseiSouGaku_Sagaku
        '
        Me.lblJoseiSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoseiSouGaku_Sagaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku_Sagaku.Location = New System.Drawing.Point(700, 111)
        Me.lblJoseiSouGaku_Sagaku.Name = "lblJoseiSouGaku_Sagaku"
        Me.lblJoseiSouGaku_Sagaku.Size = New System.Drawing.Size(160, 29)
        Me.lblJoseiSouGaku_Sagaku.TabIndex = 0
        Me.lblJoseiSouGaku_Sagaku.Text = "助成金額(差額)"
        Me.lblJoseiSouGaku_Sagaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJoseiSouGaku_Sagaku
        '
        Me.txtJoseiSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJoseiSouGaku_Sagaku.Enabled = False
        Me.txtJoseiSouGaku_Sagaku.Location = New System.Drawing.Point(864, 111)
        Me.txtJoseiSouGaku_Sagaku.Name = "txtJoseiSouGaku_Sagaku"
        Me.txtJoseiSouGaku_Sagaku.Size = New System.Drawing.Size(100, 29)
        Me.txtJoseiSouGaku_Sagaku.TabIndex = 42
        Me.txtJoseiSouGaku_Sagaku.Text = "0"
        Me.txtJoseiSouGaku_Sagaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnHosei_Josei
        '
        Me.btnHosei_Josei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHosei_Josei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHosei_Josei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHosei_Josei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnHosei_Josei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnHosei_Josei.Location = New System.Drawing.Point(868, 236)
        Me.btnHosei_Josei.Name = "btnHosei_Josei"
        Me.btnHosei_Josei.Size = New System.Drawing.Size(96, 31)
        Me.btnHosei_Josei.TabIndex = 43
        Me.btnHosei_Josei.Text = "補　正"
        Me.btnHosei_Josei.UseVisualStyleBackColor = False
        '
        'tapRiyouZisseki
        '
        Me.tapRiyouZisseki.BackColor = System.Drawing.Color.White
        Me.tapRiyouZisseki.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tapRiyouZisseki.Controls.Add(Me.pnlPanel5)
        Me.tapRiyouZisseki.Location = New System.Drawing.Point(4, 34)
        Me.tapRiyouZisseki.Margin = New System.Windows.Forms.Padding(4)
        Me.tapRiyouZisseki.Name = "tapRiyouZisseki"
        Me.tapRiyouZisseki.Padding = New System.Windows.Forms.Padding(4)
        Me.tapRiyouZisseki.Size = New System.Drawing.Size(986, 291)
        Me.tapRiyouZisseki.TabIndex = 2
        Me.tapRiyouZisseki.Text = "利用実績"
        '
        'pnlPanel5
        '
        Me.pnlPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel5.Controls.Add(Me.dgvRiyouZisseki)
        Me.pnlPanel5.Controls.Add(Me.txtEnchoSouGaku1)
        Me.pnlPanel5.Controls.Add(Me.lblEnchoSouGaku1)
        Me.pnlPanel5.Controls.Add(Me.txtItijiAzukari)
        Me.pnlPanel5.Controls.Add(Me.lblItijiAzukari)
        Me.pnlPanel5.Controls.Add(Me.txtSyougaijiKasan)
        Me.pnlPanel5.Controls.Add(Me.lblSyougaijiKasan)
        Me.pnlPanel5.Controls.Add(Me.txtHoikuryoGenmen)
        Me.pnlPanel5.Controls.Add(Me.lblHoikuryoGenmen)
        Me.pnlPanel5.Controls.Add(Me.cmbAzukariSyubetu)
        Me.pnlPanel5.Controls.Add(Me.lblAzukariSyubetu)
        Me.pnlPanel5.Controls.Add(Me.btnIkkatu)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Sun_E)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_kara_Sun)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Sun_S)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Sun)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Sat_E)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_kara_Sut)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Sat_S)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Sut)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Day_E)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_kara_Day)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Day_S)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan_Mon)
        Me.pnlPanel5.Controls.Add(Me.lblKaisyoJikan)
        Me.pnlPanel5.Controls.Add(Me.txtTaishouYM2)
        Me.pnlPanel5.Controls.Add(Me.lblTaishouYM2)
        Me.pnlPanel5.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel5.Name = "pnlPanel5"
        Me.pnlPanel5.Size = New System.Drawing.Size(970, 275)
        Me.pnlPanel5.TabIndex = 29
        '
        'lblTaishouYM2
        '
        Me.lblTaishouYM2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM2.Location = New System.Drawing.Point(8, 8)
        Me.lblTaishouYM2.Name = "lblTaishouYM2"
        Me.lblTaishouYM2.Size = New System.Drawing.Size(110, 29)
        Me.lblTaishouYM2.TabIndex = 0
        Me.lblTaishouYM2.Text = "支給対象年月"
        Me.lblTaishouYM2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaishouYM2
        '
        Me.txtTaishouYM2.Location = New System.Drawing.Point(122, 8)
        Me.txtTaishouYM2.Name = "txtTaishouYM2"
        Me.txtTaishouYM2.ReadOnly = True
        Me.txtTaishouYM2.Size = New System.Drawing.Size(100, 29)
        Me.txtTaishouYM2.TabIndex = 44
        '
        'lblKaisyoJikan
        '
        Me.lblKaisyoJikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKaisyoJikan.Location = New System.Drawing.Point(230, 8)
        Me.lblKaisyoJikan.Name = "lblKaisyoJikan"
        Me.lblKaisyoJikan.Size = New System.Drawing.Size(80, 29)
        Me.lblKaisyoJikan.TabIndex = 0
        Me.lblKaisyoJikan.Text = "開所時間"
        Me.lblKaisyoJikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Mon
        '
        Me.lblKaisyoJikan_Mon.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Mon.Location = New System.Drawing.Point(314, 8)
        Me.lblKaisyoJikan_Mon.Name = "lblKaisyoJikan_Mon"
        Me.lblKaisyoJikan_Mon.Size = New System.Drawing.Size(84, 29)
        Me.lblKaisyoJikan_Mon.TabIndex = 0
        Me.lblKaisyoJikan_Mon.Text = "平日"
        Me.lblKaisyoJikan_Mon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Day_S
        '
        Me.lblKaisyoJikan_Day_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Day_S.Location = New System.Drawing.Point(398, 8)
        Me.lblKaisyoJikan_Day_S.Name = "lblKaisyoJikan_Day_S"
        Me.lblKaisyoJikan_Day_S.Size = New System.Drawing.Size(50, 29)
        Me.lblKaisyoJikan_Day_S.TabIndex = 0
        Me.lblKaisyoJikan_Day_S.Text = ""
        Me.lblKaisyoJikan_Day_S.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_kara_Day
        '
        Me.lblKaisyoJikan_kara_Day.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_kara_Day.Location = New System.Drawing.Point(448, 8)
        Me.lblKaisyoJikan_kara_Day.Name = "lblKaisyoJikan_kara_Day"
        Me.lblKaisyoJikan_kara_Day.Size = New System.Drawing.Size(20, 29)
        Me.lblKaisyoJikan_kara_Day.TabIndex = 0
        Me.lblKaisyoJikan_kara_Day.Text = "～"
        Me.lblKaisyoJikan_kara_Day.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Day_E
        '
        Me.lblKaisyoJikan_Day_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Day_E.Location = New System.Drawing.Point(468, 8)
        Me.lblKaisyoJikan_Day_E.Name = "lblKaisyoJikan_Day_E"
        Me.lblKaisyoJikan_Day_E.Size = New System.Drawing.Size(50, 29)
        Me.lblKaisyoJikan_Day_E.TabIndex = 0
        Me.lblKaisyoJikan_Day_E.Text = ""
        Me.lblKaisyoJikan_Day_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Sut
        '
        Me.lblKaisyoJikan_Sut.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Sut.Location = New System.Drawing.Point(508, 8)
        Me.lblKaisyoJikan_Sut.Name = "lblKaisyoJikan_Sut"
        Me.lblKaisyoJikan_Sut.Size = New System.Drawing.Size(48, 29)
        Me.lblKaisyoJikan_Sut.TabIndex = 0
        Me.lblKaisyoJikan_Sut.Text = "土曜"
        Me.lblKaisyoJikan_Sut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Sat_S
        '
        Me.lblKaisyoJikan_Sat_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Sat_S.Location = New System.Drawing.Point(556, 8)
        Me.lblKaisyoJikan_Sat_S.Name = "lblKaisyoJikan_Sat_S"
        Me.lblKaisyoJikan_Sat_S.Size = New System.Drawing.Size(50, 29)
        Me.lblKaisyoJikan_Sat_S.TabIndex = 0
        Me.lblKaisyoJikan_Sat_S.Text = ""
        Me.lblKaisyoJikan_Sat_S.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_kara_Sut
        '
        Me.lblKaisyoJikan_kara_Sut.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_kara_Sut.Location = New System.Drawing.Point(606, 8)
        Me.lblKaisyoJikan_kara_Sut.Name = "lblKaisyoJikan_kara_Sut"
        Me.lblKaisyoJikan_kara_Sut.Size = New System.Drawing.Size(20, 29)
        Me.lblKaisyoJikan_kara_Sut.TabIndex = 0
        Me.lblKaisyoJikan_kara_Sut.Text = "～"
        Me.lblKaisyoJikan_kara_Sut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Sat_E
        '
        Me.lblKaisyoJikan_Sat_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Sat_E.Location = New System.Drawing.Point(626, 8)
        Me.lblKaisyoJikan_Sat_E.Name = "lblKaisyoJikan_Sat_E"
        Me.lblKaisyoJikan_Sat_E.Size = New System.Drawing.Size(50, 29)
        Me.lblKaisyoJikan_Sat_E.TabIndex = 0
        Me.lblKaisyoJikan_Sat_E.Text = ""
        Me.lblKaisyoJikan_Sat_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Sun
        '
        Me.lblKaisyoJikan_Sun.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Sun.Location = New System.Drawing.Point(674, 8)
        Me.lblKaisyoJikan_Sun.Name = "lblKaisyoJikan_Sun"
        Me.lblKaisyoJikan_Sun.Size = New System.Drawing.Size(48, 29)
        Me.lblKaisyoJikan_Sun.TabIndex = 0
        Me.lblKaisyoJikan_Sun.Text = "日祝"
        Me.lblKaisyoJikan_Sun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Sun_S
        '
        Me.lblKaisyoJikan_Sun_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Sun_S.Location = New System.Drawing.Point(722, 8)
        Me.lblKaisyoJikan_Sun_S.Name = "lblKaisyoJikan_Sun_S"
        Me.lblKaisyoJikan_Sun_S.Size = New System.Drawing.Size(50, 29)
        Me.lblKaisyoJikan_Sun_S.TabIndex = 0
        Me.lblKaisyoJikan_Sun_S.Text = ""
        Me.lblKaisyoJikan_Sun_S.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_kara_Sun
        '
        Me.lblKaisyoJikan_kara_Sun.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_kara_Sun.Location = New System.Drawing.Point(772, 8)
        Me.lblKaisyoJikan_kara_Sun.Name = "lblKaisyoJikan_kara_Sun"
        Me.lblKaisyoJikan_kara_Sun.Size = New System.Drawing.Size(20, 29)
        Me.lblKaisyoJikan_kara_Sun.TabIndex = 0
        Me.lblKaisyoJikan_kara_Sun.Text = "～"
        Me.lblKaisyoJikan_kara_Sun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaisyoJikan_Sun_E
        '
        Me.lblKaisyoJikan_Sun_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaisyoJikan_Sun_E.Location = New System.Drawing.Point(792, 8)
        Me.lblKaisyoJikan_Sun_E.Name = "lblKaisyoJikan_Sun_E"
        Me.lblKaisyoJikan_Sun_E.Size = New System.Drawing.Size(50, 29)
        Me.lblKaisyoJikan_Sun_E.TabIndex = 0
        Me.lblKaisyoJikan_Sun_E.Text = ""
        Me.lblKaisyoJikan_Sun_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnIkkatu
        '
        Me.btnIkkatu.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnIkkatu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIkkatu.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnIkkatu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnIkkatu.Location = New System.Drawing.Point(850, 6)
        Me.btnIkkatu.Name = "btnIkkatu"
        Me.btnIkkatu.Size = New System.Drawing.Size(114, 31)
        Me.btnIkkatu.TabIndex = 45
        Me.btnIkkatu.Text = "利用実績一括"
        Me.btnIkkatu.UseVisualStyleBackColor = False
        '
        'lblAzukariSyubetu
        '
        Me.lblAzukariSyubetu.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblAzukariSyubetu.Location = New System.Drawing.Point(8, 41)
        Me.lblAzukariSyubetu.Name = "lblAzukariSyubetu"
        Me.lblAzukariSyubetu.Size = New System.Drawing.Size(100, 29)
        Me.lblAzukariSyubetu.TabIndex = 0
        Me.lblAzukariSyubetu.Text = "預かり種別"
        Me.lblAzukariSyubetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAzukariSyubetu
        '
        Me.cmbAzukariSyubetu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAzukariSyubetu.FormattingEnabled = True
        Me.cmbAzukariSyubetu.Location = New System.Drawing.Point(112, 41)
        Me.cmbAzukariSyubetu.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAzukariSyubetu.Name = "cmbAzukariSyubetu"
        Me.cmbAzukariSyubetu.Size = New System.Drawing.Size(110, 30)
        Me.cmbAzukariSyubetu.TabIndex = 46
        '
        'lblHoikuryoGenmen
        '
        Me.lblHoikuryoGenmen.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHoikuryoGenmen.Location = New System.Drawing.Point(230, 41)
        Me.lblHoikuryoGenmen.Name = "lblHoikuryoGenmen"
        Me.lblHoikuryoGenmen.Size = New System.Drawing.Size(92, 29)
        Me.lblHoikuryoGenmen.TabIndex = 0
        Me.lblHoikuryoGenmen.Text = "保育料減免"
        Me.lblHoikuryoGenmen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHoikuryoGenmen
        '
        Me.txtHoikuryoGenmen.Enabled = False
        Me.txtHoikuryoGenmen.Location = New System.Drawing.Point(326, 41)
        Me.txtHoikuryoGenmen.Name = "txtHoikuryoGenmen"
        Me.txtHoikuryoGenmen.Size = New System.Drawing.Size(86, 29)
        Me.txtHoikuryoGenmen.TabIndex = 47
        Me.txtHoikuryoGenmen.Text = "0"
        Me.txtHoikuryoGenmen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSyougaijiKasan
        '
        Me.lblSyougaijiKasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSyougaijiKasan.Location = New System.Drawing.Point(414, 41)
        Me.lblSyougaijiKasan.Name = "lblSyougaijiKasan"
        Me.lblSyougaijiKasan.Size = New System.Drawing.Size(92, 29)
        Me.lblSyougaijiKasan.TabIndex = 0
        Me.lblSyougaijiKasan.Text = "障害児加算"
        Me.lblSyougaijiKasan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSyougaijiKasan
        '
        Me.txtSyougaijiKasan.Enabled = False
        Me.txtSyougaijiKasan.Location = New System.Drawing.Point(510, 41)
        Me.txtSyougaijiKasan.Name = "txtSyougaijiKasan"
        Me.txtSyougaijiKasan.Size = New System.Drawing.Size(86, 29)
        Me.txtSyougaijiKasan.TabIndex = 48
        Me.txtSyougaijiKasan.Text = "0"
        Me.txtSyougaijiKasan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblItijiAzukari
        '
        Me.lblItijiAzukari.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblItijiAzukari.Location = New System.Drawing.Point(598, 41)
        Me.lblItijiAzukari.Name = "lblItijiAzukari"
        Me.lblItijiAzukari.Size = New System.Drawing.Size(92, 29)
        Me.lblItijiAzukari.TabIndex = 0
        Me.lblItijiAzukari.Text = "一時預かり"
        Me.lblItijiAzukari.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItijiAzukari
        '
        Me.txtItijiAzukari.Enabled = False
        Me.txtItijiAzukari.Location = New System.Drawing.Point(694, 41)
        Me.txtItijiAzukari.Name = "txtItijiAzukari"
        Me.txtItijiAzukari.Size = New System.Drawing.Size(86, 29)
        Me.txtItijiAzukari.TabIndex = 49
        Me.txtItijiAzukari.Text = "0"
        Me.txtItijiAzukari.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEnchoSouGaku1
        '
        Me.lblEnchoSouGaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblEnchoSouGaku1.Location = New System.Drawing.Point(782, 41)
        Me.lblEnchoSouGaku1.Name = "lblEnchoSouGaku1"
        Me.lblEnchoSouGaku1.Size = New System.Drawing.Size(92, 29)
        Me.lblEnchoSouGaku1.TabIndex = 0
        Me.lblEnchoSouGaku1.Text = "e.上乗せ額"
        Me.lblEnchoSouGaku1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEnchoSouGaku1
        '
        Me.txtEnchoSouGaku1.Enabled = False
        Me.txtEnchoSouGaku1.Location = New System.Drawing.Point(878, 41)
        Me.txtEnchoSouGaku1.Name = "txtEnchoSouGaku1"
        Me.txtEnchoSouGaku1.Size = New System.Drawing.Size(86, 29)
        Me.txtEnchoSouGaku1.TabIndex = 50
        Me.txtEnchoSouGaku1.Text = "0"
        Me.txtEnchoSouGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvRiyouZisseki
        '
        Me.dgvRiyouZisseki.AllowUserToAddRows = False
        Me.dgvRiyouZisseki.AllowUserToDeleteRows = False
        Me.dgvRiyouZisseki.AllowUserToResizeRows = False
        Me.dgvRiyouZisseki.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRiyouZisseki.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRiyouZisseki.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvRiyouZisseki.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRiyouZisseki.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcHi_Riyou, Me.dgcYoubi_Riyou, Me.dgcYasumi_Riyou, Me.dgcAsa_Riyou, Me.dgcYu_Riyou, Me.dgcTa_Riyou, Me.dgcRiyouKaishi_Riyou, Me.dgcRiyouSyuryo_Riyou, Me.dgcAzukari_Riyou, Me.dgcJ_Asa_Riyou, Me.dgc_Asa_H_Riyou, Me.dgc_Yu_H_Riyou, Me.dgcJ_Yu_Riyou, Me.dgcJ_Azukari_Riyou, Me.dgcSoJikan_Riyou, Me.dgcKingaku_Riyou, Me.dgcCoreTime_Start, Me.dgcCoreTime_End, Me.dgcStdTime_Start, Me.dgcStdTime_End})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRiyouZisseki.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvRiyouZisseki.Location = New System.Drawing.Point(8, 78)
        Me.dgvRiyouZisseki.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvRiyouZisseki.MultiSelect = False
        Me.dgvRiyouZisseki.Name = "dgvRiyouZisseki"
        Me.dgvRiyouZisseki.RowHeadersVisible = False
        Me.dgvRiyouZisseki.RowTemplate.Height = 21
        Me.dgvRiyouZisseki.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvRiyouZisseki.Size = New System.Drawing.Size(954, 189)
        Me.dgvRiyouZisseki.StandardTab = True
        Me.dgvRiyouZisseki.TabIndex = 51
        '
        'dgcHi_Riyou
        '
        Me.dgcHi_Riyou.HeaderText = "日"
        Me.dgcHi_Riyou.Name = "dgcHi_Riyou"
        Me.dgcHi_Riyou.ReadOnly = True
        Me.dgcHi_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcHi_Riyou.Width = 40
        '
        'dgcYoubi_Riyou
        '
        Me.dgcYoubi_Riyou.HeaderText = "曜日"
        Me.dgcYoubi_Riyou.Name = "dgcYoubi_Riyou"
        Me.dgcYoubi_Riyou.ReadOnly = True
        Me.dgcYoubi_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYoubi_Riyou.Width = 45
        '
        'dgcYasumi_Riyou
        '
        Me.dgcYasumi_Riyou.FalseValue = 0
        Me.dgcYasumi_Riyou.HeaderText = "休"
        Me.dgcYasumi_Riyou.Name = "dgcYasumi_Riyou"
        Me.dgcYasumi_Riyou.ReadOnly = True
        Me.dgcYasumi_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYasumi_Riyou.TrueValue = 1
        Me.dgcYasumi_Riyou.Width = 40
        '
        'dgcAsa_Riyou
        '
        Me.dgcAsa_Riyou.FalseValue = 0
        Me.dgcAsa_Riyou.HeaderText = "朝"
        Me.dgcAsa_Riyou.Name = "dgcAsa_Riyou"
        Me.dgcAsa_Riyou.ReadOnly = True
        Me.dgcAsa_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcAsa_Riyou.TrueValue = 1
        Me.dgcAsa_Riyou.Visible = False
        Me.dgcAsa_Riyou.Width = 40
        '
        'dgcYu_Riyou
        '
        Me.dgcYu_Riyou.FalseValue = 0
        Me.dgcYu_Riyou.HeaderText = "夕"
        Me.dgcYu_Riyou.Name = "dgcYu_Riyou"
        Me.dgcYu_Riyou.ReadOnly = True
        Me.dgcYu_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYu_Riyou.TrueValue = 1
        Me.dgcYu_Riyou.Visible = False
        Me.dgcYu_Riyou.Width = 40
        '
        'dgcTa_Riyou
        '
        Me.dgcTa_Riyou.FalseValue = 0
        Me.dgcTa_Riyou.HeaderText = "他"
        Me.dgcTa_Riyou.Name = "dgcTa_Riyou"
        Me.dgcTa_Riyou.ReadOnly = True
        Me.dgcTa_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTa_Riyou.TrueValue = 1
        Me.dgcTa_Riyou.Visible = False
        Me.dgcTa_Riyou.Width = 40
        '
        'dgcRiyouKaishi_Riyou
        '
        Me.dgcRiyouKaishi_Riyou.HeaderText = "利用開始時間"
        Me.dgcRiyouKaishi_Riyou.MaxInputLength = 5
        Me.dgcRiyouKaishi_Riyou.Name = "dgcRiyouKaishi_Riyou"
        Me.dgcRiyouKaishi_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcRiyouKaishi_Riyou.Width = 90
        '
        'dgcRiyouSyuryo_Riyou
        '
        Me.dgcRiyouSyuryo_Riyou.HeaderText = "利用終了時間"
        Me.dgcRiyouSyuryo_Riyou.MaxInputLength = 5
        Me.dgcRiyouSyuryo_Riyou.Name = "dgcRiyouSyuryo_Riyou"
        Me.dgcRiyouSyuryo_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcRiyouSyuryo_Riyou.Width = 90
        '
        'dgcAzukari_Riyou
        '
        Me.dgcAzukari_Riyou.FalseValue = 0
        Me.dgcAzukari_Riyou.HeaderText = "預かり"
        Me.dgcAzukari_Riyou.Name = "dgcAzukari_Riyou"
        Me.dgcAzukari_Riyou.ReadOnly = True
        Me.dgcAzukari_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcAzukari_Riyou.TrueValue = 1
        Me.dgcAzukari_Riyou.Visible = False
        Me.dgcAzukari_Riyou.Width = 50
        '
        'dgcJ_Asa_Riyou
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.NullValue = "0"
        Me.dgcJ_Asa_Riyou.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcJ_Asa_Riyou.HeaderText = "標準(朝)"
        Me.dgcJ_Asa_Riyou.Name = "dgcJ_Asa_Riyou"
        Me.dgcJ_Asa_Riyou.ReadOnly = True
        Me.dgcJ_Asa_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcJ_Asa_Riyou.Width = 90
        '
        'dgc_Asa_H_Riyou
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = "0"
        Me.dgc_Asa_H_Riyou.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgc_Asa_H_Riyou.HeaderText = "時間外(朝)"
        Me.dgc_Asa_H_Riyou.Name = "dgc_Asa_H_Riyou"
        Me.dgc_Asa_H_Riyou.ReadOnly = True
        Me.dgc_Asa_H_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgc_Asa_H_Riyou.Width = 90
        '
        'dgc_Yu_H_Riyou
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgc_Yu_H_Riyou.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgc_Yu_H_Riyou.HeaderText = "時間外(夕)"
        Me.dgc_Yu_H_Riyou.Name = "dgc_Yu_H_Riyou"
        Me.dgc_Yu_H_Riyou.ReadOnly = True
        Me.dgc_Yu_H_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgc_Yu_H_Riyou.Width = 90
        '
        'dgcJ_Yu_Riyou
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = "0"
        Me.dgcJ_Yu_Riyou.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcJ_Yu_Riyou.HeaderText = "標準(夕)"
        Me.dgcJ_Yu_Riyou.Name = "dgcJ_Yu_Riyou"
        Me.dgcJ_Yu_Riyou.ReadOnly = True
        Me.dgcJ_Yu_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcJ_Yu_Riyou.Width = 90
        '
        'dgcJ_Azukari_Riyou
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.NullValue = "0"
        Me.dgcJ_Azukari_Riyou.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcJ_Azukari_Riyou.HeaderText = "預かり実績"
        Me.dgcJ_Azukari_Riyou.Name = "dgcJ_Azukari_Riyou"
        Me.dgcJ_Azukari_Riyou.ReadOnly = True
        Me.dgcJ_Azukari_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcJ_Azukari_Riyou.Width = 90
        '
        'dgcSoJikan_Riyou
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.NullValue = "0"
        Me.dgcSoJikan_Riyou.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcSoJikan_Riyou.HeaderText = "総時間"
        Me.dgcSoJikan_Riyou.Name = "dgcSoJikan_Riyou"
        Me.dgcSoJikan_Riyou.ReadOnly = True
        Me.dgcSoJikan_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSoJikan_Riyou.Width = 80
        '
        'dgcKingaku_Riyou
        '
        Me.dgcKingaku_Riyou.HeaderText = "金額"
        Me.dgcKingaku_Riyou.Name = "dgcKingaku_Riyou"
        Me.dgcKingaku_Riyou.ReadOnly = True
        Me.dgcKingaku_Riyou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKingaku_Riyou.Visible = False
        Me.dgcKingaku_Riyou.Width = 90
        '
        'dgcCoreTime_Start
        '
        Me.dgcCoreTime_Start.HeaderText = "開所開始"
        Me.dgcCoreTime_Start.Name = "dgcCoreTime_Start"
        Me.dgcCoreTime_Start.ReadOnly = True
        Me.dgcCoreTime_Start.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcCoreTime_Start.Visible = False
        Me.dgcCoreTime_Start.Width = 70
        '
        'dgcCoreTime_End
        '
        Me.dgcCoreTime_End.HeaderText = "開所終了"
        Me.dgcCoreTime_End.Name = "dgcCoreTime_End"
        Me.dgcCoreTime_End.ReadOnly = True
        Me.dgcCoreTime_End.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcCoreTime_End.Visible = False
        Me.dgcCoreTime_End.Width = 70
        '
        'dgcStdTime_Start
        '
        Me.dgcStdTime_Start.HeaderText = "標準開始"
        Me.dgcStdTime_Start.Name = "dgcStdTime_Start"
        Me.dgcStdTime_Start.ReadOnly = True
        Me.dgcStdTime_Start.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcStdTime_Start.Visible = False
        Me.dgcStdTime_Start.Width = 70
        '
        'dgcStdTime_End
        '
        Me.dgcStdTime_End.HeaderText = "標準終了"
        Me.dgcStdTime_End.Name = "dgcStdTime_End"
        Me.dgcStdTime_End.ReadOnly = True
        Me.dgcStdTime_End.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcStdTime_End.Visible = False
        Me.dgcStdTime_End.Width = 70
        '
        'tapSonota
        '
        Me.tapSonota.BackColor = System.Drawing.Color.White
        Me.tapSonota.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tapSonota.Controls.Add(Me.pnlPanel7)
        Me.tapSonota.Location = New System.Drawing.Point(4, 34)
        Me.tapSonota.Margin = New System.Windows.Forms.Padding(4)
        Me.tapSonota.Name = "tapSonota"
        Me.tapSonota.Padding = New System.Windows.Forms.Padding(4)
        Me.tapSonota.Size = New System.Drawing.Size(986, 291)
        Me.tapSonota.TabIndex = 3
        Me.tapSonota.Text = "その他"
        '
        'pnlPanel7
        '
        Me.pnlPanel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel7.Controls.Add(Me.txtSonotaSouGaku_Sagaku)
        Me.pnlPanel7.Controls.Add(Me.lblSonotaSouGaku_Sagaku)
        Me.pnlPanel7.Controls.Add(Me.txtSonotaSouGaku_Shiharai)
        Me.pnlPanel7.Controls.Add(Me.lblSonotaSouGaku_Shiharai)
        Me.pnlPanel7.Controls.Add(Me.txtSonotaSouGaku1)
        Me.pnlPanel7.Controls.Add(Me.lblSonotaSouGaku1)
        Me.pnlPanel7.Controls.Add(Me.txtTaishouYM5)
        Me.pnlPanel7.Controls.Add(Me.lblTaishouYM5)
        Me.pnlPanel7.Controls.Add(Me.dgvSonota)
        Me.pnlPanel7.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel7.Name = "pnlPanel7"
        Me.pnlPanel7.Size = New System.Drawing.Size(970, 275)
        Me.pnlPanel7.TabIndex = 30
        '
        'dgvSonota
        '
        Me.dgvSonota.AllowUserToResizeRows = False
        Me.dgvSonota.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSonota.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSonota.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvSonota.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSonota.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSeikyuCd_Sonota, Me.dgcSeikyuCd_Old_Sonota, Me.dgcSonotaSbt_Sonota, Me.dgcKinGaku_Sonota, Me.dgcShikyuzumi_Sonota, Me.dgcSagaku_Sonota, Me.dgcSonotaKoumoku_Sonota, Me.dgcBunruiCd_Sonota})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSonota.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvSonota.Location = New System.Drawing.Point(8, 8)
        Me.dgvSonota.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSonota.MultiSelect = False
        Me.dgvSonota.Name = "dgvSonota"
        Me.dgvSonota.RowHeadersWidth = 30
        Me.dgvSonota.RowTemplate.Height = 21
        Me.dgvSonota.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSonota.Size = New System.Drawing.Size(684, 259)
        Me.dgvSonota.StandardTab = True
        Me.dgvSonota.TabIndex = 52
        '
        'dgcSeikyuCd_Sonota
        '
        Me.dgcSeikyuCd_Sonota.HeaderText = "請求コード"
        Me.dgcSeikyuCd_Sonota.Name = "dgcSeikyuCd_Sonota"
        Me.dgcSeikyuCd_Sonota.ReadOnly = True
        Me.dgcSeikyuCd_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Sonota.Width = 95
        '
        'dgcSeikyuCd_Old_Sonota
        '
        Me.dgcSeikyuCd_Old_Sonota.HeaderText = "請求コード_前回値"
        Me.dgcSeikyuCd_Old_Sonota.Name = "dgcSeikyuCd_Old_Sonota"
        Me.dgcSeikyuCd_Old_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuCd_Old_Sonota.Visible = False
        Me.dgcSeikyuCd_Old_Sonota.Width = 170
        '
        'dgcSonotaSbt_Sonota
        '
        Me.dgcSonotaSbt_Sonota.DataPropertyName = "SONOTASBT"
        Me.dgcSonotaSbt_Sonota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dgcSonotaSbt_Sonota.HeaderText = "その他種別"
        Me.dgcSonotaSbt_Sonota.Name = "dgcSonotaSbt_Sonota"
        Me.dgcSonotaSbt_Sonota.Width = 195
        '
        'dgcKinGaku_Sonota
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.NullValue = "0"
        Me.dgcKinGaku_Sonota.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgcKinGaku_Sonota.HeaderText = "算定額"
        Me.dgcKinGaku_Sonota.MaxInputLength = 9
        Me.dgcKinGaku_Sonota.Name = "dgcKinGaku_Sonota"
        Me.dgcKinGaku_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKinGaku_Sonota.Width = 110
        '
        'dgcShikyuzumi_Sonota
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.NullValue = "0"
        Me.dgcShikyuzumi_Sonota.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgcShikyuzumi_Sonota.HeaderText = "支給実績"
        Me.dgcShikyuzumi_Sonota.MaxInputLength = 9
        Me.dgcShikyuzumi_Sonota.Name = "dgcShikyuzumi_Sonota"
        Me.dgcShikyuzumi_Sonota.ReadOnly = True
        Me.dgcShikyuzumi_Sonota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShikyuzumi_Sonota.Width = 110
        '
        'dgcSagaku_Sonota
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.NullValue = "0"
        Me.dgcSagaku_Sonota.DefaultCellStyle = DataGridViewCellStyle23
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
        'lblTaishouYM5
        '
        Me.lblTaishouYM5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaishouYM5.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM5.Location = New System.Drawing.Point(700, 8)
        Me.lblTaishouYM5.Name = "lblTaishouYM5"
        Me.lblTaishouYM5.Size = New System.Drawing.Size(160, 29)
        Me.lblTaishouYM5.TabIndex = 0
        Me.lblTaishouYM5.Text = "支給対象年月"
        Me.lblTaishouYM5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaishouYM5
        '
        Me.txtTaishouYM5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTaishouYM5.Location = New System.Drawing.Point(864, 8)
        Me.txtTaishouYM5.Name = "txtTaishouYM5"
        Me.txtTaishouYM5.ReadOnly = True
        Me.txtTaishouYM5.Size = New System.Drawing.Size(100, 29)
        Me.txtTaishouYM5.TabIndex = 53
        '
        'lblSonotaSouGaku1
        '
        Me.lblSonotaSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSonotaSouGaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku1.Location = New System.Drawing.Point(700, 45)
        Me.lblSonotaSouGaku1.Name = "lblSonotaSouGaku1"
        Me.lblSonotaSouGaku1.Size = New System.Drawing.Size(160, 29)
        Me.lblSonotaSouGaku1.TabIndex = 0
        Me.lblSonotaSouGaku1.Text = "g.その他総額"
        Me.lblSonotaSouGaku1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku1
        '
        Me.txtSonotaSouGaku1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSonotaSouGaku1.Enabled = False
        Me.txtSonotaSouGaku1.Location = New System.Drawing.Point(864, 45)
        Me.txtSonotaSouGaku1.Name = "txtSonotaSouGaku1"
        Me.txtSonotaSouGaku1.Size = New System.Drawing.Size(100, 29)
        Me.txtSonotaSouGaku1.TabIndex = 54
        Me.txtSonotaSouGaku1.Text = "0"
        Me.txtSonotaSouGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSonotaSouGaku_Shiharai
        '
        Me.lblSonotaSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSonotaSouGaku_Shiharai.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku_Shiharai.Location = New System.Drawing.Point(700, 78)
        Me.lblSonotaSouGaku_Shiharai.Name = "lblSonotaSouGaku_Shiharai"
        Me.lblSonotaSouGaku_Shiharai.Size = New System.Drawing.Size(160, 29)
        Me.lblSonotaSouGaku_Shiharai.TabIndex = 0
        Me.lblSonotaSouGaku_Shiharai.Text = "その他総額(支給実績)"
        Me.lblSonotaSouGaku_Shiharai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku_Shiharai
        '
        Me.txtSonotaSouGaku_Shiharai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSonotaSouGaku_Shiharai.Enabled = False
        Me.txtSonotaSouGaku_Shiharai.Location = New System.Drawing.Point(864, 78)
        Me.txtSonotaSouGaku_Shiharai.Name = "txtSonotaSouGaku_Shiharai"
        Me.txtSonotaSouGaku_Shiharai.Size = New System.Drawing.Size(100, 29)
        Me.txtSonotaSouGaku_Shiharai.TabIndex = 55
        Me.txtSonotaSouGaku_Shiharai.Text = "0"
        Me.txtSonotaSouGaku_Shiharai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSonotaSouGaku_Sagaku
        '
        Me.lblSonotaSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSonotaSouGaku_Sagaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku_Sagaku.Location = New System.Drawing.Point(700, 111)
        Me.lblSonotaSouGaku_Sagaku.Name = "lblSonotaSouGaku_Sagaku"
        Me.lblSonotaSouGaku_Sagaku.Size = New System.Drawing.Size(160, 29)
        Me.lblSonotaSouGaku_Sagaku.TabIndex = 0
        Me.lblSonotaSouGaku_Sagaku.Text = "その他総額(差額)"
        Me.lblSonotaSouGaku_Sagaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku_Sagaku
        '
        Me.txtSonotaSouGaku_Sagaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSonotaSouGaku_Sagaku.Enabled = False
        Me.txtSonotaSouGaku_Sagaku.Location = New System.Drawing.Point(864, 111)
        Me.txtSonotaSouGaku_Sagaku.Name = "txtSonotaSouGaku_Sagaku"
        Me.txtSonotaSouGaku_Sagaku.Size = New System.Drawing.Size(100, 29)
        Me.txtSonotaSouGaku_Sagaku.TabIndex = 56
        Me.txtSonotaSouGaku_Sagaku.Text = "0"
        Me.txtSonotaSouGaku_Sagaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tapGoukei
        '
        Me.tapGoukei.BackColor = System.Drawing.Color.White
        Me.tapGoukei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.tapGoukei.Controls.Add(Me.pnlPanel8)
        Me.tapGoukei.Location = New System.Drawing.Point(4, 34)
        Me.tapGoukei.Margin = New System.Windows.Forms.Padding(4)
        Me.tapGoukei.Name = "tapGoukei"
        Me.tapGoukei.Padding = New System.Windows.Forms.Padding(4)
        Me.tapGoukei.Size = New System.Drawing.Size(986, 291)
        Me.tapGoukei.TabIndex = 4
        Me.tapGoukei.Text = "合計(請求金額)"
        '
        'pnlPanel8
        '
        Me.pnlPanel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel8.Controls.Add(Me.lblCdefg)
        Me.pnlPanel8.Controls.Add(Me.txtSagakuSouGaku)
        Me.pnlPanel8.Controls.Add(Me.lblSagakuSouGaku)
        Me.pnlPanel8.Controls.Add(Me.txtSikyuzumiSouGaku)
        Me.pnlPanel8.Controls.Add(Me.lblSikyuzumiSouGaku)
        Me.pnlPanel8.Controls.Add(Me.txtSeikyuGaku)
        Me.pnlPanel8.Controls.Add(Me.lblSeikyuGaku)
        Me.pnlPanel8.Controls.Add(Me.txtSonotaSouGaku2)
        Me.pnlPanel8.Controls.Add(Me.lblSonotaSouGaku2)
        Me.pnlPanel8.Controls.Add(Me.txtJoseiSouGaku2)
        Me.pnlPanel8.Controls.Add(Me.lblJoseiSouGaku2)
        Me.pnlPanel8.Controls.Add(Me.txtKyuhuGaku)
        Me.pnlPanel8.Controls.Add(Me.lblKyuhuGaku)
        Me.pnlPanel8.Controls.Add(Me.txtShisetsuHutanGaku)
        Me.pnlPanel8.Controls.Add(Me.lblShisetsuHutanGaku)
        Me.pnlPanel8.Controls.Add(Me.txtHutanGaku_Shi)
        Me.pnlPanel8.Controls.Add(Me.lblHutanGaku_Shi)
        Me.pnlPanel8.Controls.Add(Me.txtHutanGaku)
        Me.pnlPanel8.Controls.Add(Me.lblHutanGaku)
        Me.pnlPanel8.Controls.Add(Me.txtkouteiKakakuSouGaku2)
        Me.pnlPanel8.Controls.Add(Me.lblkouteiKakakuSouGaku2)
        Me.pnlPanel8.Controls.Add(Me.txtTaishouYM4)
        Me.pnlPanel8.Controls.Add(Me.lblTaishouYM4)
        Me.pnlPanel8.Controls.Add(Me.lblSyukeiRan)
        Me.pnlPanel8.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel8.Name = "pnlPanel8"
        Me.pnlPanel8.Size = New System.Drawing.Size(970, 275)
        Me.pnlPanel8.TabIndex = 31
        '
        'lblSyukeiRan
        '
        Me.lblSyukeiRan.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSyukeiRan.Location = New System.Drawing.Point(8, 8)
        Me.lblSyukeiRan.Name = "lblSyukeiRan"
        Me.lblSyukeiRan.Size = New System.Drawing.Size(344, 29)
        Me.lblSyukeiRan.TabIndex = 0
        Me.lblSyukeiRan.Text = "請求額集計欄"
        Me.lblSyukeiRan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaishouYM4
        '
        Me.lblTaishouYM4.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishouYM4.Location = New System.Drawing.Point(8, 41)
        Me.lblTaishouYM4.Name = "lblTaishouYM4"
        Me.lblTaishouYM4.Size = New System.Drawing.Size(200, 29)
        Me.lblTaishouYM4.TabIndex = 0
        Me.lblTaishouYM4.Text = "支給対象年月"
        Me.lblTaishouYM4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaishouYM4
        '
        Me.txtTaishouYM4.Location = New System.Drawing.Point(212, 41)
        Me.txtTaishouYM4.Name = "txtTaishouYM4"
        Me.txtTaishouYM4.ReadOnly = True
        Me.txtTaishouYM4.Size = New System.Drawing.Size(140, 29)
        Me.txtTaishouYM4.TabIndex = 57
        '
        'lblkouteiKakakuSouGaku2
        '
        Me.lblkouteiKakakuSouGaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblkouteiKakakuSouGaku2.Location = New System.Drawing.Point(8, 78)
        Me.lblkouteiKakakuSouGaku2.Name = "lblkouteiKakakuSouGaku2"
        Me.lblkouteiKakakuSouGaku2.Size = New System.Drawing.Size(200, 29)
        Me.lblkouteiKakakuSouGaku2.TabIndex = 0
        Me.lblkouteiKakakuSouGaku2.Text = "公定価格総額"
        Me.lblkouteiKakakuSouGaku2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtkouteiKakakuSouGaku2
        '
        Me.txtkouteiKakakuSouGaku2.Enabled = False
        Me.txtkouteiKakakuSouGaku2.Location = New System.Drawing.Point(212, 78)
        Me.txtkouteiKakakuSouGaku2.Name = "txtkouteiKakakuSouGaku2"
        Me.txtkouteiKakakuSouGaku2.Size = New System.Drawing.Size(140, 29)
        Me.txtkouteiKakakuSouGaku2.TabIndex = 58
        Me.txtkouteiKakakuSouGaku2.Text = "0"
        Me.txtkouteiKakakuSouGaku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHutanGaku
        '
        Me.lblHutanGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHutanGaku.Location = New System.Drawing.Point(8, 111)
        Me.lblHutanGaku.Name = "lblHutanGaku"
        Me.lblHutanGaku.Size = New System.Drawing.Size(200, 29)
        Me.lblHutanGaku.TabIndex = 0
        Me.lblHutanGaku.Text = "a.負担額"
        Me.lblHutanGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHutanGaku
        '
        Me.txtHutanGaku.Enabled = False
        Me.txtHutanGaku.Location = New System.Drawing.Point(212, 111)
        Me.txtHutanGaku.Name = "txtHutanGaku"
        Me.txtHutanGaku.Size = New System.Drawing.Size(140, 29)
        Me.txtHutanGaku.TabIndex = 59
        Me.txtHutanGaku.MaxLength = 9
        Me.txtHutanGaku.Text = "0"
        Me.txtHutanGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHutanGaku_Shi
        '
        Me.lblHutanGaku_Shi.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHutanGaku_Shi.Location = New System.Drawing.Point(8, 144)
        Me.lblHutanGaku_Shi.Name = "lblHutanGaku_Shi"
        Me.lblHutanGaku_Shi.Size = New System.Drawing.Size(200, 29)
        Me.lblHutanGaku_Shi.TabIndex = 0
        Me.lblHutanGaku_Shi.Text = "市基準保育料"
        Me.lblHutanGaku_Shi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHutanGaku_Shi
        '
        Me.txtHutanGaku_Shi.Enabled = False
        Me.txtHutanGaku_Shi.Location = New System.Drawing.Point(212, 144)
        Me.txtHutanGaku_Shi.Name = "txtHutanGaku_Shi"
        Me.txtHutanGaku_Shi.Size = New System.Drawing.Size(140, 29)
        Me.txtHutanGaku_Shi.TabIndex = 60
        Me.txtHutanGaku_Shi.MaxLength = 9
        Me.txtHutanGaku_Shi.Text = "0"
        Me.txtHutanGaku_Shi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblShisetsuHutanGaku
        '
        Me.lblShisetsuHutanGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShisetsuHutanGaku.Location = New System.Drawing.Point(8, 177)
        Me.lblShisetsuHutanGaku.Name = "lblShisetsuHutanGaku"
        Me.lblShisetsuHutanGaku.Size = New System.Drawing.Size(200, 29)
        Me.lblShisetsuHutanGaku.TabIndex = 0
        Me.lblShisetsuHutanGaku.Text = "施設負担額"
        Me.lblShisetsuHutanGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuHutanGaku
        '
        Me.txtShisetsuHutanGaku.Enabled = False
        Me.txtShisetsuHutanGaku.Location = New System.Drawing.Point(212, 177)
        Me.txtShisetsuHutanGaku.Name = "txtShisetsuHutanGaku"
        Me.txtShisetsuHutanGaku.Size = New System.Drawing.Size(140, 29)
        Me.txtShisetsuHutanGaku.TabIndex = 61
        Me.txtShisetsuHutanGaku.Text = "0"
        Me.txtShisetsuHutanGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKyuhuGaku
        '
        Me.lblKyuhuGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKyuhuGaku.Location = New System.Drawing.Point(8, 210)
        Me.lblKyuhuGaku.Name = "lblKyuhuGaku"
        Me.lblKyuhuGaku.Size = New System.Drawing.Size(200, 29)
        Me.lblKyuhuGaku.TabIndex = 0
        Me.lblKyuhuGaku.Text = "b.給付額"
        Me.lblKyuhuGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKyuhuGaku
        '
        Me.txtKyuhuGaku.Enabled = False
        Me.txtKyuhuGaku.Location = New System.Drawing.Point(212, 210)
        Me.txtKyuhuGaku.Name = "txtKyuhuGaku"
        Me.txtKyuhuGaku.Size = New System.Drawing.Size(140, 29)
        Me.txtKyuhuGaku.TabIndex = 62
        Me.txtKyuhuGaku.Text = "0"
        Me.txtKyuhuGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoseiSouGaku2
        '
        Me.lblJoseiSouGaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJoseiSouGaku2.Location = New System.Drawing.Point(380, 78)
        Me.lblJoseiSouGaku2.Name = "lblJoseiSouGaku2"
        Me.lblJoseiSouGaku2.Size = New System.Drawing.Size(220, 29)
        Me.lblJoseiSouGaku2.TabIndex = 0
        Me.lblJoseiSouGaku2.Text = "c.助成総額"
        Me.lblJoseiSouGaku2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJoseiSouGaku2
        '
        Me.txtJoseiSouGaku2.Enabled = False
        Me.txtJoseiSouGaku2.Location = New System.Drawing.Point(604, 78)
        Me.txtJoseiSouGaku2.Name = "txtJoseiSouGaku2"
        Me.txtJoseiSouGaku2.Size = New System.Drawing.Size(140, 29)
        Me.txtJoseiSouGaku2.TabIndex = 63
        Me.txtJoseiSouGaku2.Text = "0"
        Me.txtJoseiSouGaku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSonotaSouGaku2
        '
        Me.lblSonotaSouGaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSonotaSouGaku2.Location = New System.Drawing.Point(380, 111)
        Me.lblSonotaSouGaku2.Name = "lblSonotaSouGaku2"
        Me.lblSonotaSouGaku2.Size = New System.Drawing.Size(220, 29)
        Me.lblSonotaSouGaku2.TabIndex = 0
        Me.lblSonotaSouGaku2.Text = "(g.その他)"
        Me.lblSonotaSouGaku2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSonotaSouGaku2
        '
        Me.txtSonotaSouGaku2.Enabled = False
        Me.txtSonotaSouGaku2.Location = New System.Drawing.Point(604, 111)
        Me.txtSonotaSouGaku2.Name = "txtSonotaSouGaku2"
        Me.txtSonotaSouGaku2.Size = New System.Drawing.Size(140, 29)
        Me.txtSonotaSouGaku2.TabIndex = 64
        Me.txtSonotaSouGaku2.Text = "0"
        Me.txtSonotaSouGaku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSeikyuGaku
        '
        Me.lblSeikyuGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSeikyuGaku.Location = New System.Drawing.Point(380, 177)
        Me.lblSeikyuGaku.Name = "lblSeikyuGaku"
        Me.lblSeikyuGaku.Size = New System.Drawing.Size(220, 29)
        Me.lblSeikyuGaku.TabIndex = 0
        Me.lblSeikyuGaku.Text = "合計(算定金額)"
        Me.lblSeikyuGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSeikyuGaku
        '
        Me.txtSeikyuGaku.Enabled = False
        Me.txtSeikyuGaku.Location = New System.Drawing.Point(604, 177)
        Me.txtSeikyuGaku.Name = "txtSeikyuGaku"
        Me.txtSeikyuGaku.Size = New System.Drawing.Size(140, 29)
        Me.txtSeikyuGaku.TabIndex = 65
        Me.txtSeikyuGaku.Text = "0"
        Me.txtSeikyuGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSikyuzumiSouGaku
        '
        Me.lblSikyuzumiSouGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSikyuzumiSouGaku.Location = New System.Drawing.Point(380, 210)
        Me.lblSikyuzumiSouGaku.Name = "lblSikyuzumiSouGaku"
        Me.lblSikyuzumiSouGaku.Size = New System.Drawing.Size(220, 29)
        Me.lblSikyuzumiSouGaku.TabIndex = 0
        Me.lblSikyuzumiSouGaku.Text = "合計(支給実績)"
        Me.lblSikyuzumiSouGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSikyuzumiSouGaku
        '
        Me.txtSikyuzumiSouGaku.Enabled = False
        Me.txtSikyuzumiSouGaku.Location = New System.Drawing.Point(604, 210)
        Me.txtSikyuzumiSouGaku.Name = "txtSikyuzumiSouGaku"
        Me.txtSikyuzumiSouGaku.Size = New System.Drawing.Size(140, 29)
        Me.txtSikyuzumiSouGaku.TabIndex = 66
        Me.txtSikyuzumiSouGaku.Text = "0"
        Me.txtSikyuzumiSouGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSagakuSouGaku
        '
        Me.lblSagakuSouGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSagakuSouGaku.Location = New System.Drawing.Point(380, 243)
        Me.lblSagakuSouGaku.Name = "lblSagakuSouGaku"
        Me.lblSagakuSouGaku.Size = New System.Drawing.Size(220, 29)
        Me.lblSagakuSouGaku.TabIndex = 0
        Me.lblSagakuSouGaku.Text = "請求金額[合計(差額)]"
        Me.lblSagakuSouGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSagakuSouGaku
        '
        Me.txtSagakuSouGaku.Enabled = False
        Me.txtSagakuSouGaku.Location = New System.Drawing.Point(604, 243)
        Me.txtSagakuSouGaku.Name = "txtSagakuSouGaku"
        Me.txtSagakuSouGaku.Size = New System.Drawing.Size(140, 29)
        Me.txtSagakuSouGaku.TabIndex = 67
        Me.txtSagakuSouGaku.Text = "0"
        Me.txtSagakuSouGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCdefg
        '
        Me.lblCdefg.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblCdefg.Location = New System.Drawing.Point(380, 144)
        Me.lblCdefg.Name = "lblCdefg"
        Me.lblCdefg.Size = New System.Drawing.Size(364, 29)
        Me.lblCdefg.TabIndex = 0
        Me.lblCdefg.Text = "b+c"
        Me.lblCdefg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(232, 649)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 68
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        Me.btnBack.CausesValidation = False
        '
        'btnExec
        '
        Me.btnExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(896, 649)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 69
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabJidou)
        Me.SplitContainer1.Panel2MinSize = 2
        Me.SplitContainer1.Size = New System.Drawing.Size(994, 580)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 134
        '
        'lblHan
        '
        Me.lblHan.BackColor = System.Drawing.Color.White
        Me.lblHan.Location = New System.Drawing.Point(592, 656)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(15, 15)
        Me.lblHan.TabIndex = 0
        Me.lblHan.Visible = False
        '
        'lblSeikyuYMD
        '
        Me.lblSeikyuYMD.BackColor = System.Drawing.Color.White
        Me.lblSeikyuYMD.Location = New System.Drawing.Point(572, 656)
        Me.lblSeikyuYMD.Name = "lblSeikyuYMD"
        Me.lblSeikyuYMD.Size = New System.Drawing.Size(15, 15)
        Me.lblSeikyuYMD.TabIndex = 0
        Me.lblSeikyuYMD.Visible = False
        '
        'lblErr
        '
        Me.lblErr.BackColor = System.Drawing.Color.White
        Me.lblErr.Location = New System.Drawing.Point(552, 656)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(15, 15)
        Me.lblErr.TabIndex = 0
        Me.lblErr.Visible = False
        '
        'lblKago
        '
        Me.lblKago.BackColor = System.Drawing.Color.White
        Me.lblKago.Location = New System.Drawing.Point(532, 656)
        Me.lblKago.Name = "lblKago"
        Me.lblKago.Size = New System.Drawing.Size(15, 15)
        Me.lblKago.TabIndex = 0
        Me.lblKago.Visible = False
        '
        'lblShimeDate
        '
        Me.lblShimeDate.BackColor = System.Drawing.Color.White
        Me.lblShimeDate.Location = New System.Drawing.Point(512, 656)
        Me.lblShimeDate.Name = "lblShimeDate"
        Me.lblShimeDate.Size = New System.Drawing.Size(15, 15)
        Me.lblShimeDate.TabIndex = 0
        Me.lblShimeDate.Visible = False
        '
        'lblSeikyuSbt
        '
        Me.lblSeikyuSbt.BackColor = System.Drawing.Color.White
        Me.lblSeikyuSbt.Location = New System.Drawing.Point(492, 656)
        Me.lblSeikyuSbt.Name = "lblSeikyuSbt"
        Me.lblSeikyuSbt.Size = New System.Drawing.Size(15, 15)
        Me.lblSeikyuSbt.TabIndex = 0
        Me.lblSeikyuSbt.Visible = False
        '
        'lblMax_Han
        '
        Me.lblMax_Han.BackColor = System.Drawing.Color.White
        Me.lblMax_Han.Location = New System.Drawing.Point(472, 656)
        Me.lblMax_Han.Name = "lblMax_Han"
        Me.lblMax_Han.Size = New System.Drawing.Size(15, 15)
        Me.lblMax_Han.TabIndex = 0
        Me.lblMax_Han.Visible = False
        '
        'lblKakuteiFlg
        '
        Me.lblKakuteiFlg.BackColor = System.Drawing.Color.White
        Me.lblKakuteiFlg.Location = New System.Drawing.Point(452, 656)
        Me.lblKakuteiFlg.Name = "lblKakuteiFlg"
        Me.lblKakuteiFlg.Size = New System.Drawing.Size(15, 15)
        Me.lblKakuteiFlg.TabIndex = 0
        Me.lblKakuteiFlg.Visible = False
        '
        'lblSaishinsei
        '
        Me.lblSaishinsei.BackColor = System.Drawing.Color.White
        Me.lblSaishinsei.Location = New System.Drawing.Point(432, 656)
        Me.lblSaishinsei.Name = "lblSaishinsei"
        Me.lblSaishinsei.Size = New System.Drawing.Size(15, 15)
        Me.lblSaishinsei.TabIndex = 0
        Me.lblSaishinsei.Visible = False
        '
        'lblJidouMasterPk
        '
        Me.lblJidouMasterPk.BackColor = System.Drawing.Color.White
        Me.lblJidouMasterPk.Location = New System.Drawing.Point(412, 656)
        Me.lblJidouMasterPk.Name = "lblJidouMasterPk"
        Me.lblJidouMasterPk.Size = New System.Drawing.Size(15, 15)
        Me.lblJidouMasterPk.TabIndex = 0
        Me.lblJidouMasterPk.Visible = False
        '
        'JidouMeiNm
        '
        Me.JidouMeiNm.BackColor = System.Drawing.Color.White
        Me.JidouMeiNm.Location = New System.Drawing.Point(392, 656)
        Me.JidouMeiNm.Name = "JidouMeiNm"
        Me.JidouMeiNm.Size = New System.Drawing.Size(15, 15)
        Me.JidouMeiNm.TabIndex = 0
        Me.JidouMeiNm.Visible = False
        '
        'JidouShiNm
        '
        Me.JidouShiNm.BackColor = System.Drawing.Color.White
        Me.JidouShiNm.Location = New System.Drawing.Point(372, 656)
        Me.JidouShiNm.Name = "JidouShiNm"
        Me.JidouShiNm.Size = New System.Drawing.Size(15, 15)
        Me.JidouShiNm.TabIndex = 0
        Me.JidouShiNm.Visible = False
        '
        'lblJidouCd
        '
        Me.lblJidouCd.BackColor = System.Drawing.Color.White
        Me.lblJidouCd.Location = New System.Drawing.Point(352, 656)
        Me.lblJidouCd.Name = "lblJidouCd"
        Me.lblJidouCd.Size = New System.Drawing.Size(15, 15)
        Me.lblJidouCd.TabIndex = 0
        Me.lblJidouCd.Visible = False
        '
        'lblSyuryoYM
        '
        Me.lblSyuryoYM.BackColor = System.Drawing.Color.White
        Me.lblSyuryoYM.Location = New System.Drawing.Point(332, 656)
        Me.lblSyuryoYM.Name = "lblSyuryoYM"
        Me.lblSyuryoYM.Size = New System.Drawing.Size(15, 15)
        Me.lblSyuryoYM.TabIndex = 0
        Me.lblSyuryoYM.Visible = False
        '
        'lblKaishiYM
        '
        Me.lblKaishiYM.BackColor = System.Drawing.Color.White
        Me.lblKaishiYM.Location = New System.Drawing.Point(312, 656)
        Me.lblKaishiYM.Name = "lblKaishiYM"
        Me.lblKaishiYM.Size = New System.Drawing.Size(15, 15)
        Me.lblKaishiYM.TabIndex = 0
        Me.lblKaishiYM.Visible = False
        '
        'lblNenrei
        '
        Me.lblNenrei.BackColor = System.Drawing.Color.White
        Me.lblNenrei.Location = New System.Drawing.Point(292, 656)
        Me.lblNenrei.Name = "lblNenrei"
        Me.lblNenrei.Size = New System.Drawing.Size(15, 15)
        Me.lblNenrei.TabIndex = 0
        Me.lblNenrei.Visible = False
        '
        'lblShougai
        '
        Me.lblShougai.BackColor = System.Drawing.Color.White
        Me.lblShougai.Location = New System.Drawing.Point(272, 656)
        Me.lblShougai.Name = "lblShougai"
        Me.lblShougai.Size = New System.Drawing.Size(15, 15)
        Me.lblShougai.TabIndex = 0
        Me.lblShougai.Visible = False
        '
        'txtSHOGAIJI_KBN
        '
        Me.txtSHOGAIJI_KBN.Location = New System.Drawing.Point(252, 656)
        Me.txtSHOGAIJI_KBN.Name = "txtSHOGAIJI_KBN"
        Me.txtSHOGAIJI_KBN.Size = New System.Drawing.Size(15, 15)
        Me.txtSHOGAIJI_KBN.TabIndex = 200
        Me.txtSHOGAIJI_KBN.TabStop = False
        Me.txtSHOGAIJI_KBN.Visible = False
        '
        'txtGenmenKb
        '
        Me.txtGenmenKb.Location = New System.Drawing.Point(232, 656)
        Me.txtGenmenKb.Name = "txtGenmenKb"
        Me.txtGenmenKb.Size = New System.Drawing.Size(15, 15)
        Me.txtGenmenKb.TabIndex = 200
        Me.txtGenmenKb.TabStop = False
        Me.txtGenmenKb.Visible = False
        '
        'txtSHIGAIJIDOU_FLG
        '
        Me.txtSHIGAIJIDOU_FLG.Location = New System.Drawing.Point(212, 656)
        Me.txtSHIGAIJIDOU_FLG.Name = "txtSHIGAIJIDOU_FLG"
        Me.txtSHIGAIJIDOU_FLG.Size = New System.Drawing.Size(15, 15)
        Me.txtSHIGAIJIDOU_FLG.TabIndex = 200
        Me.txtSHIGAIJIDOU_FLG.TabStop = False
        Me.txtSHIGAIJIDOU_FLG.Visible = False
        '
        'txtFukushokuhiMenjo_FLG
        '
        Me.txtFukushokuhiMenjo_FLG.Location = New System.Drawing.Point(192, 656)
        Me.txtFukushokuhiMenjo_FLG.Name = "txtFukushokuhiMenjo_FLG"
        Me.txtFukushokuhiMenjo_FLG.Size = New System.Drawing.Size(15, 15)
        Me.txtFukushokuhiMenjo_FLG.TabIndex = 200
        Me.txtFukushokuhiMenjo_FLG.TabStop = False
        Me.txtFukushokuhiMenjo_FLG.Visible = False
        '
        'txtTokureiHAndF_FLG
        '
        Me.txtTokureiHAndF_FLG.Location = New System.Drawing.Point(172, 656)
        Me.txtTokureiHAndF_FLG.Name = "txtTokureiHAndF_FLG"
        Me.txtTokureiHAndF_FLG.Size = New System.Drawing.Size(15, 15)
        Me.txtTokureiHAndF_FLG.TabIndex = 200
        Me.txtTokureiHAndF_FLG.TabStop = False
        Me.txtTokureiHAndF_FLG.Visible = False
        '
        'txtTokureiHAndF_Shiharai
        '
        Me.txtTokureiHAndF_Shiharai.Location = New System.Drawing.Point(152, 656)
        Me.txtTokureiHAndF_Shiharai.Name = "txtTokureiHAndF_Shiharai"
        Me.txtTokureiHAndF_Shiharai.Size = New System.Drawing.Size(15, 15)
        Me.txtTokureiHAndF_Shiharai.TabIndex = 200
        Me.txtTokureiHAndF_Shiharai.TabStop = False
        Me.txtTokureiHAndF_Shiharai.Visible = False
        '
        'txtAzukari_Inf
        '
        Me.txtAzukari_Inf.Location = New System.Drawing.Point(132, 656)
        Me.txtAzukari_Inf.Name = "txtAzukari_Inf"
        Me.txtAzukari_Inf.Size = New System.Drawing.Size(15, 15)
        Me.txtAzukari_Inf.TabIndex = 200
        Me.txtAzukari_Inf.TabStop = False
        Me.txtAzukari_Inf.Visible = False
        '
        'tmrFileResult
        '
        Me.tmrFileResult.Interval = 1000
        '
        'Frm_Seikyu_Jidou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.txtAzukari_Inf)
        Me.Controls.Add(Me.txtTokureiHAndF_Shiharai)
        Me.Controls.Add(Me.txtTokureiHAndF_FLG)
        Me.Controls.Add(Me.txtFukushokuhiMenjo_FLG)
        Me.Controls.Add(Me.txtSHIGAIJIDOU_FLG)
        Me.Controls.Add(Me.txtGenmenKb)
        Me.Controls.Add(Me.txtSHOGAIJI_KBN)
        Me.Controls.Add(Me.lblShougai)
        Me.Controls.Add(Me.lblNenrei)
        Me.Controls.Add(Me.lblKaishiYM)
        Me.Controls.Add(Me.lblSyuryoYM)
        Me.Controls.Add(Me.lblJidouCd)
        Me.Controls.Add(Me.JidouShiNm)
        Me.Controls.Add(Me.JidouMeiNm)
        Me.Controls.Add(Me.lblJidouMasterPk)
        Me.Controls.Add(Me.lblSaishinsei)
        Me.Controls.Add(Me.lblKakuteiFlg)
        Me.Controls.Add(Me.lblMax_Han)
        Me.Controls.Add(Me.lblSeikyuSbt)
        Me.Controls.Add(Me.lblShimeDate)
        Me.Controls.Add(Me.lblKago)
        Me.Controls.Add(Me.lblErr)
        Me.Controls.Add(Me.lblSeikyuYMD)
        Me.Controls.Add(Me.lblHan)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBack)
        Me.Name = "Frm_Seikyu_Jidou"
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.Controls.SetChildIndex(Me.lblHan, 0)
        Me.Controls.SetChildIndex(Me.lblSeikyuYMD, 0)
        Me.Controls.SetChildIndex(Me.lblErr, 0)
        Me.Controls.SetChildIndex(Me.lblKago, 0)
        Me.Controls.SetChildIndex(Me.lblShimeDate, 0)
        Me.Controls.SetChildIndex(Me.lblSeikyuSbt, 0)
        Me.Controls.SetChildIndex(Me.lblMax_Han, 0)
        Me.Controls.SetChildIndex(Me.lblKakuteiFlg, 0)
        Me.Controls.SetChildIndex(Me.lblSaishinsei, 0)
        Me.Controls.SetChildIndex(Me.lblJidouMasterPk, 0)
        Me.Controls.SetChildIndex(Me.JidouMeiNm, 0)
        Me.Controls.SetChildIndex(Me.JidouShiNm, 0)
        Me.Controls.SetChildIndex(Me.lblJidouCd, 0)
        Me.Controls.SetChildIndex(Me.lblSyuryoYM, 0)
        Me.Controls.SetChildIndex(Me.lblKaishiYM, 0)
        Me.Controls.SetChildIndex(Me.lblNenrei, 0)
        Me.Controls.SetChildIndex(Me.lblShougai, 0)
        Me.Controls.SetChildIndex(Me.txtSHOGAIJI_KBN, 0)
        Me.Controls.SetChildIndex(Me.txtGenmenKb, 0)
        Me.Controls.SetChildIndex(Me.txtSHIGAIJIDOU_FLG, 0)
        Me.Controls.SetChildIndex(Me.txtFukushokuhiMenjo_FLG, 0)
        Me.Controls.SetChildIndex(Me.txtTokureiHAndF_FLG, 0)
        Me.Controls.SetChildIndex(Me.txtTokureiHAndF_Shiharai, 0)
        Me.Controls.SetChildIndex(Me.txtAzukari_Inf, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.tabJidou.ResumeLayout(False)
        Me.tapGoukei.ResumeLayout(False)
        Me.pnlPanel8.ResumeLayout(False)
        Me.tapKouteiKakaku.ResumeLayout(False)
        Me.tapJoseiMeisai.ResumeLayout(False)
        Me.tapRiyouZisseki.ResumeLayout(False)
        Me.pnlPanel4.ResumeLayout(False)
        Me.pnlPanel6.ResumeLayout(False)
        Me.pnlPanel5.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.tapSonota.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.pnlPanel7.ResumeLayout(False)
        CType(Me.dgvKouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRiyouZisseki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSonota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJosei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
