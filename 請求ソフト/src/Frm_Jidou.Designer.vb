<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Jidou
    Inherits Frm_Base_Main

#Region "Windows フォーム デザイナーで生成されたコード "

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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.btnShisetsuKensaku = New System.Windows.Forms.Button()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.btnJidouSansho = New System.Windows.Forms.Button()
        Me.dgvJidou = New System.Windows.Forms.DataGridView()
        Me.btnJidouSyusei = New System.Windows.Forms.Button()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.btnJidouKensaku = New System.Windows.Forms.Button()
        Me.dtpKaishiYM = New System.Windows.Forms.DateTimePicker()
        Me.lblTaishoYM = New System.Windows.Forms.Label()
        Me.lblKaishiYM = New System.Windows.Forms.Label()
        Me.lblSyuryoYM = New System.Windows.Forms.Label()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.cmbNenrei = New System.Windows.Forms.ComboBox()
        Me.lblJidouInf = New System.Windows.Forms.Label()
        Me.dtpSyuryoYM = New System.Windows.Forms.DateTimePicker()
        Me.lblJidouCd = New System.Windows.Forms.Label()
        Me.txtJidouCd = New System.Windows.Forms.TextBox()
        Me.lblJidouShiNm = New System.Windows.Forms.Label()
        Me.lblNenrei = New System.Windows.Forms.Label()
        Me.txtJidouMeiNm = New System.Windows.Forms.TextBox()
        Me.lblJidouMeiNm = New System.Windows.Forms.Label()
        Me.txtJidouShiNm = New System.Windows.Forms.TextBox()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.lblJidouCd_Kensaku = New System.Windows.Forms.Label()
        Me.dgcKakuteiFlg = New CheckBoxColumn()
        Me.dgcSeikyuSbtCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuSbtNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcJidouNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaishouYM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuYMD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHanNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcError_Hikaku = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcError = New CheckBoxColumn()
        Me.dgcKago_Hikaku = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcKago = New CheckBoxColumn()
        Me.dgcRirekiCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShimeDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMaxanNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        CType(Me.dgvJidou, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroupBox3.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(992, 112)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "施設・事業所検索条件"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.btnShisetsuKensaku)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(976, 80)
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
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.Enabled = False
        Me.txtShisetsuCd.Location = New System.Drawing.Point(160, 8)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 29)
        Me.txtShisetsuCd.TabIndex = 0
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
        Me.txtShisetsuNm.TabIndex = 0
        '
        'btnShisetsuKensaku
        '
        Me.btnShisetsuKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShisetsuKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuKensaku.Location = New System.Drawing.Point(864, 39)
        Me.btnShisetsuKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuKensaku.Name = "btnShisetsuKensaku"
        Me.btnShisetsuKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnShisetsuKensaku.TabIndex = 1
        Me.btnShisetsuKensaku.Text = "検　索"
        Me.btnShisetsuKensaku.UseVisualStyleBackColor = False
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(8, 176)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Size = New System.Drawing.Size(720, 456)
        Me.grpGroupBox2.TabIndex = 2
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "検索結果一覧"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnJidouSansho)
        Me.pnlPanel2.Controls.Add(Me.dgvJidou)
        Me.pnlPanel2.Controls.Add(Me.btnJidouSyusei)
        Me.pnlPanel2.Controls.Add(Me.btnSakujo)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(704, 424)
        Me.pnlPanel2.TabIndex = 0
        '
        'btnJidouSansho
        '
        Me.btnJidouSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnJidouSansho.CausesValidation = False
        Me.btnJidouSansho.Enabled = False
        Me.btnJidouSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouSansho.Location = New System.Drawing.Point(600, 384)
        Me.btnJidouSansho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnJidouSansho.Name = "btnJidouSansho"
        Me.btnJidouSansho.Size = New System.Drawing.Size(96, 31)
        Me.btnJidouSansho.TabIndex = 7
        Me.btnJidouSansho.Text = "児童参照"
        Me.btnJidouSansho.UseVisualStyleBackColor = False
        '
        'dgvJidou
        '
        Me.dgvJidou.AllowUserToAddRows = False
        Me.dgvJidou.AllowUserToDeleteRows = False
        Me.dgvJidou.AllowUserToResizeColumns = False
        Me.dgvJidou.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvJidou.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvJidou.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJidou.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvJidou.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJidou.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcKakuteiFlg, Me.dgcSeikyuSbtCd, Me.dgcSeikyuSbtNm, Me.dgcJidouCd, Me.dgcJidouNm, Me.dgcTaishouYM, Me.dgcSeikyuYMD, Me.dgcHanNo, Me.dgcError_Hikaku, Me.dgcError, Me.dgcKago_Hikaku, Me.dgcKago, Me.dgcRirekiCd, Me.dgcShimeDate, Me.dgcMaxanNo})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJidou.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvJidou.Location = New System.Drawing.Point(8, 8)
        Me.dgvJidou.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvJidou.MultiSelect = False
        Me.dgvJidou.Name = "dgvJidou"
        Me.dgvJidou.RowHeadersVisible = False
        Me.dgvJidou.RowTemplate.Height = 21
        Me.dgvJidou.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJidou.Size = New System.Drawing.Size(688, 368)
        Me.dgvJidou.StandardTab = True
        Me.dgvJidou.TabIndex = 3
        '
        'btnJidouSyusei
        '
        Me.btnJidouSyusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnJidouSyusei.CausesValidation = False
        Me.btnJidouSyusei.Enabled = False
        Me.btnJidouSyusei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouSyusei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouSyusei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouSyusei.Location = New System.Drawing.Point(496, 384)
        Me.btnJidouSyusei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnJidouSyusei.Name = "btnJidouSyusei"
        Me.btnJidouSyusei.Size = New System.Drawing.Size(96, 31)
        Me.btnJidouSyusei.TabIndex = 5
        Me.btnJidouSyusei.Text = "児童修正"
        Me.btnJidouSyusei.UseVisualStyleBackColor = False
        '
        'btnSakujo
        '
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujo.CausesValidation = False
        Me.btnSakujo.Enabled = False
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.Location = New System.Drawing.Point(8, 384)
        Me.btnSakujo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(96, 31)
        Me.btnSakujo.TabIndex = 4
        Me.btnSakujo.Text = "削　除"
        Me.btnSakujo.UseVisualStyleBackColor = False
        '
        'btnJidouKensaku
        '
        Me.btnJidouKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnJidouKensaku.CausesValidation = False
        Me.btnJidouKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouKensaku.Location = New System.Drawing.Point(144, 384)
        Me.btnJidouKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnJidouKensaku.Name = "btnJidouKensaku"
        Me.btnJidouKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnJidouKensaku.TabIndex = 13
        Me.btnJidouKensaku.Text = "検　索"
        Me.btnJidouKensaku.UseVisualStyleBackColor = False
        '
        'dtpKaishiYM
        '
        Me.dtpKaishiYM.CustomFormat = "yyyy年M月"
        Me.dtpKaishiYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpKaishiYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpKaishiYM.Location = New System.Drawing.Point(112, 56)
        Me.dtpKaishiYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpKaishiYM.Name = "dtpKaishiYM"
        Me.dtpKaishiYM.Size = New System.Drawing.Size(128, 29)
        Me.dtpKaishiYM.TabIndex = 7
        Me.dtpKaishiYM.Value = New Date(2013, 4, 1, 0, 0, 0, 0)
        '
        'lblTaishoYM
        '
        Me.lblTaishoYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishoYM.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTaishoYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishoYM.Location = New System.Drawing.Point(8, 16)
        Me.lblTaishoYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishoYM.Name = "lblTaishoYM"
        Me.lblTaishoYM.Size = New System.Drawing.Size(75, 29)
        Me.lblTaishoYM.TabIndex = 0
        Me.lblTaishoYM.Text = "対象年月"
        Me.lblTaishoYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKaishiYM
        '
        Me.lblKaishiYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaishiYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKaishiYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKaishiYM.Location = New System.Drawing.Point(8, 56)
        Me.lblKaishiYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKaishiYM.Name = "lblKaishiYM"
        Me.lblKaishiYM.Size = New System.Drawing.Size(77, 29)
        Me.lblKaishiYM.TabIndex = 0
        Me.lblKaishiYM.Text = "開始期間"
        Me.lblKaishiYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyuryoYM
        '
        Me.lblSyuryoYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSyuryoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSyuryoYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSyuryoYM.Location = New System.Drawing.Point(8, 88)
        Me.lblSyuryoYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSyuryoYM.Name = "lblSyuryoYM"
        Me.lblSyuryoYM.Size = New System.Drawing.Size(72, 29)
        Me.lblSyuryoYM.TabIndex = 0
        Me.lblSyuryoYM.Text = "終了期間"
        Me.lblSyuryoYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpGroupBox3
        '
        Me.grpGroupBox3.Controls.Add(Me.pnlPanel3)
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpGroupBox3.Location = New System.Drawing.Point(736, 176)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Size = New System.Drawing.Size(264, 456)
        Me.grpGroupBox3.TabIndex = 6
        Me.grpGroupBox3.TabStop = False
        Me.grpGroupBox3.Text = "児童検索条件"
        '
        'pnlPanel3
        '
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.cmbNenrei)
        Me.pnlPanel3.Controls.Add(Me.lblJidouInf)
        Me.pnlPanel3.Controls.Add(Me.lblTaishoYM)
        Me.pnlPanel3.Controls.Add(Me.dtpKaishiYM)
        Me.pnlPanel3.Controls.Add(Me.dtpSyuryoYM)
        Me.pnlPanel3.Controls.Add(Me.btnJidouKensaku)
        Me.pnlPanel3.Controls.Add(Me.lblKaishiYM)
        Me.pnlPanel3.Controls.Add(Me.lblJidouCd)
        Me.pnlPanel3.Controls.Add(Me.lblSyuryoYM)
        Me.pnlPanel3.Controls.Add(Me.txtJidouCd)
        Me.pnlPanel3.Controls.Add(Me.lblJidouShiNm)
        Me.pnlPanel3.Controls.Add(Me.lblNenrei)
        Me.pnlPanel3.Controls.Add(Me.txtJidouMeiNm)
        Me.pnlPanel3.Controls.Add(Me.lblJidouMeiNm)
        Me.pnlPanel3.Controls.Add(Me.txtJidouShiNm)
        Me.pnlPanel3.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(248, 424)
        Me.pnlPanel3.TabIndex = 11
        '
        'cmbNenrei
        '
        Me.cmbNenrei.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbNenrei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNenrei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.cmbNenrei.FormattingEnabled = True
        Me.cmbNenrei.IntegralHeight = False
        Me.cmbNenrei.Location = New System.Drawing.Point(112, 288)
        Me.cmbNenrei.Name = "cmbNenrei"
        Me.cmbNenrei.Size = New System.Drawing.Size(88, 30)
        Me.cmbNenrei.TabIndex = 12
        '
        'lblJidouInf
        '
        Me.lblJidouInf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouInf.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblJidouInf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouInf.Location = New System.Drawing.Point(8, 152)
        Me.lblJidouInf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouInf.Name = "lblJidouInf"
        Me.lblJidouInf.Size = New System.Drawing.Size(75, 29)
        Me.lblJidouInf.TabIndex = 0
        Me.lblJidouInf.Text = "児童情報"
        Me.lblJidouInf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpSyuryoYM
        '
        Me.dtpSyuryoYM.CustomFormat = "yyyy年M月"
        Me.dtpSyuryoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpSyuryoYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSyuryoYM.Location = New System.Drawing.Point(112, 88)
        Me.dtpSyuryoYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpSyuryoYM.Name = "dtpSyuryoYM"
        Me.dtpSyuryoYM.Size = New System.Drawing.Size(128, 29)
        Me.dtpSyuryoYM.TabIndex = 8
        Me.dtpSyuryoYM.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        '
        'lblJidouCd
        '
        Me.lblJidouCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouCd.Location = New System.Drawing.Point(8, 192)
        Me.lblJidouCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouCd.Name = "lblJidouCd"
        Me.lblJidouCd.Size = New System.Drawing.Size(88, 29)
        Me.lblJidouCd.TabIndex = 0
        Me.lblJidouCd.Text = "認定証番号"
        Me.lblJidouCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouCd
        '
        Me.txtJidouCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtJidouCd.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtJidouCd.Location = New System.Drawing.Point(112, 192)
        Me.txtJidouCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouCd.MaxLength = 13
        Me.txtJidouCd.Name = "txtJidouCd"
        Me.txtJidouCd.Size = New System.Drawing.Size(128, 29)
        Me.txtJidouCd.TabIndex = 9
        '
        'lblJidouShiNm
        '
        Me.lblJidouShiNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouShiNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouShiNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouShiNm.Location = New System.Drawing.Point(8, 224)
        Me.lblJidouShiNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouShiNm.Name = "lblJidouShiNm"
        Me.lblJidouShiNm.Size = New System.Drawing.Size(88, 29)
        Me.lblJidouShiNm.TabIndex = 0
        Me.lblJidouShiNm.Text = "児童氏(ｶﾅ)"
        Me.lblJidouShiNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNenrei
        '
        Me.lblNenrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNenrei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNenrei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNenrei.Location = New System.Drawing.Point(8, 288)
        Me.lblNenrei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNenrei.Name = "lblNenrei"
        Me.lblNenrei.Size = New System.Drawing.Size(88, 29)
        Me.lblNenrei.TabIndex = 0
        Me.lblNenrei.Text = "クラス年齢"
        Me.lblNenrei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouMeiNm
        '
        Me.txtJidouMeiNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtJidouMeiNm.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouMeiNm.Location = New System.Drawing.Point(112, 256)
        Me.txtJidouMeiNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouMeiNm.MaxLength = 19
        Me.txtJidouMeiNm.Name = "txtJidouMeiNm"
        Me.txtJidouMeiNm.Size = New System.Drawing.Size(128, 29)
        Me.txtJidouMeiNm.TabIndex = 11
        '
        'lblJidouMeiNm
        '
        Me.lblJidouMeiNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouMeiNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouMeiNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouMeiNm.Location = New System.Drawing.Point(8, 256)
        Me.lblJidouMeiNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouMeiNm.Name = "lblJidouMeiNm"
        Me.lblJidouMeiNm.Size = New System.Drawing.Size(88, 29)
        Me.lblJidouMeiNm.TabIndex = 0
        Me.lblJidouMeiNm.Text = "児童名(ｶﾅ)"
        Me.lblJidouMeiNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouShiNm
        '
        Me.txtJidouShiNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtJidouShiNm.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouShiNm.Location = New System.Drawing.Point(112, 224)
        Me.txtJidouShiNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouShiNm.MaxLength = 19
        Me.txtJidouShiNm.Name = "txtJidouShiNm"
        Me.txtJidouShiNm.Size = New System.Drawing.Size(128, 29)
        Me.txtJidouShiNm.TabIndex = 10
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(896, 649)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 106
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblJidouCd_Kensaku
        '
        Me.lblJidouCd_Kensaku.Location = New System.Drawing.Point(872, 656)
        Me.lblJidouCd_Kensaku.Name = "lblJidouCd_Kensaku"
        Me.lblJidouCd_Kensaku.Size = New System.Drawing.Size(15, 15)
        Me.lblJidouCd_Kensaku.TabIndex = 116
        Me.lblJidouCd_Kensaku.Visible = False
        '
        'dgcKakuteiFlg
        '
        Me.dgcKakuteiFlg.FalseValue = "0"
        Me.dgcKakuteiFlg.HeaderText = "確定"
        Me.dgcKakuteiFlg.Name = "dgcKakuteiFlg"
        Me.dgcKakuteiFlg.ReadOnly = True
        Me.dgcKakuteiFlg.TrueValue = "1"
        Me.dgcKakuteiFlg.Width = 60
        '
        'dgcSeikyuSbtCd
        '
        Me.dgcSeikyuSbtCd.DataPropertyName = "SEIKYU_SBT"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSeikyuSbtCd.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcSeikyuSbtCd.HeaderText = "種別(コード)"
        Me.dgcSeikyuSbtCd.Name = "dgcSeikyuSbtCd"
        Me.dgcSeikyuSbtCd.Visible = False
        Me.dgcSeikyuSbtCd.Width = 5
        '
        'dgcSeikyuSbtNm
        '
        Me.dgcSeikyuSbtNm.DataPropertyName = "SEIKYU_SBT"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSeikyuSbtNm.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcSeikyuSbtNm.HeaderText = "種別"
        Me.dgcSeikyuSbtNm.Name = "dgcSeikyuSbtNm"
        Me.dgcSeikyuSbtNm.Width = 70
        '
        'dgcJidouCd
        '
        Me.dgcJidouCd.DataPropertyName = "NINTEISHO_NO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgcJidouCd.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcJidouCd.HeaderText = "認定証番号"
        Me.dgcJidouCd.Name = "dgcJidouCd"
        Me.dgcJidouCd.ReadOnly = True
        Me.dgcJidouCd.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcJidouCd.Width = 135
        '
        'dgcJidouNm
        '
        Me.dgcJidouNm.DataPropertyName = "JIDOU_NAME"
        Me.dgcJidouNm.HeaderText = "児童氏名"
        Me.dgcJidouNm.Name = "dgcJidouNm"
        Me.dgcJidouNm.ReadOnly = True
        Me.dgcJidouNm.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcJidouNm.Width = 140
        '
        'dgcTaishouYM
        '
        Me.dgcTaishouYM.DataPropertyName = "SHIKYUTAISYO_DATE"
        DataGridViewCellStyle7.Format = "yyyy年M月"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgcTaishouYM.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcTaishouYM.HeaderText = "対象年月"
        Me.dgcTaishouYM.Name = "dgcTaishouYM"
        Me.dgcTaishouYM.ReadOnly = True
        Me.dgcTaishouYM.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcTaishouYM.Width = 95
        '
        'dgcSeikyuYMD
        '
        Me.dgcSeikyuYMD.DataPropertyName = "SEIKYU_DATE"
        DataGridViewCellStyle8.Format = "D"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgcSeikyuYMD.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcSeikyuYMD.HeaderText = "請求年月日"
        Me.dgcSeikyuYMD.Name = "dgcSeikyuYMD"
        Me.dgcSeikyuYMD.ReadOnly = True
        Me.dgcSeikyuYMD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuYMD.Width = 130
        '
        'dgcHanNo
        '
        Me.dgcHanNo.DataPropertyName = "HAN_NO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcHanNo.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcHanNo.HeaderText = "版"
        Me.dgcHanNo.Name = "dgcHanNo"
        Me.dgcHanNo.ReadOnly = True
        Me.dgcHanNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcHanNo.Width = 50
        '
        'dgcError_Hikaku
        '
        Me.dgcError_Hikaku.DataPropertyName = "ER_FLG_HIKAKU"
        Me.dgcError_Hikaku.FalseValue = "0"
        Me.dgcError_Hikaku.HeaderText = "再申請(比較用)"
        Me.dgcError_Hikaku.Name = "dgcError_Hikaku"
        Me.dgcError_Hikaku.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcError_Hikaku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcError_Hikaku.TrueValue = "1"
        Me.dgcError_Hikaku.Visible = False
        '
        'dgcError
        '
        Me.dgcError.DataPropertyName = "ER_FLG"
        Me.dgcError.FalseValue = "0"
        Me.dgcError.HeaderText = "再申請"
        Me.dgcError.Name = "dgcError"
        Me.dgcError.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcError.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcError.TrueValue = "1"
        Me.dgcError.Width = 70
        '
        'dgcKago_Hikaku
        '
        Me.dgcKago_Hikaku.DataPropertyName = "KAGO_FLG_HIKAKU"
        Me.dgcKago_Hikaku.FalseValue = "0"
        Me.dgcKago_Hikaku.HeaderText = "取消(比較用)"
        Me.dgcKago_Hikaku.Name = "dgcKago_Hikaku"
        Me.dgcKago_Hikaku.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcKago_Hikaku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcKago_Hikaku.TrueValue = "1"
        Me.dgcKago_Hikaku.Visible = False
        '
        'dgcKago
        '
        Me.dgcKago.DataPropertyName = "KAGO_FLG"
        Me.dgcKago.FalseValue = "0"
        Me.dgcKago.HeaderText = "取消"
        Me.dgcKago.Name = "dgcKago"
        Me.dgcKago.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcKago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcKago.TrueValue = "1"
        Me.dgcKago.Width = 60
        '
        'dgcRirekiCd
        '
        Me.dgcRirekiCd.DataPropertyName = "RIREKI_NO"
        Me.dgcRirekiCd.HeaderText = "履歴番号"
        Me.dgcRirekiCd.Name = "dgcRirekiCd"
        Me.dgcRirekiCd.Visible = False
        '
        'dgcShimeDate
        '
        Me.dgcShimeDate.DataPropertyName = "SHIME_DATE"
        Me.dgcShimeDate.HeaderText = "締日"
        Me.dgcShimeDate.Name = "dgcShimeDate"
        Me.dgcShimeDate.Visible = False
        '
        'dgcMaxanNo
        '
        Me.dgcMaxanNo.DataPropertyName = "MAX_HAN_NO"
        Me.dgcMaxanNo.HeaderText = "最大版数"
        Me.dgcMaxanNo.Name = "dgcMaxanNo"
        Me.dgcMaxanNo.Visible = False
        '
        'Frm_Jidou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.lblJidouCd_Kensaku)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.grpGroupBox3)
        Me.Controls.Add(Me.grpGroupBox2)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Jidou"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox2, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox3, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.lblJidouCd_Kensaku, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        CType(Me.dgvJidou, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroupBox3.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        Me.pnlPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnShisetsuKensaku As System.Windows.Forms.Button
    Friend WithEvents btnSakujo As System.Windows.Forms.Button
    Friend WithEvents lblShisetsuNm As Label
    Friend WithEvents lblShisetsuCd As Label
    Friend WithEvents lblShisetsuKb As Label
    Friend WithEvents txtShisetsuKb As TextBox
    Friend WithEvents txtShisetsuCd As TextBox
    Friend WithEvents txtShisetsuNm As TextBox
    Friend WithEvents pnlPanel1 As Panel
    Friend WithEvents pnlPanel2 As Panel
    Friend WithEvents dgvJidou As DataGridView
    Friend WithEvents btnJidouSyusei As Button
    Friend WithEvents dtpKaishiYM As DateTimePicker
    Friend WithEvents lblTaishoYM As Label
    Friend WithEvents lblKaishiYM As Label
    Friend WithEvents lblSyuryoYM As Label
    Friend WithEvents btnJidouKensaku As Button
    Friend WithEvents dtpSyuryoYM As DateTimePicker
    Friend WithEvents grpGroupBox3 As GroupBox
    Friend WithEvents pnlPanel3 As Panel
    Friend WithEvents lblJidouCd As Label
    Friend WithEvents txtJidouCd As TextBox
    Friend WithEvents lblJidouShiNm As Label
    Friend WithEvents lblNenrei As Label
    Friend WithEvents txtJidouMeiNm As TextBox
    Friend WithEvents lblJidouMeiNm As Label
    Friend WithEvents txtJidouShiNm As TextBox
    Friend WithEvents lblJidouInf As Label
    Friend WithEvents cmbNenrei As ComboBox
    Friend WithEvents btnExec As Button
    Friend WithEvents lblJidouCd_Kensaku As System.Windows.Forms.Label
    Friend WithEvents btnJidouSansho As System.Windows.Forms.Button
    Friend WithEvents dgcKakuteiFlg As DataGridViewCheckBoxColumn
    Friend WithEvents dgcSeikyuSbtCd As DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuSbtNm As DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouCd As DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouNm As DataGridViewTextBoxColumn
    Friend WithEvents dgcTaishouYM As DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuYMD As DataGridViewTextBoxColumn
    Friend WithEvents dgcHanNo As DataGridViewTextBoxColumn
    Friend WithEvents dgcError_Hikaku As DataGridViewCheckBoxColumn
    Friend WithEvents dgcError As DataGridViewCheckBoxColumn
    Friend WithEvents dgcKago_Hikaku As DataGridViewCheckBoxColumn
    Friend WithEvents dgcKago As DataGridViewCheckBoxColumn
    Friend WithEvents dgcRirekiCd As DataGridViewTextBoxColumn
    Friend WithEvents dgcShimeDate As DataGridViewTextBoxColumn
    Friend WithEvents dgcMaxanNo As DataGridViewTextBoxColumn
#End Region
End Class
