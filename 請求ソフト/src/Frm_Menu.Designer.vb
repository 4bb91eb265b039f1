<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Menu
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
        Me.components = New System.ComponentModel.Container()
        Me.btnChohyo = New System.Windows.Forms.Button()
        Me.btnSeikyuMeisai = New System.Windows.Forms.Button()
        Me.btnJidouMaster = New System.Windows.Forms.Button()
        Me.btnUserMaster = New System.Windows.Forms.Button()
        Me.btnShisetsuMaster = New System.Windows.Forms.Button()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.btnJidouMeisai = New System.Windows.Forms.Button()
        Me.grpGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel3 = New System.Windows.Forms.Panel()
        Me.btnShokuinMaster = New System.Windows.Forms.Button()
        Me.grpGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel2 = New System.Windows.Forms.Panel()
        Me.btnChohyoChinginKeikaku = New System.Windows.Forms.Button()
        Me.btnChohyoChinginHokoku = New System.Windows.Forms.Button()
        Me.btnDataSoushin1 = New System.Windows.Forms.Button()
        Me.btnChohyoRinjiTokurei = New System.Windows.Forms.Button()
        Me.btnDBHozon = New System.Windows.Forms.Button()
        Me.btnDBHukugen = New System.Windows.Forms.Button()
        Me.lblPassWord = New System.Windows.Forms.Label()
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.tmrFileResult = New System.Windows.Forms.Timer(Me.components)
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox3.SuspendLayout()
        Me.pnlPanel3.SuspendLayout()
        Me.grpGroupBox2.SuspendLayout()
        Me.pnlPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnChohyo
        '
        Me.btnChohyo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnChohyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnChohyo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChohyo.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnChohyo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnChohyo.Location = New System.Drawing.Point(416, 17)
        Me.btnChohyo.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnChohyo.Name = "btnChohyo"
        Me.btnChohyo.Size = New System.Drawing.Size(360, 70)
        Me.btnChohyo.TabIndex = 4
        Me.btnChohyo.Text = "帳票出力"
        Me.btnChohyo.UseVisualStyleBackColor = False
        '
        'btnSeikyuMeisai
        '
        Me.btnSeikyuMeisai.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSeikyuMeisai.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSeikyuMeisai.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeikyuMeisai.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnSeikyuMeisai.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSeikyuMeisai.Location = New System.Drawing.Point(24, 8)
        Me.btnSeikyuMeisai.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnSeikyuMeisai.Name = "btnSeikyuMeisai"
        Me.btnSeikyuMeisai.Size = New System.Drawing.Size(360, 88)
        Me.btnSeikyuMeisai.TabIndex = 1
        Me.btnSeikyuMeisai.Text = "請求明細登録"
        Me.btnSeikyuMeisai.UseVisualStyleBackColor = False
        '
        'btnJidouMaster
        '
        Me.btnJidouMaster.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnJidouMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnJidouMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouMaster.Font = New System.Drawing.Font("メイリオ", 16.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouMaster.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouMaster.Location = New System.Drawing.Point(24, 8)
        Me.btnJidouMaster.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnJidouMaster.Name = "btnJidouMaster"
        Me.btnJidouMaster.Size = New System.Drawing.Size(360, 80)
        Me.btnJidouMaster.TabIndex = 5
        Me.btnJidouMaster.Text = "児童情報"
        Me.btnJidouMaster.UseVisualStyleBackColor = False
        '
        'btnUserMaster
        '
        Me.btnUserMaster.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUserMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnUserMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserMaster.Font = New System.Drawing.Font("メイリオ", 16.0!, System.Drawing.FontStyle.Bold)
        Me.btnUserMaster.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnUserMaster.Location = New System.Drawing.Point(416, 104)
        Me.btnUserMaster.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnUserMaster.Name = "btnUserMaster"
        Me.btnUserMaster.Size = New System.Drawing.Size(360, 80)
        Me.btnUserMaster.TabIndex = 8
        Me.btnUserMaster.Text = "ユーザ情報"
        Me.btnUserMaster.UseVisualStyleBackColor = False
        '
        'btnShisetsuMaster
        '
        Me.btnShisetsuMaster.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnShisetsuMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnShisetsuMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShisetsuMaster.Font = New System.Drawing.Font("メイリオ", 16.0!, System.Drawing.FontStyle.Bold)
        Me.btnShisetsuMaster.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShisetsuMaster.Location = New System.Drawing.Point(24, 104)
        Me.btnShisetsuMaster.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnShisetsuMaster.Name = "btnShisetsuMaster"
        Me.btnShisetsuMaster.Size = New System.Drawing.Size(360, 80)
        Me.btnShisetsuMaster.TabIndex = 7
        Me.btnShisetsuMaster.Text = "施設・事業所情報"
        Me.btnShisetsuMaster.UseVisualStyleBackColor = False
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpGroupBox1.Location = New System.Drawing.Point(88, 53)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Size = New System.Drawing.Size(832, 136)
        Me.grpGroupBox1.TabIndex = 0
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "請求情報登録"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.btnJidouMeisai)
        Me.pnlPanel1.Controls.Add(Me.btnSeikyuMeisai)
        Me.pnlPanel1.Location = New System.Drawing.Point(16, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(800, 104)
        Me.pnlPanel1.TabIndex = 0
        '
        'btnJidouMeisai
        '
        Me.btnJidouMeisai.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnJidouMeisai.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnJidouMeisai.Enabled = True
        Me.btnJidouMeisai.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJidouMeisai.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnJidouMeisai.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnJidouMeisai.Location = New System.Drawing.Point(416, 8)
        Me.btnJidouMeisai.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnJidouMeisai.Name = "btnJidouMeisai"
        Me.btnJidouMeisai.Size = New System.Drawing.Size(360, 88)
        Me.btnJidouMeisai.TabIndex = 2
        Me.btnJidouMeisai.Text = "児童別請求明細修正"
        Me.btnJidouMeisai.UseVisualStyleBackColor = False
        '
        'grpGroupBox3
        '
        Me.grpGroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpGroupBox3.Controls.Add(Me.pnlPanel3)
        Me.grpGroupBox3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpGroupBox3.Location = New System.Drawing.Point(88, 413)
        Me.grpGroupBox3.Name = "grpGroupBox3"
        Me.grpGroupBox3.Size = New System.Drawing.Size(832, 224)
        Me.grpGroupBox3.TabIndex = 2
        Me.grpGroupBox3.TabStop = False
        Me.grpGroupBox3.Text = "基本情報(入力)"
        '
        'pnlPanel3
        '
        Me.pnlPanel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel3.Controls.Add(Me.btnShokuinMaster)
        Me.pnlPanel3.Controls.Add(Me.btnJidouMaster)
        Me.pnlPanel3.Controls.Add(Me.btnShisetsuMaster)
        Me.pnlPanel3.Controls.Add(Me.btnUserMaster)
        Me.pnlPanel3.Location = New System.Drawing.Point(16, 24)
        Me.pnlPanel3.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(800, 192)
        Me.pnlPanel3.TabIndex = 0
        '
        'btnShokuinMaster
        '
        Me.btnShokuinMaster.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnShokuinMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnShokuinMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShokuinMaster.Font = New System.Drawing.Font("メイリオ", 16.0!, System.Drawing.FontStyle.Bold)
        Me.btnShokuinMaster.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShokuinMaster.Location = New System.Drawing.Point(416, 8)
        Me.btnShokuinMaster.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnShokuinMaster.Name = "btnShokuinMaster"
        Me.btnShokuinMaster.Size = New System.Drawing.Size(360, 80)
        Me.btnShokuinMaster.TabIndex = 6
        Me.btnShokuinMaster.Text = "職員情報"
        Me.btnShokuinMaster.UseVisualStyleBackColor = False
        '
        'grpGroupBox2
        '
        Me.grpGroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpGroupBox2.Controls.Add(Me.pnlPanel2)
        Me.grpGroupBox2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpGroupBox2.Location = New System.Drawing.Point(88, 195)
        Me.grpGroupBox2.Name = "grpGroupBox2"
        Me.grpGroupBox2.Size = New System.Drawing.Size(832, 212)
        Me.grpGroupBox2.TabIndex = 1
        Me.grpGroupBox2.TabStop = False
        Me.grpGroupBox2.Text = "データ出力"
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel2.Controls.Add(Me.btnChohyoChinginKeikaku)
        Me.pnlPanel2.Controls.Add(Me.btnChohyoChinginHokoku)
        Me.pnlPanel2.Controls.Add(Me.btnDataSoushin1)
        Me.pnlPanel2.Controls.Add(Me.btnChohyo)
        Me.pnlPanel2.Location = New System.Drawing.Point(16, 22)
        Me.pnlPanel2.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(800, 183)
        Me.pnlPanel2.TabIndex = 0
        '
        'btnChohyoChinginKeikaku
        '
        Me.btnChohyoChinginKeikaku.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnChohyoChinginKeikaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnChohyoChinginKeikaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChohyoChinginKeikaku.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnChohyoChinginKeikaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnChohyoChinginKeikaku.Location = New System.Drawing.Point(24, 95)
        Me.btnChohyoChinginKeikaku.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnChohyoChinginKeikaku.Name = "btnChohyoChinginKeikaku"
        Me.btnChohyoChinginKeikaku.Size = New System.Drawing.Size(360, 84)
        Me.btnChohyoChinginKeikaku.TabIndex = 5
        Me.btnChohyoChinginKeikaku.Text = "賃金改善計画書作成"
        Me.btnChohyoChinginKeikaku.UseVisualStyleBackColor = False
        '
        'btnChohyoChinginHokoku
        '
        Me.btnChohyoChinginHokoku.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnChohyoChinginHokoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnChohyoChinginHokoku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChohyoChinginHokoku.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnChohyoChinginHokoku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnChohyoChinginHokoku.Location = New System.Drawing.Point(416, 95)
        Me.btnChohyoChinginHokoku.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnChohyoChinginHokoku.Name = "btnChohyoChinginHokoku"
        Me.btnChohyoChinginHokoku.Size = New System.Drawing.Size(360, 84)
        Me.btnChohyoChinginHokoku.TabIndex = 6
        Me.btnChohyoChinginHokoku.Text = "賃金改善実績報告書作成"
        Me.btnChohyoChinginHokoku.UseVisualStyleBackColor = False
        '
        'btnDataSoushin1
        '
        Me.btnDataSoushin1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnDataSoushin1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnDataSoushin1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDataSoushin1.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnDataSoushin1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDataSoushin1.Location = New System.Drawing.Point(24, 17)
        Me.btnDataSoushin1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnDataSoushin1.Name = "btnDataSoushin1"
        Me.btnDataSoushin1.Size = New System.Drawing.Size(360, 70)
        Me.btnDataSoushin1.TabIndex = 3
        Me.btnDataSoushin1.Text = "請求データ作成"
        Me.btnDataSoushin1.UseVisualStyleBackColor = False
        '
        'btnChohyoRinjiTokurei
        '
        Me.btnChohyoRinjiTokurei.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnChohyoRinjiTokurei.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnChohyoRinjiTokurei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChohyoRinjiTokurei.Font = New System.Drawing.Font("メイリオ", 16.0!, System.Drawing.FontStyle.Bold)
        Me.btnChohyoRinjiTokurei.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnChohyoRinjiTokurei.Location = New System.Drawing.Point(928, 358)
        Me.btnChohyoRinjiTokurei.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnChohyoRinjiTokurei.Name = "btnChohyoRinjiTokurei"
        Me.btnChohyoRinjiTokurei.Size = New System.Drawing.Size(62, 38)
        Me.btnChohyoRinjiTokurei.TabIndex = 5
        Me.btnChohyoRinjiTokurei.Text = "処遇臨時特例実績報告書作成"
        Me.btnChohyoRinjiTokurei.UseVisualStyleBackColor = False
        Me.btnChohyoRinjiTokurei.Visible = False
        '
        'btnDBHozon
        '
        Me.btnDBHozon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDBHozon.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnDBHozon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDBHozon.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnDBHozon.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDBHozon.Location = New System.Drawing.Point(784, 648)
        Me.btnDBHozon.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnDBHozon.Name = "btnDBHozon"
        Me.btnDBHozon.Size = New System.Drawing.Size(107, 31)
        Me.btnDBHozon.TabIndex = 116
        Me.btnDBHozon.Text = "DB保存"
        Me.btnDBHozon.UseVisualStyleBackColor = False
        '
        'btnDBHukugen
        '
        Me.btnDBHukugen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDBHukugen.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnDBHukugen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDBHukugen.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnDBHukugen.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDBHukugen.Location = New System.Drawing.Point(896, 648)
        Me.btnDBHukugen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btnDBHukugen.Name = "btnDBHukugen"
        Me.btnDBHukugen.Size = New System.Drawing.Size(107, 31)
        Me.btnDBHukugen.TabIndex = 117
        Me.btnDBHukugen.Text = "DB復元"
        Me.btnDBHukugen.UseVisualStyleBackColor = False
        '
        'lblPassWord
        '
        Me.lblPassWord.Location = New System.Drawing.Point(760, 657)
        Me.lblPassWord.Name = "lblPassWord"
        Me.lblPassWord.Size = New System.Drawing.Size(15, 15)
        Me.lblPassWord.TabIndex = 119
        Me.lblPassWord.Visible = False
        '
        'bgwBackgroundWorker
        '
        '
        'tmrFileResult
        '
        '
        'Frm_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.btnChohyoRinjiTokurei)
        Me.Controls.Add(Me.lblPassWord)
        Me.Controls.Add(Me.btnDBHukugen)
        Me.Controls.Add(Me.btnDBHozon)
        Me.Controls.Add(Me.grpGroupBox2)
        Me.Controls.Add(Me.grpGroupBox3)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "Frm_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox3, 0)
        Me.Controls.SetChildIndex(Me.grpGroupBox2, 0)
        Me.Controls.SetChildIndex(Me.btnDBHozon, 0)
        Me.Controls.SetChildIndex(Me.btnDBHukugen, 0)
        Me.Controls.SetChildIndex(Me.lblPassWord, 0)
        Me.Controls.SetChildIndex(Me.btnChohyoRinjiTokurei, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.grpGroupBox3.ResumeLayout(False)
        Me.pnlPanel3.ResumeLayout(False)
        Me.grpGroupBox2.ResumeLayout(False)
        Me.pnlPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnChohyo As System.Windows.Forms.Button
    Friend WithEvents btnSeikyuMeisai As System.Windows.Forms.Button
    Friend WithEvents btnJidouMaster As System.Windows.Forms.Button
    Friend WithEvents btnUserMaster As System.Windows.Forms.Button
    Friend WithEvents btnShisetsuMaster As System.Windows.Forms.Button
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents grpGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel3 As System.Windows.Forms.Panel
    Friend WithEvents btnShokuinMaster As System.Windows.Forms.Button
    Friend WithEvents grpGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel2 As System.Windows.Forms.Panel
    Friend WithEvents btnJidouMeisai As System.Windows.Forms.Button
    Friend WithEvents btnDataSoushin1 As System.Windows.Forms.Button
    Friend WithEvents btnDBHozon As System.Windows.Forms.Button
    Friend WithEvents btnDBHukugen As System.Windows.Forms.Button
    Friend WithEvents lblPassWord As System.Windows.Forms.Label
    Friend WithEvents bgwBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrFileResult As System.Windows.Forms.Timer
    Friend WithEvents btnChohyoChinginKeikaku As System.Windows.Forms.Button
    Friend WithEvents btnChohyoChinginHokoku As System.Windows.Forms.Button
    Friend WithEvents btnChohyoRinjiTokurei As System.Windows.Forms.Button
End Class
