<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Print_Seikyu_Shisetsu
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvShisetsu = New System.Windows.Forms.DataGridView()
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
        Me.btnExec = New System.Windows.Forms.Button()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.btnKikanKensaku = New System.Windows.Forms.Button()
        Me.dtpTaishouYM = New System.Windows.Forms.DateTimePicker()
        Me.btnSearch_Kikan = New System.Windows.Forms.Button()
        Me.lblTaishouYM = New System.Windows.Forms.Label()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.btnZenSentaku = New System.Windows.Forms.Button()
        Me.lblWarn = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dgcSentaku_Shisetsu = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcSeikyuPrintDate_Shisetsu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHan_Shisetsu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeikyuKinGaku_Shisetsu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.対象年月 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvShisetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvShisetsu
        '
        Me.dgvShisetsu.AllowUserToAddRows = False
        Me.dgvShisetsu.AllowUserToDeleteRows = False
        Me.dgvShisetsu.AllowUserToResizeColumns = False
        Me.dgvShisetsu.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvShisetsu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvShisetsu.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvShisetsu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvShisetsu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShisetsu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSentaku_Shisetsu, Me.dgcSeikyuPrintDate_Shisetsu, Me.dgcHan_Shisetsu, Me.dgcSeikyuKinGaku_Shisetsu, Me.対象年月})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShisetsu.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvShisetsu.Location = New System.Drawing.Point(0, 0)
        Me.dgvShisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvShisetsu.MultiSelect = False
        Me.dgvShisetsu.Name = "dgvShisetsu"
        Me.dgvShisetsu.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvShisetsu.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvShisetsu.RowTemplate.Height = 21
        Me.dgvShisetsu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShisetsu.Size = New System.Drawing.Size(648, 272)
        Me.dgvShisetsu.StandardTab = True
        Me.dgvShisetsu.TabIndex = 8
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
        Me.txtShisetsuKb.Size = New System.Drawing.Size(280, 29)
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
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 29)
        Me.txtShisetsuCd.TabIndex = 1
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Enabled = False
        Me.txtShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtShisetsuNm.Location = New System.Drawing.Point(144, 40)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(480, 29)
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
        Me.btnBack.Location = New System.Drawing.Point(552, 606)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(440, 606)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 5
        Me.btnExec.Text = "印　刷"
        Me.btnExec.UseVisualStyleBackColor = False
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
        Me.grpGroupBox2.Text = "期間検索条件"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnKikanKensaku)
        Me.pnlPanel2.Controls.Add(Me.dtpTaishouYM)
        Me.pnlPanel2.Controls.Add(Me.btnSearch_Kikan)
        Me.pnlPanel2.Controls.Add(Me.lblTaishouYM)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(632, 48)
        Me.pnlPanel2.TabIndex = 0
        '
        'btnKikanKensaku
        '
        Me.btnKikanKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKikanKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKikanKensaku.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKikanKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKikanKensaku.Location = New System.Drawing.Point(528, 8)
        Me.btnKikanKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKikanKensaku.Name = "btnKikanKensaku"
        Me.btnKikanKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnKikanKensaku.TabIndex = 6
        Me.btnKikanKensaku.Text = "検　索"
        Me.btnKikanKensaku.UseVisualStyleBackColor = False
        '
        'dtpTaishouYM
        '
        Me.dtpTaishouYM.CustomFormat = "yyyy年M月"
        Me.dtpTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishouYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishouYM.Location = New System.Drawing.Point(144, 10)
        Me.dtpTaishouYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishouYM.Name = "dtpTaishouYM"
        Me.dtpTaishouYM.Size = New System.Drawing.Size(128, 29)
        Me.dtpTaishouYM.TabIndex = 5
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
        Me.lblTaishouYM.Size = New System.Drawing.Size(77, 29)
        Me.lblTaishouYM.TabIndex = 0
        Me.lblTaishouYM.Text = "対象年月"
        Me.lblTaishouYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPanel3
        '
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.dgvShisetsu)
        Me.pnlPanel3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlPanel3.Location = New System.Drawing.Point(8, 320)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(648, 272)
        Me.pnlPanel3.TabIndex = 3
        '
        'btnZenSentaku
        '
        Me.btnZenSentaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZenSentaku.Enabled = False
        Me.btnZenSentaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZenSentaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnZenSentaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnZenSentaku.Location = New System.Drawing.Point(8, 280)
        Me.btnZenSentaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZenSentaku.Name = "btnZenSentaku"
        Me.btnZenSentaku.Size = New System.Drawing.Size(96, 31)
        Me.btnZenSentaku.TabIndex = 2
        Me.btnZenSentaku.Text = "全選択"
        Me.btnZenSentaku.UseVisualStyleBackColor = False
        '
        'lblWarn
        '
        Me.lblWarn.BackColor = System.Drawing.Color.White
        Me.lblWarn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblWarn.ForeColor = System.Drawing.Color.Red
        Me.lblWarn.Location = New System.Drawing.Point(112, 272)
        Me.lblWarn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWarn.Name = "lblWarn"
        Me.lblWarn.Size = New System.Drawing.Size(536, 48)
        Me.lblWarn.TabIndex = 7
        Me.lblWarn.Text = "警告メッセージ"
        Me.lblWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWarn.Visible = False
        '
        'dgcSentaku_Shisetsu
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.NullValue = False
        Me.dgcSentaku_Shisetsu.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcSentaku_Shisetsu.FalseValue = ""
        Me.dgcSentaku_Shisetsu.HeaderText = "選択"
        Me.dgcSentaku_Shisetsu.Name = "dgcSentaku_Shisetsu"
        Me.dgcSentaku_Shisetsu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSentaku_Shisetsu.Width = 80
        '
        'dgcSeikyuPrintDate_Shisetsu
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgcSeikyuPrintDate_Shisetsu.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcSeikyuPrintDate_Shisetsu.HeaderText = "請求明細書印刷日"
        Me.dgcSeikyuPrintDate_Shisetsu.Name = "dgcSeikyuPrintDate_Shisetsu"
        Me.dgcSeikyuPrintDate_Shisetsu.ReadOnly = True
        Me.dgcSeikyuPrintDate_Shisetsu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuPrintDate_Shisetsu.Width = 338
        '
        'dgcHan_Shisetsu
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcHan_Shisetsu.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcHan_Shisetsu.HeaderText = "版"
        Me.dgcHan_Shisetsu.Name = "dgcHan_Shisetsu"
        Me.dgcHan_Shisetsu.ReadOnly = True
        Me.dgcHan_Shisetsu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcHan_Shisetsu.Width = 60
        '
        'dgcSeikyuKinGaku_Shisetsu
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgcSeikyuKinGaku_Shisetsu.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcSeikyuKinGaku_Shisetsu.HeaderText = "請求金額"
        Me.dgcSeikyuKinGaku_Shisetsu.Name = "dgcSeikyuKinGaku_Shisetsu"
        Me.dgcSeikyuKinGaku_Shisetsu.ReadOnly = True
        Me.dgcSeikyuKinGaku_Shisetsu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSeikyuKinGaku_Shisetsu.Width = 150
        '
        '対象年月
        '
        Me.対象年月.HeaderText = "対象年月"
        Me.対象年月.Name = "対象年月"
        Me.対象年月.Visible = False
        '
        'Frm_Print_Seikyu_Shisetsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 642)
        Me.Controls.Add(Me.lblWarn)
        Me.Controls.Add(Me.btnZenSentaku)
        Me.Controls.Add(Me.grpGroupBox2)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Controls.Add(Me.pnlPanel3)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Print_Seikyu_Shisetsu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求明細書(施設)条件設定"
        Me.Controls.SetChildIndex(Me.pnlPanel3, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox2, 0)
        Me.Controls.SetChildIndex(Me.btnZenSentaku, 0)
        Me.Controls.SetChildIndex(Me.lblWarn, 0)
        CType(Me.dgvShisetsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvShisetsu As System.Windows.Forms.DataGridView
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblShisetsuNm As System.Windows.Forms.Label
    Friend WithEvents txtShisetsuNm As System.Windows.Forms.TextBox
    Friend WithEvents btnShisetsuKensaku As System.Windows.Forms.Button
    Friend WithEvents txtShisetsuCd As System.Windows.Forms.TextBox
    Friend WithEvents lblShisetsuCd As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents txtShisetsuKb As System.Windows.Forms.TextBox
    Friend WithEvents lblShisetsuKb As System.Windows.Forms.Label
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents grpGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpTaishouYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch_Kikan As System.Windows.Forms.Button
    Friend WithEvents lblTaishouYM As System.Windows.Forms.Label
    Friend WithEvents btnKikanKensaku As System.Windows.Forms.Button
    Friend WithEvents pnlPanel3 As System.Windows.Forms.Panel
    Friend WithEvents btnZenSentaku As System.Windows.Forms.Button
    Friend WithEvents lblWarn As System.Windows.Forms.Label
    Friend WithEvents dgcSentaku_Shisetsu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcSeikyuPrintDate_Shisetsu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHan_Shisetsu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuKinGaku_Shisetsu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 対象年月 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
