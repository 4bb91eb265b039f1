<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Monthly_Input_Master_Main_Combo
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblSOURCE_SHISETSU_NO = New System.Windows.Forms.Label()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.lblWarn = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblLABEL1CODE = New System.Windows.Forms.Label()
        Me.btnKensaku = New System.Windows.Forms.Button()
        Me.cboLabel1 = New System.Windows.Forms.ComboBox()
        Me.lblLabel1 = New System.Windows.Forms.Label()
        Me.lblSOURCE_INPUT_SBT = New System.Windows.Forms.Label()
        Me.txtCALENDAR_YEAR = New System.Windows.Forms.TextBox()
        Me.lblINPUT_SBT = New System.Windows.Forms.Label()
        Me.lblCALENDAR_YEAR = New System.Windows.Forms.Label()
        Me.dgvMonthlyInput = New System.Windows.Forms.DataGridView()
        Me.dgcMonthly = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNinzu = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.grpKensaku = New System.Windows.Forms.GroupBox()
        Me.pnlKensaku = New System.Windows.Forms.Panel()
        Me.txtINPUT_SBT = New System.Windows.Forms.TextBox()
        Me.lblJyotai = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.pnlInfo.SuspendLayout()
        CType(Me.dgvMonthlyInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpKensaku.SuspendLayout()
        Me.pnlKensaku.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSOURCE_SHISETSU_NO
        '
        Me.lblSOURCE_SHISETSU_NO.AutoSize = True
        Me.lblSOURCE_SHISETSU_NO.BackColor = System.Drawing.Color.Yellow
        Me.lblSOURCE_SHISETSU_NO.Location = New System.Drawing.Point(360, 8)
        Me.lblSOURCE_SHISETSU_NO.Name = "lblSOURCE_SHISETSU_NO"
        Me.lblSOURCE_SHISETSU_NO.Size = New System.Drawing.Size(303, 33)
        Me.lblSOURCE_SHISETSU_NO.TabIndex = 566
        Me.lblSOURCE_SHISETSU_NO.Text = "lblSOURCE_SHISETSU_NO"
        Me.lblSOURCE_SHISETSU_NO.Visible = False
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlInfo.Controls.Add(Me.lblWarn)
        Me.pnlInfo.Controls.Add(Me.lblHeader)
        Me.pnlInfo.Controls.Add(Me.lblSOURCE_SHISETSU_NO)
        Me.pnlInfo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.pnlInfo.Location = New System.Drawing.Point(8, 48)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(584, 72)
        Me.pnlInfo.TabIndex = 567
        '
        'lblWarn
        '
        Me.lblWarn.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWarn.ForeColor = System.Drawing.Color.Red
        Me.lblWarn.Location = New System.Drawing.Point(0, 40)
        Me.lblWarn.Name = "lblWarn"
        Me.lblWarn.Size = New System.Drawing.Size(584, 29)
        Me.lblWarn.TabIndex = 575
        Me.lblWarn.Text = "警告メッセージ表示"
        Me.lblWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWarn.Visible = False
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(0, 8)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(232, 29)
        Me.lblHeader.TabIndex = 570
        Me.lblHeader.Text = "各月の値を入力してください。"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLABEL1CODE
        '
        Me.lblLABEL1CODE.AutoSize = True
        Me.lblLABEL1CODE.BackColor = System.Drawing.Color.Yellow
        Me.lblLABEL1CODE.Location = New System.Drawing.Point(8, 152)
        Me.lblLABEL1CODE.Name = "lblLABEL1CODE"
        Me.lblLABEL1CODE.Size = New System.Drawing.Size(184, 33)
        Me.lblLABEL1CODE.TabIndex = 571
        Me.lblLABEL1CODE.Text = "lblLABEL1CODE"
        Me.lblLABEL1CODE.Visible = False
        '
        'btnKensaku
        '
        Me.btnKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKensaku.Location = New System.Drawing.Point(144, 309)
        Me.btnKensaku.Name = "btnKensaku"
        Me.btnKensaku.Size = New System.Drawing.Size(107, 31)
        Me.btnKensaku.TabIndex = 568
        Me.btnKensaku.Text = "検　索"
        Me.btnKensaku.UseVisualStyleBackColor = False
        '
        'cboLabel1
        '
        Me.cboLabel1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboLabel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabel1.FormattingEnabled = True
        Me.cboLabel1.Location = New System.Drawing.Point(99, 176)
        Me.cboLabel1.Name = "cboLabel1"
        Me.cboLabel1.Size = New System.Drawing.Size(154, 41)
        Me.cboLabel1.TabIndex = 574
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblLabel1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel1.Location = New System.Drawing.Point(8, 176)
        Me.lblLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(88, 29)
        Me.lblLabel1.TabIndex = 573
        Me.lblLabel1.Text = "Label1"
        Me.lblLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSOURCE_INPUT_SBT
        '
        Me.lblSOURCE_INPUT_SBT.AutoSize = True
        Me.lblSOURCE_INPUT_SBT.BackColor = System.Drawing.Color.Yellow
        Me.lblSOURCE_INPUT_SBT.Location = New System.Drawing.Point(8, 40)
        Me.lblSOURCE_INPUT_SBT.Name = "lblSOURCE_INPUT_SBT"
        Me.lblSOURCE_INPUT_SBT.Size = New System.Drawing.Size(269, 33)
        Me.lblSOURCE_INPUT_SBT.TabIndex = 572
        Me.lblSOURCE_INPUT_SBT.Text = "lblSOURCE_INPUT_SBT"
        Me.lblSOURCE_INPUT_SBT.Visible = False
        '
        'txtCALENDAR_YEAR
        '
        Me.txtCALENDAR_YEAR.Location = New System.Drawing.Point(99, 120)
        Me.txtCALENDAR_YEAR.MaxLength = 4
        Me.txtCALENDAR_YEAR.Name = "txtCALENDAR_YEAR"
        Me.txtCALENDAR_YEAR.Size = New System.Drawing.Size(61, 40)
        Me.txtCALENDAR_YEAR.TabIndex = 569
        Me.txtCALENDAR_YEAR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblINPUT_SBT
        '
        Me.lblINPUT_SBT.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblINPUT_SBT.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblINPUT_SBT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblINPUT_SBT.Location = New System.Drawing.Point(8, 64)
        Me.lblINPUT_SBT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblINPUT_SBT.Name = "lblINPUT_SBT"
        Me.lblINPUT_SBT.Size = New System.Drawing.Size(88, 29)
        Me.lblINPUT_SBT.TabIndex = 547
        Me.lblINPUT_SBT.Text = "入力種別"
        Me.lblINPUT_SBT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCALENDAR_YEAR
        '
        Me.lblCALENDAR_YEAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblCALENDAR_YEAR.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblCALENDAR_YEAR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCALENDAR_YEAR.Location = New System.Drawing.Point(8, 120)
        Me.lblCALENDAR_YEAR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCALENDAR_YEAR.Name = "lblCALENDAR_YEAR"
        Me.lblCALENDAR_YEAR.Size = New System.Drawing.Size(88, 29)
        Me.lblCALENDAR_YEAR.TabIndex = 546
        Me.lblCALENDAR_YEAR.Text = "年度"
        Me.lblCALENDAR_YEAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvMonthlyInput
        '
        Me.dgvMonthlyInput.AllowUserToAddRows = False
        Me.dgvMonthlyInput.AllowUserToDeleteRows = False
        Me.dgvMonthlyInput.AllowUserToResizeColumns = False
        Me.dgvMonthlyInput.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvMonthlyInput.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMonthlyInput.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMonthlyInput.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMonthlyInput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMonthlyInput.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMonthly, Me.dgcNinzu})
        Me.dgvMonthlyInput.Location = New System.Drawing.Point(8, 128)
        Me.dgvMonthlyInput.MultiSelect = False
        Me.dgvMonthlyInput.Name = "dgvMonthlyInput"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMonthlyInput.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMonthlyInput.RowHeadersVisible = False
        Me.dgvMonthlyInput.RowHeadersWidth = 30
        Me.dgvMonthlyInput.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvMonthlyInput.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMonthlyInput.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvMonthlyInput.RowTemplate.Height = 29
        Me.dgvMonthlyInput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvMonthlyInput.ShowCellToolTips = False
        Me.dgvMonthlyInput.Size = New System.Drawing.Size(303, 381)
        Me.dgvMonthlyInput.StandardTab = True
        Me.dgvMonthlyInput.TabIndex = 568
        '
        'dgcMonthly
        '
        Me.dgcMonthly.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgcMonthly.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcMonthly.HeaderText = "月"
        Me.dgcMonthly.MinimumWidth = 8
        Me.dgcMonthly.Name = "dgcMonthly"
        Me.dgcMonthly.ReadOnly = True
        Me.dgcMonthly.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcMonthly.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcMonthly.Width = 150
        '
        'dgcNinzu
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgcNinzu.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcNinzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dgcNinzu.HeaderText = "コード略語2"
        Me.dgcNinzu.MinimumWidth = 8
        Me.dgcNinzu.Name = "dgcNinzu"
        Me.dgcNinzu.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcNinzu.Width = 200
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(8, 525)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 570
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(485, 525)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 569
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'grpKensaku
        '
        Me.grpKensaku.Controls.Add(Me.pnlKensaku)
        Me.grpKensaku.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpKensaku.Location = New System.Drawing.Point(320, 128)
        Me.grpKensaku.Name = "grpKensaku"
        Me.grpKensaku.Size = New System.Drawing.Size(272, 381)
        Me.grpKensaku.TabIndex = 575
        Me.grpKensaku.TabStop = False
        Me.grpKensaku.Text = "検索条件"
        '
        'pnlKensaku
        '
        Me.pnlKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlKensaku.Controls.Add(Me.lblCALENDAR_YEAR)
        Me.pnlKensaku.Controls.Add(Me.txtINPUT_SBT)
        Me.pnlKensaku.Controls.Add(Me.lblJyotai)
        Me.pnlKensaku.Controls.Add(Me.lblINPUT_SBT)
        Me.pnlKensaku.Controls.Add(Me.lblSOURCE_INPUT_SBT)
        Me.pnlKensaku.Controls.Add(Me.lblLABEL1CODE)
        Me.pnlKensaku.Controls.Add(Me.txtCALENDAR_YEAR)
        Me.pnlKensaku.Controls.Add(Me.btnKensaku)
        Me.pnlKensaku.Controls.Add(Me.lblLabel1)
        Me.pnlKensaku.Controls.Add(Me.cboLabel1)
        Me.pnlKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.pnlKensaku.Location = New System.Drawing.Point(8, 24)
        Me.pnlKensaku.Name = "pnlKensaku"
        Me.pnlKensaku.Size = New System.Drawing.Size(256, 349)
        Me.pnlKensaku.TabIndex = 576
        '
        'txtINPUT_SBT
        '
        Me.txtINPUT_SBT.Location = New System.Drawing.Point(99, 64)
        Me.txtINPUT_SBT.MaxLength = 4
        Me.txtINPUT_SBT.Name = "txtINPUT_SBT"
        Me.txtINPUT_SBT.Size = New System.Drawing.Size(154, 40)
        Me.txtINPUT_SBT.TabIndex = 576
        Me.txtINPUT_SBT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJyotai
        '
        Me.lblJyotai.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblJyotai.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJyotai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJyotai.Location = New System.Drawing.Point(8, 8)
        Me.lblJyotai.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJyotai.Name = "lblJyotai"
        Me.lblJyotai.Size = New System.Drawing.Size(144, 28)
        Me.lblJyotai.TabIndex = 575
        Me.lblJyotai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 520)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 43)
        Me.Label1.TabIndex = 576
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 33)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(366, 467)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "FAQ1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(356, 457)
        Me.SplitContainer1.SplitterDistance = 118
        Me.SplitContainer1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(356, 118)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "土曜日利用希望があり開所したが、当日キャンセルにより利用する子どもがいなくなった場合の取り扱い"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(0, 0)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(356, 335)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "事前に利用希望があり開所したのであれば、当日に利用する子どもがいなくなり保育の提供ができなくなったとしても、 開所しているものと取り扱います。"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 29)
        Me.TabControl1.Location = New System.Drawing.Point(607, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(374, 504)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 577
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 33)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(366, 467)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "FAQ2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TextBox4)
        Me.SplitContainer2.Size = New System.Drawing.Size(356, 457)
        Me.SplitContainer2.SplitterDistance = 118
        Me.SplitContainer2.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(0, 0)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(356, 118)
        Me.TextBox3.TabIndex = 0
        Me.TextBox3.Text = "土曜日が５日ある月の場合"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Location = New System.Drawing.Point(0, 0)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(356, 335)
        Me.TextBox4.TabIndex = 1
        Me.TextBox4.Text = "・土曜日のうち１日を閉所した場合は、「月に１日」の区分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・土曜日のうち" & _
    "２日を閉所した場合は、「月に２日」の区分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・土曜日のうち" & _
    "３日または４日を閉所した場合は、「月に３日以上」の区分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・土曜日のうち" & _
    "５日を閉所した場合は、「全て閉所」の区分"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 33)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(366, 467)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "FAQ3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.TextBox5)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox6)
        Me.SplitContainer3.Size = New System.Drawing.Size(360, 461)
        Me.SplitContainer3.SplitterDistance = 119
        Me.SplitContainer3.TabIndex = 2
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Location = New System.Drawing.Point(0, 0)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(360, 119)
        Me.TextBox5.TabIndex = 0
        Me.TextBox5.Text = "土曜日が４日ある月でそのうち１日が祝日の場合"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox6.Location = New System.Drawing.Point(0, 0)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(360, 338)
        Me.TextBox6.TabIndex = 1
        Me.TextBox6.Text = "・土曜日（祝日を除く）のうち１日を閉所した場合は、「月に１日」の区分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・土曜日（祝日を除く）のうち" & _
    "２日を閉所した場合は、「月に２日」の区分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・土曜日（祝日を除く）のうち" & _
    "３日を閉所した場合は、「全て閉所」の区分"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.SplitContainer4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 33)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(366, 467)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "FAQ4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.TextBox7)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.TextBox8)
        Me.SplitContainer4.Size = New System.Drawing.Size(360, 461)
        Me.SplitContainer4.SplitterDistance = 119
        Me.SplitContainer4.TabIndex = 2
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox7.Location = New System.Drawing.Point(0, 0)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(360, 119)
        Me.TextBox7.TabIndex = 0
        Me.TextBox7.Text = "年末年始に土曜日がある場合、閉所すると減算が適用されるのか"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox8.Location = New System.Drawing.Point(0, 0)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(360, 338)
        Me.TextBox8.TabIndex = 1
        Me.TextBox8.Text = "年末年始（12月29日から1月3日）の間にある土曜日については、閉所した場合であっても減算は適用されません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※土曜日が４日（うち１日祝日）ある月の場合と同じ考え方です。"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.SplitContainer5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 33)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(366, 467)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "FAQ5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox9)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.TextBox10)
        Me.SplitContainer5.Size = New System.Drawing.Size(360, 461)
        Me.SplitContainer5.SplitterDistance = 119
        Me.SplitContainer5.TabIndex = 2
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox9.Location = New System.Drawing.Point(0, 0)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(360, 119)
        Me.TextBox9.TabIndex = 0
        Me.TextBox9.Text = "本園・分園のいずれかが土曜保育を行っている場合"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TextBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox10.Location = New System.Drawing.Point(0, 0)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(360, 338)
        Me.TextBox10.TabIndex = 1
        Me.TextBox10.Text = "本園・分園いずれかで土曜保育を行っている場合は、いずれも開所扱いとなります。"
        '
        'Frm_Monthly_Input_Master_Main_Combo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpKensaku)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.dgvMonthlyInput)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Frm_Monthly_Input_Master_Main_Combo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Monthly_Input_Master_Main"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo, 0)
        Me.Controls.SetChildIndex(Me.dgvMonthlyInput, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.grpKensaku, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        CType(Me.dgvMonthlyInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpKensaku.ResumeLayout(False)
        Me.pnlKensaku.ResumeLayout(False)
        Me.pnlKensaku.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblSOURCE_SHISETSU_NO As System.Windows.Forms.Label
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents lblCALENDAR_YEAR As System.Windows.Forms.Label
    Friend WithEvents lblINPUT_SBT As System.Windows.Forms.Label
    Friend WithEvents btnKensaku As System.Windows.Forms.Button
    Friend WithEvents txtCALENDAR_YEAR As System.Windows.Forms.TextBox
    Friend WithEvents dgvMonthlyInput As System.Windows.Forms.DataGridView
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents lblSOURCE_INPUT_SBT As System.Windows.Forms.Label
    Friend WithEvents lblLABEL1CODE As System.Windows.Forms.Label
    Friend WithEvents cboLabel1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents lblWarn As System.Windows.Forms.Label
    Friend WithEvents grpKensaku As System.Windows.Forms.GroupBox
    Friend WithEvents pnlKensaku As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblJyotai As System.Windows.Forms.Label
    Friend WithEvents txtINPUT_SBT As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents dgcMonthly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNinzu As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
