<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Calendar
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblBUNEN_UMU = New System.Windows.Forms.Label()
        Me.txtSHISETSUSHUBETSU = New System.Windows.Forms.TextBox()
        Me.chkKAISHOYOUBI_23_SUN = New System.Windows.Forms.CheckBox()
        Me.chkKAISHOYOUBI_23_SUT = New System.Windows.Forms.CheckBox()
        Me.chkKAISHOYOUBI_23_WEEKDAY = New System.Windows.Forms.CheckBox()
        Me.chkKAISHOYOUBI_1_SUN = New System.Windows.Forms.CheckBox()
        Me.chkKAISHOYOUBI_1_SUT = New System.Windows.Forms.CheckBox()
        Me.chkKAISHOYOUBI_1_WEEKDAY = New System.Windows.Forms.CheckBox()
        Me.lblShisetsuNo = New System.Windows.Forms.Label()
        Me.lblJyotai = New System.Windows.Forms.Label()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.dtpTaishoYM = New System.Windows.Forms.DateTimePicker()
        Me.lblKihonInf = New System.Windows.Forms.Label()
        Me.lblSaiyouYMD = New System.Windows.Forms.Label()
        Me.dgvCalendar = New System.Windows.Forms.DataGridView()
        Me.dgcHIDUKE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcYoubi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKaisho_1GOU = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcKaisho_2Gou = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcKaisho_1GOU_BUNEN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcKaisho_2Gou_BUNEN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.lblFlg = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblWarn = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblBUNEN_UMU
        '
        Me.lblBUNEN_UMU.AutoSize = True
        Me.lblBUNEN_UMU.BackColor = System.Drawing.Color.Yellow
        Me.lblBUNEN_UMU.Location = New System.Drawing.Point(280, 24)
        Me.lblBUNEN_UMU.Name = "lblBUNEN_UMU"
        Me.lblBUNEN_UMU.Size = New System.Drawing.Size(122, 23)
        Me.lblBUNEN_UMU.TabIndex = 565
        Me.lblBUNEN_UMU.Text = "lblBUNEN_UMU"
        Me.lblBUNEN_UMU.Visible = False
        '
        'txtSHISETSUSHUBETSU
        '
        Me.txtSHISETSUSHUBETSU.BackColor = System.Drawing.Color.Yellow
        Me.txtSHISETSUSHUBETSU.Enabled = False
        Me.txtSHISETSUSHUBETSU.Location = New System.Drawing.Point(248, 8)
        Me.txtSHISETSUSHUBETSU.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSHISETSUSHUBETSU.MaxLength = 13
        Me.txtSHISETSUSHUBETSU.Name = "txtSHISETSUSHUBETSU"
        Me.txtSHISETSUSHUBETSU.ReadOnly = True
        Me.txtSHISETSUSHUBETSU.Size = New System.Drawing.Size(28, 29)
        Me.txtSHISETSUSHUBETSU.TabIndex = 564
        Me.txtSHISETSUSHUBETSU.Text = "12"
        Me.txtSHISETSUSHUBETSU.Visible = False
        '
        'chkKAISHOYOUBI_23_SUN
        '
        Me.chkKAISHOYOUBI_23_SUN.AutoSize = True
        Me.chkKAISHOYOUBI_23_SUN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkKAISHOYOUBI_23_SUN.Location = New System.Drawing.Point(424, 24)
        Me.chkKAISHOYOUBI_23_SUN.Name = "chkKAISHOYOUBI_23_SUN"
        Me.chkKAISHOYOUBI_23_SUN.Size = New System.Drawing.Size(15, 14)
        Me.chkKAISHOYOUBI_23_SUN.TabIndex = 563
        Me.chkKAISHOYOUBI_23_SUN.UseVisualStyleBackColor = False
        Me.chkKAISHOYOUBI_23_SUN.Visible = False
        '
        'chkKAISHOYOUBI_23_SUT
        '
        Me.chkKAISHOYOUBI_23_SUT.AutoSize = True
        Me.chkKAISHOYOUBI_23_SUT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkKAISHOYOUBI_23_SUT.Location = New System.Drawing.Point(408, 24)
        Me.chkKAISHOYOUBI_23_SUT.Name = "chkKAISHOYOUBI_23_SUT"
        Me.chkKAISHOYOUBI_23_SUT.Size = New System.Drawing.Size(15, 14)
        Me.chkKAISHOYOUBI_23_SUT.TabIndex = 562
        Me.chkKAISHOYOUBI_23_SUT.UseVisualStyleBackColor = False
        Me.chkKAISHOYOUBI_23_SUT.Visible = False
        '
        'chkKAISHOYOUBI_23_WEEKDAY
        '
        Me.chkKAISHOYOUBI_23_WEEKDAY.AutoSize = True
        Me.chkKAISHOYOUBI_23_WEEKDAY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkKAISHOYOUBI_23_WEEKDAY.Location = New System.Drawing.Point(392, 24)
        Me.chkKAISHOYOUBI_23_WEEKDAY.Name = "chkKAISHOYOUBI_23_WEEKDAY"
        Me.chkKAISHOYOUBI_23_WEEKDAY.Size = New System.Drawing.Size(15, 14)
        Me.chkKAISHOYOUBI_23_WEEKDAY.TabIndex = 561
        Me.chkKAISHOYOUBI_23_WEEKDAY.UseVisualStyleBackColor = False
        Me.chkKAISHOYOUBI_23_WEEKDAY.Visible = False
        '
        'chkKAISHOYOUBI_1_SUN
        '
        Me.chkKAISHOYOUBI_1_SUN.AutoSize = True
        Me.chkKAISHOYOUBI_1_SUN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkKAISHOYOUBI_1_SUN.Location = New System.Drawing.Point(424, 8)
        Me.chkKAISHOYOUBI_1_SUN.Name = "chkKAISHOYOUBI_1_SUN"
        Me.chkKAISHOYOUBI_1_SUN.Size = New System.Drawing.Size(15, 14)
        Me.chkKAISHOYOUBI_1_SUN.TabIndex = 560
        Me.chkKAISHOYOUBI_1_SUN.UseVisualStyleBackColor = False
        Me.chkKAISHOYOUBI_1_SUN.Visible = False
        '
        'chkKAISHOYOUBI_1_SUT
        '
        Me.chkKAISHOYOUBI_1_SUT.AutoSize = True
        Me.chkKAISHOYOUBI_1_SUT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkKAISHOYOUBI_1_SUT.Location = New System.Drawing.Point(408, 8)
        Me.chkKAISHOYOUBI_1_SUT.Name = "chkKAISHOYOUBI_1_SUT"
        Me.chkKAISHOYOUBI_1_SUT.Size = New System.Drawing.Size(15, 14)
        Me.chkKAISHOYOUBI_1_SUT.TabIndex = 559
        Me.chkKAISHOYOUBI_1_SUT.UseVisualStyleBackColor = False
        Me.chkKAISHOYOUBI_1_SUT.Visible = False
        '
        'chkKAISHOYOUBI_1_WEEKDAY
        '
        Me.chkKAISHOYOUBI_1_WEEKDAY.AutoSize = True
        Me.chkKAISHOYOUBI_1_WEEKDAY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkKAISHOYOUBI_1_WEEKDAY.Location = New System.Drawing.Point(392, 8)
        Me.chkKAISHOYOUBI_1_WEEKDAY.Name = "chkKAISHOYOUBI_1_WEEKDAY"
        Me.chkKAISHOYOUBI_1_WEEKDAY.Size = New System.Drawing.Size(15, 14)
        Me.chkKAISHOYOUBI_1_WEEKDAY.TabIndex = 558
        Me.chkKAISHOYOUBI_1_WEEKDAY.UseVisualStyleBackColor = False
        Me.chkKAISHOYOUBI_1_WEEKDAY.Visible = False
        '
        'lblShisetsuNo
        '
        Me.lblShisetsuNo.AutoSize = True
        Me.lblShisetsuNo.BackColor = System.Drawing.Color.Yellow
        Me.lblShisetsuNo.Location = New System.Drawing.Point(280, 8)
        Me.lblShisetsuNo.Name = "lblShisetsuNo"
        Me.lblShisetsuNo.Size = New System.Drawing.Size(108, 23)
        Me.lblShisetsuNo.TabIndex = 549
        Me.lblShisetsuNo.Text = "lblShisetsuNo"
        Me.lblShisetsuNo.Visible = False
        '
        'lblJyotai
        '
        Me.lblJyotai.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblJyotai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJyotai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJyotai.Location = New System.Drawing.Point(248, 43)
        Me.lblJyotai.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJyotai.Name = "lblJyotai"
        Me.lblJyotai.Size = New System.Drawing.Size(144, 28)
        Me.lblJyotai.TabIndex = 548
        Me.lblJyotai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoad.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnLoad.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnLoad.Location = New System.Drawing.Point(520, 43)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(107, 31)
        Me.btnLoad.TabIndex = 547
        Me.btnLoad.Text = "読" & Global.Microsoft.VisualBasic.ChrW(12288) & "込"
        Me.btnLoad.UseVisualStyleBackColor = False
        '
        'dtpTaishoYM
        '
        Me.dtpTaishoYM.CustomFormat = "yyyy年M月"
        Me.dtpTaishoYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishoYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishoYM.Location = New System.Drawing.Point(107, 43)
        Me.dtpTaishoYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishoYM.Name = "dtpTaishoYM"
        Me.dtpTaishoYM.Size = New System.Drawing.Size(128, 29)
        Me.dtpTaishoYM.TabIndex = 543
        Me.dtpTaishoYM.Value = New Date(2014, 7, 1, 0, 0, 0, 0)
        '
        'lblKihonInf
        '
        Me.lblKihonInf.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblKihonInf.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKihonInf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKihonInf.Location = New System.Drawing.Point(8, 8)
        Me.lblKihonInf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKihonInf.Name = "lblKihonInf"
        Me.lblKihonInf.Size = New System.Drawing.Size(211, 29)
        Me.lblKihonInf.TabIndex = 546
        Me.lblKihonInf.Text = "休日を設定してください。"
        Me.lblKihonInf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSaiyouYMD
        '
        Me.lblSaiyouYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSaiyouYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSaiyouYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaiyouYMD.Location = New System.Drawing.Point(8, 43)
        Me.lblSaiyouYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSaiyouYMD.Name = "lblSaiyouYMD"
        Me.lblSaiyouYMD.Size = New System.Drawing.Size(96, 29)
        Me.lblSaiyouYMD.TabIndex = 545
        Me.lblSaiyouYMD.Text = "対象年月"
        Me.lblSaiyouYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvCalendar
        '
        Me.dgvCalendar.AllowUserToAddRows = False
        Me.dgvCalendar.AllowUserToDeleteRows = False
        Me.dgvCalendar.AllowUserToResizeColumns = False
        Me.dgvCalendar.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvCalendar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCalendar.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvCalendar.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCalendar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCalendar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcHIDUKE, Me.dgcDay, Me.dgcYoubi, Me.dgcKaisho_1GOU, Me.dgcKaisho_2Gou, Me.dgcKaisho_1GOU_BUNEN, Me.dgcKaisho_2Gou_BUNEN})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCalendar.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCalendar.Location = New System.Drawing.Point(16, 168)
        Me.dgvCalendar.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCalendar.MultiSelect = False
        Me.dgvCalendar.Name = "dgvCalendar"
        Me.dgvCalendar.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dgvCalendar.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCalendar.RowTemplate.Height = 21
        Me.dgvCalendar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCalendar.Size = New System.Drawing.Size(632, 422)
        Me.dgvCalendar.StandardTab = True
        Me.dgvCalendar.TabIndex = 542
        '
        'dgcHIDUKE
        '
        Me.dgcHIDUKE.DataPropertyName = "HIDUKE"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgcHIDUKE.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcHIDUKE.HeaderText = "日付"
        Me.dgcHIDUKE.Name = "dgcHIDUKE"
        Me.dgcHIDUKE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcHIDUKE.Visible = False
        Me.dgcHIDUKE.Width = 5
        '
        'dgcDay
        '
        Me.dgcDay.DataPropertyName = "DAY"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dgcDay.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcDay.HeaderText = "日"
        Me.dgcDay.Name = "dgcDay"
        Me.dgcDay.ReadOnly = True
        Me.dgcDay.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcDay.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcDay.Width = 30
        '
        'dgcYoubi
        '
        Me.dgcYoubi.DataPropertyName = "YOUBI"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle5.Format = "D"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dgcYoubi.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcYoubi.HeaderText = "曜日"
        Me.dgcYoubi.Name = "dgcYoubi"
        Me.dgcYoubi.ReadOnly = True
        Me.dgcYoubi.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcYoubi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYoubi.Width = 80
        '
        'dgcKaisho_1GOU
        '
        Me.dgcKaisho_1GOU.DataPropertyName = "ER_FLG_HIKAKU"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle6.NullValue = False
        Me.dgcKaisho_1GOU.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcKaisho_1GOU.FalseValue = "0"
        Me.dgcKaisho_1GOU.HeaderText = "１号"
        Me.dgcKaisho_1GOU.Name = "dgcKaisho_1GOU"
        Me.dgcKaisho_1GOU.ReadOnly = True
        Me.dgcKaisho_1GOU.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcKaisho_1GOU.TrueValue = "true"
        Me.dgcKaisho_1GOU.Width = 125
        '
        'dgcKaisho_2Gou
        '
        Me.dgcKaisho_2Gou.DataPropertyName = "ER_FLG"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle9.NullValue = False
        Me.dgcKaisho_2Gou.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcKaisho_2Gou.FalseValue = "0"
        Me.dgcKaisho_2Gou.HeaderText = "２・３号"
        Me.dgcKaisho_2Gou.Name = "dgcKaisho_2Gou"
        Me.dgcKaisho_2Gou.ReadOnly = True
        Me.dgcKaisho_2Gou.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcKaisho_2Gou.TrueValue = "true"
        Me.dgcKaisho_2Gou.Width = 125
        '
        'dgcKaisho_1GOU_BUNEN
        '
        Me.dgcKaisho_1GOU_BUNEN.HeaderText = "１号_分園"
        Me.dgcKaisho_1GOU_BUNEN.Name = "dgcKaisho_1GOU_BUNEN"
        Me.dgcKaisho_1GOU_BUNEN.Width = 125
        '
        'dgcKaisho_2Gou_BUNEN
        '
        Me.dgcKaisho_2Gou_BUNEN.HeaderText = "２・３号_分園"
        Me.dgcKaisho_2Gou_BUNEN.Name = "dgcKaisho_2Gou_BUNEN"
        Me.dgcKaisho_2Gou_BUNEN.Width = 125
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(8, 606)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "戻" & Global.Microsoft.VisualBasic.ChrW(12288) & "る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(552, 606)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 5
        Me.btnExec.Text = "登" & Global.Microsoft.VisualBasic.ChrW(12288) & "録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblFlg
        '
        Me.lblFlg.Location = New System.Drawing.Point(600, 14)
        Me.lblFlg.Name = "lblFlg"
        Me.lblFlg.Size = New System.Drawing.Size(48, 15)
        Me.lblFlg.TabIndex = 7
        Me.lblFlg.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblWarn)
        Me.Panel1.Controls.Add(Me.lblBUNEN_UMU)
        Me.Panel1.Controls.Add(Me.btnLoad)
        Me.Panel1.Controls.Add(Me.txtSHISETSUSHUBETSU)
        Me.Panel1.Controls.Add(Me.chkKAISHOYOUBI_23_SUN)
        Me.Panel1.Controls.Add(Me.lblSaiyouYMD)
        Me.Panel1.Controls.Add(Me.lblShisetsuNo)
        Me.Panel1.Controls.Add(Me.chkKAISHOYOUBI_23_SUT)
        Me.Panel1.Controls.Add(Me.lblJyotai)
        Me.Panel1.Controls.Add(Me.dtpTaishoYM)
        Me.Panel1.Controls.Add(Me.chkKAISHOYOUBI_23_WEEKDAY)
        Me.Panel1.Controls.Add(Me.chkKAISHOYOUBI_1_SUN)
        Me.Panel1.Controls.Add(Me.chkKAISHOYOUBI_1_SUT)
        Me.Panel1.Controls.Add(Me.lblKihonInf)
        Me.Panel1.Controls.Add(Me.chkKAISHOYOUBI_1_WEEKDAY)
        Me.Panel1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Panel1.Location = New System.Drawing.Point(16, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 104)
        Me.Panel1.TabIndex = 566
        '
        'lblWarn
        '
        Me.lblWarn.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblWarn.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblWarn.ForeColor = System.Drawing.Color.Red
        Me.lblWarn.Location = New System.Drawing.Point(8, 74)
        Me.lblWarn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWarn.Name = "lblWarn"
        Me.lblWarn.Size = New System.Drawing.Size(616, 28)
        Me.lblWarn.TabIndex = 566
        Me.lblWarn.Text = "警告メッセージ表示"
        Me.lblWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWarn.Visible = False
        '
        'Frm_Calendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 642)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblFlg)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.dgvCalendar)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Calendar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "開所日カレンダー設定"
        Me.Controls.SetChildIndex(Me.dgvCalendar, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.lblFlg, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        CType(Me.dgvCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBack As Button
    Friend WithEvents btnExec As Button
    Friend WithEvents lblFlg As Label
    Friend WithEvents dgvCalendar As DataGridView
    Friend WithEvents dtpTaishoYM As DateTimePicker
    Friend WithEvents lblKihonInf As Label
    Friend WithEvents lblSaiyouYMD As Label
    Friend WithEvents lblJyotai As Label
    Friend WithEvents btnLoad As Button
    Friend WithEvents lblBUNEN_UMU As Label
    Friend WithEvents txtSHISETSUSHUBETSU As TextBox
    Friend WithEvents chkKAISHOYOUBI_23_SUN As CheckBox
    Friend WithEvents chkKAISHOYOUBI_23_SUT As CheckBox
    Friend WithEvents chkKAISHOYOUBI_23_WEEKDAY As CheckBox
    Friend WithEvents chkKAISHOYOUBI_1_SUN As CheckBox
    Friend WithEvents chkKAISHOYOUBI_1_SUT As CheckBox
    Friend WithEvents chkKAISHOYOUBI_1_WEEKDAY As CheckBox
    Friend WithEvents lblShisetsuNo As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dgcHIDUKE As DataGridViewTextBoxColumn
    Friend WithEvents dgcDay As DataGridViewTextBoxColumn
    Friend WithEvents dgcYoubi As DataGridViewTextBoxColumn
    Friend WithEvents dgcKaisho_1GOU As DataGridViewCheckBoxColumn
    Friend WithEvents dgcKaisho_2Gou As DataGridViewCheckBoxColumn
    Friend WithEvents dgcKaisho_1GOU_BUNEN As DataGridViewCheckBoxColumn
    Friend WithEvents dgcKaisho_2Gou_BUNEN As DataGridViewCheckBoxColumn
    Friend WithEvents lblWarn As Label
    Friend WithEvents ToolTip1 As ToolTip
End Class
