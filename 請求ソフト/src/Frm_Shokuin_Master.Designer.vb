<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Shokuin_Master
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
        Me.lblShisetsuNm_Title = New System.Windows.Forms.Label()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.lblShokuinNo_Title = New System.Windows.Forms.Label()
        Me.txtShokuinNo = New System.Windows.Forms.TextBox()
        Me.lblShokuinNm_Title = New System.Windows.Forms.Label()
        Me.txtShokuinNm = New System.Windows.Forms.TextBox()
        Me.chkTekiyou = New System.Windows.Forms.CheckBox()
        Me.btnKensaku = New System.Windows.Forms.Button()
        Me.dgvShokuin_Master = New System.Windows.Forms.DataGridView()
        Me.btnShinki = New System.Windows.Forms.Button()
        Me.btnSyusei = New System.Windows.Forms.Button()
        Me.btnSansho = New System.Windows.Forms.Button()
        Me.btnRireki = New System.Windows.Forms.Button()
        Me.btnKakoRireki = New System.Windows.Forms.Button()
        Me.btnSakujo = New System.Windows.Forms.Button()
        Me.dgcShokuinMasterPk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShokuinNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShokuinNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShokushu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcKoyouKeitai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTokkiJikou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvShokuin_Master, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblShisetsuNm_Title
        '
        Me.lblShisetsuNm_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShisetsuNm_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShisetsuNm_Title.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuNm_Title.Location = New System.Drawing.Point(20, 62)
        Me.lblShisetsuNm_Title.Name = "lblShisetsuNm_Title"
        Me.lblShisetsuNm_Title.Size = New System.Drawing.Size(150, 30)
        Me.lblShisetsuNm_Title.TabIndex = 0
        Me.lblShisetsuNm_Title.Text = "施設・事業所"
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShisetsuNm.Location = New System.Drawing.Point(172, 62)
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.Size = New System.Drawing.Size(400, 30)
        Me.txtShisetsuNm.TabIndex = 0
        Me.txtShisetsuNm.ReadOnly = True
        Me.txtShisetsuNm.TabStop = False
        '
        'lblShokuinNo_Title
        '
        Me.lblShokuinNo_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShokuinNo_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShokuinNo_Title.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShokuinNo_Title.Location = New System.Drawing.Point(20, 96)
        Me.lblShokuinNo_Title.Name = "lblShokuinNo_Title"
        Me.lblShokuinNo_Title.Size = New System.Drawing.Size(150, 30)
        Me.lblShokuinNo_Title.TabIndex = 0
        Me.lblShokuinNo_Title.Text = "職員番号"
        '
        'txtShokuinNo
        '
        Me.txtShokuinNo.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShokuinNo.Location = New System.Drawing.Point(172, 96)
        Me.txtShokuinNo.Name = "txtShokuinNo"
        Me.txtShokuinNo.Size = New System.Drawing.Size(160, 30)
        Me.txtShokuinNo.TabIndex = 1
        Me.txtShokuinNo.MaxLength = 10
        '
        'lblShokuinNm_Title
        '
        Me.lblShokuinNm_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblShokuinNm_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShokuinNm_Title.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShokuinNm_Title.Location = New System.Drawing.Point(360, 96)
        Me.lblShokuinNm_Title.Name = "lblShokuinNm_Title"
        Me.lblShokuinNm_Title.Size = New System.Drawing.Size(150, 30)
        Me.lblShokuinNm_Title.TabIndex = 0
        Me.lblShokuinNm_Title.Text = "職員氏名"
        '
        'txtShokuinNm
        '
        Me.txtShokuinNm.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShokuinNm.Location = New System.Drawing.Point(512, 96)
        Me.txtShokuinNm.Name = "txtShokuinNm"
        Me.txtShokuinNm.Size = New System.Drawing.Size(200, 30)
        Me.txtShokuinNm.TabIndex = 2
        '
        'chkTekiyou
        '
        Me.chkTekiyou.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekiyou.Location = New System.Drawing.Point(730, 96)
        Me.chkTekiyou.Name = "chkTekiyou"
        Me.chkTekiyou.Size = New System.Drawing.Size(200, 30)
        Me.chkTekiyou.TabIndex = 3
        Me.chkTekiyou.Text = "適用履歴を表示する"
        '
        'btnKensaku
        '
        Me.btnKensaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnKensaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKensaku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnKensaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKensaku.UseVisualStyleBackColor = False
        Me.btnKensaku.Location = New System.Drawing.Point(888, 96)
        Me.btnKensaku.Name = "btnKensaku"
        Me.btnKensaku.Size = New System.Drawing.Size(107, 31)
        Me.btnKensaku.TabIndex = 4
        Me.btnKensaku.Text = "検　索"
        '
        'dgvShokuin_Master
        '
        Me.dgvShokuin_Master.AllowUserToAddRows = False
        Me.dgvShokuin_Master.AllowUserToDeleteRows = False
        Me.dgvShokuin_Master.AllowUserToResizeRows = False
        Me.dgvShokuin_Master.BackgroundColor = System.Drawing.Color.White
        Me.dgvShokuin_Master.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShokuin_Master.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcShokuinMasterPk, Me.dgcShokuinNo, Me.dgcShokuinNm, Me.dgcTekiyouStart, Me.dgcTekiyouEnd, Me.dgcShokushu, Me.dgcKoyouKeitai, Me.dgcTokkiJikou})
        Me.dgvShokuin_Master.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.dgvShokuin_Master.RowHeadersVisible = False
        Me.dgvShokuin_Master.RowTemplate.Height = 24
        Me.dgvShokuin_Master.Location = New System.Drawing.Point(20, 136)
        Me.dgvShokuin_Master.Name = "dgvShokuin_Master"
        Me.dgvShokuin_Master.Size = New System.Drawing.Size(968, 496)
        Me.dgvShokuin_Master.TabIndex = 5
        Me.dgvShokuin_Master.ReadOnly = True
        Me.dgvShokuin_Master.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShokuin_Master.MultiSelect = False
        '
        'btnShinki
        '
        Me.btnShinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnShinki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShinki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnShinki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShinki.UseVisualStyleBackColor = False
        Me.btnShinki.Location = New System.Drawing.Point(236, 649)
        Me.btnShinki.Name = "btnShinki"
        Me.btnShinki.Size = New System.Drawing.Size(107, 31)
        Me.btnShinki.TabIndex = 6
        Me.btnShinki.Text = "新規登録"
        '
        'btnSyusei
        '
        Me.btnSyusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSyusei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSyusei.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSyusei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSyusei.UseVisualStyleBackColor = False
        Me.btnSyusei.Location = New System.Drawing.Point(347, 649)
        Me.btnSyusei.Name = "btnSyusei"
        Me.btnSyusei.Size = New System.Drawing.Size(107, 31)
        Me.btnSyusei.TabIndex = 7
        Me.btnSyusei.Text = "修　正"
        '
        'btnSansho
        '
        Me.btnSansho.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSansho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSansho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSansho.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSansho.UseVisualStyleBackColor = False
        Me.btnSansho.Location = New System.Drawing.Point(458, 649)
        Me.btnSansho.Name = "btnSansho"
        Me.btnSansho.Size = New System.Drawing.Size(107, 31)
        Me.btnSansho.TabIndex = 8
        Me.btnSansho.Text = "参　照"
        '
        'btnRireki
        '
        Me.btnRireki.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnRireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRireki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnRireki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnRireki.UseVisualStyleBackColor = False
        Me.btnRireki.Location = New System.Drawing.Point(569, 649)
        Me.btnRireki.Name = "btnRireki"
        Me.btnRireki.Size = New System.Drawing.Size(107, 31)
        Me.btnRireki.TabIndex = 9
        Me.btnRireki.Text = "履歴追加"
        '
        'btnKakoRireki
        '
        Me.btnKakoRireki.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnKakoRireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKakoRireki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnKakoRireki.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKakoRireki.UseVisualStyleBackColor = False
        Me.btnKakoRireki.Location = New System.Drawing.Point(680, 649)
        Me.btnKakoRireki.Name = "btnKakoRireki"
        Me.btnKakoRireki.Size = New System.Drawing.Size(107, 31)
        Me.btnKakoRireki.TabIndex = 10
        Me.btnKakoRireki.Text = "履歴分割"
        '
        'btnSakujo
        '
        Me.btnSakujo.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSakujo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSakujo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSakujo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSakujo.UseVisualStyleBackColor = False
        Me.btnSakujo.Location = New System.Drawing.Point(791, 649)
        Me.btnSakujo.Name = "btnSakujo"
        Me.btnSakujo.Size = New System.Drawing.Size(107, 31)
        Me.btnSakujo.TabIndex = 11
        Me.btnSakujo.Text = "削　除"
        '
        'dgcShokuinMasterPk
        '
        Me.dgcShokuinMasterPk.HeaderText = "PK"
        Me.dgcShokuinMasterPk.Name = "dgcShokuinMasterPk"
        Me.dgcShokuinMasterPk.Visible = False
        '
        'dgcShokuinNo
        '
        Me.dgcShokuinNo.HeaderText = "職員番号"
        Me.dgcShokuinNo.Name = "dgcShokuinNo"
        '
        'dgcShokuinNm
        '
        Me.dgcShokuinNm.HeaderText = "職員氏名"
        Me.dgcShokuinNm.Name = "dgcShokuinNm"
        '
        'dgcTekiyouStart
        '
        Me.dgcTekiyouStart.HeaderText = "適用期間（開始）"
        Me.dgcTekiyouStart.Name = "dgcTekiyouStart"
        '
        'dgcTekiyouEnd
        '
        Me.dgcTekiyouEnd.HeaderText = "適用期間（終了）"
        Me.dgcTekiyouEnd.Name = "dgcTekiyouEnd"
        '
        'dgcShokushu
        '
        Me.dgcShokushu.HeaderText = "職種"
        Me.dgcShokushu.Name = "dgcShokushu"
        '
        'dgcKoyouKeitai
        '
        Me.dgcKoyouKeitai.HeaderText = "雇用形態"
        Me.dgcKoyouKeitai.Name = "dgcKoyouKeitai"
        '
        'dgcTokkiJikou
        '
        Me.dgcTokkiJikou.HeaderText = "特記事項"
        Me.dgcTokkiJikou.Name = "dgcTokkiJikou"
        '
        'Frm_Shokuin_Master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.lblShisetsuNm_Title)
        Me.Controls.Add(Me.txtShisetsuNm)
        Me.Controls.Add(Me.lblShokuinNo_Title)
        Me.Controls.Add(Me.txtShokuinNo)
        Me.Controls.Add(Me.lblShokuinNm_Title)
        Me.Controls.Add(Me.txtShokuinNm)
        Me.Controls.Add(Me.chkTekiyou)
        Me.Controls.Add(Me.btnKensaku)
        Me.Controls.Add(Me.dgvShokuin_Master)
        Me.Controls.Add(Me.btnShinki)
        Me.Controls.Add(Me.btnSyusei)
        Me.Controls.Add(Me.btnSansho)
        Me.Controls.Add(Me.btnRireki)
        Me.Controls.Add(Me.btnKakoRireki)
        Me.Controls.Add(Me.btnSakujo)
        Me.Name = "Frm_Shokuin_Master"
        Me.Controls.SetChildIndex(Me.lblShisetsuNm_Title, 0)
        Me.Controls.SetChildIndex(Me.txtShisetsuNm, 0)
        Me.Controls.SetChildIndex(Me.lblShokuinNo_Title, 0)
        Me.Controls.SetChildIndex(Me.txtShokuinNo, 0)
        Me.Controls.SetChildIndex(Me.lblShokuinNm_Title, 0)
        Me.Controls.SetChildIndex(Me.txtShokuinNm, 0)
        Me.Controls.SetChildIndex(Me.chkTekiyou, 0)
        Me.Controls.SetChildIndex(Me.btnKensaku, 0)
        Me.Controls.SetChildIndex(Me.dgvShokuin_Master, 0)
        Me.Controls.SetChildIndex(Me.btnShinki, 0)
        Me.Controls.SetChildIndex(Me.btnSyusei, 0)
        Me.Controls.SetChildIndex(Me.btnSansho, 0)
        Me.Controls.SetChildIndex(Me.btnRireki, 0)
        Me.Controls.SetChildIndex(Me.btnKakoRireki, 0)
        Me.Controls.SetChildIndex(Me.btnSakujo, 0)
        CType(Me.dgvShokuin_Master, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblShisetsuNm_Title As Label
    Friend WithEvents txtShisetsuNm As TextBox
    Friend WithEvents lblShokuinNo_Title As Label
    Friend WithEvents txtShokuinNo As TextBox
    Friend WithEvents lblShokuinNm_Title As Label
    Friend WithEvents txtShokuinNm As TextBox
    Friend WithEvents chkTekiyou As CheckBox
    Friend WithEvents btnKensaku As Button
    Friend WithEvents dgvShokuin_Master As DataGridView
    Friend WithEvents btnShinki As Button
    Friend WithEvents btnSyusei As Button
    Friend WithEvents btnSansho As Button
    Friend WithEvents btnRireki As Button
    Friend WithEvents btnKakoRireki As Button
    Friend WithEvents btnSakujo As Button
    Friend WithEvents dgcShokuinMasterPk As DataGridViewTextBoxColumn
    Friend WithEvents dgcShokuinNo As DataGridViewTextBoxColumn
    Friend WithEvents dgcShokuinNm As DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouStart As DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouEnd As DataGridViewTextBoxColumn
    Friend WithEvents dgcShokushu As DataGridViewTextBoxColumn
    Friend WithEvents dgcKoyouKeitai As DataGridViewTextBoxColumn
    Friend WithEvents dgcTokkiJikou As DataGridViewTextBoxColumn
End Class
