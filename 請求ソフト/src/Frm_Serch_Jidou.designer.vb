<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Serch_Jidou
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
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
		Me.dgvJidou = New System.Windows.Forms.DataGridView()
		Me.btnBack = New System.Windows.Forms.Button()
		Me.btnExec = New System.Windows.Forms.Button()
		Me.lblJidouCd = New System.Windows.Forms.Label()
		Me.lblJidouShi = New System.Windows.Forms.Label()
		Me.lblJidouMei = New System.Windows.Forms.Label()
		Me.lblNenrei = New System.Windows.Forms.Label()
		Me.lblTaishouYM1 = New System.Windows.Forms.Label()
		Me.lblHan = New System.Windows.Forms.Label()
		Me.lblTaishouYM2 = New System.Windows.Forms.Label()
		Me.lblNendo = New System.Windows.Forms.Label()
		Me.lblClass = New System.Windows.Forms.Label()
		Me.dgcJidouCd = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcJidouNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcNinteiKb = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcSeinenDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.grpGroupBox1.SuspendLayout()
		CType(Me.dgvJidou, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'grpGroupBox1
		'
		Me.grpGroupBox1.Controls.Add(Me.dgvJidou)
		Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
		Me.grpGroupBox1.Location = New System.Drawing.Point(8, 48)
		Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
		Me.grpGroupBox1.Name = "grpGroupBox1"
		Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
		Me.grpGroupBox1.Size = New System.Drawing.Size(648, 544)
		Me.grpGroupBox1.TabIndex = 0
		Me.grpGroupBox1.TabStop = False
		Me.grpGroupBox1.Text = "児童一覧"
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
		Me.dgvJidou.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcJidouCd, Me.dgcJidouNm, Me.dgcNinteiKb, Me.dgcSeinenDate})
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle5.Font = New System.Drawing.Font("メイリオ", 11.0!)
		DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
		DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvJidou.DefaultCellStyle = DataGridViewCellStyle5
		Me.dgvJidou.Location = New System.Drawing.Point(16, 30)
		Me.dgvJidou.Margin = New System.Windows.Forms.Padding(4)
		Me.dgvJidou.MultiSelect = False
		Me.dgvJidou.Name = "dgvJidou"
		Me.dgvJidou.ReadOnly = True
		Me.dgvJidou.RowHeadersVisible = False
		Me.dgvJidou.RowTemplate.Height = 21
		Me.dgvJidou.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvJidou.Size = New System.Drawing.Size(616, 498)
		Me.dgvJidou.StandardTab = True
		Me.dgvJidou.TabIndex = 1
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
		Me.btnBack.TabIndex = 3
		Me.btnBack.Text = "キャンセル"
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
		Me.btnExec.TabIndex = 2
		Me.btnExec.Text = "特　定"
		Me.btnExec.UseVisualStyleBackColor = False
		'
		'lblJidouCd
		'
		Me.lblJidouCd.Location = New System.Drawing.Point(560, 13)
		Me.lblJidouCd.Name = "lblJidouCd"
		Me.lblJidouCd.Size = New System.Drawing.Size(15, 15)
		Me.lblJidouCd.TabIndex = 4
		Me.lblJidouCd.Visible = False
		'
		'lblJidouShi
		'
		Me.lblJidouShi.Location = New System.Drawing.Point(584, 13)
		Me.lblJidouShi.Name = "lblJidouShi"
		Me.lblJidouShi.Size = New System.Drawing.Size(15, 15)
		Me.lblJidouShi.TabIndex = 5
		Me.lblJidouShi.Visible = False
		'
		'lblJidouMei
		'
		Me.lblJidouMei.Location = New System.Drawing.Point(608, 13)
		Me.lblJidouMei.Name = "lblJidouMei"
		Me.lblJidouMei.Size = New System.Drawing.Size(15, 15)
		Me.lblJidouMei.TabIndex = 6
		Me.lblJidouMei.Visible = False
		'
		'lblNenrei
		'
		Me.lblNenrei.Location = New System.Drawing.Point(632, 13)
		Me.lblNenrei.Name = "lblNenrei"
		Me.lblNenrei.Size = New System.Drawing.Size(15, 15)
		Me.lblNenrei.TabIndex = 7
		Me.lblNenrei.Visible = False
		'
		'lblTaishouYM1
		'
		Me.lblTaishouYM1.Location = New System.Drawing.Point(512, 13)
		Me.lblTaishouYM1.Name = "lblTaishouYM1"
		Me.lblTaishouYM1.Size = New System.Drawing.Size(15, 15)
		Me.lblTaishouYM1.TabIndex = 8
		Me.lblTaishouYM1.Visible = False
		'
		'lblHan
		'
		Me.lblHan.BackColor = System.Drawing.Color.White
		Me.lblHan.Location = New System.Drawing.Point(488, 13)
		Me.lblHan.Name = "lblHan"
		Me.lblHan.Size = New System.Drawing.Size(15, 15)
		Me.lblHan.TabIndex = 117
		Me.lblHan.Visible = False
		'
		'lblTaishouYM2
		'
		Me.lblTaishouYM2.Location = New System.Drawing.Point(536, 13)
		Me.lblTaishouYM2.Name = "lblTaishouYM2"
		Me.lblTaishouYM2.Size = New System.Drawing.Size(15, 15)
		Me.lblTaishouYM2.TabIndex = 118
		Me.lblTaishouYM2.Visible = False
		'
		'lblNendo
		'
		Me.lblNendo.BackColor = System.Drawing.Color.White
		Me.lblNendo.Location = New System.Drawing.Point(464, 13)
		Me.lblNendo.Name = "lblNendo"
		Me.lblNendo.Size = New System.Drawing.Size(15, 15)
		Me.lblNendo.TabIndex = 119
		Me.lblNendo.Visible = False
		'
		'lblClass
		'
		Me.lblClass.BackColor = System.Drawing.Color.White
		Me.lblClass.Location = New System.Drawing.Point(440, 13)
		Me.lblClass.Name = "lblClass"
		Me.lblClass.Size = New System.Drawing.Size(15, 15)
		Me.lblClass.TabIndex = 120
		Me.lblClass.Visible = False
		'
		'dgcJidouCd
		'
		Me.dgcJidouCd.DataPropertyName = "NINTEISHO_NO"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.dgcJidouCd.DefaultCellStyle = DataGridViewCellStyle3
		Me.dgcJidouCd.HeaderText = "認定証番号"
		Me.dgcJidouCd.Name = "dgcJidouCd"
		Me.dgcJidouCd.ReadOnly = True
		Me.dgcJidouCd.Width = 150
		'
		'dgcJidouNm
		'
		Me.dgcJidouNm.DataPropertyName = "JIDOU_NAME"
		DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgcJidouNm.DefaultCellStyle = DataGridViewCellStyle4
		Me.dgcJidouNm.HeaderText = "児童名"
		Me.dgcJidouNm.Name = "dgcJidouNm"
		Me.dgcJidouNm.ReadOnly = True
		Me.dgcJidouNm.Width = 306
		'
		'dgcNinteiKb
		'
		Me.dgcNinteiKb.DataPropertyName = "NINTEI_KBN"
		Me.dgcNinteiKb.HeaderText = "認定区分"
		Me.dgcNinteiKb.Name = "dgcNinteiKb"
		Me.dgcNinteiKb.ReadOnly = True
		Me.dgcNinteiKb.Width = 140
		'
		'dgcSeinenDate
		'
		Me.dgcSeinenDate.DataPropertyName = "JIDOU_SEINEN_DATE"
		Me.dgcSeinenDate.HeaderText = "生年月日"
		Me.dgcSeinenDate.Name = "dgcSeinenDate"
		Me.dgcSeinenDate.ReadOnly = True
		Me.dgcSeinenDate.Visible = False
		'
		'Frm_Serch_Jidou
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(664, 642)
		Me.Controls.Add(Me.lblClass)
		Me.Controls.Add(Me.lblNendo)
		Me.Controls.Add(Me.lblTaishouYM2)
		Me.Controls.Add(Me.lblHan)
		Me.Controls.Add(Me.lblTaishouYM1)
		Me.Controls.Add(Me.lblNenrei)
		Me.Controls.Add(Me.lblJidouMei)
		Me.Controls.Add(Me.lblJidouShi)
		Me.Controls.Add(Me.lblJidouCd)
		Me.Controls.Add(Me.btnBack)
		Me.Controls.Add(Me.btnExec)
		Me.Controls.Add(Me.grpGroupBox1)
		Me.Margin = New System.Windows.Forms.Padding(5)
		Me.Name = "Frm_Serch_Jidou"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "児童検索"
		Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
		Me.Controls.SetChildIndex(Me.btnExec, 0)
		Me.Controls.SetChildIndex(Me.btnBack, 0)
		Me.Controls.SetChildIndex(Me.lblJidouCd, 0)
		Me.Controls.SetChildIndex(Me.lblJidouShi, 0)
		Me.Controls.SetChildIndex(Me.lblJidouMei, 0)
		Me.Controls.SetChildIndex(Me.lblNenrei, 0)
		Me.Controls.SetChildIndex(Me.lblTaishouYM1, 0)
		Me.Controls.SetChildIndex(Me.lblHan, 0)
		Me.Controls.SetChildIndex(Me.lblTaishouYM2, 0)
		Me.Controls.SetChildIndex(Me.lblNendo, 0)
		Me.Controls.SetChildIndex(Me.lblClass, 0)
		Me.grpGroupBox1.ResumeLayout(False)
		CType(Me.dgvJidou, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents dgvJidou As System.Windows.Forms.DataGridView
	Friend WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents btnExec As System.Windows.Forms.Button
	Friend WithEvents lblJidouCd As System.Windows.Forms.Label
	Friend WithEvents lblJidouShi As System.Windows.Forms.Label
	Friend WithEvents lblJidouMei As System.Windows.Forms.Label
	Friend WithEvents lblNenrei As System.Windows.Forms.Label
	Friend WithEvents lblTaishouYM1 As System.Windows.Forms.Label
	Friend WithEvents lblHan As System.Windows.Forms.Label
	Friend WithEvents lblTaishouYM2 As System.Windows.Forms.Label
	Friend WithEvents lblNendo As System.Windows.Forms.Label
	Friend WithEvents lblClass As System.Windows.Forms.Label
	Friend WithEvents dgcJidouCd As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcJidouNm As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcNinteiKb As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcSeinenDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
