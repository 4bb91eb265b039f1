<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Print_KoyouJyoukyou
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
        Me.btnKikanKensaku = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpTaishouYMto = New System.Windows.Forms.DateTimePicker()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.lblOutputYMD = New System.Windows.Forms.Label()
        Me.dtpTaishouYMfrom = New System.Windows.Forms.DateTimePicker()
        Me.lblZaisekiYMD = New System.Windows.Forms.Label()
        Me.dtpOutputYMD = New System.Windows.Forms.DateTimePicker()
        Me.btnExcelOutput = New System.Windows.Forms.Button()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTaishouYM = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnHansuHyoji = New System.Windows.Forms.Button()
        Me.lblSeikyuDate = New System.Windows.Forms.Label()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.lblHansu = New System.Windows.Forms.Label()
        Me.cmbHansu = New System.Windows.Forms.ComboBox()
        Me.dtpTaishouYM = New System.Windows.Forms.DateTimePicker()
        Me.btnSearch_Kikan = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpKoyoujyoukyou = New System.Windows.Forms.GroupBox()
        Me.chkKoyoujyoukyou = New System.Windows.Forms.CheckBox()
        Me.grpJikangai = New System.Windows.Forms.GroupBox()
        Me.chkJikangai = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        Me.grpGroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpGroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpKoyoujyoukyou.SuspendLayout()
        Me.grpJikangai.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(673, 144)
        Me.grpGroupBox1.TabIndex = 1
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
        Me.pnlPanel1.Size = New System.Drawing.Size(658, 107)
        Me.pnlPanel1.TabIndex = 10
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
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(566, 767)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 21
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(11, 51)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox2.Size = New System.Drawing.Size(645, 209)
        Me.grpGroupBox2.TabIndex = 2
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "期間検索条件"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnKikanKensaku)
        Me.pnlPanel2.Controls.Add(Me.Label1)
        Me.pnlPanel2.Controls.Add(Me.dtpTaishouYMto)
        Me.pnlPanel2.Controls.Add(Me.CheckedListBox1)
        Me.pnlPanel2.Controls.Add(Me.lblOutputYMD)
        Me.pnlPanel2.Controls.Add(Me.dtpTaishouYMfrom)
        Me.pnlPanel2.Controls.Add(Me.lblZaisekiYMD)
        Me.pnlPanel2.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(632, 177)
        Me.pnlPanel2.TabIndex = 2
        '
        'btnKikanKensaku
        '
        Me.btnKikanKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKikanKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKikanKensaku.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKikanKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKikanKensaku.Location = New System.Drawing.Point(528, 10)
        Me.btnKikanKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKikanKensaku.Name = "btnKikanKensaku"
        Me.btnKikanKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnKikanKensaku.TabIndex = 7
        Me.btnKikanKensaku.Text = "検　索"
        Me.btnKikanKensaku.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(829, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "※チェックされている年月分の雇用状況報告書を、一つのファイルに作成します。"
        '
        'dtpTaishouYMto
        '
        Me.dtpTaishouYMto.CustomFormat = "yyyy年M月"
        Me.dtpTaishouYMto.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishouYMto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishouYMto.Location = New System.Drawing.Point(311, 10)
        Me.dtpTaishouYMto.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishouYMto.Name = "dtpTaishouYMto"
        Me.dtpTaishouYMto.Size = New System.Drawing.Size(128, 40)
        Me.dtpTaishouYMto.TabIndex = 6
        Me.dtpTaishouYMto.Value = New Date(2016, 3, 18, 0, 0, 0, 0)
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.Items.AddRange(New Object() {"2016年 4月", "2016年 5月", "2016年 6月", "2016年 7月", "2016年 8月", "2016年 9月", "2016年10月", "2016年11月", "2016年12月", "2017年 1月", "2017年 2月", "2017年 3月", "2017年 4月", "2017年 5月", "2017年 6月"})
        Me.CheckedListBox1.Location = New System.Drawing.Point(12, 46)
        Me.CheckedListBox1.MultiColumn = True
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.ScrollAlwaysVisible = True
        Me.CheckedListBox1.Size = New System.Drawing.Size(612, 78)
        Me.CheckedListBox1.TabIndex = 8
        '
        'lblOutputYMD
        '
        Me.lblOutputYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblOutputYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblOutputYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputYMD.Location = New System.Drawing.Point(280, 10)
        Me.lblOutputYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOutputYMD.Name = "lblOutputYMD"
        Me.lblOutputYMD.Size = New System.Drawing.Size(32, 29)
        Me.lblOutputYMD.TabIndex = 0
        Me.lblOutputYMD.Text = "～"
        Me.lblOutputYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpTaishouYMfrom
        '
        Me.dtpTaishouYMfrom.CustomFormat = "yyyy年M月"
        Me.dtpTaishouYMfrom.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishouYMfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishouYMfrom.Location = New System.Drawing.Point(144, 10)
        Me.dtpTaishouYMfrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishouYMfrom.Name = "dtpTaishouYMfrom"
        Me.dtpTaishouYMfrom.Size = New System.Drawing.Size(128, 40)
        Me.dtpTaishouYMfrom.TabIndex = 5
        Me.dtpTaishouYMfrom.Value = New Date(2014, 4, 1, 0, 0, 0, 0)
        '
        'lblZaisekiYMD
        '
        Me.lblZaisekiYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblZaisekiYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblZaisekiYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZaisekiYMD.Location = New System.Drawing.Point(8, 10)
        Me.lblZaisekiYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZaisekiYMD.Name = "lblZaisekiYMD"
        Me.lblZaisekiYMD.Size = New System.Drawing.Size(79, 29)
        Me.lblZaisekiYMD.TabIndex = 0
        Me.lblZaisekiYMD.Text = "対象年月"
        Me.lblZaisekiYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpOutputYMD
        '
        Me.dtpOutputYMD.CustomFormat = "yyyy年M月"
        Me.dtpOutputYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpOutputYMD.Location = New System.Drawing.Point(144, 10)
        Me.dtpOutputYMD.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpOutputYMD.Name = "dtpOutputYMD"
        Me.dtpOutputYMD.Size = New System.Drawing.Size(160, 40)
        Me.dtpOutputYMD.TabIndex = 9
        Me.dtpOutputYMD.Value = New Date(2014, 4, 1, 0, 0, 0, 0)
        '
        'btnExcelOutput
        '
        Me.btnExcelOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcelOutput.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExcelOutput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcelOutput.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExcelOutput.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcelOutput.Location = New System.Drawing.Point(451, 767)
        Me.btnExcelOutput.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcelOutput.Name = "btnExcelOutput"
        Me.btnExcelOutput.Size = New System.Drawing.Size(107, 31)
        Me.btnExcelOutput.TabIndex = 20
        Me.btnExcelOutput.Text = "Excel出力"
        Me.btnExcelOutput.UseVisualStyleBackColor = False
        '
        'lblFooter
        '
        Me.lblFooter.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFooter.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFooter.Location = New System.Drawing.Point(0, 759)
        Me.lblFooter.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(694, 43)
        Me.lblFooter.TabIndex = 10
        Me.lblFooter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpGroupBox3
        '
        Me.grpGroupBox3.Controls.Add(Me.Panel1)
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox3.Location = New System.Drawing.Point(11, 262)
        Me.grpGroupBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox3.Size = New System.Drawing.Size(646, 80)
        Me.grpGroupBox3.TabIndex = 3
        Me.grpGroupBox3.TabStop = False
        Me.grpGroupBox3.Text = "印刷条件"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblTaishouYM)
        Me.Panel1.Controls.Add(Me.dtpOutputYMD)
        Me.Panel1.Location = New System.Drawing.Point(8, 24)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 48)
        Me.Panel1.TabIndex = 3
        '
        'lblTaishouYM
        '
        Me.lblTaishouYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishouYM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishouYM.Location = New System.Drawing.Point(8, 10)
        Me.lblTaishouYM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishouYM.Name = "lblTaishouYM"
        Me.lblTaishouYM.Size = New System.Drawing.Size(136, 29)
        Me.lblTaishouYM.TabIndex = 0
        Me.lblTaishouYM.Text = "帳票出力年月日"
        Me.lblTaishouYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpGroupBox4
        '
        Me.grpGroupBox4.Controls.Add(Me.Panel2)
        Me.grpGroupBox4.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox4.Location = New System.Drawing.Point(13, 50)
        Me.grpGroupBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGroupBox4.Name = "grpGroupBox4"
        Me.grpGroupBox4.Padding = New System.Windows.Forms.Padding(1)
        Me.grpGroupBox4.Size = New System.Drawing.Size(648, 143)
        Me.grpGroupBox4.TabIndex = 2
        Me.grpGroupBox4.TabStop = False
        Me.grpGroupBox4.Text = "印刷条件"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnHansuHyoji)
        Me.Panel2.Controls.Add(Me.lblSeikyuDate)
        Me.Panel2.Controls.Add(Me.lblHan)
        Me.Panel2.Controls.Add(Me.lblHansu)
        Me.Panel2.Controls.Add(Me.cmbHansu)
        Me.Panel2.Controls.Add(Me.dtpTaishouYM)
        Me.Panel2.Controls.Add(Me.btnSearch_Kikan)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(8, 24)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel2.Size = New System.Drawing.Size(632, 111)
        Me.Panel2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(873, 33)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "※最新の版が初期表示されます。過去の利用実績を出力する場合は変更してください。"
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
        Me.btnHansuHyoji.TabIndex = 4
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
        Me.lblSeikyuDate.Text = "（請求年月日：2016年10月3日）"
        Me.lblSeikyuDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHan
        '
        Me.lblHan.AutoSize = True
        Me.lblHan.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHan.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHan.Location = New System.Drawing.Point(177, 55)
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
        Me.cmbHansu.Items.AddRange(New Object() {"0"})
        Me.cmbHansu.Location = New System.Drawing.Point(89, 51)
        Me.cmbHansu.Name = "cmbHansu"
        Me.cmbHansu.Size = New System.Drawing.Size(80, 29)
        Me.cmbHansu.TabIndex = 5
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
        Me.dtpTaishouYM.TabIndex = 3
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 29)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "対象年月"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpKoyoujyoukyou
        '
        Me.grpKoyoujyoukyou.Controls.Add(Me.chkKoyoujyoukyou)
        Me.grpKoyoujyoukyou.Controls.Add(Me.grpGroupBox3)
        Me.grpKoyoujyoukyou.Controls.Add(Me.grpGroupBox2)
        Me.grpKoyoujyoukyou.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpKoyoujyoukyou.Location = New System.Drawing.Point(4, 1)
        Me.grpKoyoujyoukyou.Margin = New System.Windows.Forms.Padding(0)
        Me.grpKoyoujyoukyou.Name = "grpKoyoujyoukyou"
        Me.grpKoyoujyoukyou.Padding = New System.Windows.Forms.Padding(1)
        Me.grpKoyoujyoukyou.Size = New System.Drawing.Size(664, 344)
        Me.grpKoyoujyoukyou.TabIndex = 11
        Me.grpKoyoujyoukyou.TabStop = False
        Me.grpKoyoujyoukyou.Text = "＜雇用状況報告書＞"
        '
        'chkKoyoujyoukyou
        '
        Me.chkKoyoujyoukyou.AutoSize = True
        Me.chkKoyoujyoukyou.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.chkKoyoujyoukyou.Location = New System.Drawing.Point(11, 24)
        Me.chkKoyoujyoukyou.Margin = New System.Windows.Forms.Padding(1)
        Me.chkKoyoujyoukyou.Name = "chkKoyoujyoukyou"
        Me.chkKoyoujyoukyou.Size = New System.Drawing.Size(759, 34)
        Me.chkKoyoujyoukyou.TabIndex = 1
        Me.chkKoyoujyoukyou.Text = "印刷対象外　※時間外保育実績表のみを作成する場合、チェックしてください。"
        Me.chkKoyoujyoukyou.UseVisualStyleBackColor = True
        '
        'grpJikangai
        '
        Me.grpJikangai.Controls.Add(Me.chkJikangai)
        Me.grpJikangai.Controls.Add(Me.grpGroupBox4)
        Me.grpJikangai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpJikangai.Location = New System.Drawing.Point(4, 355)
        Me.grpJikangai.Margin = New System.Windows.Forms.Padding(0)
        Me.grpJikangai.Name = "grpJikangai"
        Me.grpJikangai.Padding = New System.Windows.Forms.Padding(1)
        Me.grpJikangai.Size = New System.Drawing.Size(664, 205)
        Me.grpJikangai.TabIndex = 12
        Me.grpJikangai.TabStop = False
        Me.grpJikangai.Text = "＜時間外保育実績表＞"
        '
        'chkJikangai
        '
        Me.chkJikangai.AutoSize = True
        Me.chkJikangai.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.chkJikangai.Location = New System.Drawing.Point(11, 24)
        Me.chkJikangai.Margin = New System.Windows.Forms.Padding(1)
        Me.chkJikangai.Name = "chkJikangai"
        Me.chkJikangai.Size = New System.Drawing.Size(739, 34)
        Me.chkJikangai.TabIndex = 1
        Me.chkJikangai.Text = "印刷対象外　※雇用状況報告書のみを作成する場合、チェックしてください。"
        Me.chkJikangai.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.grpJikangai)
        Me.Panel3.Controls.Add(Me.grpKoyoujyoukyou)
        Me.Panel3.Location = New System.Drawing.Point(4, 192)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel3.Size = New System.Drawing.Size(690, 564)
        Me.Panel3.TabIndex = 10
        '
        'Frm_Print_KoyouJyoukyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 802)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExcelOutput)
        Me.Controls.Add(Me.lblFooter)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = True
        Me.MinimumSize = New System.Drawing.Size(710, 840)
        Me.Name = "Frm_Print_KoyouJyoukyou"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "雇用状況報告書Excel"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Controls.SetChildIndex(Me.lblFooter, 0)
        Me.Controls.SetChildIndex(Me.btnExcelOutput, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.pnlPanel2.PerformLayout()
        Me.grpGroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.grpGroupBox4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpKoyoujyoukyou.ResumeLayout(False)
        Me.grpKoyoujyoukyou.PerformLayout()
        Me.grpJikangai.ResumeLayout(False)
        Me.grpJikangai.PerformLayout()
        Me.Panel3.ResumeLayout(False)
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
    Friend WithEvents dtpTaishouYMfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblZaisekiYMD As System.Windows.Forms.Label
    Friend WithEvents btnExcelOutput As System.Windows.Forms.Button
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents dtpOutputYMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOutputYMD As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnKikanKensaku As System.Windows.Forms.Button
    Friend WithEvents dtpTaishouYMto As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTaishouYM As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpGroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnHansuHyoji As System.Windows.Forms.Button
    Friend WithEvents lblSeikyuDate As System.Windows.Forms.Label
    Friend WithEvents lblHan As System.Windows.Forms.Label
    Friend WithEvents lblHansu As System.Windows.Forms.Label
    Friend WithEvents cmbHansu As System.Windows.Forms.ComboBox
    Friend WithEvents dtpTaishouYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch_Kikan As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpKoyoujyoukyou As System.Windows.Forms.GroupBox
    Friend WithEvents grpJikangai As System.Windows.Forms.GroupBox
    Friend WithEvents chkJikangai As System.Windows.Forms.CheckBox
    Friend WithEvents chkKoyoujyoukyou As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
