<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_User_Master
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.chkPassWord = New System.Windows.Forms.CheckBox()
        Me.txtUserNm = New System.Windows.Forms.TextBox()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.lblUserNm = New System.Windows.Forms.Label()
        Me.btnUserKensaku = New System.Windows.Forms.Button()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSansho = New System.Windows.Forms.Button()
        Me.btnSyusei = New System.Windows.Forms.Button()
        Me.btnShinki = New System.Windows.Forms.Button()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.dgvUser_Master = New System.Windows.Forms.DataGridView()
        Me.dgcUserID_User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUserNm_User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPAssWord_User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.USER_PK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPAssWord_User_DB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox1.SuspendLayout()
        CType(Me.dgvUser_Master, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox2.Location = New System.Drawing.Point(8, 24)
        Me.grpGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox2.Size = New System.Drawing.Size(248, 544)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "検索条件"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.chkPassWord)
        Me.pnlPanel1.Controls.Add(Me.txtUserNm)
        Me.pnlPanel1.Controls.Add(Me.txtUserID)
        Me.pnlPanel1.Controls.Add(Me.lblUserID)
        Me.pnlPanel1.Controls.Add(Me.lblUserNm)
        Me.pnlPanel1.Controls.Add(Me.btnUserKensaku)
        Me.pnlPanel1.Location = New System.Drawing.Point(8, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(232, 512)
        Me.pnlPanel1.TabIndex = 0
        '
        'chkPassWord
        '
        Me.chkPassWord.AutoSize = True
        Me.chkPassWord.Location = New System.Drawing.Point(16, 136)
        Me.chkPassWord.Name = "chkPassWord"
        Me.chkPassWord.Size = New System.Drawing.Size(179, 27)
        Me.chkPassWord.TabIndex = 7
        Me.chkPassWord.Text = "パスワードを表示する"
        Me.chkPassWord.UseVisualStyleBackColor = True
        '
        'txtUserNm
        '
        Me.txtUserNm.Location = New System.Drawing.Point(8, 88)
        Me.txtUserNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserNm.MaxLength = 30
        Me.txtUserNm.Name = "txtUserNm"
        Me.txtUserNm.Size = New System.Drawing.Size(216, 29)
        Me.txtUserNm.TabIndex = 3
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(8, 32)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserID.MaxLength = 15
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(120, 29)
        Me.txtUserID.TabIndex = 2
        '
        'lblUserID
        '
        Me.lblUserID.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblUserID.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserID.Location = New System.Drawing.Point(8, 8)
        Me.lblUserID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(88, 29)
        Me.lblUserID.TabIndex = 0
        Me.lblUserID.Text = "ユーザID"
        Me.lblUserID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUserNm
        '
        Me.lblUserNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblUserNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblUserNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserNm.Location = New System.Drawing.Point(8, 64)
        Me.lblUserNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserNm.Name = "lblUserNm"
        Me.lblUserNm.Size = New System.Drawing.Size(104, 29)
        Me.lblUserNm.TabIndex = 0
        Me.lblUserNm.Text = "ユーザ名"
        Me.lblUserNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUserKensaku
        '
        Me.btnUserKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnUserKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnUserKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnUserKensaku.Location = New System.Drawing.Point(128, 472)
        Me.btnUserKensaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUserKensaku.Name = "btnUserKensaku"
        Me.btnUserKensaku.Size = New System.Drawing.Size(96, 31)
        Me.btnUserKensaku.TabIndex = 9
        Me.btnUserKensaku.Text = "検　索"
        Me.btnUserKensaku.UseVisualStyleBackColor = False
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.Controls.Add(Me.btnSansho)
        Me.grpGroupBox1.Controls.Add(Me.btnSyusei)
        Me.grpGroupBox1.Controls.Add(Me.btnShinki)
        Me.grpGroupBox1.Controls.Add(Me.btnSakujo)
        Me.grpGroupBox1.Controls.Add(Me.dgvUser_Master)
        Me.grpGroupBox1.Controls.Add(Me.grpGroupBox2)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.grpGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGroupBox1.Size = New System.Drawing.Size(992, 576)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "ユーザ情報"
        '
        'btnSansho
        '
        Me.btnSansho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSansho.Enabled = False
        Me.btnSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSansho.Location = New System.Drawing.Point(888, 536)
        Me.btnSansho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSansho.Name = "btnSansho"
        Me.btnSansho.Size = New System.Drawing.Size(96, 31)
        Me.btnSansho.TabIndex = 20
        Me.btnSansho.Text = "参　照"
        Me.btnSansho.UseVisualStyleBackColor = False
        '
        'btnSyusei
        '
        Me.btnSyusei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSyusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSyusei.Enabled = False
        Me.btnSyusei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSyusei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSyusei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSyusei.Location = New System.Drawing.Point(784, 536)
        Me.btnSyusei.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSyusei.Name = "btnSyusei"
        Me.btnSyusei.Size = New System.Drawing.Size(96, 31)
        Me.btnSyusei.TabIndex = 19
        Me.btnSyusei.Text = "修　正"
        Me.btnSyusei.UseVisualStyleBackColor = False
        '
        'btnShinki
        '
        Me.btnShinki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShinki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShinki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShinki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShinki.Location = New System.Drawing.Point(680, 536)
        Me.btnShinki.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShinki.Name = "btnShinki"
        Me.btnShinki.Size = New System.Drawing.Size(96, 31)
        Me.btnShinki.TabIndex = 17
        Me.btnShinki.Text = "新規登録"
        Me.btnShinki.UseVisualStyleBackColor = False
        '
        'btnSakujo
        '
        Me.btnSakujo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSakujo.Enabled = False
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.Location = New System.Drawing.Point(264, 536)
        Me.btnSakujo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(96, 31)
        Me.btnSakujo.TabIndex = 16
        Me.btnSakujo.Text = "削　除"
        Me.btnSakujo.UseVisualStyleBackColor = False
        '
        'dgvUser_Master
        '
        Me.dgvUser_Master.AllowUserToAddRows = False
        Me.dgvUser_Master.AllowUserToDeleteRows = False
        Me.dgvUser_Master.AllowUserToResizeColumns = False
        Me.dgvUser_Master.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvUser_Master.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUser_Master.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUser_Master.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvUser_Master.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUser_Master.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvUser_Master.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUser_Master.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcUserID_User, Me.dgcUserNm_User, Me.dgcPAssWord_User, Me.USER_PK, Me.dgcPAssWord_User_DB})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUser_Master.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvUser_Master.Location = New System.Drawing.Point(264, 32)
        Me.dgvUser_Master.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvUser_Master.MultiSelect = False
        Me.dgvUser_Master.Name = "dgvUser_Master"
        Me.dgvUser_Master.RowHeadersVisible = False
        Me.dgvUser_Master.RowTemplate.Height = 21
        Me.dgvUser_Master.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUser_Master.Size = New System.Drawing.Size(720, 496)
        Me.dgvUser_Master.StandardTab = True
        Me.dgvUser_Master.TabIndex = 15
        '
        'dgcUserID_User
        '
        Me.dgcUserID_User.HeaderText = "ユーザID"
        Me.dgcUserID_User.Name = "dgcUserID_User"
        Me.dgcUserID_User.ReadOnly = True
        Me.dgcUserID_User.Width = 97
        '
        'dgcUserNm_User
        '
        Me.dgcUserNm_User.HeaderText = "ユーザ名"
        Me.dgcUserNm_User.Name = "dgcUserNm_User"
        Me.dgcUserNm_User.ReadOnly = True
        Me.dgcUserNm_User.Width = 95
        '
        'dgcPAssWord_User
        '
        Me.dgcPAssWord_User.HeaderText = "パスワード"
        Me.dgcPAssWord_User.Name = "dgcPAssWord_User"
        Me.dgcPAssWord_User.ReadOnly = True
        Me.dgcPAssWord_User.Width = 110
        '
        'USER_PK
        '
        Me.USER_PK.HeaderText = "PRIMARY_KEY"
        Me.USER_PK.Name = "USER_PK"
        Me.USER_PK.ReadOnly = True
        Me.USER_PK.Visible = False
        Me.USER_PK.Width = 138
        '
        'dgcPAssWord_User_DB
        '
        Me.dgcPAssWord_User_DB.HeaderText = "パスワード(DB)"
        Me.dgcPAssWord_User_DB.Name = "dgcPAssWord_User_DB"
        Me.dgcPAssWord_User_DB.ReadOnly = True
        Me.dgcPAssWord_User_DB.Visible = False
        Me.dgcPAssWord_User_DB.Width = 145
        '
        'Frm_User_Master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = True
        Me.Name = "Frm_User_Master"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox1.ResumeLayout(False)
        CType(Me.dgvUser_Master, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents lblUserNm As System.Windows.Forms.Label
    Friend WithEvents txtUserNm As System.Windows.Forms.TextBox
    Friend WithEvents btnUserKensaku As System.Windows.Forms.Button
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSakujo As System.Windows.Forms.Button
    Friend WithEvents dgvUser_Master As System.Windows.Forms.DataGridView
    Friend WithEvents btnSansho As System.Windows.Forms.Button
    Friend WithEvents btnSyusei As System.Windows.Forms.Button
    Friend WithEvents btnShinki As System.Windows.Forms.Button
    Friend WithEvents chkPassWord As System.Windows.Forms.CheckBox
    Friend WithEvents dgcUserID_User As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUserNm_User As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPAssWord_User As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents USER_PK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPAssWord_User_DB As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
