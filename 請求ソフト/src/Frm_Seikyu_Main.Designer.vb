Partial Class Frm_Seikyu_Main
    Inherits Frm_Base_Main

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFold = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grpGroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel5 = New System.Windows.Forms.Panel()
        Me.btnShisetsuSansho = New System.Windows.Forms.Button()
        Me.txtShoharaiZumiKinGaku_Shisetsu = New System.Windows.Forms.TextBox()
        Me.lblShoharaiZumiKinGaku_Shisetsu = New System.Windows.Forms.Label()
        Me.chkTorikeshi_Hikaku = New System.Windows.Forms.CheckBox()
        Me.chkError_Hikaku = New System.Windows.Forms.CheckBox()
        Me.chkTorikeshi = New System.Windows.Forms.CheckBox()
        Me.chkError = New System.Windows.Forms.CheckBox()
        Me.btnSakujoShisetsu = New System.Windows.Forms.Button()
        Me.txtSeikyuKinGaku_Shisetsu = New System.Windows.Forms.TextBox()
        Me.lblSeikyuKinGaku_Shisetsu = New System.Windows.Forms.Label()
        Me.btnShisetsuMeisai = New System.Windows.Forms.Button()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnJidouSansho = New System.Windows.Forms.Button()
        Me.btnSakujoJidou = New System.Windows.Forms.Button()
        Me.btnShinki = New System.Windows.Forms.Button()
        Me.dgvJidou = New System.Windows.Forms.DataGridView()
        Me.dgcJodouCd_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJodouNm_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuKyuhu_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuShijosei_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuKinGaku_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShiharaiKyuhu_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShiharaiShijosei_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShiharaiKinGaku_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHoikuhitsuyoryo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcGenmenKbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIgai = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcJidouSeinenYMD_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNinteiKbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcError_Jidou_Hikaku = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcError_Jidou = New CheckBoxColumn()
        Me.dgcTorikeshi_Jidou_Hikaku = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcTorikeshi_Jidou = New CheckBoxColumn()
        Me.dgcRirekiCd_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShimeDate_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMaxanNo_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuSbtCd_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKakuteiFlg_Jidou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnJidouSyusei = New System.Windows.Forms.Button()
        Me.grpGroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnFold2 = New System.Windows.Forms.Button()
        Me.pnlPanel4 = New System.Windows.Forms.Panel()
        Me.txtJidouShi = New System.Windows.Forms.TextBox()
        Me.cmbNenrei = New System.Windows.Forms.ComboBox()
        Me.txtJidouCd = New System.Windows.Forms.TextBox()
        Me.txtJidouMei = New System.Windows.Forms.TextBox()
        Me.btnShiborikomi = New System.Windows.Forms.Button()
        Me.lblJidouCd = New System.Windows.Forms.Label()
        Me.lblJidouShi = New System.Windows.Forms.Label()
        Me.lblNenrei = New System.Windows.Forms.Label()
        Me.lblJidouMei = New System.Windows.Forms.Label()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.btnShokei = New System.Windows.Forms.Button()
        Me.txtKakutei = New System.Windows.Forms.TextBox()
        Me.txtSeikyuSbt = New System.Windows.Forms.TextBox()
        Me.lblSeikyuSbt = New System.Windows.Forms.Label()
        Me.txtHan = New System.Windows.Forms.TextBox()
        Me.txtSeikyuYMD = New System.Windows.Forms.TextBox()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.txtTaishouYM = New System.Windows.Forms.TextBox()
        Me.lblSeikyuYMD = New System.Windows.Forms.Label()
        Me.lblSeikyuKinGaku_Jidou = New System.Windows.Forms.Label()
        Me.lblTaishouYM = New System.Windows.Forms.Label()
        Me.txtSeikyuKinGaku_Jidou = New System.Windows.Forms.TextBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.lblRireki = New System.Windows.Forms.Label()
        Me.lblShimeDate = New System.Windows.Forms.Label()
        Me.lblMaxHan = New System.Windows.Forms.Label()
        Me.tmrFileResult = New System.Windows.Forms.Timer(Me.components)
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.grpGroupBox4.SuspendLayout()
        Me.pnlPanel5.SuspendLayout()
        Me.grpGroupBox3.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        CType(Me.dgvJidou, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroupBox5.SuspendLayout()
        Me.pnlPanel4.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.CausesValidation = False
        Me.grpGroupBox1.Controls.Add(Me.btnFold)
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(990, 109)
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
        Me.btnFold.Location = New System.Drawing.Point(146, 1)
        Me.btnFold.Name = "btnFold"
        Me.btnFold.Size = New System.Drawing.Size(22, 29)
        Me.btnFold.TabIndex = 123
        Me.btnFold.Text = "＜"
        Me.btnFold.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel1.Location = New System.Drawing.Point(4, 26)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(982, 79)
        Me.pnlPanel1.TabIndex = 0
        '
        'txtShisetsuKb
        '
        Me.txtShisetsuKb.Enabled = False
        Me.txtShisetsuKb.Location = New System.Drawing.Point(448, 8)
        Me.txtShisetsuKb.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuKb.Name = "txtShisetsuKb"
        Me.txtShisetsuKb.Size = New System.Drawing.Size(264, 29)
        Me.txtShisetsuKb.TabIndex = 0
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
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Enabled = False
        Me.txtShisetsuCd.Location = New System.Drawing.Point(160, 8)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 29)
        Me.txtShisetsuCd.TabIndex = 0
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Enabled = False
        Me.txtShisetsuNm.Location = New System.Drawing.Point(160, 40)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(552, 29)
        Me.txtShisetsuNm.TabIndex = 0
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Controls.Add(Me.grpGroupBox4)
        Me.grpGroupBox2.Controls.Add(Me.grpGroupBox3)
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox2.Size = New System.Drawing.Size(1003, 467)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "請求情報"
        '
        'grpGroupBox4
        '
        Me.grpGroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox4.Controls.Add(Me.pnlPanel5)
        Me.grpGroupBox4.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox4.Location = New System.Drawing.Point(2, 379)
        Me.grpGroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox4.Name = "grpGroupBox4"
        Me.grpGroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox4.Size = New System.Drawing.Size(993, 79)
        Me.grpGroupBox4.TabIndex = NINTEI_KBN
        Me.grpGroupBox4.TabStop = False
        Me.grpGroupBox4.Text = "施設明細"
        '
        'pnlPanel5
        '
        Me.pnlPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel5.Controls.Add(Me.btnShisetsuSansho)
        Me.pnlPanel5.Controls.Add(Me.txtShoharaiZumiKinGaku_Shisetsu)
        Me.pnlPanel5.Controls.Add(Me.lblShoharaiZumiKinGaku_Shisetsu)
        Me.pnlPanel5.Controls.Add(Me.chkTorikeshi_Hikaku)
        Me.pnlPanel5.Controls.Add(Me.chkError_Hikaku)
        Me.pnlPanel5.Controls.Add(Me.chkTorikeshi)
        Me.pnlPanel5.Controls.Add(Me.chkError)
        Me.pnlPanel5.Controls.Add(Me.btnSakujoShisetsu)
        Me.pnlPanel5.Controls.Add(Me.txtSeikyuKinGaku_Shisetsu)
        Me.pnlPanel5.Controls.Add(Me.lblSeikyuKinGaku_Shisetsu)
        Me.pnlPanel5.Controls.Add(Me.btnShisetsuMeisai)
        Me.pnlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel5.Location = New System.Drawing.Point(4, 26)
        Me.pnlPanel5.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel5.Name = "pnlPanel5"
        Me.pnlPanel5.Size = New System.Drawing.Size(985, 49)
        Me.pnlPanel5.TabIndex = 0
        '
        'btnShisetsuSansho
        '
        Me.btnShisetsuSansho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShisetsuSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShisetsuSansho.CausesValidation = False
        Me.btnShisetsuSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuSansho.Location = New System.Drawing.Point(873, SEINEN_DATE)
        Me.btnShisetsuSansho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuSansho.Name = "btnShisetsuSansho"
        Me.btnShisetsuSansho.Size = New System.Drawing.Size(96, 31)
        Me.btnShisetsuSansho.TabIndex = 22
        Me.btnShisetsuSansho.Text = "施設参照"
        Me.btnShisetsuSansho.UseVisualStyleBackColor = False
        '
        'txtShoharaiZumiKinGaku_Shisetsu
        '
        Me.txtShoharaiZumiKinGaku_Shisetsu.Enabled = False
        Me.txtShoharaiZumiKinGaku_Shisetsu.Location = New System.Drawing.Point(288, 9)
        Me.txtShoharaiZumiKinGaku_Shisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShoharaiZumiKinGaku_Shisetsu.Name = "txtShoharaiZumiKinGaku_Shisetsu"
        Me.txtShoharaiZumiKinGaku_Shisetsu.Size = New System.Drawing.Size(104, 29)
        Me.txtShoharaiZumiKinGaku_Shisetsu.TabIndex = MAX_HAN_NO_NO
        Me.txtShoharaiZumiKinGaku_Shisetsu.Text = "0"
        Me.txtShoharaiZumiKinGaku_Shisetsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblShoharaiZumiKinGaku_Shisetsu
        '
        Me.lblShoharaiZumiKinGaku_Shisetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShoharaiZumiKinGaku_Shisetsu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShoharaiZumiKinGaku_Shisetsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShoharaiZumiKinGaku_Shisetsu.Location = New System.Drawing.Point(216, 9)
        Me.lblShoharaiZumiKinGaku_Shisetsu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShoharaiZumiKinGaku_Shisetsu.Name = "lblShoharaiZumiKinGaku_Shisetsu"
        Me.lblShoharaiZumiKinGaku_Shisetsu.Size = New System.Drawing.Size(72, 29)
        Me.lblShoharaiZumiKinGaku_Shisetsu.TabIndex = SEIKYUSBTCD_NO
        Me.lblShoharaiZumiKinGaku_Shisetsu.Text = "支給実績"
        Me.lblShoharaiZumiKinGaku_Shisetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTorikeshi_Hikaku
        '
        Me.chkTorikeshi_Hikaku.AutoSize = True
        Me.chkTorikeshi_Hikaku.Location = New System.Drawing.Point(496, 32)
        Me.chkTorikeshi_Hikaku.Name = "chkTorikeshi_Hikaku"
        Me.chkTorikeshi_Hikaku.Size = New System.Drawing.Size(118, 27)
        Me.chkTorikeshi_Hikaku.TabIndex = SHIME_NO
        Me.chkTorikeshi_Hikaku.Text = "取消(比較用)"
        Me.chkTorikeshi_Hikaku.UseVisualStyleBackColor = True
        Me.chkTorikeshi_Hikaku.Visible = False
        '
        'chkError_Hikaku
        '
        Me.chkError_Hikaku.AutoSize = True
        Me.chkError_Hikaku.Location = New System.Drawing.Point(416, 32)
        Me.chkError_Hikaku.Name = "chkError_Hikaku"
        Me.chkError_Hikaku.Size = New System.Drawing.Size(133, 27)
        Me.chkError_Hikaku.TabIndex = RIREKI_NO
        Me.chkError_Hikaku.Text = "再申請(比較用)"
        Me.chkError_Hikaku.UseVisualStyleBackColor = True
        Me.chkError_Hikaku.Visible = False
        '
        'chkTorikeshi
        '
        Me.chkTorikeshi.AutoSize = True
        Me.chkTorikeshi.Location = New System.Drawing.Point(496, SEINEN_DATE)
        Me.chkTorikeshi.Name = "chkTorikeshi"
        Me.chkTorikeshi.Size = New System.Drawing.Size(59, 27)
        Me.chkTorikeshi.TabIndex = ERRFLG_NO
        Me.chkTorikeshi.Text = "取消"
        Me.chkTorikeshi.UseVisualStyleBackColor = True
        '
        'chkError
        '
        Me.chkError.AutoSize = True
        Me.chkError.Location = New System.Drawing.Point(416, SEINEN_DATE)
        Me.chkError.Name = "chkError"
        Me.chkError.Size = New System.Drawing.Size(74, 27)
        Me.chkError.TabIndex = ERRFLG_H_NO
        Me.chkError.Text = "再申請"
        Me.chkError.UseVisualStyleBackColor = True
        '
        'btnSakujoShisetsu
        '
        Me.btnSakujoShisetsu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSakujoShisetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujoShisetsu.CausesValidation = False
        Me.btnSakujoShisetsu.Enabled = False
        Me.btnSakujoShisetsu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujoShisetsu.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujoShisetsu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujoShisetsu.Location = New System.Drawing.Point(665, SEINEN_DATE)
        Me.btnSakujoShisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujoShisetsu.Name = "btnSakujoShisetsu"
        Me.btnSakujoShisetsu.Size = New System.Drawing.Size(96, 31)
        Me.btnSakujoShisetsu.TabIndex = KAGOFLG_H_NO
        Me.btnSakujoShisetsu.Text = "削　除"
        Me.btnSakujoShisetsu.UseVisualStyleBackColor = False
        '
        'txtSeikyuKinGaku_Shisetsu
        '
        Me.txtSeikyuKinGaku_Shisetsu.Enabled = False
        Me.txtSeikyuKinGaku_Shisetsu.Location = New System.Drawing.Point(88, 9)
        Me.txtSeikyuKinGaku_Shisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSeikyuKinGaku_Shisetsu.Name = "txtSeikyuKinGaku_Shisetsu"
        Me.txtSeikyuKinGaku_Shisetsu.Size = New System.Drawing.Size(104, 29)
        Me.txtSeikyuKinGaku_Shisetsu.TabIndex = 0
        Me.txtSeikyuKinGaku_Shisetsu.Text = "0"
        Me.txtSeikyuKinGaku_Shisetsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSeikyuKinGaku_Shisetsu
        '
        Me.lblSeikyuKinGaku_Shisetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuKinGaku_Shisetsu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuKinGaku_Shisetsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuKinGaku_Shisetsu.Location = New System.Drawing.Point(16, 9)
        Me.lblSeikyuKinGaku_Shisetsu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuKinGaku_Shisetsu.Name = "lblSeikyuKinGaku_Shisetsu"
        Me.lblSeikyuKinGaku_Shisetsu.Size = New System.Drawing.Size(75, 29)
        Me.lblSeikyuKinGaku_Shisetsu.TabIndex = 0
        Me.lblSeikyuKinGaku_Shisetsu.Text = "請求金額"
        Me.lblSeikyuKinGaku_Shisetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShisetsuMeisai
        '
        Me.btnShisetsuMeisai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShisetsuMeisai.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShisetsuMeisai.CausesValidation = False
        Me.btnShisetsuMeisai.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuMeisai.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuMeisai.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuMeisai.Location = New System.Drawing.Point(769, SEINEN_DATE)
        Me.btnShisetsuMeisai.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuMeisai.Name = "btnShisetsuMeisai"
        Me.btnShisetsuMeisai.Size = New System.Drawing.Size(96, 31)
        Me.btnShisetsuMeisai.TabIndex = 16
        Me.btnShisetsuMeisai.Text = "施設明細"
        Me.btnShisetsuMeisai.UseVisualStyleBackColor = False
        '
        'grpGroupBox3
        '
        Me.grpGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox3.Controls.Add(Me.SplitContainer2)
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox3.Location = New System.Drawing.Point(3, 74)
        Me.grpGroupBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox3.Size = New System.Drawing.Size(993, 303)
        Me.grpGroupBox3.TabIndex = 1
        Me.grpGroupBox3.TabStop = False
        Me.grpGroupBox3.Text = "児童明細一覧"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(3, SHIME_NO)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(1)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlPanel3)
        Me.SplitContainer2.Panel1MinSize = 2
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.grpGroupBox5)
        Me.SplitContainer2.Panel2MinSize = 2
        Me.SplitContainer2.Size = New System.Drawing.Size(988, 283)
        Me.SplitContainer2.SplitterDistance = 770
        Me.SplitContainer2.SplitterIncrement = 2
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 108
        '
        'pnlPanel3
        '
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.btnExcel)
        Me.pnlPanel3.Controls.Add(Me.btnJidouSansho)
        Me.pnlPanel3.Controls.Add(Me.btnSakujoJidou)
        Me.pnlPanel3.Controls.Add(Me.btnShinki)
        Me.pnlPanel3.Controls.Add(Me.dgvJidou)
        Me.pnlPanel3.Controls.Add(Me.btnJidouSyusei)
        Me.pnlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel3.Location = New System.Drawing.Point(0, 0)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(770, 283)
        Me.pnlPanel3.TabIndex = 0
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExcel.CausesValidation = False
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExcel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcel.Location = New System.Drawing.Point(317, 241)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(128, 31)
        Me.btnExcel.TabIndex = 107
        Me.btnExcel.Text = "降所一覧取込"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'btnJidouSansho
        '
        Me.btnJidouSansho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJidouSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnJidouSansho.CausesValidation = False
        Me.btnJidouSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouSansho.Location = New System.Drawing.Point(661, 241)
        Me.btnJidouSansho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnJidouSansho.Name = "btnJidouSansho"
        Me.btnJidouSansho.Size = New System.Drawing.Size(96, 31)
        Me.btnJidouSansho.TabIndex = 6
        Me.btnJidouSansho.Text = "児童参照"
        Me.btnJidouSansho.UseVisualStyleBackColor = False
        '
        'btnSakujoJidou
        '
        Me.btnSakujoJidou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSakujoJidou.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujoJidou.CausesValidation = False
        Me.btnSakujoJidou.Enabled = False
        Me.btnSakujoJidou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujoJidou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujoJidou.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujoJidou.Location = New System.Drawing.Point(16, 241)
        Me.btnSakujoJidou.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujoJidou.Name = "btnSakujoJidou"
        Me.btnSakujoJidou.Size = New System.Drawing.Size(96, 31)
        Me.btnSakujoJidou.TabIndex = 3
        Me.btnSakujoJidou.Text = "削　除"
        Me.btnSakujoJidou.UseVisualStyleBackColor = False
        '
        'btnShinki
        '
        Me.btnShinki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShinki.CausesValidation = False
        Me.btnShinki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShinki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShinki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShinki.Location = New System.Drawing.Point(453, 241)
        Me.btnShinki.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShinki.Name = "btnShinki"
        Me.btnShinki.Size = New System.Drawing.Size(96, 31)
        Me.btnShinki.TabIndex = 4
        Me.btnShinki.Text = "新規登録"
        Me.btnShinki.UseVisualStyleBackColor = False
        '
        'dgvJidou
        '
        Me.dgvJidou.AllowUserToAddRows = False
        Me.dgvJidou.AllowUserToDeleteRows = False
        Me.dgvJidou.AllowUserToResizeRows = False
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.White
        Me.dgvJidou.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvJidou.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJidou.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvJidou.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJidou.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcJodouCd_Jidou, Me.dgcJodouNm_Jidou, Me.dgcSeikyuKyuhu_Jidou, Me.dgcSeikyuShijosei_Jidou, Me.dgcSeikyuKinGaku_Jidou, Me.dgcShiharaiKyuhu_Jidou, Me.dgcShiharaiShijosei_Jidou, Me.dgcShiharaiKinGaku_Jidou, Me.dgcHoikuhitsuyoryo, Me.dgcGenmenKbn, Me.dgcIgai, Me.dgcJidouSeinenYMD_Jidou, Me.dgcNinteiKbn, Me.dgcError_Jidou_Hikaku, Me.dgcError_Jidou, Me.dgcTorikeshi_Jidou_Hikaku, Me.dgcTorikeshi_Jidou, Me.dgcRirekiCd_Jidou, Me.dgcShimeDate_Jidou, Me.dgcMaxanNo_Jidou, Me.dgcSeikyuSbtCd_Jidou, Me.dgcKakuteiFlg_Jidou})
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle41.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvJidou.DefaultCellStyle = DataGridViewCellStyle41
        Me.dgvJidou.Location = New System.Drawing.Point(4, 4)
        Me.dgvJidou.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvJidou.MultiSelect = False
        Me.dgvJidou.Name = "dgvJidou"
        Me.dgvJidou.RowHeadersVisible = False
        Me.dgvJidou.RowTemplate.Height = KAKUTEIFLG_NO
        Me.dgvJidou.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJidou.Size = New System.Drawing.Size(762, 229)
        Me.dgvJidou.StandardTab = True
        Me.dgvJidou.TabIndex = 2
        '
        'dgcJodouCd_Jidou
        '
        Me.dgcJodouCd_Jidou.DataPropertyName = "NINTEISHO_NO"
        Me.dgcJodouCd_Jidou.Frozen = True
        Me.dgcJodouCd_Jidou.HeaderText = "認定証番号"
        Me.dgcJodouCd_Jidou.Name = "dgcJodouCd_Jidou"
        Me.dgcJodouCd_Jidou.ReadOnly = True
        Me.dgcJodouCd_Jidou.Width = 130
        '
        'dgcJodouNm_Jidou
        '
        Me.dgcJodouNm_Jidou.DataPropertyName = "JIDOU_NAME"
        Me.dgcJodouNm_Jidou.Frozen = True
        Me.dgcJodouNm_Jidou.HeaderText = "児童氏名"
        Me.dgcJodouNm_Jidou.Name = "dgcJodouNm_Jidou"
        Me.dgcJodouNm_Jidou.ReadOnly = True
        Me.dgcJodouNm_Jidou.Width = 192
        '
        'dgcSeikyuKyuhu_Jidou
        '
        Me.dgcSeikyuKyuhu_Jidou.DataPropertyName = "KYUHUGAKU_JIDOU"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        Me.dgcSeikyuKyuhu_Jidou.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcSeikyuKyuhu_Jidou.HeaderText = "請求額(給付費)"
        Me.dgcSeikyuKyuhu_Jidou.Name = "dgcSeikyuKyuhu_Jidou"
        Me.dgcSeikyuKyuhu_Jidou.ReadOnly = True
        Me.dgcSeikyuKyuhu_Jidou.Width = 139
        '
        'dgcSeikyuShijosei_Jidou
        '
        Me.dgcSeikyuShijosei_Jidou.DataPropertyName = "SEIKYUGOUKEIGAKU_JOSEI_JIDOU"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        Me.dgcSeikyuShijosei_Jidou.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcSeikyuShijosei_Jidou.HeaderText = "請求額(市助成)"
        Me.dgcSeikyuShijosei_Jidou.Name = "dgcSeikyuShijosei_Jidou"
        Me.dgcSeikyuShijosei_Jidou.ReadOnly = True
        Me.dgcSeikyuShijosei_Jidou.Width = 139
        '
        'dgcSeikyuKinGaku_Jidou
        '
        Me.dgcSeikyuKinGaku_Jidou.DataPropertyName = "SEIKYUGOUKEIGAKU_JIDOU"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcSeikyuKinGaku_Jidou.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcSeikyuKinGaku_Jidou.HeaderText = "請求額合計"
        Me.dgcSeikyuKinGaku_Jidou.Name = "dgcSeikyuKinGaku_Jidou"
        Me.dgcSeikyuKinGaku_Jidou.ReadOnly = True
        Me.dgcSeikyuKinGaku_Jidou.Width = 110
        '
        'dgcShiharaiKyuhu_Jidou
        '
        Me.dgcShiharaiKyuhu_Jidou.DataPropertyName = "SUMI_KYUFUHI_JIDOU"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        Me.dgcShiharaiKyuhu_Jidou.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcShiharaiKyuhu_Jidou.HeaderText = "支給実績(給付費)"
        Me.dgcShiharaiKyuhu_Jidou.Name = "dgcShiharaiKyuhu_Jidou"
        Me.dgcShiharaiKyuhu_Jidou.ReadOnly = True
        Me.dgcShiharaiKyuhu_Jidou.Width = 154
        '
        'dgcShiharaiShijosei_Jidou
        '
        Me.dgcShiharaiShijosei_Jidou.DataPropertyName = "SUMI_JOSEIGAKU_JIDOU"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        Me.dgcShiharaiShijosei_Jidou.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcShiharaiShijosei_Jidou.HeaderText = "支給実績(市助成)"
        Me.dgcShiharaiShijosei_Jidou.Name = "dgcShiharaiShijosei_Jidou"
        Me.dgcShiharaiShijosei_Jidou.ReadOnly = True
        Me.dgcShiharaiShijosei_Jidou.Width = 154
        '
        'dgcShiharaiKinGaku_Jidou
        '
        Me.dgcShiharaiKinGaku_Jidou.DataPropertyName = "SUMI_GOUKEIGAKU_JIDOU"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        Me.dgcShiharaiKinGaku_Jidou.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcShiharaiKinGaku_Jidou.HeaderText = "支給実績合計"
        Me.dgcShiharaiKinGaku_Jidou.Name = "dgcShiharaiKinGaku_Jidou"
        Me.dgcShiharaiKinGaku_Jidou.ReadOnly = True
        Me.dgcShiharaiKinGaku_Jidou.Width = 125
        '
        'dgcHoikuhitsuyoryo
        '
        Me.dgcHoikuhitsuyoryo.DataPropertyName = "hoikuhitsuyoryo_kbn"
        Me.dgcHoikuhitsuyoryo.HeaderText = "保育必要量"
        Me.dgcHoikuhitsuyoryo.Name = "dgcHoikuhitsuyoryo"
        Me.dgcHoikuhitsuyoryo.ReadOnly = True
        Me.dgcHoikuhitsuyoryo.Width = 110
        '
        'dgcGenmenKbn
        '
        Me.dgcGenmenKbn.DataPropertyName = "FUTAN_KBN_KUNI"
        Me.dgcGenmenKbn.HeaderText = "減免区分"
        Me.dgcGenmenKbn.Name = "dgcGenmenKbn"
        Me.dgcGenmenKbn.ReadOnly = True
        Me.dgcGenmenKbn.Width = 95
        '
        'dgcIgai
        '
        Me.dgcIgai.DataPropertyName = "YOBI_01"
        Me.dgcIgai.HeaderText = "以外の児童"
        Me.dgcIgai.Name = "dgcIgai"
        Me.dgcIgai.ReadOnly = True
        Me.dgcIgai.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIgai.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcIgai.Width = 91
        '
        'dgcJidouSeinenYMD_Jidou
        '
        Me.dgcJidouSeinenYMD_Jidou.DataPropertyName = "JIDOU_SEINEN_DATE"
        DataGridViewCellStyle10.Format = "D"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dgcJidouSeinenYMD_Jidou.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcJidouSeinenYMD_Jidou.HeaderText = "児童生年月日"
        Me.dgcJidouSeinenYMD_Jidou.Name = "dgcJidouSeinenYMD_Jidou"
        Me.dgcJidouSeinenYMD_Jidou.ReadOnly = True
        Me.dgcJidouSeinenYMD_Jidou.Width = 135
        '
        'dgcNinteiKbn
        '
        Me.dgcNinteiKbn.DataPropertyName = "NINTEI_KBN"
        Me.dgcNinteiKbn.HeaderText = "認定区分"
        Me.dgcNinteiKbn.Name = "dgcNinteiKbn"
        Me.dgcNinteiKbn.ReadOnly = True
        '
        'dgcError_Jidou_Hikaku
        '
        Me.dgcError_Jidou_Hikaku.DataPropertyName = "ER_FLG_HIKAKU"
        Me.dgcError_Jidou_Hikaku.FalseValue = "0"
        Me.dgcError_Jidou_Hikaku.HeaderText = "再申請(比較用)"
        Me.dgcError_Jidou_Hikaku.Name = "dgcError_Jidou_Hikaku"
        Me.dgcError_Jidou_Hikaku.ReadOnly = True
        Me.dgcError_Jidou_Hikaku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcError_Jidou_Hikaku.TrueValue = "1"
        Me.dgcError_Jidou_Hikaku.Visible = False
        Me.dgcError_Jidou_Hikaku.Width = 80
        '
        'dgcError_Jidou
        '
        Me.dgcError_Jidou.DataPropertyName = "ER_FLG"
        Me.dgcError_Jidou.FalseValue = "0"
        Me.dgcError_Jidou.HeaderText = "再申請"
        Me.dgcError_Jidou.Name = "dgcError_Jidou"
        Me.dgcError_Jidou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcError_Jidou.TrueValue = "1"
        Me.dgcError_Jidou.Width = 80
        '
        'dgcTorikeshi_Jidou_Hikaku
        '
        Me.dgcTorikeshi_Jidou_Hikaku.DataPropertyName = "KAGO_FLG_HIKAKU"
        Me.dgcTorikeshi_Jidou_Hikaku.FalseValue = "0"
        Me.dgcTorikeshi_Jidou_Hikaku.HeaderText = "取消(比較用)"
        Me.dgcTorikeshi_Jidou_Hikaku.Name = "dgcTorikeshi_Jidou_Hikaku"
        Me.dgcTorikeshi_Jidou_Hikaku.ReadOnly = True
        Me.dgcTorikeshi_Jidou_Hikaku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcTorikeshi_Jidou_Hikaku.TrueValue = "1"
        Me.dgcTorikeshi_Jidou_Hikaku.Visible = False
        Me.dgcTorikeshi_Jidou_Hikaku.Width = 65
        '
        'dgcTorikeshi_Jidou
        '
        Me.dgcTorikeshi_Jidou.DataPropertyName = "KAGO_FLG"
        Me.dgcTorikeshi_Jidou.FalseValue = "0"
        Me.dgcTorikeshi_Jidou.HeaderText = "取消"
        Me.dgcTorikeshi_Jidou.Name = "dgcTorikeshi_Jidou"
        Me.dgcTorikeshi_Jidou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcTorikeshi_Jidou.TrueValue = "1"
        Me.dgcTorikeshi_Jidou.Width = 65
        '
        'dgcRirekiCd_Jidou
        '
        Me.dgcRirekiCd_Jidou.DataPropertyName = "RIREKI_NO"
        Me.dgcRirekiCd_Jidou.HeaderText = "履歴番号"
        Me.dgcRirekiCd_Jidou.Name = "dgcRirekiCd_Jidou"
        Me.dgcRirekiCd_Jidou.ReadOnly = True
        Me.dgcRirekiCd_Jidou.Visible = False
        '
        'dgcShimeDate_Jidou
        '
        Me.dgcShimeDate_Jidou.DataPropertyName = "SHIME_DATE"
        Me.dgcShimeDate_Jidou.HeaderText = "締日"
        Me.dgcShimeDate_Jidou.Name = "dgcShimeDate_Jidou"
        Me.dgcShimeDate_Jidou.ReadOnly = True
        Me.dgcShimeDate_Jidou.Visible = False
        '
        'dgcMaxanNo_Jidou
        '
        Me.dgcMaxanNo_Jidou.DataPropertyName = "MAX_HAN_NO"
        Me.dgcMaxanNo_Jidou.HeaderText = "最大版数"
        Me.dgcMaxanNo_Jidou.Name = "dgcMaxanNo_Jidou"
        Me.dgcMaxanNo_Jidou.ReadOnly = True
        Me.dgcMaxanNo_Jidou.Visible = False
        '
        'dgcSeikyuSbtCd_Jidou
        '
        Me.dgcSeikyuSbtCd_Jidou.DataPropertyName = "SEIKYU_SBT"
        Me.dgcSeikyuSbtCd_Jidou.HeaderText = "請求種別(コード)"
        Me.dgcSeikyuSbtCd_Jidou.Name = "dgcSeikyuSbtCd_Jidou"
        Me.dgcSeikyuSbtCd_Jidou.ReadOnly = True
        Me.dgcSeikyuSbtCd_Jidou.Visible = False
        Me.dgcSeikyuSbtCd_Jidou.Width = 150
        '
        'dgcKakuteiFlg_Jidou
        '
        Me.dgcKakuteiFlg_Jidou.DataPropertyName = "KAKUTEI_FLG"
        Me.dgcKakuteiFlg_Jidou.HeaderText = "確定フラグ"
        Me.dgcKakuteiFlg_Jidou.Name = "dgcKakuteiFlg_Jidou"
        Me.dgcKakuteiFlg_Jidou.ReadOnly = True
        Me.dgcKakuteiFlg_Jidou.Visible = False
        '
        'btnJidouSyusei
        '
        Me.btnJidouSyusei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJidouSyusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnJidouSyusei.CausesValidation = False
        Me.btnJidouSyusei.Enabled = False
        Me.btnJidouSyusei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouSyusei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouSyusei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouSyusei.Location = New System.Drawing.Point(557, 241)
        Me.btnJidouSyusei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnJidouSyusei.Name = "btnJidouSyusei"
        Me.btnJidouSyusei.Size = New System.Drawing.Size(96, 31)
        Me.btnJidouSyusei.TabIndex = 5
        Me.btnJidouSyusei.Text = "児童修正"
        Me.btnJidouSyusei.UseVisualStyleBackColor = False
        '
        'grpGroupBox5
        '
        Me.grpGroupBox5.Controls.Add(Me.btnFold2)
        Me.grpGroupBox5.Controls.Add(Me.pnlPanel4)
        Me.grpGroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox5.Name = "grpGroupBox5"
        Me.grpGroupBox5.Size = New System.Drawing.Size(217, 283)
        Me.grpGroupBox5.TabIndex = 6
        Me.grpGroupBox5.TabStop = False
        Me.grpGroupBox5.Text = "絞込み検索条件"
        '
        'btnFold2
        '
        Me.btnFold2.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFold2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFold2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFold2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnFold2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFold2.Location = New System.Drawing.Point(128, 0)
        Me.btnFold2.Name = "btnFold2"
        Me.btnFold2.Size = New System.Drawing.Size(22, 29)
        Me.btnFold2.TabIndex = 124
        Me.btnFold2.Text = "＜"
        Me.btnFold2.UseVisualStyleBackColor = False
        '
        'pnlPanel4
        '
        Me.pnlPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel4.Controls.Add(Me.txtJidouShi)
        Me.pnlPanel4.Controls.Add(Me.cmbNenrei)
        Me.pnlPanel4.Controls.Add(Me.txtJidouCd)
        Me.pnlPanel4.Controls.Add(Me.txtJidouMei)
        Me.pnlPanel4.Controls.Add(Me.btnShiborikomi)
        Me.pnlPanel4.Controls.Add(Me.lblJidouCd)
        Me.pnlPanel4.Controls.Add(Me.lblJidouShi)
        Me.pnlPanel4.Controls.Add(Me.lblNenrei)
        Me.pnlPanel4.Controls.Add(Me.lblJidouMei)
        Me.pnlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel4.Location = New System.Drawing.Point(3, 25)
        Me.pnlPanel4.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlPanel4.Name = "pnlPanel4"
        Me.pnlPanel4.Size = New System.Drawing.Size(211, 255)
        Me.pnlPanel4.TabIndex = 0
        '
        'txtJidouShi
        '
        Me.txtJidouShi.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouShi.Location = New System.Drawing.Point(97, 45)
        Me.txtJidouShi.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouShi.MaxLength = MAX_HAN_NO_NO
        Me.txtJidouShi.Name = "txtJidouShi"
        Me.txtJidouShi.Size = New System.Drawing.Size(110, 29)
        Me.txtJidouShi.TabIndex = 8
        '
        'cmbNenrei
        '
        Me.cmbNenrei.BackColor = System.Drawing.Color.White
        Me.cmbNenrei.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbNenrei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNenrei.FormattingEnabled = True
        Me.cmbNenrei.IntegralHeight = False
        Me.cmbNenrei.ItemHeight = 23
        Me.cmbNenrei.Location = New System.Drawing.Point(98, 109)
        Me.cmbNenrei.Name = "cmbNenrei"
        Me.cmbNenrei.Size = New System.Drawing.Size(80, 29)
        Me.cmbNenrei.TabIndex = SHIGAI_FLG
        '
        'txtJidouCd
        '
        Me.txtJidouCd.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtJidouCd.Location = New System.Drawing.Point(97, ERRFLG_H_NO)
        Me.txtJidouCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouCd.MaxLength = ERRFLG_H_NO
        Me.txtJidouCd.Name = "txtJidouCd"
        Me.txtJidouCd.Size = New System.Drawing.Size(110, 29)
        Me.txtJidouCd.TabIndex = 7
        '
        'txtJidouMei
        '
        Me.txtJidouMei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouMei.Location = New System.Drawing.Point(97, 77)
        Me.txtJidouMei.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouMei.MaxLength = MAX_HAN_NO_NO
        Me.txtJidouMei.Name = "txtJidouMei"
        Me.txtJidouMei.Size = New System.Drawing.Size(110, 29)
        Me.txtJidouMei.TabIndex = 9
        '
        'btnShiborikomi
        '
        Me.btnShiborikomi.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShiborikomi.CausesValidation = False
        Me.btnShiborikomi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShiborikomi.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShiborikomi.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShiborikomi.Location = New System.Drawing.Point(99, 177)
        Me.btnShiborikomi.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShiborikomi.Name = "btnShiborikomi"
        Me.btnShiborikomi.Size = New System.Drawing.Size(96, 31)
        Me.btnShiborikomi.TabIndex = SEINEN_DATE
        Me.btnShiborikomi.Text = "絞　込"
        Me.btnShiborikomi.UseVisualStyleBackColor = False
        '
        'lblJidouCd
        '
        Me.lblJidouCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouCd.Location = New System.Drawing.Point(4, ERRFLG_H_NO)
        Me.lblJidouCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouCd.Name = "lblJidouCd"
        Me.lblJidouCd.Size = New System.Drawing.Size(88, 29)
        Me.lblJidouCd.TabIndex = 0
        Me.lblJidouCd.Text = "認定証番号"
        Me.lblJidouCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJidouShi
        '
        Me.lblJidouShi.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouShi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouShi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouShi.Location = New System.Drawing.Point(4, 45)
        Me.lblJidouShi.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouShi.Name = "lblJidouShi"
        Me.lblJidouShi.Size = New System.Drawing.Size(104, 29)
        Me.lblJidouShi.TabIndex = 0
        Me.lblJidouShi.Text = "児童氏(ｶﾅ)"
        Me.lblJidouShi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNenrei
        '
        Me.lblNenrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNenrei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNenrei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNenrei.Location = New System.Drawing.Point(4, 109)
        Me.lblNenrei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNenrei.Name = "lblNenrei"
        Me.lblNenrei.Size = New System.Drawing.Size(88, 29)
        Me.lblNenrei.TabIndex = 0
        Me.lblNenrei.Text = "クラス年齢"
        Me.lblNenrei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJidouMei
        '
        Me.lblJidouMei.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouMei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouMei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouMei.Location = New System.Drawing.Point(4, 77)
        Me.lblJidouMei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouMei.Name = "lblJidouMei"
        Me.lblJidouMei.Size = New System.Drawing.Size(104, 29)
        Me.lblJidouMei.TabIndex = 0
        Me.lblJidouMei.Text = "児童名(ｶﾅ)"
        Me.lblJidouMei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPanel2
        '
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnShokei)
        Me.pnlPanel2.Controls.Add(Me.txtKakutei)
        Me.pnlPanel2.Controls.Add(Me.txtSeikyuSbt)
        Me.pnlPanel2.Controls.Add(Me.lblSeikyuSbt)
        Me.pnlPanel2.Controls.Add(Me.txtHan)
        Me.pnlPanel2.Controls.Add(Me.txtSeikyuYMD)
        Me.pnlPanel2.Controls.Add(Me.lblHan)
        Me.pnlPanel2.Controls.Add(Me.txtTaishouYM)
        Me.pnlPanel2.Controls.Add(Me.lblSeikyuYMD)
        Me.pnlPanel2.Controls.Add(Me.lblSeikyuKinGaku_Jidou)
        Me.pnlPanel2.Controls.Add(Me.lblTaishouYM)
        Me.pnlPanel2.Controls.Add(Me.txtSeikyuKinGaku_Jidou)
        Me.pnlPanel2.Location = New System.Drawing.Point(5, KAKUTEIFLG_NO)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(993, 51)
        Me.pnlPanel2.TabIndex = 0
        '
        'btnShokei
        '
        Me.btnShokei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShokei.CausesValidation = False
        Me.btnShokei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShokei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShokei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShokei.Location = New System.Drawing.Point(864, 7)
        Me.btnShokei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShokei.Name = "btnShokei"
        Me.btnShokei.Size = New System.Drawing.Size(96, 31)
        Me.btnShokei.TabIndex = NINTEI_KBN
        Me.btnShokei.Text = "小　計"
        Me.btnShokei.UseVisualStyleBackColor = False
        '
        'txtKakutei
        '
        Me.txtKakutei.Enabled = False
        Me.txtKakutei.Location = New System.Drawing.Point(112, 8)
        Me.txtKakutei.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKakutei.Name = "txtKakutei"
        Me.txtKakutei.Size = New System.Drawing.Size(56, 29)
        Me.txtKakutei.TabIndex = 5
        Me.txtKakutei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSeikyuSbt
        '
        Me.txtSeikyuSbt.Enabled = False
        Me.txtSeikyuSbt.Location = New System.Drawing.Point(56, 8)
        Me.txtSeikyuSbt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSeikyuSbt.Name = "txtSeikyuSbt"
        Me.txtSeikyuSbt.Size = New System.Drawing.Size(48, 29)
        Me.txtSeikyuSbt.TabIndex = 4
        Me.txtSeikyuSbt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSeikyuSbt
        '
        Me.lblSeikyuSbt.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuSbt.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuSbt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuSbt.Location = New System.Drawing.Point(16, 8)
        Me.lblSeikyuSbt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuSbt.Name = "lblSeikyuSbt"
        Me.lblSeikyuSbt.Size = New System.Drawing.Size(40, 29)
        Me.lblSeikyuSbt.TabIndex = 3
        Me.lblSeikyuSbt.Text = "種別"
        Me.lblSeikyuSbt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHan
        '
        Me.txtHan.Enabled = False
        Me.txtHan.Location = New System.Drawing.Point(624, 8)
        Me.txtHan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHan.Name = "txtHan"
        Me.txtHan.Size = New System.Drawing.Size(32, 29)
        Me.txtHan.TabIndex = 2
        Me.txtHan.Text = "0"
        Me.txtHan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSeikyuYMD
        '
        Me.txtSeikyuYMD.Enabled = False
        Me.txtSeikyuYMD.Location = New System.Drawing.Point(448, 8)
        Me.txtSeikyuYMD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSeikyuYMD.Name = "txtSeikyuYMD"
        Me.txtSeikyuYMD.Size = New System.Drawing.Size(136, 29)
        Me.txtSeikyuYMD.TabIndex = 0
        '
        'lblHan
        '
        Me.lblHan.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHan.Location = New System.Drawing.Point(592, 8)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(31, 29)
        Me.lblHan.TabIndex = 1
        Me.lblHan.Text = "版"
        Me.lblHan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTaishouYM
        '
        Me.txtTaishouYM.Enabled = False
        Me.txtTaishouYM.Location = New System.Drawing.Point(248, 8)
        Me.txtTaishouYM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaishouYM.Name = "txtTaishouYM"
        Me.txtTaishouYM.Size = New System.Drawing.Size(104, 29)
        Me.txtTaishouYM.TabIndex = 0
        '
        'lblSeikyuYMD
        '
        Me.lblSeikyuYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuYMD.Location = New System.Drawing.Point(360, 8)
        Me.lblSeikyuYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuYMD.Name = "lblSeikyuYMD"
        Me.lblSeikyuYMD.Size = New System.Drawing.Size(88, 29)
        Me.lblSeikyuYMD.TabIndex = 0
        Me.lblSeikyuYMD.Text = "請求年月日"
        Me.lblSeikyuYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeikyuKinGaku_Jidou
        '
        Me.lblSeikyuKinGaku_Jidou.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuKinGaku_Jidou.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuKinGaku_Jidou.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuKinGaku_Jidou.Location = New System.Drawing.Point(664, 8)
        Me.lblSeikyuKinGaku_Jidou.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuKinGaku_Jidou.Name = "lblSeikyuKinGaku_Jidou"
        Me.lblSeikyuKinGaku_Jidou.Size = New System.Drawing.Size(88, 29)
        Me.lblSeikyuKinGaku_Jidou.TabIndex = 0
        Me.lblSeikyuKinGaku_Jidou.Text = "請求総合計"
        Me.lblSeikyuKinGaku_Jidou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaishouYM
        '
        Me.lblTaishouYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishouYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM.Location = New System.Drawing.Point(176, 8)
        Me.lblTaishouYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM.Name = "lblTaishouYM"
        Me.lblTaishouYM.Size = New System.Drawing.Size(72, 29)
        Me.lblTaishouYM.TabIndex = 0
        Me.lblTaishouYM.Text = "対象年月"
        Me.lblTaishouYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSeikyuKinGaku_Jidou
        '
        Me.txtSeikyuKinGaku_Jidou.Enabled = False
        Me.txtSeikyuKinGaku_Jidou.Location = New System.Drawing.Point(752, 8)
        Me.txtSeikyuKinGaku_Jidou.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSeikyuKinGaku_Jidou.Name = "txtSeikyuKinGaku_Jidou"
        Me.txtSeikyuKinGaku_Jidou.Size = New System.Drawing.Size(103, 29)
        Me.txtSeikyuKinGaku_Jidou.TabIndex = 0
        Me.txtSeikyuKinGaku_Jidou.Text = "0"
        Me.txtSeikyuKinGaku_Jidou.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'btnExec
        '
        Me.btnExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(896, 648)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(104, 32)
        Me.btnExec.TabIndex = 107
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblRireki
        '
        Me.lblRireki.BackColor = System.Drawing.Color.White
        Me.lblRireki.Location = New System.Drawing.Point(848, 656)
        Me.lblRireki.Name = "lblRireki"
        Me.lblRireki.Size = New System.Drawing.Size(KAGOFLG_H_NO, KAGOFLG_H_NO)
        Me.lblRireki.TabIndex = 116
        Me.lblRireki.Visible = False
        '
        'lblShimeDate
        '
        Me.lblShimeDate.BackColor = System.Drawing.Color.White
        Me.lblShimeDate.Location = New System.Drawing.Point(760, 656)
        Me.lblShimeDate.Name = "lblShimeDate"
        Me.lblShimeDate.Size = New System.Drawing.Size(79, 16)
        Me.lblShimeDate.TabIndex = 117
        Me.lblShimeDate.Visible = False
        '
        'lblMaxHan
        '
        Me.lblMaxHan.BackColor = System.Drawing.Color.White
        Me.lblMaxHan.Location = New System.Drawing.Point(736, 656)
        Me.lblMaxHan.Name = "lblMaxHan"
        Me.lblMaxHan.Size = New System.Drawing.Size(KAGOFLG_H_NO, KAGOFLG_H_NO)
        Me.lblMaxHan.TabIndex = 118
        Me.lblMaxHan.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 53)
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpGroupBox2)
        Me.SplitContainer1.Panel2MinSize = 2
        Me.SplitContainer1.Size = New System.Drawing.Size(1003, 584)
        Me.SplitContainer1.SplitterDistance = 116
        Me.SplitContainer1.SplitterIncrement = 2
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 116
        '
        'Frm_Seikyu_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblMaxHan)
        Me.Controls.Add(Me.lblShimeDate)
        Me.Controls.Add(Me.lblRireki)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBack)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Seikyu_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.lblRireki, 0)
        Me.Controls.SetChildIndex(Me.lblShimeDate, 0)
        Me.Controls.SetChildIndex(Me.lblMaxHan, 0)
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox2.ResumeLayout(False)
        Me.grpGroupBox4.ResumeLayout(False)
        Me.pnlPanel5.ResumeLayout(False)
        Me.pnlPanel5.PerformLayout()
        Me.grpGroupBox3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        CType(Me.dgvJidou, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroupBox5.ResumeLayout(False)
        Me.pnlPanel4.ResumeLayout(False)
        Me.pnlPanel4.PerformLayout()
        Me.pnlPanel2.ResumeLayout(False)
        Me.pnlPanel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
