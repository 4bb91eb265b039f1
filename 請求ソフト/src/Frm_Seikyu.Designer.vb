<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Seikyu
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFold = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtShisetsuKb = New System.Windows.Forms.TextBox()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.btnShisetsuKensaku = New System.Windows.Forms.Button()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvSeikyu = New System.Windows.Forms.DataGridView()
        Me.dgcKakutei_Seikyu_Hikaku = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcKakutei_Seikyu = New CheckBoxColumn()
        Me.dgcTaishouYM_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuSbtCd_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuSbtNm_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuYMD_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHan_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuKyuhu_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuShijosei_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuKinGaku_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShiharaiKyuhu_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShiharaiShijosei_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShiharaiKinGaku_Seikyu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnKakutei = New System.Windows.Forms.Button()
        Me.btnSyousai = New System.Windows.Forms.Button()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.btnInyou = New System.Windows.Forms.Button()
        Me.btnShinki = New System.Windows.Forms.Button()
        Me.lblTaishouYM2 = New System.Windows.Forms.Label()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.dtpSyuryoYM = New System.Windows.Forms.DateTimePicker()
        Me.dtpKaishiYM = New System.Windows.Forms.DateTimePicker()
        Me.lblTaishouYM = New System.Windows.Forms.Label()
        Me.btnSearch_Kikan = New System.Windows.Forms.Button()
        Me.lblKaishiYM = New System.Windows.Forms.Label()
        Me.lblSyuryoYM = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox3.SuspendLayout()
        CType(Me.dgvSeikyu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPanel3.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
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
        Me.grpGroupBox1.Location = New System.Drawing.Point(2, 4)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(994, 109)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "施設・事業所検索条件"
        '
        'btnFold
        '
        Me.btnFold.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFold.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFold.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnFold.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFold.Location = New System.Drawing.Point(174, 1)
        Me.btnFold.Name = "btnFold"
        Me.btnFold.Size = New System.Drawing.Size(22, 29)
        Me.btnFold.TabIndex = 122
        Me.btnFold.Text = "＜"
        Me.btnFold.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.CausesValidation = False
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
        Me.btnShisetsuKensaku.CausesValidation = False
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
        'grpGroupBox3
        '
        Me.grpGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox3.Controls.Add(Me.dgvSeikyu)
        Me.grpGroupBox3.Controls.Add(Me.pnlPanel3)
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox3.Location = New System.Drawing.Point(2, 93)
        Me.grpGroupBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGroupBox3.Size = New System.Drawing.Size(994, 383)
        Me.grpGroupBox3.TabIndex = 6
        Me.grpGroupBox3.TabStop = False
        Me.grpGroupBox3.Text = "検索結果一覧"
        '
        'dgvSeikyu
        '
        Me.dgvSeikyu.AllowUserToAddRows = False
        Me.dgvSeikyu.AllowUserToDeleteRows = False
        Me.dgvSeikyu.AllowUserToResizeColumns = False
        Me.dgvSeikyu.AllowUserToResizeRows = False
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.White
        Me.dgvSeikyu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle36
        Me.dgvSeikyu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSeikyu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSeikyu.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSeikyu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvSeikyu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSeikyu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcKakutei_Seikyu_Hikaku, Me.dgcKakutei_Seikyu, Me.dgcTaishouYM_Seikyu, Me.dgcSeikyuSbtCd_Seikyu, Me.dgcSeikyuSbtNm_Seikyu, Me.dgcSeikyuYMD_Seikyu, Me.dgcHan_Seikyu, Me.dgcSeikyuKyuhu_Seikyu, Me.dgcSeikyuShijosei_Seikyu, Me.dgcSeikyuKinGaku_Seikyu, Me.dgcShiharaiKyuhu_Seikyu, Me.dgcShiharaiShijosei_Seikyu, Me.dgcShiharaiKinGaku_Seikyu})
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle40.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSeikyu.DefaultCellStyle = DataGridViewCellStyle40
        Me.dgvSeikyu.Location = New System.Drawing.Point(7, 28)
        Me.dgvSeikyu.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSeikyu.MultiSelect = False
        Me.dgvSeikyu.Name = "dgvSeikyu"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSeikyu.RowHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvSeikyu.RowHeadersVisible = False
        Me.dgvSeikyu.RowTemplate.Height = 21
        Me.dgvSeikyu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSeikyu.Size = New System.Drawing.Size(979, 302)
        Me.dgvSeikyu.StandardTab = True
        Me.dgvSeikyu.TabIndex = 7
        '
        'dgcKakutei_Seikyu_Hikaku
        '
        Me.dgcKakutei_Seikyu_Hikaku.FalseValue = "0"
        Me.dgcKakutei_Seikyu_Hikaku.HeaderText = "確定(比較用)"
        Me.dgcKakutei_Seikyu_Hikaku.Name = "dgcKakutei_Seikyu_Hikaku"
        Me.dgcKakutei_Seikyu_Hikaku.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcKakutei_Seikyu_Hikaku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcKakutei_Seikyu_Hikaku.TrueValue = "1"
        Me.dgcKakutei_Seikyu_Hikaku.Visible = False
        Me.dgcKakutei_Seikyu_Hikaku.Width = 105
        '
        'dgcKakutei_Seikyu
        '
        Me.dgcKakutei_Seikyu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcKakutei_Seikyu.FalseValue = "0"
        Me.dgcKakutei_Seikyu.HeaderText = "確定"
        Me.dgcKakutei_Seikyu.Name = "dgcKakutei_Seikyu"
        Me.dgcKakutei_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcKakutei_Seikyu.TrueValue = "1"
        Me.dgcKakutei_Seikyu.Width = 70
        '
        'dgcTaishouYM_Seikyu
        '
        DataGridViewCellStyle42.NullValue = Nothing
        Me.dgcTaishouYM_Seikyu.DefaultCellStyle = DataGridViewCellStyle42
        Me.dgcTaishouYM_Seikyu.HeaderText = "対象年月"
        Me.dgcTaishouYM_Seikyu.Name = "dgcTaishouYM_Seikyu"
        Me.dgcTaishouYM_Seikyu.ReadOnly = True
        Me.dgcTaishouYM_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcTaishouYM_Seikyu.Width = 95
        '
        'dgcSeikyuSbtCd_Seikyu
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSeikyuSbtCd_Seikyu.DefaultCellStyle = DataGridViewCellStyle43
        Me.dgcSeikyuSbtCd_Seikyu.HeaderText = "種別(コード)"
        Me.dgcSeikyuSbtCd_Seikyu.Name = "dgcSeikyuSbtCd_Seikyu"
        Me.dgcSeikyuSbtCd_Seikyu.ReadOnly = True
        Me.dgcSeikyuSbtCd_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuSbtCd_Seikyu.Visible = False
        Me.dgcSeikyuSbtCd_Seikyu.Width = 124
        '
        'dgcSeikyuSbtNm_Seikyu
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSeikyuSbtNm_Seikyu.DefaultCellStyle = DataGridViewCellStyle44
        Me.dgcSeikyuSbtNm_Seikyu.HeaderText = "種別"
        Me.dgcSeikyuSbtNm_Seikyu.Name = "dgcSeikyuSbtNm_Seikyu"
        Me.dgcSeikyuSbtNm_Seikyu.ReadOnly = True
        Me.dgcSeikyuSbtNm_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuSbtNm_Seikyu.Width = 65
        '
        'dgcSeikyuYMD_Seikyu
        '
        DataGridViewCellStyle45.Format = "D"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.dgcSeikyuYMD_Seikyu.DefaultCellStyle = DataGridViewCellStyle45
        Me.dgcSeikyuYMD_Seikyu.HeaderText = "請求年月日"
        Me.dgcSeikyuYMD_Seikyu.Name = "dgcSeikyuYMD_Seikyu"
        Me.dgcSeikyuYMD_Seikyu.ReadOnly = True
        Me.dgcSeikyuYMD_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuYMD_Seikyu.Width = 110
        '
        'dgcHan_Seikyu
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcHan_Seikyu.DefaultCellStyle = DataGridViewCellStyle46
        Me.dgcHan_Seikyu.HeaderText = "版"
        Me.dgcHan_Seikyu.Name = "dgcHan_Seikyu"
        Me.dgcHan_Seikyu.ReadOnly = True
        Me.dgcHan_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcHan_Seikyu.Width = 50
        '
        'dgcSeikyuKyuhu_Seikyu
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSeikyuKyuhu_Seikyu.DefaultCellStyle = DataGridViewCellStyle47
        Me.dgcSeikyuKyuhu_Seikyu.HeaderText = "請求額(給付費)"
        Me.dgcSeikyuKyuhu_Seikyu.Name = "dgcSeikyuKyuhu_Seikyu"
        Me.dgcSeikyuKyuhu_Seikyu.ReadOnly = True
        Me.dgcSeikyuKyuhu_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuKyuhu_Seikyu.Width = 139
        '
        'dgcSeikyuShijosei_Seikyu
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSeikyuShijosei_Seikyu.DefaultCellStyle = DataGridViewCellStyle39
        Me.dgcSeikyuShijosei_Seikyu.HeaderText = "請求額(市助成)"
        Me.dgcSeikyuShijosei_Seikyu.Name = "dgcSeikyuShijosei_Seikyu"
        Me.dgcSeikyuShijosei_Seikyu.ReadOnly = True
        Me.dgcSeikyuShijosei_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuShijosei_Seikyu.Width = 139
        '
        'dgcSeikyuKinGaku_Seikyu
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSeikyuKinGaku_Seikyu.DefaultCellStyle = DataGridViewCellStyle48
        Me.dgcSeikyuKinGaku_Seikyu.HeaderText = "請求額合計"
        Me.dgcSeikyuKinGaku_Seikyu.Name = "dgcSeikyuKinGaku_Seikyu"
        Me.dgcSeikyuKinGaku_Seikyu.ReadOnly = True
        Me.dgcSeikyuKinGaku_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuKinGaku_Seikyu.Width = 110
        '
        'dgcShiharaiKyuhu_Seikyu
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcShiharaiKyuhu_Seikyu.DefaultCellStyle = DataGridViewCellStyle49
        Me.dgcShiharaiKyuhu_Seikyu.HeaderText = "支給実績(給付費)"
        Me.dgcShiharaiKyuhu_Seikyu.Name = "dgcShiharaiKyuhu_Seikyu"
        Me.dgcShiharaiKyuhu_Seikyu.ReadOnly = True
        Me.dgcShiharaiKyuhu_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShiharaiKyuhu_Seikyu.Width = 154
        '
        'dgcShiharaiShijosei_Seikyu
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcShiharaiShijosei_Seikyu.DefaultCellStyle = DataGridViewCellStyle38
        Me.dgcShiharaiShijosei_Seikyu.HeaderText = "支給実績(市助成)"
        Me.dgcShiharaiShijosei_Seikyu.Name = "dgcShiharaiShijosei_Seikyu"
        Me.dgcShiharaiShijosei_Seikyu.ReadOnly = True
        Me.dgcShiharaiShijosei_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShiharaiShijosei_Seikyu.Width = 154
        '
        'dgcShiharaiKinGaku_Seikyu
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcShiharaiKinGaku_Seikyu.DefaultCellStyle = DataGridViewCellStyle50
        Me.dgcShiharaiKinGaku_Seikyu.HeaderText = "支給実績合計"
        Me.dgcShiharaiKinGaku_Seikyu.Name = "dgcShiharaiKinGaku_Seikyu"
        Me.dgcShiharaiKinGaku_Seikyu.ReadOnly = True
        Me.dgcShiharaiKinGaku_Seikyu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcShiharaiKinGaku_Seikyu.Width = 125
        '
        'pnlPanel3
        '
        Me.pnlPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.CausesValidation = False
        Me.pnlPanel3.Controls.Add(Me.Button2)
        Me.pnlPanel3.Controls.Add(Me.btnKakutei)
        Me.pnlPanel3.Controls.Add(Me.btnSyousai)
        Me.pnlPanel3.Controls.Add(Me.btnSakujo)
        Me.pnlPanel3.Controls.Add(Me.btnInyou)
        Me.pnlPanel3.Controls.Add(Me.btnShinki)
        Me.pnlPanel3.Location = New System.Drawing.Point(4, 23)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(986, 350)
        Me.pnlPanel3.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.CausesValidation = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Location = New System.Drawing.Point(488, 315)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(164, 31)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "複数年月一括登録"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'btnKakutei
        '
        Me.btnKakutei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKakutei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKakutei.Enabled = False
        Me.btnKakutei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKakutei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnKakutei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKakutei.Location = New System.Drawing.Point(114, 315)
        Me.btnKakutei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKakutei.Name = "btnKakutei"
        Me.btnKakutei.Size = New System.Drawing.Size(96, 31)
        Me.btnKakutei.TabIndex = 9
        Me.btnKakutei.Text = "確　定"
        Me.btnKakutei.UseVisualStyleBackColor = False
        '
        'btnSyousai
        '
        Me.btnSyousai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSyousai.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSyousai.CausesValidation = False
        Me.btnSyousai.Enabled = False
        Me.btnSyousai.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSyousai.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSyousai.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSyousai.Location = New System.Drawing.Point(868, 315)
        Me.btnSyousai.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSyousai.Name = "btnSyousai"
        Me.btnSyousai.Size = New System.Drawing.Size(96, 31)
        Me.btnSyousai.TabIndex = 11
        Me.btnSyousai.Text = "詳　細"
        Me.btnSyousai.UseVisualStyleBackColor = False
        '
        'btnSakujo
        '
        Me.btnSakujo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujo.CausesValidation = False
        Me.btnSakujo.Enabled = False
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.Location = New System.Drawing.Point(10, 315)
        Me.btnSakujo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(57, 31)
        Me.btnSakujo.TabIndex = 8
        Me.btnSakujo.Text = "削除"
        Me.btnSakujo.UseVisualStyleBackColor = False
        '
        'btnInyou
        '
        Me.btnInyou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnInyou.CausesValidation = False
        Me.btnInyou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInyou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnInyou.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnInyou.Location = New System.Drawing.Point(764, 315)
        Me.btnInyou.Margin = New System.Windows.Forms.Padding(4)
        Me.btnInyou.Name = "btnInyou"
        Me.btnInyou.Size = New System.Drawing.Size(96, 31)
        Me.btnInyou.TabIndex = 10
        Me.btnInyou.Text = "一括登録"
        Me.btnInyou.UseVisualStyleBackColor = False
        '
        'btnShinki
        '
        Me.btnShinki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShinki.CausesValidation = False
        Me.btnShinki.Enabled = True
        Me.btnShinki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShinki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShinki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShinki.Location = New System.Drawing.Point(660, 315)
        Me.btnShinki.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShinki.Name = "btnShinki"
        Me.btnShinki.Size = New System.Drawing.Size(96, 31)
        Me.btnShinki.TabIndex = 9
        Me.btnShinki.Text = "個別登録"
        Me.btnShinki.UseVisualStyleBackColor = False
        '
        'lblTaishouYM2
        '
        Me.lblTaishouYM2.BackColor = System.Drawing.Color.White
        Me.lblTaishouYM2.Location = New System.Drawing.Point(984, 656)
        Me.lblTaishouYM2.Name = "lblTaishouYM2"
        Me.lblTaishouYM2.Size = New System.Drawing.Size(15, 15)
        Me.lblTaishouYM2.TabIndex = 120
        Me.lblTaishouYM2.Visible = False
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox2.CausesValidation = False
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(2, 1)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Size = New System.Drawing.Size(994, 88)
        Me.grpGroupBox2.TabIndex = 2
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "期間検索条件"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.CausesValidation = False
        Me.pnlPanel2.Controls.Add(Me.dtpSyuryoYM)
        Me.pnlPanel2.Controls.Add(Me.dtpKaishiYM)
        Me.pnlPanel2.Controls.Add(Me.lblTaishouYM)
        Me.pnlPanel2.Controls.Add(Me.btnSearch_Kikan)
        Me.pnlPanel2.Controls.Add(Me.lblKaishiYM)
        Me.pnlPanel2.Controls.Add(Me.lblSyuryoYM)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(978, 56)
        Me.pnlPanel2.TabIndex = 0
        '
        'dtpSyuryoYM
        '
        Me.dtpSyuryoYM.CausesValidation = False
        Me.dtpSyuryoYM.CustomFormat = "yyyy年M月"
        Me.dtpSyuryoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpSyuryoYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSyuryoYM.Location = New System.Drawing.Point(468, 14)
        Me.dtpSyuryoYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpSyuryoYM.Name = "dtpSyuryoYM"
        Me.dtpSyuryoYM.Size = New System.Drawing.Size(136, 29)
        Me.dtpSyuryoYM.TabIndex = 4
        Me.dtpSyuryoYM.Value = New Date(2021, 5, 12, 0, 0, 0, 0)
        '
        'dtpKaishiYM
        '
        Me.dtpKaishiYM.CausesValidation = False
        Me.dtpKaishiYM.CustomFormat = "yyyy年M月"
        Me.dtpKaishiYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpKaishiYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpKaishiYM.Location = New System.Drawing.Point(216, 14)
        Me.dtpKaishiYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpKaishiYM.Name = "dtpKaishiYM"
        Me.dtpKaishiYM.Size = New System.Drawing.Size(136, 29)
        Me.dtpKaishiYM.TabIndex = 3
        Me.dtpKaishiYM.Value = New Date(2011, 8, 18, 0, 0, 0, 0)
        '
        'lblTaishouYM
        '
        Me.lblTaishouYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTaishouYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM.Location = New System.Drawing.Point(24, 14)
        Me.lblTaishouYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM.Name = "lblTaishouYM"
        Me.lblTaishouYM.Size = New System.Drawing.Size(75, 29)
        Me.lblTaishouYM.TabIndex = 0
        Me.lblTaishouYM.Text = "対象年月"
        Me.lblTaishouYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearch_Kikan
        '
        Me.btnSearch_Kikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSearch_Kikan.CausesValidation = False
        Me.btnSearch_Kikan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch_Kikan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSearch_Kikan.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSearch_Kikan.Location = New System.Drawing.Point(864, 12)
        Me.btnSearch_Kikan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSearch_Kikan.Name = "btnSearch_Kikan"
        Me.btnSearch_Kikan.Size = New System.Drawing.Size(96, 31)
        Me.btnSearch_Kikan.TabIndex = 5
        Me.btnSearch_Kikan.Text = "検　索"
        Me.btnSearch_Kikan.UseVisualStyleBackColor = False
        '
        'lblKaishiYM
        '
        Me.lblKaishiYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKaishiYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKaishiYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKaishiYM.Location = New System.Drawing.Point(143, 14)
        Me.lblKaishiYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKaishiYM.Name = "lblKaishiYM"
        Me.lblKaishiYM.Size = New System.Drawing.Size(70, 29)
        Me.lblKaishiYM.TabIndex = 0
        Me.lblKaishiYM.Text = "開始期間"
        Me.lblKaishiYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyuryoYM
        '
        Me.lblSyuryoYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSyuryoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSyuryoYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSyuryoYM.Location = New System.Drawing.Point(364, 14)
        Me.lblSyuryoYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSyuryoYM.Name = "lblSyuryoYM"
        Me.lblSyuryoYM.Size = New System.Drawing.Size(101, 29)
        Me.lblSyuryoYM.TabIndex = 0
        Me.lblSyuryoYM.Text = "～　終了期間"
        Me.lblSyuryoYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Font = New System.Drawing.Font("メイリオ", 11.0!)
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpGroupBox3)
        Me.SplitContainer1.Panel2MinSize = 2
        Me.SplitContainer1.Size = New System.Drawing.Size(1003, 584)
        Me.SplitContainer1.SplitterDistance = 116
        Me.SplitContainer1.SplitterIncrement = 2
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 121
        '
        'Frm_Seikyu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.lblTaishouYM2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Seikyu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.Controls.SetChildIndex(Me.lblTaishouYM2, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox3.ResumeLayout(False)
        CType(Me.dgvSeikyu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPanel3.ResumeLayout(False)
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnInyou As System.Windows.Forms.Button
    Friend WithEvents btnShinki As System.Windows.Forms.Button
    Friend WithEvents btnShisetsuKensaku As System.Windows.Forms.Button
    Friend WithEvents btnSakujo As System.Windows.Forms.Button
    Friend WithEvents lblShisetsuNm As System.Windows.Forms.Label
    Friend WithEvents lblShisetsuCd As System.Windows.Forms.Label
    Friend WithEvents lblShisetsuKb As System.Windows.Forms.Label
    Friend WithEvents txtShisetsuKb As System.Windows.Forms.TextBox
    Friend WithEvents txtShisetsuCd As System.Windows.Forms.TextBox
    Friend WithEvents txtShisetsuNm As System.Windows.Forms.TextBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents grpGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvSeikyu As System.Windows.Forms.DataGridView
    Friend WithEvents btnSyousai As System.Windows.Forms.Button
    Friend WithEvents pnlPanel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpKaishiYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTaishouYM As System.Windows.Forms.Label
    Friend WithEvents btnSearch_Kikan As System.Windows.Forms.Button
    Friend WithEvents lblKaishiYM As System.Windows.Forms.Label
    Friend WithEvents lblSyuryoYM As System.Windows.Forms.Label
    Friend WithEvents dtpSyuryoYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTaishouYM2 As System.Windows.Forms.Label
    Friend WithEvents btnKakutei As System.Windows.Forms.Button
    Friend WithEvents dgcKakutei_Seikyu_Hikaku As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcKakutei_Seikyu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcTaishouYM_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuSbtCd_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuSbtNm_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuYMD_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHan_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuKyuhu_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuShijosei_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuKinGaku_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShiharaiKyuhu_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShiharaiShijosei_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShiharaiKinGaku_Seikyu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFold As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
