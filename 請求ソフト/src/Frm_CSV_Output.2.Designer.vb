Partial Class Frm_CSV_Output
    Inherits Frm_Base_Main

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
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
        Me.tabDataSoushin = New System.Windows.Forms.TabControl()
        Me.tapDatasentaku = New System.Windows.Forms.TabPage()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtHan = New System.Windows.Forms.TextBox()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.dtpSyuryoYM = New System.Windows.Forms.DateTimePicker()
        Me.dtpKaishiYM = New System.Windows.Forms.DateTimePicker()
        Me.lblTaishouYM = New System.Windows.Forms.Label()
        Me.btnKikanKensaku = New System.Windows.Forms.Button()
        Me.lblKaishiYM = New System.Windows.Forms.Label()
        Me.lblShuryoYM = New System.Windows.Forms.Label()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.txtSeikyuYMD2 = New System.Windows.Forms.DateTimePicker()
        Me.lblSeikyuYMD2 = New System.Windows.Forms.Label()
        Me.btnZenSentaku1 = New System.Windows.Forms.Button()
        Me.btnTsuika = New System.Windows.Forms.Button()
        Me.dgvDataSentaku = New System.Windows.Forms.DataGridView()
        Me.dgcTsuika_Sentaku = New CheckBoxColumn()
        Me.dgcTaishouYM_Sentaku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuSbtNm_Sentaku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHanNo_Sentaku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuCd_Sentaku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuNm_Sentaku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuKb_Sentakua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tapDataKakunin = New System.Windows.Forms.TabPage()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.lblSeikyuYMD4 = New System.Windows.Forms.Label()
        Me.lblSeikyuYMD3 = New System.Windows.Forms.Label()
        Me.btnZenSentaku2 = New System.Windows.Forms.Button()
        Me.btnDataSoushin = New System.Windows.Forms.Button()
        Me.dgvDataKakunin = New System.Windows.Forms.DataGridView()
        Me.dgcSakujo_Kakunin = New CheckBoxColumn()
        Me.dgcTaishouYM_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuSbtNm_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHan_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSyubetsu_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcjidouCd_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouNm_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuKinGaku_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuCd_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuNm_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuYMD_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRirekiCd_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNextHan_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPK_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSakujoFlg_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHokanFlg_Kakunin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.tmrFileResult = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabDataSoushin.SuspendLayout()
        Me.tapDatasentaku.SuspendLayout()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        CType(Me.dgvDataSentaku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tapDataKakunin.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        CType(Me.dgvDataKakunin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabDataSoushin
        '
        Me.tabDataSoushin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDataSoushin.Controls.Add(Me.tapDatasentaku)
        Me.tabDataSoushin.Controls.Add(Me.tapDataKakunin)
        Me.tabDataSoushin.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabDataSoushin.ItemSize = New System.Drawing.Size(150, 30)
        Me.tabDataSoushin.Location = New System.Drawing.Point(8, 57)
        Me.tabDataSoushin.Name = "tabDataSoushin"
        Me.tabDataSoushin.SelectedIndex = 0
        Me.tabDataSoushin.Size = New System.Drawing.Size(992, 576)
        Me.tabDataSoushin.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabDataSoushin.TabIndex = 0
        '
        'tapDatasentaku
        '
        Me.tapDatasentaku.Controls.Add(Me.grpGroupBox1)
        Me.tapDatasentaku.Controls.Add(Me.pnlPanel2)
        Me.tapDatasentaku.Location = New System.Drawing.Point(4, 34)
        Me.tapDatasentaku.Name = "tapDatasentaku"
        Me.tapDatasentaku.Padding = New System.Windows.Forms.Padding(3)
        Me.tapDatasentaku.Size = New System.Drawing.Size(984, 538)
        Me.tapDatasentaku.TabIndex = 0
        Me.tapDatasentaku.Text = "請求データ選択"
        Me.tapDatasentaku.UseVisualStyleBackColor = True
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(4, 6)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(972, 88)
        Me.grpGroupBox1.TabIndex = 1
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "対象年月検索条件"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtHan)
        Me.pnlPanel1.Controls.Add(Me.lblHan)
        Me.pnlPanel1.Controls.Add(Me.dtpSyuryoYM)
        Me.pnlPanel1.Controls.Add(Me.dtpKaishiYM)
        Me.pnlPanel1.Controls.Add(Me.lblTaishouYM)
        Me.pnlPanel1.Controls.Add(Me.btnKikanKensaku)
        Me.pnlPanel1.Controls.Add(Me.lblKaishiYM)
        Me.pnlPanel1.Controls.Add(Me.lblShuryoYM)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(952, 52)
        Me.pnlPanel1.TabIndex = 0
        '
        'txtHan
        '
        Me.txtHan.Location = New System.Drawing.Point(647, RIREKICD_K_NO)
        Me.txtHan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHan.MaxLength = 2
        Me.txtHan.Name = "txtHan"
        Me.txtHan.Size = New System.Drawing.Size(32, 29)
        Me.txtHan.TabIndex = 4
        Me.txtHan.Text = "0"
        Me.txtHan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHan
        '
        Me.lblHan.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHan.Location = New System.Drawing.Point(615, RIREKICD_K_NO)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(31, 29)
        Me.lblHan.TabIndex = 5
        Me.lblHan.Text = "版"
        Me.lblHan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpSyuryoYM
        '
        Me.dtpSyuryoYM.CustomFormat = "yyyy年M月"
        Me.dtpSyuryoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpSyuryoYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSyuryoYM.Location = New System.Drawing.Point(472, NEXTHAN_K_NO)
        Me.dtpSyuryoYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpSyuryoYM.Name = "dtpSyuryoYM"
        Me.dtpSyuryoYM.Size = New System.Drawing.Size(136, 29)
        Me.dtpSyuryoYM.TabIndex = 3
        Me.dtpSyuryoYM.Value = New Date(2021, 1, 2, 0, 0, 0, 0)
        '
        'dtpKaishiYM
        '
        Me.dtpKaishiYM.CustomFormat = "yyyy年M月"
        Me.dtpKaishiYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpKaishiYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpKaishiYM.Location = New System.Drawing.Point(216, NEXTHAN_K_NO)
        Me.dtpKaishiYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpKaishiYM.Name = "dtpKaishiYM"
        Me.dtpKaishiYM.Size = New System.Drawing.Size(136, 29)
        Me.dtpKaishiYM.TabIndex = 2
        Me.dtpKaishiYM.Value = New Date(2012, 6, 1, 0, 0, 0, 0)
        '
        'lblTaishouYM
        '
        Me.lblTaishouYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTaishouYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM.Location = New System.Drawing.Point(24, NEXTHAN_K_NO)
        Me.lblTaishouYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM.Name = "lblTaishouYM"
        Me.lblTaishouYM.Size = New System.Drawing.Size(75, 29)
        Me.lblTaishouYM.TabIndex = 0
        Me.lblTaishouYM.Text = "対象年月"
        Me.lblTaishouYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnKikanKensaku
        '
        Me.btnKikanKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKikanKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKikanKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnKikanKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKikanKensaku.Location = New System.Drawing.Point(848, RIREKICD_K_NO)
        Me.btnKikanKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKikanKensaku.Name = "btnKikanKensaku"
        Me.btnKikanKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnKikanKensaku.TabIndex = 4
        Me.btnKikanKensaku.Text = "検　索"
        Me.btnKikanKensaku.UseVisualStyleBackColor = False
        '
        'lblKaishiYM
        '
        Me.lblKaishiYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaishiYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKaishiYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKaishiYM.Location = New System.Drawing.Point(139, NEXTHAN_K_NO)
        Me.lblKaishiYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKaishiYM.Name = "lblKaishiYM"
        Me.lblKaishiYM.Size = New System.Drawing.Size(77, 29)
        Me.lblKaishiYM.TabIndex = 0
        Me.lblKaishiYM.Text = "開始期間"
        Me.lblKaishiYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShuryoYM
        '
        Me.lblShuryoYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShuryoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShuryoYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShuryoYM.Location = New System.Drawing.Point(368, NEXTHAN_K_NO)
        Me.lblShuryoYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShuryoYM.Name = "lblShuryoYM"
        Me.lblShuryoYM.Size = New System.Drawing.Size(101, 29)
        Me.lblShuryoYM.TabIndex = 0
        Me.lblShuryoYM.Text = "～　終了期間"
        Me.lblShuryoYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.txtSeikyuYMD2)
        Me.pnlPanel2.Controls.Add(Me.lblSeikyuYMD2)
        Me.pnlPanel2.Controls.Add(Me.btnZenSentaku1)
        Me.pnlPanel2.Controls.Add(Me.btnTsuika)
        Me.pnlPanel2.Controls.Add(Me.dgvDataSentaku)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 96)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(968, 432)
        Me.pnlPanel2.TabIndex = 5
        '
        'txtSeikyuYMD2
        '
        Me.txtSeikyuYMD2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSeikyuYMD2.CustomFormat = "yyyy年M月d日"
        Me.txtSeikyuYMD2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtSeikyuYMD2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtSeikyuYMD2.Location = New System.Drawing.Point(794, 8)
        Me.txtSeikyuYMD2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSeikyuYMD2.Name = "txtSeikyuYMD2"
        Me.txtSeikyuYMD2.Size = New System.Drawing.Size(160, 29)
        Me.txtSeikyuYMD2.TabIndex = SAKUJOFLG_NO
        Me.txtSeikyuYMD2.Value = New Date(2014, 4, 1, 0, 0, 0, 0)
        '
        'lblSeikyuYMD2
        '
        Me.lblSeikyuYMD2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeikyuYMD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuYMD2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuYMD2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuYMD2.Location = New System.Drawing.Point(698, 8)
        Me.lblSeikyuYMD2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuYMD2.Name = "lblSeikyuYMD2"
        Me.lblSeikyuYMD2.Size = New System.Drawing.Size(88, 29)
        Me.lblSeikyuYMD2.TabIndex = 13
        Me.lblSeikyuYMD2.Text = "請求年月日"
        Me.lblSeikyuYMD2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnZenSentaku1
        '
        Me.btnZenSentaku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZenSentaku1.Enabled = False
        Me.btnZenSentaku1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZenSentaku1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnZenSentaku1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnZenSentaku1.Location = New System.Drawing.Point(8, 8)
        Me.btnZenSentaku1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZenSentaku1.Name = "btnZenSentaku1"
        Me.btnZenSentaku1.Size = New System.Drawing.Size(96, 31)
        Me.btnZenSentaku1.TabIndex = 6
        Me.btnZenSentaku1.Text = "全選択"
        Me.btnZenSentaku1.UseVisualStyleBackColor = False
        '
        'btnTsuika
        '
        Me.btnTsuika.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTsuika.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTsuika.Enabled = False
        Me.btnTsuika.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTsuika.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnTsuika.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnTsuika.Location = New System.Drawing.Point(864, 392)
        Me.btnTsuika.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTsuika.Name = "btnTsuika"
        Me.btnTsuika.Size = New System.Drawing.Size(96, 31)
        Me.btnTsuika.TabIndex = 8
        Me.btnTsuika.Text = "追　加"
        Me.btnTsuika.UseVisualStyleBackColor = False
        '
        'dgvDataSentaku
        '
        Me.dgvDataSentaku.AllowUserToAddRows = False
        Me.dgvDataSentaku.AllowUserToDeleteRows = False
        Me.dgvDataSentaku.AllowUserToResizeColumns = False
        Me.dgvDataSentaku.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvDataSentaku.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDataSentaku.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDataSentaku.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDataSentaku.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDataSentaku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDataSentaku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcTsuika_Sentaku, Me.dgcTaishouYM_Sentaku, Me.dgcSeikyuSbtNm_Sentaku, Me.dgcHanNo_Sentaku, Me.dgcShisetsuCd_Sentaku, Me.dgcShisetsuNm_Sentaku, Me.dgcShisetsuKb_Sentakua})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDataSentaku.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDataSentaku.Location = New System.Drawing.Point(8, 48)
        Me.dgvDataSentaku.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDataSentaku.MultiSelect = False
        Me.dgvDataSentaku.Name = "dgvDataSentaku"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDataSentaku.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDataSentaku.RowHeadersVisible = False
        Me.dgvDataSentaku.RowTemplate.Height = 21
        Me.dgvDataSentaku.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDataSentaku.Size = New System.Drawing.Size(952, 336)
        Me.dgvDataSentaku.StandardTab = True
        Me.dgvDataSentaku.TabIndex = 7
        '
        'dgcTsuika_Sentaku
        '
        Me.dgcTsuika_Sentaku.FalseValue = "0"
        Me.dgcTsuika_Sentaku.HeaderText = "追加"
        Me.dgcTsuika_Sentaku.Name = "dgcTsuika_Sentaku"
        Me.dgcTsuika_Sentaku.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcTsuika_Sentaku.TrueValue = "1"
        Me.dgcTsuika_Sentaku.Width = 60
        '
        'dgcTaishouYM_Sentaku
        '
        Me.dgcTaishouYM_Sentaku.HeaderText = "対象年月"
        Me.dgcTaishouYM_Sentaku.Name = "dgcTaishouYM_Sentaku"
        Me.dgcTaishouYM_Sentaku.ReadOnly = True
        Me.dgcTaishouYM_Sentaku.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcTaishouYM_Sentaku.Width = 135
        '
        'dgcSeikyuSbtNm_Sentaku
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSeikyuSbtNm_Sentaku.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcSeikyuSbtNm_Sentaku.HeaderText = "請求種別"
        Me.dgcSeikyuSbtNm_Sentaku.Name = "dgcSeikyuSbtNm_Sentaku"
        Me.dgcSeikyuSbtNm_Sentaku.ReadOnly = True
        Me.dgcSeikyuSbtNm_Sentaku.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'dgcHanNo_Sentaku
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcHanNo_Sentaku.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcHanNo_Sentaku.HeaderText = "版"
        Me.dgcHanNo_Sentaku.Name = "dgcHanNo_Sentaku"
        Me.dgcHanNo_Sentaku.ReadOnly = True
        Me.dgcHanNo_Sentaku.Width = 50
        '
        'dgcShisetsuCd_Sentaku
        '
        Me.dgcShisetsuCd_Sentaku.HeaderText = "施設・事業所番号"
        Me.dgcShisetsuCd_Sentaku.Name = "dgcShisetsuCd_Sentaku"
        Me.dgcShisetsuCd_Sentaku.ReadOnly = True
        Me.dgcShisetsuCd_Sentaku.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShisetsuCd_Sentaku.Width = 170
        '
        'dgcShisetsuNm_Sentaku
        '
        Me.dgcShisetsuNm_Sentaku.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgcShisetsuNm_Sentaku.HeaderText = "施設・事業所名"
        Me.dgcShisetsuNm_Sentaku.Name = "dgcShisetsuNm_Sentaku"
        Me.dgcShisetsuNm_Sentaku.ReadOnly = True
        Me.dgcShisetsuNm_Sentaku.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShisetsuNm_Sentaku.Width = 140
        '
        'dgcShisetsuKb_Sentakua
        '
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShisetsuKb_Sentakua.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcShisetsuKb_Sentakua.HeaderText = "施設・事業所種別"
        Me.dgcShisetsuKb_Sentakua.Name = "dgcShisetsuKb_Sentakua"
        Me.dgcShisetsuKb_Sentakua.ReadOnly = True
        Me.dgcShisetsuKb_Sentakua.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShisetsuKb_Sentakua.Width = 237
        '
        'tapDataKakunin
        '
        Me.tapDataKakunin.Controls.Add(Me.pnlPanel3)
        Me.tapDataKakunin.Location = New System.Drawing.Point(4, 34)
        Me.tapDataKakunin.Name = "tapDataKakunin"
        Me.tapDataKakunin.Padding = New System.Windows.Forms.Padding(3)
        Me.tapDataKakunin.Size = New System.Drawing.Size(984, 538)
        Me.tapDataKakunin.TabIndex = 1
        Me.tapDataKakunin.Text = "請求データ内容確認"
        Me.tapDataKakunin.UseVisualStyleBackColor = True
        '
        'pnlPanel3
        '
        Me.pnlPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.lblSeikyuYMD4)
        Me.pnlPanel3.Controls.Add(Me.lblSeikyuYMD3)
        Me.pnlPanel3.Controls.Add(Me.btnZenSentaku2)
        Me.pnlPanel3.Controls.Add(Me.btnDataSoushin)
        Me.pnlPanel3.Controls.Add(Me.dgvDataKakunin)
        Me.pnlPanel3.Controls.Add(Me.btnSakujo)
        Me.pnlPanel3.Location = New System.Drawing.Point(8, 8)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(968, 520)
        Me.pnlPanel3.TabIndex = 0
        '
        'lblSeikyuYMD4
        '
        Me.lblSeikyuYMD4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeikyuYMD4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuYMD4.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuYMD4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuYMD4.Location = New System.Drawing.Point(833, 9)
        Me.lblSeikyuYMD4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuYMD4.Name = "lblSeikyuYMD4"
        Me.lblSeikyuYMD4.Size = New System.Drawing.Size(127, 29)
        Me.lblSeikyuYMD4.TabIndex = 15
        Me.lblSeikyuYMD4.Text = "2014年4月1日"
        Me.lblSeikyuYMD4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeikyuYMD3
        '
        Me.lblSeikyuYMD3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeikyuYMD3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSeikyuYMD3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSeikyuYMD3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeikyuYMD3.Location = New System.Drawing.Point(741, 8)
        Me.lblSeikyuYMD3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeikyuYMD3.Name = "lblSeikyuYMD3"
        Me.lblSeikyuYMD3.Size = New System.Drawing.Size(103, 29)
        Me.lblSeikyuYMD3.TabIndex = SAKUJOFLG_NO
        Me.lblSeikyuYMD3.Text = "請求年月日"
        Me.lblSeikyuYMD3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnZenSentaku2
        '
        Me.btnZenSentaku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZenSentaku2.Enabled = False
        Me.btnZenSentaku2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZenSentaku2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnZenSentaku2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnZenSentaku2.Location = New System.Drawing.Point(8, 8)
        Me.btnZenSentaku2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZenSentaku2.Name = "btnZenSentaku2"
        Me.btnZenSentaku2.Size = New System.Drawing.Size(96, 31)
        Me.btnZenSentaku2.TabIndex = 8
        Me.btnZenSentaku2.Text = "全選択"
        Me.btnZenSentaku2.UseVisualStyleBackColor = False
        '
        'btnDataSoushin
        '
        Me.btnDataSoushin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDataSoushin.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDataSoushin.Enabled = False
        Me.btnDataSoushin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDataSoushin.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnDataSoushin.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDataSoushin.Location = New System.Drawing.Point(864, 480)
        Me.btnDataSoushin.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDataSoushin.Name = "btnDataSoushin"
        Me.btnDataSoushin.Size = New System.Drawing.Size(96, 31)
        Me.btnDataSoushin.TabIndex = RIREKICD_K_NO
        Me.btnDataSoushin.Text = "データ送信"
        Me.btnDataSoushin.UseVisualStyleBackColor = False
        '
        'dgvDataKakunin
        '
        Me.dgvDataKakunin.AllowUserToAddRows = False
        Me.dgvDataKakunin.AllowUserToDeleteRows = False
        Me.dgvDataKakunin.AllowUserToResizeColumns = False
        Me.dgvDataKakunin.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        Me.dgvDataKakunin.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvDataKakunin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDataKakunin.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDataKakunin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvDataKakunin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDataKakunin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSakujo_Kakunin, Me.dgcTaishouYM_Kakunin, Me.dgcSeikyuSbtNm_Kakunin, Me.dgcHan_Kakunin, Me.dgcSyubetsu_Kakunin, Me.dgcjidouCd_Kakunin, Me.dgcJidouNm_Kakunin, Me.dgcSeikyuKinGaku_Kakunin, Me.dgcShisetsuCd_Kakunin, Me.dgcShisetsuNm_Kakunin, Me.dgcSeikyuYMD_Kakunin, Me.dgcRirekiCd_Kakunin, Me.dgcNextHan_Kakunin, Me.dgcPK_Kakunin, Me.dgcSakujoFlg_Kakunin, Me.dgcHokanFlg_Kakunin})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDataKakunin.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvDataKakunin.Location = New System.Drawing.Point(8, 48)
        Me.dgvDataKakunin.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDataKakunin.MultiSelect = False
        Me.dgvDataKakunin.Name = "dgvDataKakunin"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDataKakunin.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvDataKakunin.RowHeadersVisible = False
        Me.dgvDataKakunin.RowTemplate.Height = 21
        Me.dgvDataKakunin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDataKakunin.Size = New System.Drawing.Size(952, 424)
        Me.dgvDataKakunin.StandardTab = True
        Me.dgvDataKakunin.TabIndex = 9
        '
        'dgcSakujo_Kakunin
        '
        Me.dgcSakujo_Kakunin.FalseValue = "0"
        Me.dgcSakujo_Kakunin.HeaderText = "削除"
        Me.dgcSakujo_Kakunin.Name = "dgcSakujo_Kakunin"
        Me.dgcSakujo_Kakunin.TrueValue = "1"
        Me.dgcSakujo_Kakunin.Width = 50
        '
        'dgcTaishouYM_Kakunin
        '
        Me.dgcTaishouYM_Kakunin.HeaderText = "対象年月"
        Me.dgcTaishouYM_Kakunin.Name = "dgcTaishouYM_Kakunin"
        Me.dgcTaishouYM_Kakunin.ReadOnly = True
        Me.dgcTaishouYM_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgcSeikyuSbtNm_Kakunin
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSeikyuSbtNm_Kakunin.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcSeikyuSbtNm_Kakunin.HeaderText = "請求種別"
        Me.dgcSeikyuSbtNm_Kakunin.Name = "dgcSeikyuSbtNm_Kakunin"
        Me.dgcSeikyuSbtNm_Kakunin.ReadOnly = True
        Me.dgcSeikyuSbtNm_Kakunin.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuSbtNm_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgcHan_Kakunin
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcHan_Kakunin.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcHan_Kakunin.HeaderText = "版"
        Me.dgcHan_Kakunin.Name = "dgcHan_Kakunin"
        Me.dgcHan_Kakunin.ReadOnly = True
        Me.dgcHan_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcHan_Kakunin.Width = 60
        '
        'dgcSyubetsu_Kakunin
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSyubetsu_Kakunin.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcSyubetsu_Kakunin.HeaderText = "種別"
        Me.dgcSyubetsu_Kakunin.Name = "dgcSyubetsu_Kakunin"
        Me.dgcSyubetsu_Kakunin.ReadOnly = True
        Me.dgcSyubetsu_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSyubetsu_Kakunin.Width = 70
        '
        'dgcjidouCd_Kakunin
        '
        Me.dgcjidouCd_Kakunin.HeaderText = "認定証番号"
        Me.dgcjidouCd_Kakunin.Name = "dgcjidouCd_Kakunin"
        Me.dgcjidouCd_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcjidouCd_Kakunin.Visible = False
        Me.dgcjidouCd_Kakunin.Width = 150
        '
        'dgcJidouNm_Kakunin
        '
        Me.dgcJidouNm_Kakunin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgcJidouNm_Kakunin.HeaderText = "児童氏名"
        Me.dgcJidouNm_Kakunin.Name = "dgcJidouNm_Kakunin"
        Me.dgcJidouNm_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcJidouNm_Kakunin.Width = 76
        '
        'dgcSeikyuKinGaku_Kakunin
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSeikyuKinGaku_Kakunin.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcSeikyuKinGaku_Kakunin.HeaderText = "請求金額"
        Me.dgcSeikyuKinGaku_Kakunin.Name = "dgcSeikyuKinGaku_Kakunin"
        Me.dgcSeikyuKinGaku_Kakunin.ReadOnly = True
        Me.dgcSeikyuKinGaku_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuKinGaku_Kakunin.Width = 120
        '
        'dgcShisetsuCd_Kakunin
        '
        Me.dgcShisetsuCd_Kakunin.HeaderText = "施設・事業所番号"
        Me.dgcShisetsuCd_Kakunin.Name = "dgcShisetsuCd_Kakunin"
        Me.dgcShisetsuCd_Kakunin.ReadOnly = True
        Me.dgcShisetsuCd_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShisetsuCd_Kakunin.Width = 170
        '
        'dgcShisetsuNm_Kakunin
        '
        Me.dgcShisetsuNm_Kakunin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgcShisetsuNm_Kakunin.HeaderText = "施設・事業所名"
        Me.dgcShisetsuNm_Kakunin.Name = "dgcShisetsuNm_Kakunin"
        Me.dgcShisetsuNm_Kakunin.ReadOnly = True
        Me.dgcShisetsuNm_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShisetsuNm_Kakunin.Width = 121
        '
        'dgcSeikyuYMD_Kakunin
        '
        Me.dgcSeikyuYMD_Kakunin.HeaderText = "請求年月日"
        Me.dgcSeikyuYMD_Kakunin.Name = "dgcSeikyuYMD_Kakunin"
        Me.dgcSeikyuYMD_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSeikyuYMD_Kakunin.Visible = False
        Me.dgcSeikyuYMD_Kakunin.Width = 150
        '
        'dgcRirekiCd_Kakunin
        '
        Me.dgcRirekiCd_Kakunin.HeaderText = "履歴番号"
        Me.dgcRirekiCd_Kakunin.Name = "dgcRirekiCd_Kakunin"
        Me.dgcRirekiCd_Kakunin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcRirekiCd_Kakunin.Visible = False
        '
        'dgcNextHan_Kakunin
        '
        Me.dgcNextHan_Kakunin.HeaderText = "次回更新版"
        Me.dgcNextHan_Kakunin.Name = "dgcNextHan_Kakunin"
        Me.dgcNextHan_Kakunin.Visible = False
        '
        'dgcPK_Kakunin
        '
        Me.dgcPK_Kakunin.HeaderText = "PK"
        Me.dgcPK_Kakunin.Name = "dgcPK_Kakunin"
        Me.dgcPK_Kakunin.Visible = False
        '
        'dgcSakujoFlg_Kakunin
        '
        Me.dgcSakujoFlg_Kakunin.HeaderText = "削除フラグ"
        Me.dgcSakujoFlg_Kakunin.Name = "dgcSakujoFlg_Kakunin"
        Me.dgcSakujoFlg_Kakunin.Visible = False
        '
        'dgcHokanFlg_Kakunin
        '
        Me.dgcHokanFlg_Kakunin.HeaderText = "補完フラグ"
        Me.dgcHokanFlg_Kakunin.Name = "dgcHokanFlg_Kakunin"
        Me.dgcHokanFlg_Kakunin.Visible = False
        '
        'btnSakujo
        '
        Me.btnSakujo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujo.Enabled = False
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.Location = New System.Drawing.Point(8, 480)
        Me.btnSakujo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(96, 31)
        Me.btnSakujo.TabIndex = SEIKYUYMD_K_NO
        Me.btnSakujo.Text = "削　除"
        Me.btnSakujo.UseVisualStyleBackColor = False
        '
        'Frm_CSV_Output
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.tabDataSoushin)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_CSV_Output"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.tabDataSoushin, 0)
        Me.tabDataSoushin.ResumeLayout(False)
        Me.tapDatasentaku.ResumeLayout(False)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.pnlPanel2.ResumeLayout(False)
        CType(Me.dgvDataSentaku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tapDataKakunin.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        CType(Me.dgvDataKakunin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
