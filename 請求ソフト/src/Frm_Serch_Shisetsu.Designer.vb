<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Serch_Shisetsu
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvShisetsu = New System.Windows.Forms.DataGridView()
        Me.dgcShisetsuCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKouritsuShiritsuKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouKaishi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.cmbShisetsuKb = New System.Windows.Forms.ComboBox()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.lblShisetsuNm = New System.Windows.Forms.Label()
        Me.txtShisetsuCd = New System.Windows.Forms.TextBox()
        Me.btnShisetsuKensaku = New System.Windows.Forms.Button()
        Me.lblShisetsuCd = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.lblFlg = New System.Windows.Forms.Label()
        CType(Me.dgvShisetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvShisetsu
        '
        Me.dgvShisetsu.AllowUserToAddRows = False
        Me.dgvShisetsu.AllowUserToDeleteRows = False
        Me.dgvShisetsu.AllowUserToResizeColumns = False
        Me.dgvShisetsu.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvShisetsu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvShisetsu.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvShisetsu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvShisetsu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShisetsu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcShisetsuCd, Me.dgcShisetsuNm, Me.dgcShisetsuKb, Me.dgcKouritsuShiritsuKb, Me.dgcTekiyouKaishi})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShisetsu.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvShisetsu.Location = New System.Drawing.Point(8, 136)
        Me.dgvShisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvShisetsu.MultiSelect = False
        Me.dgvShisetsu.Name = "dgvShisetsu"
        Me.dgvShisetsu.ReadOnly = True
        Me.dgvShisetsu.RowHeadersVisible = False
        Me.dgvShisetsu.RowTemplate.Height = 21
        Me.dgvShisetsu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShisetsu.Size = New System.Drawing.Size(632, 400)
        Me.dgvShisetsu.StandardTab = True
        Me.dgvShisetsu.TabIndex = 5
        '
        'dgcShisetsuCd
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcShisetsuCd.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcShisetsuCd.HeaderText = "施設・事業所番号"
        Me.dgcShisetsuCd.Name = "dgcShisetsuCd"
        Me.dgcShisetsuCd.ReadOnly = True
        Me.dgcShisetsuCd.Width = 140
        '
        'dgcShisetsuNm
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcShisetsuNm.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcShisetsuNm.HeaderText = "施設・事業所名"
        Me.dgcShisetsuNm.Name = "dgcShisetsuNm"
        Me.dgcShisetsuNm.ReadOnly = True
        Me.dgcShisetsuNm.Width = 252
        '
        'dgcShisetsuKb
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcShisetsuKb.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcShisetsuKb.HeaderText = "施設・事業所種別"
        Me.dgcShisetsuKb.Name = "dgcShisetsuKb"
        Me.dgcShisetsuKb.ReadOnly = True
        Me.dgcShisetsuKb.Width = 220
        '
        'dgcKouritsuShiritsuKb
        '
        Me.dgcKouritsuShiritsuKb.HeaderText = "公立私立区分"
        Me.dgcKouritsuShiritsuKb.Name = "dgcKouritsuShiritsuKb"
        Me.dgcKouritsuShiritsuKb.ReadOnly = True
        Me.dgcKouritsuShiritsuKb.Visible = False
        '
        'dgcTekiyouKaishi
        '
        Me.dgcTekiyouKaishi.HeaderText = "適用期間(開始)"
        Me.dgcTekiyouKaishi.Name = "dgcTekiyouKaishi"
        Me.dgcTekiyouKaishi.ReadOnly = True
        Me.dgcTekiyouKaishi.Visible = False
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Controls.Add(Me.dgvShisetsu)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(648, 544)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "施設・事業所一覧"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.cmbShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuCd)
        Me.pnlPanel1.Controls.Add(Me.btnShisetsuKensaku)
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuCd)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(632, 107)
        Me.pnlPanel1.TabIndex = 10
        '
        'cmbShisetsuKb
        '
        Me.cmbShisetsuKb.BackColor = System.Drawing.Color.White
        Me.cmbShisetsuKb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbShisetsuKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShisetsuKb.FormattingEnabled = True
        Me.cmbShisetsuKb.IntegralHeight = False
        Me.cmbShisetsuKb.ItemHeight = 23
        Me.cmbShisetsuKb.Location = New System.Drawing.Point(144, 72)
        Me.cmbShisetsuKb.Name = "cmbShisetsuKb"
        Me.cmbShisetsuKb.Size = New System.Drawing.Size(280, 29)
        Me.cmbShisetsuKb.TabIndex = 3
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShisetsuNm.Location = New System.Drawing.Point(144, 40)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.MaxLength = 30
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(280, 29)
        Me.txtShisetsuNm.TabIndex = 2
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
        Me.lblShisetsuKb.TabIndex = 7
        Me.lblShisetsuKb.Text = "施設・事業所種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShisetsuNm
        '
        Me.lblShisetsuNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuNm.Location = New System.Drawing.Point(8, 40)
        Me.lblShisetsuNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuNm.Name = "lblShisetsuNm"
        Me.lblShisetsuNm.Size = New System.Drawing.Size(120, 30)
        Me.lblShisetsuNm.TabIndex = 0
        Me.lblShisetsuNm.Text = "施設・事業所名"
        Me.lblShisetsuNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShisetsuCd
        '
        Me.txtShisetsuCd.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtShisetsuCd.Location = New System.Drawing.Point(144, 8)
        Me.txtShisetsuCd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuCd.MaxLength = 13
        Me.txtShisetsuCd.Name = "txtShisetsuCd"
        Me.txtShisetsuCd.Size = New System.Drawing.Size(128, 29)
        Me.txtShisetsuCd.TabIndex = 1
        '
        'btnShisetsuKensaku
        '
        Me.btnShisetsuKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShisetsuKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuKensaku.Location = New System.Drawing.Point(528, 71)
        Me.btnShisetsuKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShisetsuKensaku.Name = "btnShisetsuKensaku"
        Me.btnShisetsuKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnShisetsuKensaku.TabIndex = 4
        Me.btnShisetsuKensaku.Text = "絞　込"
        Me.btnShisetsuKensaku.UseVisualStyleBackColor = False
        '
        'lblShisetsuCd
        '
        Me.lblShisetsuCd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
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
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(552, 606)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "キャンセル"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(440, 606)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 5
        Me.btnExec.Text = "特　定"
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
        'Frm_Serch_Shisetsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 642)
        Me.Controls.Add(Me.lblFlg)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Serch_Shisetsu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "施設検索"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.lblFlg, 0)
        CType(Me.dgvShisetsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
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
    Friend WithEvents cmbShisetsuKb As System.Windows.Forms.ComboBox
    Friend WithEvents lblShisetsuKb As System.Windows.Forms.Label
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFlg As System.Windows.Forms.Label
    Friend WithEvents dgcShisetsuCd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuNm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuKb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcKouritsuShiritsuKb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouKaishi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
