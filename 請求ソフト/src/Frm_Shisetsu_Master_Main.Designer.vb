<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Shisetsu_Master_Main
    Inherits 請求ソフト.Frm_Base_Main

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
        Me.lblSHISETSU_NO_Title = New System.Windows.Forms.Label()
        Me.txtSHISETSU_NO = New System.Windows.Forms.TextBox()
        Me.lblSHISETSUSHUBETSU_Title = New System.Windows.Forms.Label()
        Me.txtSHISETSUSHUBETSU = New System.Windows.Forms.TextBox()
        Me.lblShisetsuMasterPk = New System.Windows.Forms.Label()
        Me.lblShisetsuKb_arg = New System.Windows.Forms.Label()
        Me.dtpSHISETSU_TEKIYOU_START_arg = New System.Windows.Forms.DateTimePicker()
        Me.dgvKoumoku = New System.Windows.Forms.DataGridView()
        Me.btnCalendar = New System.Windows.Forms.Button()
        Me.cboINPUT_SBT = New System.Windows.Forms.ComboBox()
        Me.btnMonthlyInput = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.dgcKoumoku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAtai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvKoumoku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSHISETSU_NO_Title
        '
        Me.lblSHISETSU_NO_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSHISETSU_NO_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSHISETSU_NO_Title.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSHISETSU_NO_Title.Location = New System.Drawing.Point(20, 62)
        Me.lblSHISETSU_NO_Title.Name = "lblSHISETSU_NO_Title"
        Me.lblSHISETSU_NO_Title.Size = New System.Drawing.Size(150, 30)
        Me.lblSHISETSU_NO_Title.TabIndex = 0
        Me.lblSHISETSU_NO_Title.Text = "事業所番号"
        '
        'txtSHISETSU_NO
        '
        Me.txtSHISETSU_NO.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSHISETSU_NO.Location = New System.Drawing.Point(172, 62)
        Me.txtSHISETSU_NO.Name = "txtSHISETSU_NO"
        Me.txtSHISETSU_NO.Size = New System.Drawing.Size(160, 30)
        Me.txtSHISETSU_NO.TabIndex = 1
        Me.txtSHISETSU_NO.MaxLength = 13
        '
        'lblSHISETSUSHUBETSU_Title
        '
        Me.lblSHISETSUSHUBETSU_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSHISETSUSHUBETSU_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSHISETSUSHUBETSU_Title.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSHISETSUSHUBETSU_Title.Location = New System.Drawing.Point(360, 62)
        Me.lblSHISETSUSHUBETSU_Title.Name = "lblSHISETSUSHUBETSU_Title"
        Me.lblSHISETSUSHUBETSU_Title.Size = New System.Drawing.Size(150, 30)
        Me.lblSHISETSUSHUBETSU_Title.TabIndex = 0
        Me.lblSHISETSUSHUBETSU_Title.Text = "施設・事業所種別"
        '
        'txtSHISETSUSHUBETSU
        '
        Me.txtSHISETSUSHUBETSU.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSHISETSUSHUBETSU.Location = New System.Drawing.Point(512, 62)
        Me.txtSHISETSUSHUBETSU.Name = "txtSHISETSUSHUBETSU"
        Me.txtSHISETSUSHUBETSU.Size = New System.Drawing.Size(60, 30)
        Me.txtSHISETSUSHUBETSU.TabIndex = 2
        Me.txtSHISETSUSHUBETSU.MaxLength = 2
        Me.txtSHISETSUSHUBETSU.ReadOnly = True
        '
        'lblShisetsuMasterPk
        '
        Me.lblShisetsuMasterPk.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuMasterPk.Location = New System.Drawing.Point(600, 62)
        Me.lblShisetsuMasterPk.Name = "lblShisetsuMasterPk"
        Me.lblShisetsuMasterPk.Size = New System.Drawing.Size(40, 30)
        Me.lblShisetsuMasterPk.TabIndex = 0
        Me.lblShisetsuMasterPk.Visible = False
        '
        'lblShisetsuKb_arg
        '
        Me.lblShisetsuKb_arg.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuKb_arg.Location = New System.Drawing.Point(650, 62)
        Me.lblShisetsuKb_arg.Name = "lblShisetsuKb_arg"
        Me.lblShisetsuKb_arg.Size = New System.Drawing.Size(40, 30)
        Me.lblShisetsuKb_arg.TabIndex = 0
        Me.lblShisetsuKb_arg.Visible = False
        '
        'dtpSHISETSU_TEKIYOU_START_arg
        '
        Me.dtpSHISETSU_TEKIYOU_START_arg.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpSHISETSU_TEKIYOU_START_arg.Location = New System.Drawing.Point(700, 62)
        Me.dtpSHISETSU_TEKIYOU_START_arg.Name = "dtpSHISETSU_TEKIYOU_START_arg"
        Me.dtpSHISETSU_TEKIYOU_START_arg.Size = New System.Drawing.Size(150, 30)
        Me.dtpSHISETSU_TEKIYOU_START_arg.TabIndex = 0
        Me.dtpSHISETSU_TEKIYOU_START_arg.Visible = False
        '
        'dgvKoumoku
        '
        Me.dgvKoumoku.AllowUserToAddRows = False
        Me.dgvKoumoku.AllowUserToDeleteRows = False
        Me.dgvKoumoku.AllowUserToResizeRows = False
        Me.dgvKoumoku.BackgroundColor = System.Drawing.Color.White
        Me.dgvKoumoku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKoumoku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcKoumoku, Me.dgcAtai})
        Me.dgvKoumoku.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.dgvKoumoku.RowHeadersVisible = False
        Me.dgvKoumoku.RowTemplate.Height = 24
        Me.dgvKoumoku.Location = New System.Drawing.Point(20, 100)
        Me.dgvKoumoku.Name = "dgvKoumoku"
        Me.dgvKoumoku.Size = New System.Drawing.Size(968, 532)
        Me.dgvKoumoku.TabIndex = 3
        '
        'btnCalendar
        '
        Me.btnCalendar.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnCalendar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalendar.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCalendar.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCalendar.UseVisualStyleBackColor = False
        Me.btnCalendar.Location = New System.Drawing.Point(236, 649)
        Me.btnCalendar.Name = "btnCalendar"
        Me.btnCalendar.Size = New System.Drawing.Size(160, 31)
        Me.btnCalendar.TabIndex = 4
        Me.btnCalendar.Text = "開所日カレンダー"
        '
        'cboINPUT_SBT
        '
        Me.cboINPUT_SBT.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboINPUT_SBT.Location = New System.Drawing.Point(404, 651)
        Me.cboINPUT_SBT.Name = "cboINPUT_SBT"
        Me.cboINPUT_SBT.Size = New System.Drawing.Size(250, 30)
        Me.cboINPUT_SBT.TabIndex = 5
        Me.cboINPUT_SBT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnMonthlyInput
        '
        Me.btnMonthlyInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnMonthlyInput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonthlyInput.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnMonthlyInput.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnMonthlyInput.UseVisualStyleBackColor = False
        Me.btnMonthlyInput.Location = New System.Drawing.Point(660, 649)
        Me.btnMonthlyInput.Name = "btnMonthlyInput"
        Me.btnMonthlyInput.Size = New System.Drawing.Size(107, 31)
        Me.btnMonthlyInput.TabIndex = 6
        Me.btnMonthlyInput.Text = "月別入力"
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.UseVisualStyleBackColor = False
        Me.btnExec.Location = New System.Drawing.Point(776, 649)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 7
        Me.btnExec.Text = "登　録"
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.UseVisualStyleBackColor = False
        Me.btnBack.Location = New System.Drawing.Point(888, 649)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 8
        Me.btnBack.Text = "戻　る"
        '
        'dgcKoumoku
        '
        Me.dgcKoumoku.HeaderText = "項目"
        Me.dgcKoumoku.Name = "dgcKoumoku"
        Me.dgcKoumoku.ReadOnly = True
        Me.dgcKoumoku.Width = 380
        Me.dgcKoumoku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgcAtai
        '
        Me.dgcAtai.HeaderText = "値"
        Me.dgcAtai.Name = "dgcAtai"
        Me.dgcAtai.Width = 560
        Me.dgcAtai.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Frm_Shisetsu_Master_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.lblSHISETSU_NO_Title)
        Me.Controls.Add(Me.txtSHISETSU_NO)
        Me.Controls.Add(Me.lblSHISETSUSHUBETSU_Title)
        Me.Controls.Add(Me.txtSHISETSUSHUBETSU)
        Me.Controls.Add(Me.lblShisetsuMasterPk)
        Me.Controls.Add(Me.lblShisetsuKb_arg)
        Me.Controls.Add(Me.dtpSHISETSU_TEKIYOU_START_arg)
        Me.Controls.Add(Me.dgvKoumoku)
        Me.Controls.Add(Me.btnCalendar)
        Me.Controls.Add(Me.cboINPUT_SBT)
        Me.Controls.Add(Me.btnMonthlyInput)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBack)
        Me.Name = "Frm_Shisetsu_Master_Main"
        Me.Controls.SetChildIndex(Me.lblSHISETSU_NO_Title, 0)
        Me.Controls.SetChildIndex(Me.txtSHISETSU_NO, 0)
        Me.Controls.SetChildIndex(Me.lblSHISETSUSHUBETSU_Title, 0)
        Me.Controls.SetChildIndex(Me.txtSHISETSUSHUBETSU, 0)
        Me.Controls.SetChildIndex(Me.lblShisetsuMasterPk, 0)
        Me.Controls.SetChildIndex(Me.lblShisetsuKb_arg, 0)
        Me.Controls.SetChildIndex(Me.dtpSHISETSU_TEKIYOU_START_arg, 0)
        Me.Controls.SetChildIndex(Me.dgvKoumoku, 0)
        Me.Controls.SetChildIndex(Me.btnCalendar, 0)
        Me.Controls.SetChildIndex(Me.cboINPUT_SBT, 0)
        Me.Controls.SetChildIndex(Me.btnMonthlyInput, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        CType(Me.dgvKoumoku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSHISETSU_NO_Title As Label
    Friend WithEvents txtSHISETSU_NO As TextBox
    Friend WithEvents lblSHISETSUSHUBETSU_Title As Label
    Friend WithEvents txtSHISETSUSHUBETSU As TextBox
    Friend WithEvents lblShisetsuMasterPk As Label
    Friend WithEvents lblShisetsuKb_arg As Label
    Friend WithEvents dtpSHISETSU_TEKIYOU_START_arg As DateTimePicker
    Friend WithEvents dgvKoumoku As DataGridView
    Friend WithEvents btnCalendar As Button
    Friend WithEvents cboINPUT_SBT As ComboBox
    Friend WithEvents btnMonthlyInput As Button
    Friend WithEvents btnExec As Button
    Friend WithEvents btnBack As Button
    Friend WithEvents dgcKoumoku As DataGridViewTextBoxColumn
    Friend WithEvents dgcAtai As DataGridViewTextBoxColumn
End Class
