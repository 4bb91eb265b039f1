Partial Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFukushokuhiMenjoKbn = New System.Windows.Forms.ComboBox()
        Me.lblFukushokuhiMenjoKbn = New System.Windows.Forms.Label()
        Me.pnlNyo = New System.Windows.Forms.Panel()
        Me.lblNyouKensa = New System.Windows.Forms.Label()
        Me.chkNyouKensa = New System.Windows.Forms.CheckBox()
        Me.pnlSaigai = New System.Windows.Forms.Panel()
        Me.lblJidouSaigai = New System.Windows.Forms.Label()
        Me.chkJidouSaigai = New System.Windows.Forms.CheckBox()
        Me.pnlGyochu = New System.Windows.Forms.Panel()
        Me.lblGyoutyuu = New System.Windows.Forms.Label()
        Me.chkGyoutyuu = New System.Windows.Forms.CheckBox()
        Me.cboGenmenKb = New System.Windows.Forms.ComboBox()
        Me.lblHissu9 = New System.Windows.Forms.Label()
        Me.lblGenmenKb = New System.Windows.Forms.Label()
        Me.cboEnchoRiyouKbn = New System.Windows.Forms.ComboBox()
        Me.lblEnchoRiyouKbn = New System.Windows.Forms.Label()
        Me.cboShogaijihoikuKbn = New System.Windows.Forms.ComboBox()
        Me.lblShogaijihoikuKbn = New System.Windows.Forms.Label()
        Me.cboShogaininteiKbn = New System.Windows.Forms.ComboBox()
        Me.lblShogaininteiKbn = New System.Windows.Forms.Label()
        Me.txtDisplayNenrei = New System.Windows.Forms.TextBox()
        Me.cboJuGyoin = New System.Windows.Forms.ComboBox()
        Me.cboTokureiGaito = New System.Windows.Forms.ComboBox()
        Me.lblTokureiGaito = New System.Windows.Forms.Label()
        Me.lblHissu13 = New System.Windows.Forms.Label()
        Me.cboHoikuHituyoRyo = New System.Windows.Forms.ComboBox()
        Me.cboShogaijiKbn = New System.Windows.Forms.ComboBox()
        Me.lblShogaijiKbn = New System.Windows.Forms.Label()
        Me.txtSiKijyunHoiku = New System.Windows.Forms.TextBox()
        Me.lblSiKijyunHoiku = New System.Windows.Forms.Label()
        Me.lblHissu10 = New System.Windows.Forms.Label()
        Me.txtZipCd2 = New System.Windows.Forms.TextBox()
        Me.txtZipCd1 = New System.Windows.Forms.TextBox()
        Me.lblPostalCd = New System.Windows.Forms.Label()
        Me.lblHissu12 = New System.Windows.Forms.Label()
        Me.lblJidouMasterPk = New System.Windows.Forms.Label()
        Me.txtHogoshaMei_Kana = New System.Windows.Forms.TextBox()
        Me.txtHogoshaShi_Kana = New System.Windows.Forms.TextBox()
        Me.lblHogoshaShimei_Kana = New System.Windows.Forms.Label()
        Me.lblHissu1 = New System.Windows.Forms.Label()
        Me.lblTekiyouYMD_Kaishi = New System.Windows.Forms.Label()
        Me.txtJusho2 = New System.Windows.Forms.TextBox()
        Me.lblIgai = New System.Windows.Forms.Label()
        Me.chkIgai = New System.Windows.Forms.CheckBox()
        Me.lblJuGyoin = New System.Windows.Forms.Label()
        Me.lblKara3 = New System.Windows.Forms.Label()
        Me.dtpHosokuYMD_Kaishi = New System.Windows.Forms.DateTimePicker()
        Me.dtpHosokuYMD_Syuryo = New System.Windows.Forms.DateTimePicker()
        Me.lblHosokuYMD = New System.Windows.Forms.Label()
        Me.lblHissu6 = New System.Windows.Forms.Label()
        Me.lblKara2 = New System.Windows.Forms.Label()
        Me.dtpNinteiYMD_Kaishi = New System.Windows.Forms.DateTimePicker()
        Me.dtpNinteiYMD_Syuryo = New System.Windows.Forms.DateTimePicker()
        Me.lblNinteiYMD = New System.Windows.Forms.Label()
        Me.lblNinteiInf = New System.Windows.Forms.Label()
        Me.txtJusho1 = New System.Windows.Forms.TextBox()
        Me.lblJusho = New System.Windows.Forms.Label()
        Me.txtHogoshaMei = New System.Windows.Forms.TextBox()
        Me.txtJidouMei = New System.Windows.Forms.TextBox()
        Me.lblKihonInf = New System.Windows.Forms.Label()
        Me.lblHissu8 = New System.Windows.Forms.Label()
        Me.lblHissu7 = New System.Windows.Forms.Label()
        Me.lblHissu4 = New System.Windows.Forms.Label()
        Me.lblHissu3 = New System.Windows.Forms.Label()
        Me.lblHissu2 = New System.Windows.Forms.Label()
        Me.lblHissu5 = New System.Windows.Forms.Label()
        Me.lblKara1 = New System.Windows.Forms.Label()
        Me.dtpTekiyouYMD_Kaishi = New System.Windows.Forms.DateTimePicker()
        Me.dtpTekiyouYMD_Syuryo = New System.Windows.Forms.DateTimePicker()
        Me.lblTekiyouYMD_Syuryo = New System.Windows.Forms.Label()
        Me.lblNenrei = New System.Windows.Forms.Label()
        Me.cmbKyoudaiKb = New System.Windows.Forms.ComboBox()
        Me.lblKyoudaiKb = New System.Windows.Forms.Label()
        Me.cmbHutanKb = New System.Windows.Forms.ComboBox()
        Me.cmbNinteiKb = New System.Windows.Forms.ComboBox()
        Me.cmbHosokuKyuhu = New System.Windows.Forms.ComboBox()
        Me.lblHosokuKyuhu = New System.Windows.Forms.Label()
        Me.txtHutanGaku = New System.Windows.Forms.TextBox()
        Me.lblHutanGaku = New System.Windows.Forms.Label()
        Me.lblHutanKb = New System.Windows.Forms.Label()
        Me.lblNinteiKb = New System.Windows.Forms.Label()
        Me.dtpJidouSeinenYMD = New System.Windows.Forms.DateTimePicker()
        Me.lblJidouSeinenYMD = New System.Windows.Forms.Label()
        Me.txtHogoshaShi = New System.Windows.Forms.TextBox()
        Me.lblHogoshaShimei = New System.Windows.Forms.Label()
        Me.txtJidouMei_Kana = New System.Windows.Forms.TextBox()
        Me.txtJidouShi = New System.Windows.Forms.TextBox()
        Me.lblJidouShimei = New System.Windows.Forms.Label()
        Me.dtpTaishoYMD = New System.Windows.Forms.DateTimePicker()
        Me.lblTaishoYMD = New System.Windows.Forms.Label()
        Me.dtpNyushoYMD = New System.Windows.Forms.DateTimePicker()
        Me.lblNyushoYMD = New System.Windows.Forms.Label()
        Me.txtJidouShi_Kana = New System.Windows.Forms.TextBox()
        Me.txtJidouCd = New System.Windows.Forms.TextBox()
        Me.lblJidouCd = New System.Windows.Forms.Label()
        Me.lblJidouShimei_Kana = New System.Windows.Forms.Label()
        Me.txtScroll = New System.Windows.Forms.TextBox()
        Me.lblHyphen = New System.Windows.Forms.Label()
        Me.lblHoikuHituyoRyo = New System.Windows.Forms.Label()
        Me.lblen = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSonotaInf = New System.Windows.Forms.Label()
        Me.lblSpace = New System.Windows.Forms.Label()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBackSansho = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPanel1.SuspendLayout()
        Me.pnlNyo.SuspendLayout()
        Me.pnlSaigai.SuspendLayout()
        Me.pnlGyochu.SuspendLayout()
        Me.grpGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPanel1
        '
        Me.pnlPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlPanel1.AutoScroll = True
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.Label2)
        Me.pnlPanel1.Controls.Add(Me.cboFukushokuhiMenjoKbn)
        Me.pnlPanel1.Controls.Add(Me.lblFukushokuhiMenjoKbn)
        Me.pnlPanel1.Controls.Add(Me.pnlNyo)
        Me.pnlPanel1.Controls.Add(Me.pnlSaigai)
        Me.pnlPanel1.Controls.Add(Me.pnlGyochu)
        Me.pnlPanel1.Controls.Add(Me.cboGenmenKb)
        Me.pnlPanel1.Controls.Add(Me.lblHissu9)
        Me.pnlPanel1.Controls.Add(Me.lblGenmenKb)
        Me.pnlPanel1.Controls.Add(Me.cboEnchoRiyouKbn)
        Me.pnlPanel1.Controls.Add(Me.lblEnchoRiyouKbn)
        Me.pnlPanel1.Controls.Add(Me.cboShogaijihoikuKbn)
        Me.pnlPanel1.Controls.Add(Me.lblShogaijihoikuKbn)
        Me.pnlPanel1.Controls.Add(Me.cboShogaininteiKbn)
        Me.pnlPanel1.Controls.Add(Me.lblShogaininteiKbn)
        Me.pnlPanel1.Controls.Add(Me.txtDisplayNenrei)
        Me.pnlPanel1.Controls.Add(Me.cboJuGyoin)
        Me.pnlPanel1.Controls.Add(Me.cboTokureiGaito)
        Me.pnlPanel1.Controls.Add(Me.lblTokureiGaito)
        Me.pnlPanel1.Controls.Add(Me.lblHissu13)
        Me.pnlPanel1.Controls.Add(Me.cboHoikuHituyoRyo)
        Me.pnlPanel1.Controls.Add(Me.cboShogaijiKbn)
        Me.pnlPanel1.Controls.Add(Me.lblShogaijiKbn)
        Me.pnlPanel1.Controls.Add(Me.txtSiKijyunHoiku)
        Me.pnlPanel1.Controls.Add(Me.lblSiKijyunHoiku)
        Me.pnlPanel1.Controls.Add(Me.lblHissu10)
        Me.pnlPanel1.Controls.Add(Me.txtZipCd2)
        Me.pnlPanel1.Controls.Add(Me.txtZipCd1)
        Me.pnlPanel1.Controls.Add(Me.lblPostalCd)
        Me.pnlPanel1.Controls.Add(Me.lblHissu12)
        Me.pnlPanel1.Controls.Add(Me.lblJidouMasterPk)
        Me.pnlPanel1.Controls.Add(Me.txtHogoshaMei_Kana)
        Me.pnlPanel1.Controls.Add(Me.txtHogoshaShi_Kana)
        Me.pnlPanel1.Controls.Add(Me.lblHogoshaShimei_Kana)
        Me.pnlPanel1.Controls.Add(Me.lblHissu1)
        Me.pnlPanel1.Controls.Add(Me.lblTekiyouYMD_Kaishi)
        Me.pnlPanel1.Controls.Add(Me.txtJusho2)
        Me.pnlPanel1.Controls.Add(Me.lblIgai)
        Me.pnlPanel1.Controls.Add(Me.chkIgai)
        Me.pnlPanel1.Controls.Add(Me.lblJuGyoin)
        Me.pnlPanel1.Controls.Add(Me.lblKara3)
        Me.pnlPanel1.Controls.Add(Me.dtpHosokuYMD_Kaishi)
        Me.pnlPanel1.Controls.Add(Me.dtpHosokuYMD_Syuryo)
        Me.pnlPanel1.Controls.Add(Me.lblHosokuYMD)
        Me.pnlPanel1.Controls.Add(Me.lblHissu6)
        Me.pnlPanel1.Controls.Add(Me.lblKara2)
        Me.pnlPanel1.Controls.Add(Me.dtpNinteiYMD_Kaishi)
        Me.pnlPanel1.Controls.Add(Me.dtpNinteiYMD_Syuryo)
        Me.pnlPanel1.Controls.Add(Me.lblNinteiYMD)
        Me.pnlPanel1.Controls.Add(Me.lblNinteiInf)
        Me.pnlPanel1.Controls.Add(Me.txtJusho1)
        Me.pnlPanel1.Controls.Add(Me.lblJusho)
        Me.pnlPanel1.Controls.Add(Me.txtHogoshaMei)
        Me.pnlPanel1.Controls.Add(Me.txtJidouMei)
        Me.pnlPanel1.Controls.Add(Me.lblKihonInf)
        Me.pnlPanel1.Controls.Add(Me.lblHissu8)
        Me.pnlPanel1.Controls.Add(Me.lblHissu7)
        Me.pnlPanel1.Controls.Add(Me.lblHissu4)
        Me.pnlPanel1.Controls.Add(Me.lblHissu3)
        Me.pnlPanel1.Controls.Add(Me.lblHissu2)
        Me.pnlPanel1.Controls.Add(Me.lblHissu5)
        Me.pnlPanel1.Controls.Add(Me.lblKara1)
        Me.pnlPanel1.Controls.Add(Me.dtpTekiyouYMD_Kaishi)
        Me.pnlPanel1.Controls.Add(Me.dtpTekiyouYMD_Syuryo)
        Me.pnlPanel1.Controls.Add(Me.lblTekiyouYMD_Syuryo)
        Me.pnlPanel1.Controls.Add(Me.lblNenrei)
        Me.pnlPanel1.Controls.Add(Me.cmbKyoudaiKb)
        Me.pnlPanel1.Controls.Add(Me.lblKyoudaiKb)
        Me.pnlPanel1.Controls.Add(Me.cmbHutanKb)
        Me.pnlPanel1.Controls.Add(Me.cmbNinteiKb)
        Me.pnlPanel1.Controls.Add(Me.cmbHosokuKyuhu)
        Me.pnlPanel1.Controls.Add(Me.lblHosokuKyuhu)
        Me.pnlPanel1.Controls.Add(Me.txtHutanGaku)
        Me.pnlPanel1.Controls.Add(Me.lblHutanGaku)
        Me.pnlPanel1.Controls.Add(Me.lblHutanKb)
        Me.pnlPanel1.Controls.Add(Me.lblNinteiKb)
        Me.pnlPanel1.Controls.Add(Me.dtpJidouSeinenYMD)
        Me.pnlPanel1.Controls.Add(Me.lblJidouSeinenYMD)
        Me.pnlPanel1.Controls.Add(Me.txtHogoshaShi)
        Me.pnlPanel1.Controls.Add(Me.lblHogoshaShimei)
        Me.pnlPanel1.Controls.Add(Me.txtJidouMei_Kana)
        Me.pnlPanel1.Controls.Add(Me.txtJidouShi)
        Me.pnlPanel1.Controls.Add(Me.lblJidouShimei)
        Me.pnlPanel1.Controls.Add(Me.dtpTaishoYMD)
        Me.pnlPanel1.Controls.Add(Me.lblTaishoYMD)
        Me.pnlPanel1.Controls.Add(Me.dtpNyushoYMD)
        Me.pnlPanel1.Controls.Add(Me.lblNyushoYMD)
        Me.pnlPanel1.Controls.Add(Me.txtJidouShi_Kana)
        Me.pnlPanel1.Controls.Add(Me.txtJidouCd)
        Me.pnlPanel1.Controls.Add(Me.lblJidouCd)
        Me.pnlPanel1.Controls.Add(Me.lblJidouShimei_Kana)
        Me.pnlPanel1.Controls.Add(Me.txtScroll)
        Me.pnlPanel1.Controls.Add(Me.lblHyphen)
        Me.pnlPanel1.Controls.Add(Me.lblHoikuHituyoRyo)
        Me.pnlPanel1.Controls.Add(Me.lblen)
        Me.pnlPanel1.Controls.Add(Me.Label1)
        Me.pnlPanel1.Controls.Add(Me.lblSonotaInf)
        Me.pnlPanel1.Controls.Add(Me.lblSpace)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(976, 544)
        Me.pnlPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(286, 702)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(445, 23)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "※該当を選択した場合、副食費徴収免除加算の対象となります。"
        '
        'cboFukushokuhiMenjoKbn
        '
        Me.cboFukushokuhiMenjoKbn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboFukushokuhiMenjoKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFukushokuhiMenjoKbn.FormattingEnabled = True
        Me.cboFukushokuhiMenjoKbn.ItemHeight = 22
        Me.cboFukushokuhiMenjoKbn.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboFukushokuhiMenjoKbn.Location = New System.Drawing.Point(173, 699)
        Me.cboFukushokuhiMenjoKbn.Name = "cboFukushokuhiMenjoKbn"
        Me.cboFukushokuhiMenjoKbn.Size = New System.Drawing.Size(107, 28)
        Me.cboFukushokuhiMenjoKbn.TabIndex = 204
        '
        'lblFukushokuhiMenjoKbn
        '
        Me.lblFukushokuhiMenjoKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblFukushokuhiMenjoKbn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblFukushokuhiMenjoKbn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFukushokuhiMenjoKbn.Location = New System.Drawing.Point(16, 697)
        Me.lblFukushokuhiMenjoKbn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFukushokuhiMenjoKbn.Name = "lblFukushokuhiMenjoKbn"
        Me.lblFukushokuhiMenjoKbn.Size = New System.Drawing.Size(150, 29)
        Me.lblFukushokuhiMenjoKbn.TabIndex = 203
        Me.lblFukushokuhiMenjoKbn.Text = "副食費徴収免除区分"
        Me.lblFukushokuhiMenjoKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlNyo
        '
        Me.pnlNyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNyo.Controls.Add(Me.lblNyouKensa)
        Me.pnlNyo.Controls.Add(Me.chkNyouKensa)
        Me.pnlNyo.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.pnlNyo.Location = New System.Drawing.Point(782, 556)
        Me.pnlNyo.Name = "pnlNyo"
        Me.pnlNyo.Size = New System.Drawing.Size(146, 29)
        Me.pnlNyo.TabIndex = 202
        '
        'lblNyouKensa
        '
        Me.lblNyouKensa.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNyouKensa.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNyouKensa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNyouKensa.Location = New System.Drawing.Point(4, 4)
        Me.lblNyouKensa.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNyouKensa.Name = "lblNyouKensa"
        Me.lblNyouKensa.Size = New System.Drawing.Size(120, 23)
        Me.lblNyouKensa.TabIndex = 199
        Me.lblNyouKensa.Text = "尿検査加算除外"
        Me.lblNyouKensa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkNyouKensa
        '
        Me.chkNyouKensa.AutoSize = True
        Me.chkNyouKensa.Location = New System.Drawing.Point(124, 7)
        Me.chkNyouKensa.Name = "chkNyouKensa"
        Me.chkNyouKensa.Size = New System.Drawing.Size(15, 14)
        Me.chkNyouKensa.TabIndex = 34
        Me.chkNyouKensa.UseVisualStyleBackColor = True
        '
        'pnlSaigai
        '
        Me.pnlSaigai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaigai.Controls.Add(Me.lblJidouSaigai)
        Me.pnlSaigai.Controls.Add(Me.chkJidouSaigai)
        Me.pnlSaigai.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.pnlSaigai.Location = New System.Drawing.Point(543, 556)
        Me.pnlSaigai.Name = "pnlSaigai"
        Me.pnlSaigai.Size = New System.Drawing.Size(233, 29)
        Me.pnlSaigai.TabIndex = 201
        '
        'lblJidouSaigai
        '
        Me.lblJidouSaigai.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblJidouSaigai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouSaigai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouSaigai.Location = New System.Drawing.Point(4, 4)
        Me.lblJidouSaigai.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouSaigai.Name = "lblJidouSaigai"
        Me.lblJidouSaigai.Size = New System.Drawing.Size(200, 23)
        Me.lblJidouSaigai.TabIndex = 197
        Me.lblJidouSaigai.Text = "児童災害共済掛金加算除外"
        Me.lblJidouSaigai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkJidouSaigai
        '
        Me.chkJidouSaigai.AutoSize = True
        Me.chkJidouSaigai.Location = New System.Drawing.Point(204, 6)
        Me.chkJidouSaigai.Name = "chkJidouSaigai"
        Me.chkJidouSaigai.Size = New System.Drawing.Size(15, 14)
        Me.chkJidouSaigai.TabIndex = 33
        Me.chkJidouSaigai.UseVisualStyleBackColor = True
        '
        'pnlGyochu
        '
        Me.pnlGyochu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGyochu.Controls.Add(Me.lblGyoutyuu)
        Me.pnlGyochu.Controls.Add(Me.chkGyoutyuu)
        Me.pnlGyochu.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.pnlGyochu.Location = New System.Drawing.Point(337, 556)
        Me.pnlGyochu.Name = "pnlGyochu"
        Me.pnlGyochu.Size = New System.Drawing.Size(200, 29)
        Me.pnlGyochu.TabIndex = 200
        '
        'lblGyoutyuu
        '
        Me.lblGyoutyuu.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblGyoutyuu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblGyoutyuu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGyoutyuu.Location = New System.Drawing.Point(4, 4)
        Me.lblGyoutyuu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGyoutyuu.Name = "lblGyoutyuu"
        Me.lblGyoutyuu.Size = New System.Drawing.Size(168, 23)
        Me.lblGyoutyuu.TabIndex = 195
        Me.lblGyoutyuu.Text = "ぎょう虫検査加算除外"
        Me.lblGyoutyuu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkGyoutyuu
        '
        Me.chkGyoutyuu.AutoSize = True
        Me.chkGyoutyuu.Location = New System.Drawing.Point(172, 7)
        Me.chkGyoutyuu.Name = "chkGyoutyuu"
        Me.chkGyoutyuu.Size = New System.Drawing.Size(15, 14)
        Me.chkGyoutyuu.TabIndex = 32
        Me.chkGyoutyuu.UseVisualStyleBackColor = True
        '
        'cboGenmenKb
        '
        Me.cboGenmenKb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboGenmenKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGenmenKb.FormattingEnabled = True
        Me.cboGenmenKb.ItemHeight = 22
        Me.cboGenmenKb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboGenmenKb.Location = New System.Drawing.Point(155, 424)
        Me.cboGenmenKb.Name = "cboGenmenKb"
        Me.cboGenmenKb.Size = New System.Drawing.Size(125, 28)
        Me.cboGenmenKb.TabIndex = 24
        '
        'lblHissu9
        '
        Me.lblHissu9.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu9.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu9.ForeColor = System.Drawing.Color.Red
        Me.lblHissu9.Location = New System.Drawing.Point(136, 424)
        Me.lblHissu9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu9.Name = "lblHissu9"
        Me.lblHissu9.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu9.TabIndex = 194
        Me.lblHissu9.Text = "＊"
        Me.lblHissu9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGenmenKb
        '
        Me.lblGenmenKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblGenmenKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblGenmenKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenmenKb.Location = New System.Drawing.Point(16, 424)
        Me.lblGenmenKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGenmenKb.Name = "lblGenmenKb"
        Me.lblGenmenKb.Size = New System.Drawing.Size(136, 29)
        Me.lblGenmenKb.TabIndex = 193
        Me.lblGenmenKb.Text = "減免区分"
        Me.lblGenmenKb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboEnchoRiyouKbn
        '
        Me.cboEnchoRiyouKbn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboEnchoRiyouKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnchoRiyouKbn.FormattingEnabled = True
        Me.cboEnchoRiyouKbn.ItemHeight = 22
        Me.cboEnchoRiyouKbn.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboEnchoRiyouKbn.Location = New System.Drawing.Point(155, 602)
        Me.cboEnchoRiyouKbn.Name = "cboEnchoRiyouKbn"
        Me.cboEnchoRiyouKbn.Size = New System.Drawing.Size(125, 28)
        Me.cboEnchoRiyouKbn.TabIndex = 35
        '
        'lblEnchoRiyouKbn
        '
        Me.lblEnchoRiyouKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblEnchoRiyouKbn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblEnchoRiyouKbn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnchoRiyouKbn.Location = New System.Drawing.Point(16, 602)
        Me.lblEnchoRiyouKbn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEnchoRiyouKbn.Name = "lblEnchoRiyouKbn"
        Me.lblEnchoRiyouKbn.Size = New System.Drawing.Size(136, 29)
        Me.lblEnchoRiyouKbn.TabIndex = 183
        Me.lblEnchoRiyouKbn.Text = "延長利用区分"
        Me.lblEnchoRiyouKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboShogaijihoikuKbn
        '
        Me.cboShogaijihoikuKbn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboShogaijihoikuKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShogaijihoikuKbn.FormattingEnabled = True
        Me.cboShogaijihoikuKbn.ItemHeight = 22
        Me.cboShogaijihoikuKbn.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboShogaijihoikuKbn.Location = New System.Drawing.Point(155, 666)
        Me.cboShogaijihoikuKbn.Name = "cboShogaijihoikuKbn"
        Me.cboShogaijihoikuKbn.Size = New System.Drawing.Size(125, 28)
        Me.cboShogaijihoikuKbn.TabIndex = 38
        '
        'lblShogaijihoikuKbn
        '
        Me.lblShogaijihoikuKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShogaijihoikuKbn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShogaijihoikuKbn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShogaijihoikuKbn.Location = New System.Drawing.Point(16, 666)
        Me.lblShogaijihoikuKbn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShogaijihoikuKbn.Name = "lblShogaijihoikuKbn"
        Me.lblShogaijihoikuKbn.Size = New System.Drawing.Size(136, 29)
        Me.lblShogaijihoikuKbn.TabIndex = 181
        Me.lblShogaijihoikuKbn.Text = "障害児保育"
        Me.lblShogaijihoikuKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboShogaininteiKbn
        '
        Me.cboShogaininteiKbn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboShogaininteiKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShogaininteiKbn.FormattingEnabled = True
        Me.cboShogaininteiKbn.ItemHeight = 22
        Me.cboShogaininteiKbn.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboShogaininteiKbn.Location = New System.Drawing.Point(427, 634)
        Me.cboShogaininteiKbn.Name = "cboShogaininteiKbn"
        Me.cboShogaininteiKbn.Size = New System.Drawing.Size(125, 28)
        Me.cboShogaininteiKbn.TabIndex = 37
        '
        'lblShogaininteiKbn
        '
        Me.lblShogaininteiKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShogaininteiKbn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShogaininteiKbn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShogaininteiKbn.Location = New System.Drawing.Point(288, 634)
        Me.lblShogaininteiKbn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShogaininteiKbn.Name = "lblShogaininteiKbn"
        Me.lblShogaininteiKbn.Size = New System.Drawing.Size(136, 29)
        Me.lblShogaininteiKbn.TabIndex = 179
        Me.lblShogaininteiKbn.Text = "障害認定区分"
        Me.lblShogaininteiKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDisplayNenrei
        '
        Me.txtDisplayNenrei.Enabled = False
        Me.txtDisplayNenrei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDisplayNenrei.Location = New System.Drawing.Point(483, 264)
        Me.txtDisplayNenrei.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDisplayNenrei.MaxLength = 25
        Me.txtDisplayNenrei.Name = "txtDisplayNenrei"
        Me.txtDisplayNenrei.ReadOnly = True
        Me.txtDisplayNenrei.Size = New System.Drawing.Size(69, 29)
        Me.txtDisplayNenrei.TabIndex = 0
        Me.txtDisplayNenrei.Text = "X歳児"
        '
        'cboJuGyoin
        '
        Me.cboJuGyoin.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboJuGyoin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJuGyoin.FormattingEnabled = True
        Me.cboJuGyoin.ItemHeight = 22
        Me.cboJuGyoin.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboJuGyoin.Location = New System.Drawing.Point(155, 556)
        Me.cboJuGyoin.Name = "cboJuGyoin"
        Me.cboJuGyoin.Size = New System.Drawing.Size(125, 28)
        Me.cboJuGyoin.TabIndex = 31
        '
        'cboTokureiGaito
        '
        Me.cboTokureiGaito.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboTokureiGaito.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTokureiGaito.FormattingEnabled = True
        Me.cboTokureiGaito.ItemHeight = 22
        Me.cboTokureiGaito.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboTokureiGaito.Location = New System.Drawing.Point(427, 666)
        Me.cboTokureiGaito.Name = "cboTokureiGaito"
        Me.cboTokureiGaito.Size = New System.Drawing.Size(525, 28)
        Me.cboTokureiGaito.TabIndex = 39
        '
        'lblTokureiGaito
        '
        Me.lblTokureiGaito.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTokureiGaito.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTokureiGaito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTokureiGaito.Location = New System.Drawing.Point(288, 666)
        Me.lblTokureiGaito.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTokureiGaito.Name = "lblTokureiGaito"
        Me.lblTokureiGaito.Size = New System.Drawing.Size(136, 29)
        Me.lblTokureiGaito.TabIndex = 0
        Me.lblTokureiGaito.Text = "特例該当事由"
        Me.lblTokureiGaito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu13
        '
        Me.lblHissu13.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu13.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu13.ForeColor = System.Drawing.Color.Red
        Me.lblHissu13.Location = New System.Drawing.Point(768, 392)
        Me.lblHissu13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu13.Name = "lblHissu13"
        Me.lblHissu13.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu13.TabIndex = 0
        Me.lblHissu13.Text = "＊"
        Me.lblHissu13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboHoikuHituyoRyo
        '
        Me.cboHoikuHituyoRyo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboHoikuHituyoRyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHoikuHituyoRyo.FormattingEnabled = True
        Me.cboHoikuHituyoRyo.ItemHeight = 22
        Me.cboHoikuHituyoRyo.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboHoikuHituyoRyo.Location = New System.Drawing.Point(483, 360)
        Me.cboHoikuHituyoRyo.Name = "cboHoikuHituyoRyo"
        Me.cboHoikuHituyoRyo.Size = New System.Drawing.Size(160, 28)
        Me.cboHoikuHituyoRyo.TabIndex = 20
        '
        'cboShogaijiKbn
        '
        Me.cboShogaijiKbn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboShogaijiKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShogaijiKbn.FormattingEnabled = True
        Me.cboShogaijiKbn.ItemHeight = 22
        Me.cboShogaijiKbn.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboShogaijiKbn.Location = New System.Drawing.Point(155, 634)
        Me.cboShogaijiKbn.Name = "cboShogaijiKbn"
        Me.cboShogaijiKbn.Size = New System.Drawing.Size(125, 28)
        Me.cboShogaijiKbn.TabIndex = 36
        '
        'lblShogaijiKbn
        '
        Me.lblShogaijiKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShogaijiKbn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShogaijiKbn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShogaijiKbn.Location = New System.Drawing.Point(16, 634)
        Me.lblShogaijiKbn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShogaijiKbn.Name = "lblShogaijiKbn"
        Me.lblShogaijiKbn.Size = New System.Drawing.Size(136, 29)
        Me.lblShogaijiKbn.TabIndex = 0
        Me.lblShogaijiKbn.Text = "障害児区分"
        Me.lblShogaijiKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSiKijyunHoiku
        '
        Me.txtSiKijyunHoiku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSiKijyunHoiku.Location = New System.Drawing.Point(787, 392)
        Me.txtSiKijyunHoiku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSiKijyunHoiku.MaxLength = 9
        Me.txtSiKijyunHoiku.Name = "txtSiKijyunHoiku"
        Me.txtSiKijyunHoiku.Size = New System.Drawing.Size(126, 29)
        Me.txtSiKijyunHoiku.TabIndex = 23
        Me.txtSiKijyunHoiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSiKijyunHoiku
        '
        Me.lblSiKijyunHoiku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSiKijyunHoiku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSiKijyunHoiku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSiKijyunHoiku.Location = New System.Drawing.Point(648, 392)
        Me.lblSiKijyunHoiku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSiKijyunHoiku.Name = "lblSiKijyunHoiku"
        Me.lblSiKijyunHoiku.Size = New System.Drawing.Size(136, 29)
        Me.lblSiKijyunHoiku.TabIndex = 0
        Me.lblSiKijyunHoiku.Text = "市基準保育料"
        Me.lblSiKijyunHoiku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu10
        '
        Me.lblHissu10.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu10.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu10.ForeColor = System.Drawing.Color.Red
        Me.lblHissu10.Location = New System.Drawing.Point(768, 424)
        Me.lblHissu10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu10.Name = "lblHissu10"
        Me.lblHissu10.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu10.TabIndex = 0
        Me.lblHissu10.Text = "＊"
        Me.lblHissu10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtZipCd2
        '
        Me.txtZipCd2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtZipCd2.Location = New System.Drawing.Point(208, 200)
        Me.txtZipCd2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtZipCd2.MaxLength = 4
        Me.txtZipCd2.Name = "txtZipCd2"
        Me.txtZipCd2.Size = New System.Drawing.Size(45, 29)
        Me.txtZipCd2.TabIndex = 11
        '
        'txtZipCd1
        '
        Me.txtZipCd1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtZipCd1.Location = New System.Drawing.Point(155, 200)
        Me.txtZipCd1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtZipCd1.MaxLength = 3
        Me.txtZipCd1.Name = "txtZipCd1"
        Me.txtZipCd1.Size = New System.Drawing.Size(37, 29)
        Me.txtZipCd1.TabIndex = 10
        '
        'lblPostalCd
        '
        Me.lblPostalCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblPostalCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblPostalCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostalCd.Location = New System.Drawing.Point(16, 200)
        Me.lblPostalCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPostalCd.Name = "lblPostalCd"
        Me.lblPostalCd.Size = New System.Drawing.Size(136, 29)
        Me.lblPostalCd.TabIndex = 0
        Me.lblPostalCd.Text = "郵便番号"
        Me.lblPostalCd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu12
        '
        Me.lblHissu12.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu12.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu12.ForeColor = System.Drawing.Color.Red
        Me.lblHissu12.Location = New System.Drawing.Point(136, 524)
        Me.lblHissu12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu12.Name = "lblHissu12"
        Me.lblHissu12.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu12.TabIndex = 0
        Me.lblHissu12.Text = "＊"
        Me.lblHissu12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJidouMasterPk
        '
        Me.lblJidouMasterPk.AutoSize = True
        Me.lblJidouMasterPk.Location = New System.Drawing.Point(760, 8)
        Me.lblJidouMasterPk.Name = "lblJidouMasterPk"
        Me.lblJidouMasterPk.Size = New System.Drawing.Size(134, 23)
        Me.lblJidouMasterPk.TabIndex = 153
        Me.lblJidouMasterPk.Text = "児童マスタPK格納"
        Me.lblJidouMasterPk.Visible = False
        '
        'txtHogoshaMei_Kana
        '
        Me.txtHogoshaMei_Kana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtHogoshaMei_Kana.Location = New System.Drawing.Point(552, 168)
        Me.txtHogoshaMei_Kana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHogoshaMei_Kana.MaxLength = 19
        Me.txtHogoshaMei_Kana.Name = "txtHogoshaMei_Kana"
        Me.txtHogoshaMei_Kana.Size = New System.Drawing.Size(392, 29)
        Me.txtHogoshaMei_Kana.TabIndex = 9
        '
        'txtHogoshaShi_Kana
        '
        Me.txtHogoshaShi_Kana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtHogoshaShi_Kana.Location = New System.Drawing.Point(155, 168)
        Me.txtHogoshaShi_Kana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHogoshaShi_Kana.MaxLength = 19
        Me.txtHogoshaShi_Kana.Name = "txtHogoshaShi_Kana"
        Me.txtHogoshaShi_Kana.Size = New System.Drawing.Size(392, 29)
        Me.txtHogoshaShi_Kana.TabIndex = 8
        '
        'lblHogoshaShimei_Kana
        '
        Me.lblHogoshaShimei_Kana.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHogoshaShimei_Kana.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHogoshaShimei_Kana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHogoshaShimei_Kana.Location = New System.Drawing.Point(16, 168)
        Me.lblHogoshaShimei_Kana.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHogoshaShimei_Kana.Name = "lblHogoshaShimei_Kana"
        Me.lblHogoshaShimei_Kana.Size = New System.Drawing.Size(136, 29)
        Me.lblHogoshaShimei_Kana.TabIndex = 0
        Me.lblHogoshaShimei_Kana.Text = "保護者氏名(ｶﾅ)"
        Me.lblHogoshaShimei_Kana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu1
        '
        Me.lblHissu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu1.ForeColor = System.Drawing.Color.Red
        Me.lblHissu1.Location = New System.Drawing.Point(136, 8)
        Me.lblHissu1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu1.Name = "lblHissu1"
        Me.lblHissu1.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu1.TabIndex = 0
        Me.lblHissu1.Text = "＊"
        Me.lblHissu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTekiyouYMD_Kaishi
        '
        Me.lblTekiyouYMD_Kaishi.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTekiyouYMD_Kaishi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTekiyouYMD_Kaishi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTekiyouYMD_Kaishi.Location = New System.Drawing.Point(16, 8)
        Me.lblTekiyouYMD_Kaishi.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTekiyouYMD_Kaishi.Name = "lblTekiyouYMD_Kaishi"
        Me.lblTekiyouYMD_Kaishi.Size = New System.Drawing.Size(136, 29)
        Me.lblTekiyouYMD_Kaishi.TabIndex = 0
        Me.lblTekiyouYMD_Kaishi.Text = "適用期間(開始)"
        Me.lblTekiyouYMD_Kaishi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtJusho2
        '
        Me.txtJusho2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJusho2.Location = New System.Drawing.Point(552, 232)
        Me.txtJusho2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJusho2.MaxLength = 25
        Me.txtJusho2.Name = "txtJusho2"
        Me.txtJusho2.Size = New System.Drawing.Size(392, 29)
        Me.txtJusho2.TabIndex = 13
        '
        'lblIgai
        '
        Me.lblIgai.AutoSize = True
        Me.lblIgai.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblIgai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblIgai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIgai.Location = New System.Drawing.Point(576, 267)
        Me.lblIgai.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIgai.Name = "lblIgai"
        Me.lblIgai.Size = New System.Drawing.Size(85, 23)
        Me.lblIgai.TabIndex = 0
        Me.lblIgai.Text = "以外の児童"
        Me.lblIgai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkIgai
        '
        Me.chkIgai.AutoSize = True
        Me.chkIgai.Location = New System.Drawing.Point(688, 271)
        Me.chkIgai.Name = "chkIgai"
        Me.chkIgai.Size = New System.Drawing.Size(15, 14)
        Me.chkIgai.TabIndex = 15
        Me.chkIgai.UseVisualStyleBackColor = True
        '
        'lblJuGyoin
        '
        Me.lblJuGyoin.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJuGyoin.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJuGyoin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJuGyoin.Location = New System.Drawing.Point(16, 556)
        Me.lblJuGyoin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJuGyoin.Name = "lblJuGyoin"
        Me.lblJuGyoin.Size = New System.Drawing.Size(136, 29)
        Me.lblJuGyoin.TabIndex = 0
        Me.lblJuGyoin.Text = "従業員枠児童"
        Me.lblJuGyoin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKara3
        '
        Me.lblKara3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKara3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKara3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKara3.Location = New System.Drawing.Point(643, 456)
        Me.lblKara3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKara3.Name = "lblKara3"
        Me.lblKara3.Size = New System.Drawing.Size(32, 29)
        Me.lblKara3.TabIndex = 143
        Me.lblKara3.Text = "～"
        Me.lblKara3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpHosokuYMD_Kaishi
        '
        Me.dtpHosokuYMD_Kaishi.CustomFormat = "yyyy/MM"
        Me.dtpHosokuYMD_Kaishi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpHosokuYMD_Kaishi.Location = New System.Drawing.Point(483, 456)
        Me.dtpHosokuYMD_Kaishi.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpHosokuYMD_Kaishi.Name = "dtpHosokuYMD_Kaishi"
        Me.dtpHosokuYMD_Kaishi.Size = New System.Drawing.Size(160, 29)
        Me.dtpHosokuYMD_Kaishi.TabIndex = 27
        Me.dtpHosokuYMD_Kaishi.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'dtpHosokuYMD_Syuryo
        '
        Me.dtpHosokuYMD_Syuryo.CustomFormat = "yyyy/MM"
        Me.dtpHosokuYMD_Syuryo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpHosokuYMD_Syuryo.Location = New System.Drawing.Point(675, 456)
        Me.dtpHosokuYMD_Syuryo.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpHosokuYMD_Syuryo.Name = "dtpHosokuYMD_Syuryo"
        Me.dtpHosokuYMD_Syuryo.ShowCheckBox = True
        Me.dtpHosokuYMD_Syuryo.Size = New System.Drawing.Size(181, 29)
        Me.dtpHosokuYMD_Syuryo.TabIndex = 28
        Me.dtpHosokuYMD_Syuryo.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblHosokuYMD
        '
        Me.lblHosokuYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHosokuYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHosokuYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHosokuYMD.Location = New System.Drawing.Point(344, 456)
        Me.lblHosokuYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHosokuYMD.Name = "lblHosokuYMD"
        Me.lblHosokuYMD.Size = New System.Drawing.Size(136, 29)
        Me.lblHosokuYMD.TabIndex = 0
        Me.lblHosokuYMD.Text = "補足給付適用期間"
        Me.lblHosokuYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu6
        '
        Me.lblHissu6.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu6.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu6.ForeColor = System.Drawing.Color.Red
        Me.lblHissu6.Location = New System.Drawing.Point(136, 360)
        Me.lblHissu6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu6.Name = "lblHissu6"
        Me.lblHissu6.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu6.TabIndex = 0
        Me.lblHissu6.Text = "＊"
        Me.lblHissu6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKara2
        '
        Me.lblKara2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKara2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKara2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKara2.Location = New System.Drawing.Point(643, 328)
        Me.lblKara2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKara2.Name = "lblKara2"
        Me.lblKara2.Size = New System.Drawing.Size(32, 29)
        Me.lblKara2.TabIndex = 0
        Me.lblKara2.Text = "～"
        Me.lblKara2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpNinteiYMD_Kaishi
        '
        Me.dtpNinteiYMD_Kaishi.CustomFormat = "yyyy/MM"
        Me.dtpNinteiYMD_Kaishi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpNinteiYMD_Kaishi.Location = New System.Drawing.Point(483, 328)
        Me.dtpNinteiYMD_Kaishi.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpNinteiYMD_Kaishi.Name = "dtpNinteiYMD_Kaishi"
        Me.dtpNinteiYMD_Kaishi.Size = New System.Drawing.Size(160, 29)
        Me.dtpNinteiYMD_Kaishi.TabIndex = 17
        Me.dtpNinteiYMD_Kaishi.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'dtpNinteiYMD_Syuryo
        '
        Me.dtpNinteiYMD_Syuryo.CustomFormat = "yyyy/MM"
        Me.dtpNinteiYMD_Syuryo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpNinteiYMD_Syuryo.Location = New System.Drawing.Point(675, 328)
        Me.dtpNinteiYMD_Syuryo.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpNinteiYMD_Syuryo.Name = "dtpNinteiYMD_Syuryo"
        Me.dtpNinteiYMD_Syuryo.ShowCheckBox = True
        Me.dtpNinteiYMD_Syuryo.Size = New System.Drawing.Size(181, 29)
        Me.dtpNinteiYMD_Syuryo.TabIndex = 18
        Me.dtpNinteiYMD_Syuryo.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblNinteiYMD
        '
        Me.lblNinteiYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblNinteiYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNinteiYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNinteiYMD.Location = New System.Drawing.Point(344, 328)
        Me.lblNinteiYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNinteiYMD.Name = "lblNinteiYMD"
        Me.lblNinteiYMD.Size = New System.Drawing.Size(136, 29)
        Me.lblNinteiYMD.TabIndex = 0
        Me.lblNinteiYMD.Text = "認定有効期間"
        Me.lblNinteiYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNinteiInf
        '
        Me.lblNinteiInf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblNinteiInf.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNinteiInf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNinteiInf.Location = New System.Drawing.Point(16, 304)
        Me.lblNinteiInf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNinteiInf.Name = "lblNinteiInf"
        Me.lblNinteiInf.Size = New System.Drawing.Size(136, 25)
        Me.lblNinteiInf.TabIndex = 0
        Me.lblNinteiInf.Text = "認定情報"
        Me.lblNinteiInf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJusho1
        '
        Me.txtJusho1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJusho1.Location = New System.Drawing.Point(155, 232)
        Me.txtJusho1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJusho1.MaxLength = 25
        Me.txtJusho1.Name = "txtJusho1"
        Me.txtJusho1.Size = New System.Drawing.Size(392, 29)
        Me.txtJusho1.TabIndex = 12
        '
        'lblJusho
        '
        Me.lblJusho.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJusho.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJusho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJusho.Location = New System.Drawing.Point(16, 232)
        Me.lblJusho.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJusho.Name = "lblJusho"
        Me.lblJusho.Size = New System.Drawing.Size(136, 29)
        Me.lblJusho.TabIndex = 0
        Me.lblJusho.Text = "住所"
        Me.lblJusho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHogoshaMei
        '
        Me.txtHogoshaMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHogoshaMei.Location = New System.Drawing.Point(552, 136)
        Me.txtHogoshaMei.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHogoshaMei.MaxLength = 19
        Me.txtHogoshaMei.Name = "txtHogoshaMei"
        Me.txtHogoshaMei.Size = New System.Drawing.Size(392, 29)
        Me.txtHogoshaMei.TabIndex = 7
        '
        'txtJidouMei
        '
        Me.txtJidouMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJidouMei.Location = New System.Drawing.Point(552, 72)
        Me.txtJidouMei.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouMei.MaxLength = 19
        Me.txtJidouMei.Name = "txtJidouMei"
        Me.txtJidouMei.Size = New System.Drawing.Size(392, 29)
        Me.txtJidouMei.TabIndex = 3
        '
        'lblKihonInf
        '
        Me.lblKihonInf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKihonInf.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKihonInf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKihonInf.Location = New System.Drawing.Point(16, 48)
        Me.lblKihonInf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKihonInf.Name = "lblKihonInf"
        Me.lblKihonInf.Size = New System.Drawing.Size(136, 25)
        Me.lblKihonInf.TabIndex = 0
        Me.lblKihonInf.Text = "基本情報"
        Me.lblKihonInf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHissu8
        '
        Me.lblHissu8.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu8.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu8.ForeColor = System.Drawing.Color.Red
        Me.lblHissu8.Location = New System.Drawing.Point(136, 392)
        Me.lblHissu8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu8.Name = "lblHissu8"
        Me.lblHissu8.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu8.TabIndex = 0
        Me.lblHissu8.Text = "＊"
        Me.lblHissu8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu7
        '
        Me.lblHissu7.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu7.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu7.ForeColor = System.Drawing.Color.Red
        Me.lblHissu7.Location = New System.Drawing.Point(464, 360)
        Me.lblHissu7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu7.Name = "lblHissu7"
        Me.lblHissu7.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu7.TabIndex = 0
        Me.lblHissu7.Text = "＊"
        Me.lblHissu7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu4
        '
        Me.lblHissu4.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu4.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu4.ForeColor = System.Drawing.Color.Red
        Me.lblHissu4.Location = New System.Drawing.Point(136, 264)
        Me.lblHissu4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu4.Name = "lblHissu4"
        Me.lblHissu4.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu4.TabIndex = 0
        Me.lblHissu4.Text = "＊"
        Me.lblHissu4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu3
        '
        Me.lblHissu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu3.ForeColor = System.Drawing.Color.Red
        Me.lblHissu3.Location = New System.Drawing.Point(136, 104)
        Me.lblHissu3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu3.Name = "lblHissu3"
        Me.lblHissu3.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu3.TabIndex = 0
        Me.lblHissu3.Text = "＊"
        Me.lblHissu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu2
        '
        Me.lblHissu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu2.ForeColor = System.Drawing.Color.Red
        Me.lblHissu2.Location = New System.Drawing.Point(136, 72)
        Me.lblHissu2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu2.Name = "lblHissu2"
        Me.lblHissu2.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu2.TabIndex = 0
        Me.lblHissu2.Text = "＊"
        Me.lblHissu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu5
        '
        Me.lblHissu5.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu5.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu5.ForeColor = System.Drawing.Color.Red
        Me.lblHissu5.Location = New System.Drawing.Point(136, 328)
        Me.lblHissu5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu5.Name = "lblHissu5"
        Me.lblHissu5.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu5.TabIndex = 0
        Me.lblHissu5.Text = "＊"
        Me.lblHissu5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKara1
        '
        Me.lblKara1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKara1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKara1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKara1.Location = New System.Drawing.Point(281, 8)
        Me.lblKara1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKara1.Name = "lblKara1"
        Me.lblKara1.Size = New System.Drawing.Size(30, 29)
        Me.lblKara1.TabIndex = 60
        Me.lblKara1.Text = "～"
        Me.lblKara1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpTekiyouYMD_Kaishi
        '
        Me.dtpTekiyouYMD_Kaishi.CustomFormat = "yyyy年M月"
        Me.dtpTekiyouYMD_Kaishi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTekiyouYMD_Kaishi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTekiyouYMD_Kaishi.Location = New System.Drawing.Point(155, 8)
        Me.dtpTekiyouYMD_Kaishi.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTekiyouYMD_Kaishi.Name = "dtpTekiyouYMD_Kaishi"
        Me.dtpTekiyouYMD_Kaishi.Size = New System.Drawing.Size(125, 29)
        Me.dtpTekiyouYMD_Kaishi.TabIndex = 0
        Me.dtpTekiyouYMD_Kaishi.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'dtpTekiyouYMD_Syuryo
        '
        Me.dtpTekiyouYMD_Syuryo.CustomFormat = "yyyy年M月"
        Me.dtpTekiyouYMD_Syuryo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTekiyouYMD_Syuryo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTekiyouYMD_Syuryo.Location = New System.Drawing.Point(451, 8)
        Me.dtpTekiyouYMD_Syuryo.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTekiyouYMD_Syuryo.Name = "dtpTekiyouYMD_Syuryo"
        Me.dtpTekiyouYMD_Syuryo.ShowCheckBox = True
        Me.dtpTekiyouYMD_Syuryo.Size = New System.Drawing.Size(150, 29)
        Me.dtpTekiyouYMD_Syuryo.TabIndex = 1
        Me.dtpTekiyouYMD_Syuryo.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblTekiyouYMD_Syuryo
        '
        Me.lblTekiyouYMD_Syuryo.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTekiyouYMD_Syuryo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTekiyouYMD_Syuryo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTekiyouYMD_Syuryo.Location = New System.Drawing.Point(312, 8)
        Me.lblTekiyouYMD_Syuryo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTekiyouYMD_Syuryo.Name = "lblTekiyouYMD_Syuryo"
        Me.lblTekiyouYMD_Syuryo.Size = New System.Drawing.Size(136, 29)
        Me.lblTekiyouYMD_Syuryo.TabIndex = 0
        Me.lblTekiyouYMD_Syuryo.Text = "適用期間(終了)"
        Me.lblTekiyouYMD_Syuryo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNenrei
        '
        Me.lblNenrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblNenrei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNenrei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNenrei.Location = New System.Drawing.Point(344, 264)
        Me.lblNenrei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNenrei.Name = "lblNenrei"
        Me.lblNenrei.Size = New System.Drawing.Size(136, 29)
        Me.lblNenrei.TabIndex = 0
        Me.lblNenrei.Text = "クラス年齢"
        Me.lblNenrei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbKyoudaiKb
        '
        Me.cmbKyoudaiKb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbKyoudaiKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKyoudaiKb.FormattingEnabled = True
        Me.cmbKyoudaiKb.ItemHeight = 22
        Me.cmbKyoudaiKb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbKyoudaiKb.Location = New System.Drawing.Point(787, 361)
        Me.cmbKyoudaiKb.Name = "cmbKyoudaiKb"
        Me.cmbKyoudaiKb.Size = New System.Drawing.Size(160, 28)
        Me.cmbKyoudaiKb.TabIndex = 21
        '
        'lblKyoudaiKb
        '
        Me.lblKyoudaiKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblKyoudaiKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKyoudaiKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKyoudaiKb.Location = New System.Drawing.Point(648, 361)
        Me.lblKyoudaiKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKyoudaiKb.Name = "lblKyoudaiKb"
        Me.lblKyoudaiKb.Size = New System.Drawing.Size(136, 29)
        Me.lblKyoudaiKb.TabIndex = 0
        Me.lblKyoudaiKb.Text = "きょうだい区分"
        Me.lblKyoudaiKb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbHutanKb
        '
        Me.cmbHutanKb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbHutanKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHutanKb.FormattingEnabled = True
        Me.cmbHutanKb.ItemHeight = 22
        Me.cmbHutanKb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbHutanKb.Location = New System.Drawing.Point(155, 392)
        Me.cmbHutanKb.Name = "cmbHutanKb"
        Me.cmbHutanKb.Size = New System.Drawing.Size(485, 28)
        Me.cmbHutanKb.TabIndex = 22
        '
        'cmbNinteiKb
        '
        Me.cmbNinteiKb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbNinteiKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNinteiKb.FormattingEnabled = True
        Me.cmbNinteiKb.ItemHeight = 22
        Me.cmbNinteiKb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbNinteiKb.Location = New System.Drawing.Point(155, 360)
        Me.cmbNinteiKb.Name = "cmbNinteiKb"
        Me.cmbNinteiKb.Size = New System.Drawing.Size(125, 28)
        Me.cmbNinteiKb.TabIndex = 19
        '
        'cmbHosokuKyuhu
        '
        Me.cmbHosokuKyuhu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbHosokuKyuhu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHosokuKyuhu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.cmbHosokuKyuhu.FormattingEnabled = True
        Me.cmbHosokuKyuhu.ItemHeight = 22
        Me.cmbHosokuKyuhu.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbHosokuKyuhu.Location = New System.Drawing.Point(155, 456)
        Me.cmbHosokuKyuhu.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbHosokuKyuhu.Name = "cmbHosokuKyuhu"
        Me.cmbHosokuKyuhu.Size = New System.Drawing.Size(125, 28)
        Me.cmbHosokuKyuhu.TabIndex = 26
        '
        'lblHosokuKyuhu
        '
        Me.lblHosokuKyuhu.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHosokuKyuhu.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHosokuKyuhu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHosokuKyuhu.Location = New System.Drawing.Point(16, 456)
        Me.lblHosokuKyuhu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHosokuKyuhu.Name = "lblHosokuKyuhu"
        Me.lblHosokuKyuhu.Size = New System.Drawing.Size(136, 29)
        Me.lblHosokuKyuhu.TabIndex = 0
        Me.lblHosokuKyuhu.Text = "補足給付"
        Me.lblHosokuKyuhu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHutanGaku
        '
        Me.txtHutanGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHutanGaku.Location = New System.Drawing.Point(787, 424)
        Me.txtHutanGaku.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHutanGaku.MaxLength = 9
        Me.txtHutanGaku.Name = "txtHutanGaku"
        Me.txtHutanGaku.Size = New System.Drawing.Size(126, 29)
        Me.txtHutanGaku.TabIndex = 25
        Me.txtHutanGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHutanGaku
        '
        Me.lblHutanGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHutanGaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHutanGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHutanGaku.Location = New System.Drawing.Point(648, 424)
        Me.lblHutanGaku.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHutanGaku.Name = "lblHutanGaku"
        Me.lblHutanGaku.Size = New System.Drawing.Size(136, 29)
        Me.lblHutanGaku.TabIndex = 0
        Me.lblHutanGaku.Text = "利用者負担額"
        Me.lblHutanGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHutanKb
        '
        Me.lblHutanKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHutanKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHutanKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHutanKb.Location = New System.Drawing.Point(16, 392)
        Me.lblHutanKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHutanKb.Name = "lblHutanKb"
        Me.lblHutanKb.Size = New System.Drawing.Size(136, 29)
        Me.lblHutanKb.TabIndex = 0
        Me.lblHutanKb.Text = "負担区分（市）"
        Me.lblHutanKb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNinteiKb
        '
        Me.lblNinteiKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblNinteiKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNinteiKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNinteiKb.Location = New System.Drawing.Point(16, 360)
        Me.lblNinteiKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNinteiKb.Name = "lblNinteiKb"
        Me.lblNinteiKb.Size = New System.Drawing.Size(136, 29)
        Me.lblNinteiKb.TabIndex = 0
        Me.lblNinteiKb.Text = "認定区分"
        Me.lblNinteiKb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpJidouSeinenYMD
        '
        Me.dtpJidouSeinenYMD.CustomFormat = "yyyy/MM"
        Me.dtpJidouSeinenYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpJidouSeinenYMD.Location = New System.Drawing.Point(155, 264)
        Me.dtpJidouSeinenYMD.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpJidouSeinenYMD.Name = "dtpJidouSeinenYMD"
        Me.dtpJidouSeinenYMD.Size = New System.Drawing.Size(160, 29)
        Me.dtpJidouSeinenYMD.TabIndex = 14
        Me.dtpJidouSeinenYMD.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblJidouSeinenYMD
        '
        Me.lblJidouSeinenYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJidouSeinenYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouSeinenYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouSeinenYMD.Location = New System.Drawing.Point(16, 264)
        Me.lblJidouSeinenYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouSeinenYMD.Name = "lblJidouSeinenYMD"
        Me.lblJidouSeinenYMD.Size = New System.Drawing.Size(136, 29)
        Me.lblJidouSeinenYMD.TabIndex = 0
        Me.lblJidouSeinenYMD.Text = "児童生年月日"
        Me.lblJidouSeinenYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHogoshaShi
        '
        Me.txtHogoshaShi.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHogoshaShi.Location = New System.Drawing.Point(155, 136)
        Me.txtHogoshaShi.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHogoshaShi.MaxLength = 19
        Me.txtHogoshaShi.Name = "txtHogoshaShi"
        Me.txtHogoshaShi.Size = New System.Drawing.Size(392, 29)
        Me.txtHogoshaShi.TabIndex = 6
        '
        'lblHogoshaShimei
        '
        Me.lblHogoshaShimei.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHogoshaShimei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHogoshaShimei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHogoshaShimei.Location = New System.Drawing.Point(16, 136)
        Me.lblHogoshaShimei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHogoshaShimei.Name = "lblHogoshaShimei"
        Me.lblHogoshaShimei.Size = New System.Drawing.Size(136, 29)
        Me.lblHogoshaShimei.TabIndex = 0
        Me.lblHogoshaShimei.Text = "保護者氏名"
        Me.lblHogoshaShimei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtJidouMei_Kana
        '
        Me.txtJidouMei_Kana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouMei_Kana.Location = New System.Drawing.Point(552, 104)
        Me.txtJidouMei_Kana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouMei_Kana.MaxLength = 19
        Me.txtJidouMei_Kana.Name = "txtJidouMei_Kana"
        Me.txtJidouMei_Kana.Size = New System.Drawing.Size(392, 29)
        Me.txtJidouMei_Kana.TabIndex = 5
        '
        'txtJidouShi
        '
        Me.txtJidouShi.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJidouShi.Location = New System.Drawing.Point(155, 72)
        Me.txtJidouShi.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouShi.MaxLength = 19
        Me.txtJidouShi.Name = "txtJidouShi"
        Me.txtJidouShi.Size = New System.Drawing.Size(392, 29)
        Me.txtJidouShi.TabIndex = 2
        '
        'lblJidouShimei
        '
        Me.lblJidouShimei.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJidouShimei.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouShimei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouShimei.Location = New System.Drawing.Point(16, 72)
        Me.lblJidouShimei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouShimei.Name = "lblJidouShimei"
        Me.lblJidouShimei.Size = New System.Drawing.Size(136, 29)
        Me.lblJidouShimei.TabIndex = 0
        Me.lblJidouShimei.Text = "児童氏名"
        Me.lblJidouShimei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpTaishoYMD
        '
        Me.dtpTaishoYMD.CustomFormat = "yyyy/MM"
        Me.dtpTaishoYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishoYMD.Location = New System.Drawing.Point(483, 524)
        Me.dtpTaishoYMD.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishoYMD.Name = "dtpTaishoYMD"
        Me.dtpTaishoYMD.ShowCheckBox = True
        Me.dtpTaishoYMD.Size = New System.Drawing.Size(181, 29)
        Me.dtpTaishoYMD.TabIndex = 30
        Me.dtpTaishoYMD.Value = New Date(2014, 3, 10, 0, 0, 0, 0)
        '
        'lblTaishoYMD
        '
        Me.lblTaishoYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTaishoYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishoYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishoYMD.Location = New System.Drawing.Point(344, 524)
        Me.lblTaishoYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishoYMD.Name = "lblTaishoYMD"
        Me.lblTaishoYMD.Size = New System.Drawing.Size(136, 29)
        Me.lblTaishoYMD.TabIndex = 0
        Me.lblTaishoYMD.Text = "退所日"
        Me.lblTaishoYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpNyushoYMD
        '
        Me.dtpNyushoYMD.CustomFormat = "yyyy/MM"
        Me.dtpNyushoYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpNyushoYMD.Location = New System.Drawing.Point(155, 524)
        Me.dtpNyushoYMD.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpNyushoYMD.Name = "dtpNyushoYMD"
        Me.dtpNyushoYMD.Size = New System.Drawing.Size(160, 29)
        Me.dtpNyushoYMD.TabIndex = 29
        Me.dtpNyushoYMD.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblNyushoYMD
        '
        Me.lblNyushoYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblNyushoYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNyushoYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNyushoYMD.Location = New System.Drawing.Point(16, 524)
        Me.lblNyushoYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNyushoYMD.Name = "lblNyushoYMD"
        Me.lblNyushoYMD.Size = New System.Drawing.Size(136, 29)
        Me.lblNyushoYMD.TabIndex = 0
        Me.lblNyushoYMD.Text = "入所日"
        Me.lblNyushoYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtJidouShi_Kana
        '
        Me.txtJidouShi_Kana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtJidouShi_Kana.Location = New System.Drawing.Point(155, 104)
        Me.txtJidouShi_Kana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouShi_Kana.MaxLength = 19
        Me.txtJidouShi_Kana.Name = "txtJidouShi_Kana"
        Me.txtJidouShi_Kana.Size = New System.Drawing.Size(392, 29)
        Me.txtJidouShi_Kana.TabIndex = 4
        '
        'txtJidouCd
        '
        Me.txtJidouCd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtJidouCd.Location = New System.Drawing.Point(155, 328)
        Me.txtJidouCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJidouCd.MaxLength = 13
        Me.txtJidouCd.Name = "txtJidouCd"
        Me.txtJidouCd.Size = New System.Drawing.Size(125, 29)
        Me.txtJidouCd.TabIndex = 16
        '
        'lblJidouCd
        '
        Me.lblJidouCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJidouCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouCd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouCd.Location = New System.Drawing.Point(16, 328)
        Me.lblJidouCd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouCd.Name = "lblJidouCd"
        Me.lblJidouCd.Size = New System.Drawing.Size(136, 29)
        Me.lblJidouCd.TabIndex = 0
        Me.lblJidouCd.Text = "認定証番号"
        Me.lblJidouCd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJidouShimei_Kana
        '
        Me.lblJidouShimei_Kana.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblJidouShimei_Kana.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouShimei_Kana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJidouShimei_Kana.Location = New System.Drawing.Point(16, 104)
        Me.lblJidouShimei_Kana.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJidouShimei_Kana.Name = "lblJidouShimei_Kana"
        Me.lblJidouShimei_Kana.Size = New System.Drawing.Size(136, 29)
        Me.lblJidouShimei_Kana.TabIndex = 0
        Me.lblJidouShimei_Kana.Text = "児童氏名(ｶﾅ)"
        Me.lblJidouShimei_Kana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtScroll
        '
        Me.txtScroll.Enabled = False
        Me.txtScroll.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtScroll.Location = New System.Drawing.Point(18, 12)
        Me.txtScroll.Margin = New System.Windows.Forms.Padding(4)
        Me.txtScroll.MaxLength = 1
        Me.txtScroll.Name = "txtScroll"
        Me.txtScroll.ReadOnly = True
        Me.txtScroll.Size = New System.Drawing.Size(24, 24)
        Me.txtScroll.TabIndex = 0
        '
        'lblHyphen
        '
        Me.lblHyphen.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblHyphen.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHyphen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHyphen.Location = New System.Drawing.Point(193, 200)
        Me.lblHyphen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(15, 29)
        Me.lblHyphen.TabIndex = 0
        Me.lblHyphen.Text = "‐"
        Me.lblHyphen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHoikuHituyoRyo
        '
        Me.lblHoikuHituyoRyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHoikuHituyoRyo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHoikuHituyoRyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoikuHituyoRyo.Location = New System.Drawing.Point(344, 360)
        Me.lblHoikuHituyoRyo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHoikuHituyoRyo.Name = "lblHoikuHituyoRyo"
        Me.lblHoikuHituyoRyo.Size = New System.Drawing.Size(136, 29)
        Me.lblHoikuHituyoRyo.TabIndex = 0
        Me.lblHoikuHituyoRyo.Text = "保育必要量"
        Me.lblHoikuHituyoRyo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblen
        '
        Me.lblen.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblen.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblen.Location = New System.Drawing.Point(912, 392)
        Me.lblen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblen.Name = "lblen"
        Me.lblen.Size = New System.Drawing.Size(40, 29)
        Me.lblen.TabIndex = 177
        Me.lblen.Text = "円"
        Me.lblen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(912, 423)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 29)
        Me.Label1.TabIndex = 178
        Me.Label1.Text = "円"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSonotaInf
        '
        Me.lblSonotaInf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSonotaInf.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSonotaInf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSonotaInf.Location = New System.Drawing.Point(16, 500)
        Me.lblSonotaInf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSonotaInf.Name = "lblSonotaInf"
        Me.lblSonotaInf.Size = New System.Drawing.Size(136, 25)
        Me.lblSonotaInf.TabIndex = 0
        Me.lblSonotaInf.Text = "その他情報"
        Me.lblSonotaInf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpace
        '
        Me.lblSpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSpace.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSpace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpace.Location = New System.Drawing.Point(16, 707)
        Me.lblSpace.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(624, 29)
        Me.lblSpace.TabIndex = 0
        Me.lblSpace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(992, 576)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "児童情報"
        '
        'btnBackSansho
        '
        Me.btnBackSansho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBackSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBackSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBackSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBackSansho.Location = New System.Drawing.Point(8, 649)
        Me.btnBackSansho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBackSansho.Name = "btnBackSansho"
        Me.btnBackSansho.Size = New System.Drawing.Size(107, 31)
        Me.btnBackSansho.TabIndex = 100
        Me.btnBackSansho.Text = "戻　る"
        Me.btnBackSansho.UseVisualStyleBackColor = False
        Me.btnBackSansho.Visible = False
        '
        'btnExec
        '
        Me.btnExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'Frm_Jidou_Master_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBackSansho)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Jidou_Master_Main"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.btnBackSansho, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.pnlNyo.ResumeLayout(False)
        Me.pnlNyo.PerformLayout()
        Me.pnlSaigai.ResumeLayout(False)
        Me.pnlSaigai.PerformLayout()
        Me.pnlGyochu.ResumeLayout(False)
        Me.pnlGyochu.PerformLayout()
        Me.grpGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
