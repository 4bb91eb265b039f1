<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Login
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
        Me.btnLogIn = New System.Windows.Forms.Button()
        Me.lblLoginID = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtLoginID = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.mstTool = New System.Windows.Forms.MenuStrip()
        Me.ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DB更新処理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新旧単価切り替えツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.インデックス確認ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.物価高騰切り替えツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlKeisanTool = New System.Windows.Forms.Panel()
        Me.lblKeisanTool = New System.Windows.Forms.Label()
        Me.pnlPanel1.SuspendLayout()
        Me.mstTool.SuspendLayout()
        Me.pnlKeisanTool.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLogIn
        '
        Me.btnLogIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLogIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogIn.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLogIn.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnLogIn.Location = New System.Drawing.Point(184, 144)
        Me.btnLogIn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnLogIn.Name = "btnLogIn"
        Me.btnLogIn.Size = New System.Drawing.Size(135, 43)
        Me.btnLogIn.TabIndex = 3
        Me.btnLogIn.Text = "ログイン"
        Me.btnLogIn.UseVisualStyleBackColor = False
        '
        'lblLoginID
        '
        Me.lblLoginID.AutoSize = True
        Me.lblLoginID.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblLoginID.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblLoginID.Location = New System.Drawing.Point(40, 32)
        Me.lblLoginID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoginID.Name = "lblLoginID"
        Me.lblLoginID.Size = New System.Drawing.Size(109, 33)
        Me.lblLoginID.TabIndex = 0
        Me.lblLoginID.Text = "ユーザID"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblPassword.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblPassword.Location = New System.Drawing.Point(40, 88)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(125, 33)
        Me.lblPassword.TabIndex = 0
        Me.lblPassword.Text = "パスワード"
        '
        'txtLoginID
        '
        Me.txtLoginID.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtLoginID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtLoginID.Location = New System.Drawing.Point(184, 32)
        Me.txtLoginID.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLoginID.MaxLength = 15
        Me.txtLoginID.Name = "txtLoginID"
        Me.txtLoginID.Size = New System.Drawing.Size(272, 40)
        Me.txtLoginID.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtPassword.Location = New System.Drawing.Point(184, 88)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPassword.MaxLength = 15
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(272, 40)
        Me.txtPassword.TabIndex = 2
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.btnLogIn)
        Me.pnlPanel1.Controls.Add(Me.txtPassword)
        Me.pnlPanel1.Controls.Add(Me.txtLoginID)
        Me.pnlPanel1.Controls.Add(Me.lblPassword)
        Me.pnlPanel1.Controls.Add(Me.lblLoginID)
        Me.pnlPanel1.Location = New System.Drawing.Point(264, 248)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(488, 215)
        Me.pnlPanel1.TabIndex = 0
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.BackColor = System.Drawing.Color.White
        Me.lblLogin.Font = New System.Drawing.Font("メイリオ", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lblLogin.Location = New System.Drawing.Point(232, 200)
        Me.lblLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(121, 39)
        Me.lblLogin.TabIndex = 0
        Me.lblLogin.Text = "ログイン"
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLine.Location = New System.Drawing.Point(232, 232)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(590, 2)
        Me.lblLine.TabIndex = 0
        Me.lblLine.Text = "Label1"
        '
        'mstTool
        '
        Me.mstTool.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.mstTool.Dock = System.Windows.Forms.DockStyle.None
        Me.mstTool.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.mstTool.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mstTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ツールToolStripMenuItem})
        Me.mstTool.Location = New System.Drawing.Point(890, 8)
        Me.mstTool.Name = "mstTool"
        Me.mstTool.Size = New System.Drawing.Size(241, 36)
        Me.mstTool.TabIndex = 116
        Me.mstTool.Text = "MenuStrip1"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.AutoSize = False
        Me.ツールToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mstItem1, Me.DB更新処理ToolStripMenuItem, Me.新旧単価切り替えツールToolStripMenuItem, Me.インデックス確認ツールToolStripMenuItem, Me.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem, Me.物価高騰切り替えツールToolStripMenuItem})
        Me.ツールToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ツールToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(50, 29)
        Me.ツールToolStripMenuItem.Text = "Tool"
        '
        'mstItem1
        '
        Me.mstItem1.BackColor = System.Drawing.SystemColors.Control
        Me.mstItem1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mstItem1.Name = "mstItem1"
        Me.mstItem1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.mstItem1.ShowShortcutKeys = False
        Me.mstItem1.Size = New System.Drawing.Size(615, 42)
        Me.mstItem1.Text = "VerSys.ini編集ツール"
        '
        'DB更新処理ToolStripMenuItem
        '
        Me.DB更新処理ToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DB更新処理ToolStripMenuItem.Name = "DB更新処理ToolStripMenuItem"
        Me.DB更新処理ToolStripMenuItem.Size = New System.Drawing.Size(615, 42)
        Me.DB更新処理ToolStripMenuItem.Text = "DB更新処理ツール"
        '
        '新旧単価切り替えツールToolStripMenuItem
        '
        Me.新旧単価切り替えツールToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.新旧単価切り替えツールToolStripMenuItem.Name = "新旧単価切り替えツールToolStripMenuItem"
        Me.新旧単価切り替えツールToolStripMenuItem.Size = New System.Drawing.Size(615, 42)
        Me.新旧単価切り替えツールToolStripMenuItem.Text = "新・旧単価切り替えツール"
        '
        'インデックス確認ツールToolStripMenuItem
        '
        Me.インデックス確認ツールToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.インデックス確認ツールToolStripMenuItem.Name = "インデックス確認ツールToolStripMenuItem"
        Me.インデックス確認ツールToolStripMenuItem.Size = New System.Drawing.Size(615, 42)
        Me.インデックス確認ツールToolStripMenuItem.Text = "インデックス確認ツール"
        '
        '降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem
        '
        Me.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 11.25!)
        Me.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem.Name = "降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem"
        Me.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem.Size = New System.Drawing.Size(615, 42)
        Me.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem.Text = "降所一覧Excel（マクロなし）ボタン表示ツール"
        '
        '物価高騰切り替えツールToolStripMenuItem
        '
        Me.物価高騰切り替えツールToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.物価高騰切り替えツールToolStripMenuItem.Name = "物価高騰切り替えツールToolStripMenuItem"
        Me.物価高騰切り替えツールToolStripMenuItem.Size = New System.Drawing.Size(615, 42)
        Me.物価高騰切り替えツールToolStripMenuItem.Text = "物価高騰切り替えツール（データ復旧専用）"
        '
        'pnlKeisanTool
        '
        Me.pnlKeisanTool.BackColor = System.Drawing.Color.Azure
        Me.pnlKeisanTool.Controls.Add(Me.lblKeisanTool)
        Me.pnlKeisanTool.Font = New System.Drawing.Font("MS UI Gothic", 30.0!)
        Me.pnlKeisanTool.Location = New System.Drawing.Point(12, 53)
        Me.pnlKeisanTool.Name = "pnlKeisanTool"
        Me.pnlKeisanTool.Size = New System.Drawing.Size(145, 73)
        Me.pnlKeisanTool.TabIndex = 117
        Me.pnlKeisanTool.Visible = False
        '
        'lblKeisanTool
        '
        Me.lblKeisanTool.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKeisanTool.AutoSize = True
        Me.lblKeisanTool.Font = New System.Drawing.Font("メイリオ", 30.0!)
        Me.lblKeisanTool.Location = New System.Drawing.Point(0, 0)
        Me.lblKeisanTool.Name = "lblKeisanTool"
        Me.lblKeisanTool.Size = New System.Drawing.Size(1061, 90)
        Me.lblKeisanTool.TabIndex = 0
        Me.lblKeisanTool.Text = "職員配置数計算ツールを実行中です..."
        '
        'Frm_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 26.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.pnlKeisanTool)
        Me.Controls.Add(Me.mstTool)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 13.0!)
        Me.MainMenuStrip = Me.mstTool
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(1024, 726)
        Me.Name = "Frm_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "子ども・子育て支援給付費等簡易請求ソフト"
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.Controls.SetChildIndex(Me.lblLogin, 0)
        Me.Controls.SetChildIndex(Me.lblLine, 0)
        Me.Controls.SetChildIndex(Me.mstTool, 0)
        Me.Controls.SetChildIndex(Me.pnlKeisanTool, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.mstTool.ResumeLayout(False)
        Me.mstTool.PerformLayout()
        Me.pnlKeisanTool.ResumeLayout(False)
        Me.pnlKeisanTool.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLogIn As System.Windows.Forms.Button
    Friend WithEvents lblLoginID As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtLoginID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents mstTool As System.Windows.Forms.MenuStrip
    Friend WithEvents ツールToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mstItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DB更新処理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新旧単価切り替えツールToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlKeisanTool As System.Windows.Forms.Panel
    Friend WithEvents lblKeisanTool As System.Windows.Forms.Label
    Friend WithEvents インデックス確認ツールToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 物価高騰切り替えツールToolStripMenuItem As ToolStripMenuItem
End Class
