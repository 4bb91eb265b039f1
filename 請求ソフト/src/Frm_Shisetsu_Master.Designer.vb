<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Shisetsu_Master
    Inherits Frm_Base_Main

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFold = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.lblShisetsuKb_arg = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkTekiyou = New System.Windows.Forms.CheckBox()
        Me.cmbSHISETSU_SBT = New System.Windows.Forms.ComboBox()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.txtShisetsuJusho = New System.Windows.Forms.TextBox()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuJusho = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.btnShisetsuKensaku = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnSansho = New System.Windows.Forms.Button()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.btnSyusei = New System.Windows.Forms.Button()
        Me.btnKakoRireki = New System.Windows.Forms.Button()
        Me.btnRireki = New System.Windows.Forms.Button()
        Me.dgvShisetsu_Master = New System.Windows.Forms.DataGridView()
        Me.SISETSUKANRI_MASTER_PK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouYMD_Kaishi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouYMD_Syuryo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuJusho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcChikiKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKoushiKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcItijihoiku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcItijikosodateShiencenter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcByougojiHoiku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcItijiAzukari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcYuukyuSankyuByoukyuSeido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSanakeHoikuYuusensyokuinsu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnNendoKoushin = New System.Windows.Forms.Button()
        Me.btnShinki = New System.Windows.Forms.Button()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvShisetsu_Master, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.BackColor = System.Drawing.Color.White
        Me.grpGroupBox2.Controls.Add(Me.btnFold)
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Size = New System.Drawing.Size(250, 552)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "検索条件"
        '
        'btnFold
        '
        Me.btnFold.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFold.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFold.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnFold.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFold.Location = New System.Drawing.Point(84, 0)
        Me.btnFold.Name = "btnFold"
        Me.btnFold.Size = New System.Drawing.Size(22, 29)
        Me.btnFold.TabIndex = 18
        Me.btnFold.Text = "＜"
        Me.btnFold.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb_arg)
        Me.pnlPanel1.Controls.Add(Me.Button1)
        Me.pnlPanel1.Controls.Add(Me.chkTekiyou)
        Me.pnlPanel1.Controls.Add(Me.cmbSHISETSU_SBT)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuJusho)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuJusho)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.btnShisetsuKensaku)
        Me.pnlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel1.Location = New System.Drawing.Point(4, 26)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(242, 522)
        Me.pnlPanel1.TabIndex = 0
        '
        'lblShisetsuKb_arg
        '
        Me.lblShisetsuKb_arg.AutoSize = True
        Me.lblShisetsuKb_arg.Location = New System.Drawing.Point(8, 455)
        Me.lblShisetsuKb_arg.Name = "lblShisetsuKb_arg"
        Me.lblShisetsuKb_arg.Size = New System.Drawing.Size(140, 23)
        Me.lblShisetsuKb_arg.TabIndex = 16
        Me.lblShisetsuKb_arg.Text = "lblShisetsuKb_arg"
        Me.lblShisetsuKb_arg.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Location = New System.Drawing.Point(8, 488)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 31)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "履歴一覧"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = True
        '
        'chkTekiyou
        '
        Me.chkTekiyou.AutoSize = True
        Me.chkTekiyou.Location = New System.Drawing.Point(16, 240)
        Me.chkTekiyou.Name = "chkTekiyou"
        Me.chkTekiyou.Size = New System.Drawing.Size(164, 27)
        Me.chkTekiyou.TabIndex = 5
        Me.chkTekiyou.Text = "適用履歴を表示する"
        Me.chkTekiyou.UseVisualStyleBackColor = True
        '
        'cmbSHISETSU_SBT
        '
        Me.cmbSHISETSU_SBT.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSHISETSU_SBT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSHISETSU_SBT.FormattingEnabled = True
        Me.cmbSHISETSU_SBT.ItemHeight = 23
        Me.cmbSHISETSU_SBT.Location = New System.Drawing.Point(8, 200)
        Me.cmbSHISETSU_SBT.Name = "cmbSHISETSU_SBT"
        Me.cmbSHISETSU_SBT.Size = New System.Drawing.Size(230, 29)
        Me.cmbSHISETSU_SBT.TabIndex = 4
        '
        'lblShisetsuKb
        '
        Me.lblShisetsuKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuKb.Location = New System.Drawing.Point(8, 176)
        Me.lblShisetsuKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuKb.Name = "lblShisetsuKb"
        Me.lblShisetsuKb.Size = New System.Drawing.Size(208, 29)
        Me.lblShisetsuKb.TabIndex = 0
        Me.lblShisetsuKb.Text = "施設・事業所種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuJusho
        '
        Me.txtShisetsuJusho.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShisetsuJusho.Location = New System.Drawing.Point(8, 88)
        Me.txtShisetsuJusho.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuJusho.MaxLength = 50
        Me.txtShisetsuJusho.Name = "txtShisetsuJusho"
        Me.txtShisetsuJusho.Size = New System.Drawing.Size(230, 29)
        Me.txtShisetsuJusho.TabIndex = 2
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShisetsuNm.Location = New System.Drawing.Point(8, 144)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.MaxLength = 30
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(230, 29)
        Me.txtShisetsuNm.TabIndex = 3
        '
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Location = New System.Drawing.Point(8, 32)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.MaxLength = 13
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 29)
        Me.txtShisetsuCd.TabIndex = 1
        '
        'lblShisetsuCd
        '
        Me.lblShisetsuCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuCd.Location = New System.Drawing.Point(8, 8)
        Me.lblShisetsuCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuCd.Name = "lblShisetsuCd"
        Me.lblShisetsuCd.Size = New System.Drawing.Size(156, 29)
        Me.lblShisetsuCd.TabIndex = 0
        Me.lblShisetsuCd.Text = "施設・事業所番号"
        Me.lblShisetsuCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuJusho
        '
        Me.lblShisetsuJusho.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuJusho.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuJusho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuJusho.Location = New System.Drawing.Point(8, 64)
        Me.lblShisetsuJusho.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuJusho.Name = "lblShisetsuJusho"
        Me.lblShisetsuJusho.Size = New System.Drawing.Size(156, 29)
        Me.lblShisetsuJusho.TabIndex = 0
        Me.lblShisetsuJusho.Text = "施設・事業所住所"
        Me.lblShisetsuJusho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuNm
        '
        Me.lblShisetsuNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuNm.Location = New System.Drawing.Point(8, 120)
        Me.lblShisetsuNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuNm.Name = "lblShisetsuNm"
        Me.lblShisetsuNm.Size = New System.Drawing.Size(195, 29)
        Me.lblShisetsuNm.TabIndex = 0
        Me.lblShisetsuNm.Text = "施設・事業所名称"
        Me.lblShisetsuNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShisetsuKensaku
        '
        Me.btnShisetsuKensaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShisetsuKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShisetsuKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuKensaku.Location = New System.Drawing.Point(122, 488)
        Me.btnShisetsuKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuKensaku.Name = "btnShisetsuKensaku"
        Me.btnShisetsuKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnShisetsuKensaku.TabIndex = 6
        Me.btnShisetsuKensaku.Text = "検　索"
        Me.btnShisetsuKensaku.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 23)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpGroupBox2)
        Me.SplitContainer1.Panel1MinSize = 2
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSansho)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSakujo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSyusei)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnKakoRireki)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnRireki)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvShisetsu_Master)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnNendoKoushin)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnShinki)
        Me.SplitContainer1.Panel2.Margin = New System.Windows.Forms.Padding(1)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.SplitContainer1.Panel2MinSize = 2
        Me.SplitContainer1.Size = New System.Drawing.Size(990, 552)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.SplitterIncrement = 2
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 116
        '
        'btnSansho
        '
        Me.btnSansho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSansho.Enabled = False
        Me.btnSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSansho.Location = New System.Drawing.Point(644, 516)
        Me.btnSansho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSansho.Name = "btnSansho"
        Me.btnSansho.Size = New System.Drawing.Size(96, 31)
        Me.btnSansho.TabIndex = 15
        Me.btnSansho.Text = "参　照"
        Me.btnSansho.UseVisualStyleBackColor = False
        '
        'btnSakujo
        '
        Me.btnSakujo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujo.Enabled = False
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.Location = New System.Drawing.Point(7, 517)
        Me.btnSakujo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(96, 31)
        Me.btnSakujo.TabIndex = 11
        Me.btnSakujo.Text = "削　除"
        Me.btnSakujo.UseVisualStyleBackColor = False
        '
        'btnSyusei
        '
        Me.btnSyusei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSyusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSyusei.Enabled = False
        Me.btnSyusei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSyusei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSyusei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSyusei.Location = New System.Drawing.Point(546, 516)
        Me.btnSyusei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSyusei.Name = "btnSyusei"
        Me.btnSyusei.Size = New System.Drawing.Size(96, 31)
        Me.btnSyusei.TabIndex = 14
        Me.btnSyusei.Text = "修　正"
        Me.btnSyusei.UseVisualStyleBackColor = False
        '
        'btnKakoRireki
        '
        Me.btnKakoRireki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKakoRireki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKakoRireki.Enabled = False
        Me.btnKakoRireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKakoRireki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnKakoRireki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKakoRireki.Location = New System.Drawing.Point(448, 516)
        Me.btnKakoRireki.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKakoRireki.Name = "btnKakoRireki"
        Me.btnKakoRireki.Size = New System.Drawing.Size(96, 31)
        Me.btnKakoRireki.TabIndex = 17
        Me.btnKakoRireki.Text = "履歴分割"
        Me.btnKakoRireki.UseVisualStyleBackColor = False
        '
        'btnRireki
        '
        Me.btnRireki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRireki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRireki.Enabled = False
        Me.btnRireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRireki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnRireki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnRireki.Location = New System.Drawing.Point(350, 516)
        Me.btnRireki.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRireki.Name = "btnRireki"
        Me.btnRireki.Size = New System.Drawing.Size(96, 31)
        Me.btnRireki.TabIndex = 13
        Me.btnRireki.Text = "履歴追加"
        Me.btnRireki.UseVisualStyleBackColor = False
        '
        'dgvShisetsu_Master
        '
        Me.dgvShisetsu_Master.AllowUserToAddRows = False
        Me.dgvShisetsu_Master.AllowUserToDeleteRows = False
        Me.dgvShisetsu_Master.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvShisetsu_Master.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvShisetsu_Master.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShisetsu_Master.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvShisetsu_Master.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShisetsu_Master.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SISETSUKANRI_MASTER_PK, Me.dgcShisetsuNm, Me.dgcTekiyouYMD_Kaishi, Me.dgcTekiyouYMD_Syuryo, Me.dgcShisetsuCd, Me.dgcShisetsuKb, Me.dgcShisetsuJusho, Me.dgcChikiKb, Me.dgcKoushiKb, Me.dgcItijihoiku, Me.dgcItijikosodateShiencenter, Me.dgcByougojiHoiku, Me.dgcItijiAzukari, Me.dgcYuukyuSankyuByoukyuSeido, Me.dgcSanakeHoikuYuusensyokuinsu})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShisetsu_Master.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvShisetsu_Master.Location = New System.Drawing.Point(4, 41)
        Me.dgvShisetsu_Master.Margin = New System.Windows.Forms.Padding(1)
        Me.dgvShisetsu_Master.MultiSelect = False
        Me.dgvShisetsu_Master.Name = "dgvShisetsu_Master"
        Me.dgvShisetsu_Master.ReadOnly = True
        Me.dgvShisetsu_Master.RowHeadersVisible = False
        Me.dgvShisetsu_Master.RowTemplate.Height = 21
        Me.dgvShisetsu_Master.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShisetsu_Master.Size = New System.Drawing.Size(736, 467)
        Me.dgvShisetsu_Master.StandardTab = True
        Me.dgvShisetsu_Master.TabIndex = 10
        '
        'SISETSUKANRI_MASTER_PK
        '
        Me.SISETSUKANRI_MASTER_PK.Frozen = True
        Me.SISETSUKANRI_MASTER_PK.HeaderText = "施設・事業所情報マスタPK"
        Me.SISETSUKANRI_MASTER_PK.Name = "SISETSUKANRI_MASTER_PK"
        Me.SISETSUKANRI_MASTER_PK.ReadOnly = True
        Me.SISETSUKANRI_MASTER_PK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SISETSUKANRI_MASTER_PK.Visible = False
        Me.SISETSUKANRI_MASTER_PK.Width = 200
        '
        'dgcShisetsuNm
        '
        Me.dgcShisetsuNm.Frozen = True
        Me.dgcShisetsuNm.HeaderText = "施設・事業所名称"
        Me.dgcShisetsuNm.Name = "dgcShisetsuNm"
        Me.dgcShisetsuNm.ReadOnly = True
        Me.dgcShisetsuNm.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShisetsuNm.Width = 136
        '
        'dgcTekiyouYMD_Kaishi
        '
        Me.dgcTekiyouYMD_Kaishi.HeaderText = "適用期間(開始)"
        Me.dgcTekiyouYMD_Kaishi.Name = "dgcTekiyouYMD_Kaishi"
        Me.dgcTekiyouYMD_Kaishi.ReadOnly = True
        Me.dgcTekiyouYMD_Kaishi.Width = 139
        '
        'dgcTekiyouYMD_Syuryo
        '
        Me.dgcTekiyouYMD_Syuryo.HeaderText = "適用期間(終了)"
        Me.dgcTekiyouYMD_Syuryo.Name = "dgcTekiyouYMD_Syuryo"
        Me.dgcTekiyouYMD_Syuryo.ReadOnly = True
        Me.dgcTekiyouYMD_Syuryo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTekiyouYMD_Syuryo.Width = 120
        '
        'dgcShisetsuCd
        '
        Me.dgcShisetsuCd.HeaderText = "施設・事業所番号"
        Me.dgcShisetsuCd.Name = "dgcShisetsuCd"
        Me.dgcShisetsuCd.ReadOnly = True
        Me.dgcShisetsuCd.Width = 155
        '
        'dgcShisetsuKb
        '
        Me.dgcShisetsuKb.HeaderText = "施設・事業所種別"
        Me.dgcShisetsuKb.Name = "dgcShisetsuKb"
        Me.dgcShisetsuKb.ReadOnly = True
        Me.dgcShisetsuKb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShisetsuKb.Width = 136
        '
        'dgcShisetsuJusho
        '
        Me.dgcShisetsuJusho.HeaderText = "施設・事業所住所"
        Me.dgcShisetsuJusho.Name = "dgcShisetsuJusho"
        Me.dgcShisetsuJusho.ReadOnly = True
        Me.dgcShisetsuJusho.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcShisetsuJusho.Width = 136
        '
        'dgcChikiKb
        '
        Me.dgcChikiKb.HeaderText = "地域区分"
        Me.dgcChikiKb.Name = "dgcChikiKb"
        Me.dgcChikiKb.ReadOnly = True
        Me.dgcChikiKb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcChikiKb.Width = 76
        '
        'dgcKoushiKb
        '
        Me.dgcKoushiKb.HeaderText = "公立私立区分"
        Me.dgcKoushiKb.Name = "dgcKoushiKb"
        Me.dgcKoushiKb.ReadOnly = True
        Me.dgcKoushiKb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcKoushiKb.Width = 106
        '
        'dgcItijihoiku
        '
        Me.dgcItijihoiku.HeaderText = "一時保育"
        Me.dgcItijihoiku.Name = "dgcItijihoiku"
        Me.dgcItijihoiku.ReadOnly = True
        Me.dgcItijihoiku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcItijihoiku.Width = 76
        '
        'dgcItijikosodateShiencenter
        '
        Me.dgcItijikosodateShiencenter.HeaderText = "地域子育て支援センター"
        Me.dgcItijikosodateShiencenter.Name = "dgcItijikosodateShiencenter"
        Me.dgcItijikosodateShiencenter.ReadOnly = True
        Me.dgcItijikosodateShiencenter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcItijikosodateShiencenter.Width = 181
        '
        'dgcByougojiHoiku
        '
        Me.dgcByougojiHoiku.HeaderText = "病後児保育"
        Me.dgcByougojiHoiku.Name = "dgcByougojiHoiku"
        Me.dgcByougojiHoiku.ReadOnly = True
        Me.dgcByougojiHoiku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcByougojiHoiku.Width = 91
        '
        'dgcItijiAzukari
        '
        Me.dgcItijiAzukari.HeaderText = "一時預かり"
        Me.dgcItijiAzukari.Name = "dgcItijiAzukari"
        Me.dgcItijiAzukari.ReadOnly = True
        Me.dgcItijiAzukari.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcItijiAzukari.Width = 91
        '
        'dgcYuukyuSankyuByoukyuSeido
        '
        Me.dgcYuukyuSankyuByoukyuSeido.HeaderText = "有休による産休病休制度"
        Me.dgcYuukyuSankyuByoukyuSeido.Name = "dgcYuukyuSankyuByoukyuSeido"
        Me.dgcYuukyuSankyuByoukyuSeido.ReadOnly = True
        Me.dgcYuukyuSankyuByoukyuSeido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYuukyuSankyuByoukyuSeido.Width = 181
        '
        'dgcSanakeHoikuYuusensyokuinsu
        '
        Me.dgcSanakeHoikuYuusensyokuinsu.HeaderText = "産明け保育優先職員数"
        Me.dgcSanakeHoikuYuusensyokuinsu.Name = "dgcSanakeHoikuYuusensyokuinsu"
        Me.dgcSanakeHoikuYuusensyokuinsu.ReadOnly = True
        Me.dgcSanakeHoikuYuusensyokuinsu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSanakeHoikuYuusensyokuinsu.Width = 166
        '
        'btnNendoKoushin
        '
        Me.btnNendoKoushin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNendoKoushin.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNendoKoushin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNendoKoushin.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnNendoKoushin.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnNendoKoushin.Location = New System.Drawing.Point(644, 5)
        Me.btnNendoKoushin.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNendoKoushin.Name = "btnNendoKoushin"
        Me.btnNendoKoushin.Size = New System.Drawing.Size(96, 31)
        Me.btnNendoKoushin.TabIndex = 12
        Me.btnNendoKoushin.Text = "年度更新"
        Me.btnNendoKoushin.UseVisualStyleBackColor = False
        '
        'btnShinki
        '
        Me.btnShinki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShinki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShinki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShinki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShinki.Location = New System.Drawing.Point(252, 516)
        Me.btnShinki.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShinki.Name = "btnShinki"
        Me.btnShinki.Size = New System.Drawing.Size(96, 31)
        Me.btnShinki.TabIndex = 12
        Me.btnShinki.Text = "新規登録"
        Me.btnShinki.UseVisualStyleBackColor = False
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.Controls.Add(Me.SplitContainer1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox1.Size = New System.Drawing.Size(992, 576)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "施設・事業所情報"
        '
        'Frm_Shisetsu_Master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MinimumSize = New System.Drawing.Size(1024, 726)
        Me.Name = "Frm_Shisetsu_Master"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvShisetsu_Master, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpGroupBox2 As GroupBox
    Friend WithEvents pnlPanel1 As Panel
    Friend WithEvents txtShisetsuNm As TextBox
    Friend WithEvents txtShisetsuCd As TextBox
    Friend WithEvents lblShisetsuCd As Label
    Friend WithEvents lblShisetsuJusho As Label
    Friend WithEvents lblShisetsuNm As Label
    Friend WithEvents txtShisetsuJusho As TextBox
    Friend WithEvents btnShisetsuKensaku As Button
    Friend WithEvents grpGroupBox1 As GroupBox
    Friend WithEvents lblShisetsuKb As Label
    Friend WithEvents btnSakujo As Button
    Friend WithEvents dgvShisetsu_Master As DataGridView
    Friend WithEvents btnSansho As Button
    Friend WithEvents btnSyusei As Button
    Friend WithEvents btnShinki As Button
    Friend WithEvents cmbSHISETSU_SBT As ComboBox
    Friend WithEvents chkTekiyou As CheckBox
    Friend WithEvents btnRireki As Button
    Friend WithEvents lblShisetsuKb_arg As Label
    Friend WithEvents btnKakoRireki As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents btnFold As Button
    Friend WithEvents SISETSUKANRI_MASTER_PK As DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuNm As DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouYMD_Kaishi As DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouYMD_Syuryo As DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuCd As DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuKb As DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuJusho As DataGridViewTextBoxColumn
    Friend WithEvents dgcChikiKb As DataGridViewTextBoxColumn
    Friend WithEvents dgcKoushiKb As DataGridViewTextBoxColumn
    Friend WithEvents dgcItijihoiku As DataGridViewTextBoxColumn
    Friend WithEvents dgcItijikosodateShiencenter As DataGridViewTextBoxColumn
    Friend WithEvents dgcByougojiHoiku As DataGridViewTextBoxColumn
    Friend WithEvents dgcItijiAzukari As DataGridViewTextBoxColumn
    Friend WithEvents dgcYuukyuSankyuByoukyuSeido As DataGridViewTextBoxColumn
    Friend WithEvents dgcSanakeHoikuYuusensyokuinsu As DataGridViewTextBoxColumn
    Friend WithEvents btnNendoKoushin As Button
End Class
