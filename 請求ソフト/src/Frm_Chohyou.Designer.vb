<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Chohyou
    Inherits 請求ソフト.Frm_Base_Main

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnTsukibetsuSeikyu = New System.Windows.Forms.Button()
        Me.btnKagoMousitate = New System.Windows.Forms.Button()
        Me.btnSeikyu_Jidou = New System.Windows.Forms.Button()
        Me.btnZaizekiJidou = New System.Windows.Forms.Button()
        Me.btnSeikyu_Shisetsu = New System.Windows.Forms.Button()
        Me.btnKyuhugaku = New System.Windows.Forms.Button()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.btnSeikyuUchiwake = New System.Windows.Forms.Button()
        Me.btnHeikinKinzokunensuu = New System.Windows.Forms.Button()
        Me.btnShoguKaizen2KisoData = New System.Windows.Forms.Button()
        Me.btnChinginKaizenShokuinData = New System.Windows.Forms.Button()
        Me.btnRiyouJissekiList = New System.Windows.Forms.Button()
        Me.btnKoyouJyoukyou = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGroupBox1.SuspendLayout()
        Me.pnlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTsukibetsuSeikyu
        '
        Me.btnTsukibetsuSeikyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnTsukibetsuSeikyu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTsukibetsuSeikyu.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnTsukibetsuSeikyu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnTsukibetsuSeikyu.Location = New System.Drawing.Point(16, 192)
        Me.btnTsukibetsuSeikyu.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTsukibetsuSeikyu.Name = "btnTsukibetsuSeikyu"
        Me.btnTsukibetsuSeikyu.Size = New System.Drawing.Size(380, 68)
        Me.btnTsukibetsuSeikyu.TabIndex = 4
        Me.btnTsukibetsuSeikyu.Text = "月別請求実績表"
        Me.btnTsukibetsuSeikyu.UseVisualStyleBackColor = False
        '
        'btnKagoMousitate
        '
        Me.btnKagoMousitate.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnKagoMousitate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKagoMousitate.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnKagoMousitate.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKagoMousitate.Location = New System.Drawing.Point(424, 192)
        Me.btnKagoMousitate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKagoMousitate.Name = "btnKagoMousitate"
        Me.btnKagoMousitate.Size = New System.Drawing.Size(380, 68)
        Me.btnKagoMousitate.TabIndex = 5
        Me.btnKagoMousitate.Text = "降所一覧Excel"
        Me.btnKagoMousitate.UseVisualStyleBackColor = False
        '
        'btnSeikyu_Jidou
        '
        Me.btnSeikyu_Jidou.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSeikyu_Jidou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeikyu_Jidou.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnSeikyu_Jidou.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSeikyu_Jidou.Location = New System.Drawing.Point(16, 16)
        Me.btnSeikyu_Jidou.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSeikyu_Jidou.Name = "btnSeikyu_Jidou"
        Me.btnSeikyu_Jidou.Size = New System.Drawing.Size(380, 68)
        Me.btnSeikyu_Jidou.TabIndex = 0
        Me.btnSeikyu_Jidou.Text = "請求明細書(児童)"
        Me.btnSeikyu_Jidou.UseVisualStyleBackColor = False
        '
        'btnZaizekiJidou
        '
        Me.btnZaizekiJidou.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnZaizekiJidou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZaizekiJidou.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnZaizekiJidou.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnZaizekiJidou.Location = New System.Drawing.Point(424, 104)
        Me.btnZaizekiJidou.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZaizekiJidou.Name = "btnZaizekiJidou"
        Me.btnZaizekiJidou.Size = New System.Drawing.Size(380, 68)
        Me.btnZaizekiJidou.TabIndex = 3
        Me.btnZaizekiJidou.Text = "在籍児童名簿"
        Me.btnZaizekiJidou.UseVisualStyleBackColor = False
        '
        'btnSeikyu_Shisetsu
        '
        Me.btnSeikyu_Shisetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSeikyu_Shisetsu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeikyu_Shisetsu.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnSeikyu_Shisetsu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSeikyu_Shisetsu.Location = New System.Drawing.Point(424, 16)
        Me.btnSeikyu_Shisetsu.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSeikyu_Shisetsu.Name = "btnSeikyu_Shisetsu"
        Me.btnSeikyu_Shisetsu.Size = New System.Drawing.Size(380, 68)
        Me.btnSeikyu_Shisetsu.TabIndex = 1
        Me.btnSeikyu_Shisetsu.Text = "請求明細書(施設)"
        Me.btnSeikyu_Shisetsu.UseVisualStyleBackColor = False
        '
        'btnKyuhugaku
        '
        Me.btnKyuhugaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnKyuhugaku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKyuhugaku.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnKyuhugaku.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKyuhugaku.Location = New System.Drawing.Point(16, 104)
        Me.btnKyuhugaku.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKyuhugaku.Name = "btnKyuhugaku"
        Me.btnKyuhugaku.Size = New System.Drawing.Size(380, 68)
        Me.btnKyuhugaku.TabIndex = 2
        Me.btnKyuhugaku.Text = "給付額通知書(利用者向け)"
        Me.btnKyuhugaku.UseVisualStyleBackColor = False
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpGroupBox1.Controls.Add(Me.pnlPanel1)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpGroupBox1.Location = New System.Drawing.Point(60, 64)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Size = New System.Drawing.Size(868, 573)
        Me.grpGroupBox1.TabIndex = 116
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "帳票選択"
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.btnSeikyuUchiwake)
        Me.pnlPanel1.Controls.Add(Me.btnHeikinKinzokunensuu)
        Me.pnlPanel1.Controls.Add(Me.btnShoguKaizen2KisoData)
        Me.pnlPanel1.Controls.Add(Me.btnChinginKaizenShokuinData)
        Me.pnlPanel1.Controls.Add(Me.btnRiyouJissekiList)
        Me.pnlPanel1.Controls.Add(Me.btnKoyouJyoukyou)
        Me.pnlPanel1.Controls.Add(Me.btnSeikyu_Jidou)
        Me.pnlPanel1.Controls.Add(Me.btnSeikyu_Shisetsu)
        Me.pnlPanel1.Controls.Add(Me.btnKagoMousitate)
        Me.pnlPanel1.Controls.Add(Me.btnKyuhugaku)
        Me.pnlPanel1.Controls.Add(Me.btnZaizekiJidou)
        Me.pnlPanel1.Controls.Add(Me.btnTsukibetsuSeikyu)
        Me.pnlPanel1.Location = New System.Drawing.Point(16, 24)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(836, 542)
        Me.pnlPanel1.TabIndex = 0
        '
        'btnSeikyuUchiwake
        '
        Me.btnSeikyuUchiwake.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnSeikyuUchiwake.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeikyuUchiwake.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnSeikyuUchiwake.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSeikyuUchiwake.Location = New System.Drawing.Point(424, 368)
        Me.btnSeikyuUchiwake.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSeikyuUchiwake.Name = "btnSeikyuUchiwake"
        Me.btnSeikyuUchiwake.Size = New System.Drawing.Size(380, 68)
        Me.btnSeikyuUchiwake.TabIndex = 9
        Me.btnSeikyuUchiwake.Text = "請求金額内訳"
        Me.btnSeikyuUchiwake.UseVisualStyleBackColor = False
        '
        'btnHeikinKinzokunensuu
        '
        Me.btnHeikinKinzokunensuu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnHeikinKinzokunensuu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHeikinKinzokunensuu.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnHeikinKinzokunensuu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnHeikinKinzokunensuu.Location = New System.Drawing.Point(424, 280)
        Me.btnHeikinKinzokunensuu.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHeikinKinzokunensuu.Name = "btnHeikinKinzokunensuu"
        Me.btnHeikinKinzokunensuu.Size = New System.Drawing.Size(380, 68)
        Me.btnHeikinKinzokunensuu.TabIndex = 7
        Me.btnHeikinKinzokunensuu.Text = "平均勤続年数計算書"
        Me.btnHeikinKinzokunensuu.UseVisualStyleBackColor = False
        '
        'btnShoguKaizen2KisoData
        '
        Me.btnShoguKaizen2KisoData.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnShoguKaizen2KisoData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShoguKaizen2KisoData.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnShoguKaizen2KisoData.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnShoguKaizen2KisoData.Location = New System.Drawing.Point(424, 456)
        Me.btnShoguKaizen2KisoData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShoguKaizen2KisoData.Name = "btnShoguKaizen2KisoData"
        Me.btnShoguKaizen2KisoData.Size = New System.Drawing.Size(380, 68)
        Me.btnShoguKaizen2KisoData.TabIndex = 11
        Me.btnShoguKaizen2KisoData.Text = "賃金改善計画用基礎データ"
        Me.ToolTip1.SetToolTip(Me.btnShoguKaizen2KisoData, "地域型（小規模、事業所内）の「加算見込額計算書」もこちら")
        Me.btnShoguKaizen2KisoData.UseVisualStyleBackColor = False
        '
        'btnChinginKaizenShokuinData
        '
        Me.btnChinginKaizenShokuinData.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnChinginKaizenShokuinData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChinginKaizenShokuinData.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnChinginKaizenShokuinData.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnChinginKaizenShokuinData.Location = New System.Drawing.Point(16, 456)
        Me.btnChinginKaizenShokuinData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnChinginKaizenShokuinData.Name = "btnChinginKaizenShokuinData"
        Me.btnChinginKaizenShokuinData.Size = New System.Drawing.Size(380, 68)
        Me.btnChinginKaizenShokuinData.TabIndex = 10
        Me.btnChinginKaizenShokuinData.Text = "賃金改善職員データ"
        Me.btnChinginKaizenShokuinData.UseVisualStyleBackColor = False
        '
        'btnRiyouJissekiList
        '
        Me.btnRiyouJissekiList.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnRiyouJissekiList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRiyouJissekiList.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnRiyouJissekiList.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnRiyouJissekiList.Location = New System.Drawing.Point(16, 368)
        Me.btnRiyouJissekiList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRiyouJissekiList.Name = "btnRiyouJissekiList"
        Me.btnRiyouJissekiList.Size = New System.Drawing.Size(380, 68)
        Me.btnRiyouJissekiList.TabIndex = 8
        Me.btnRiyouJissekiList.Text = "児童利用実績一覧"
        Me.btnRiyouJissekiList.UseVisualStyleBackColor = False
        '
        'btnKoyouJyoukyou
        '
        Me.btnKoyouJyoukyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnKoyouJyoukyou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKoyouJyoukyou.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnKoyouJyoukyou.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKoyouJyoukyou.Location = New System.Drawing.Point(16, 280)
        Me.btnKoyouJyoukyou.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKoyouJyoukyou.Name = "btnKoyouJyoukyou"
        Me.btnKoyouJyoukyou.Size = New System.Drawing.Size(380, 68)
        Me.btnKoyouJyoukyou.TabIndex = 6
        Me.btnKoyouJyoukyou.Text = "雇用状況報告書"
        Me.btnKoyouJyoukyou.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 250
        '
        'Frm_Chohyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Frm_Chohyou"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.grpGroupBox1, 0)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.pnlPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTsukibetsuSeikyu As System.Windows.Forms.Button
    Friend WithEvents btnKagoMousitate As System.Windows.Forms.Button
    Friend WithEvents btnSeikyu_Jidou As System.Windows.Forms.Button
    Friend WithEvents btnZaizekiJidou As System.Windows.Forms.Button
    Friend WithEvents btnKyuhugaku As System.Windows.Forms.Button
    Friend WithEvents btnSeikyu_Shisetsu As System.Windows.Forms.Button
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents btnKoyouJyoukyou As System.Windows.Forms.Button
    Friend WithEvents btnHeikinKinzokunensuu As System.Windows.Forms.Button
    Friend WithEvents btnSeikyuUchiwake As System.Windows.Forms.Button
    Friend WithEvents btnRiyouJissekiList As System.Windows.Forms.Button
    Friend WithEvents btnChinginKaizenShokuinData As System.Windows.Forms.Button
    Friend WithEvents btnShoguKaizen2KisoData As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
