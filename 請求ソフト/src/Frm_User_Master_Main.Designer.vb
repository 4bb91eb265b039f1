<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_User_Master_Main
    Inherits 請求ソフト.Frm_Base_Dialog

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
        Me.btnExec = New System.Windows.Forms.Button()
        Me.lblHissu4 = New System.Windows.Forms.Label()
        Me.lblHissu2 = New System.Windows.Forms.Label()
        Me.txtPassWordKakunin = New System.Windows.Forms.TextBox()
        Me.lblPassWordKakunin = New System.Windows.Forms.Label()
        Me.txtlPassWord = New System.Windows.Forms.TextBox()
        Me.lblPassWord = New System.Windows.Forms.Label()
        Me.txtUserNm = New System.Windows.Forms.TextBox()
        Me.lblUserNm = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.lblHissu3 = New System.Windows.Forms.Label()
        Me.lblHissu1 = New System.Windows.Forms.Label()
        Me.lblPK = New System.Windows.Forms.Label()
        Me.pnlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(288, 216)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 105
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblHissu4
        '
        Me.lblHissu4.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu4.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu4.ForeColor = System.Drawing.Color.Red
        Me.lblHissu4.Location = New System.Drawing.Point(156, 108)
        Me.lblHissu4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu4.Name = "lblHissu4"
        Me.lblHissu4.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu4.TabIndex = 0
        Me.lblHissu4.Text = "＊"
        Me.lblHissu4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu2
        '
        Me.lblHissu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu2.ForeColor = System.Drawing.Color.Red
        Me.lblHissu2.Location = New System.Drawing.Point(156, 44)
        Me.lblHissu2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu2.Name = "lblHissu2"
        Me.lblHissu2.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu2.TabIndex = 0
        Me.lblHissu2.Text = "＊"
        Me.lblHissu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPassWordKakunin
        '
        Me.txtPassWordKakunin.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWordKakunin.Location = New System.Drawing.Point(175, 108)
        Me.txtPassWordKakunin.MaxLength = 15
        Me.txtPassWordKakunin.Name = "txtPassWordKakunin"
        Me.txtPassWordKakunin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWordKakunin.Size = New System.Drawing.Size(192, 30)
        Me.txtPassWordKakunin.TabIndex = 4
        '
        'lblPassWordKakunin
        '
        Me.lblPassWordKakunin.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblPassWordKakunin.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblPassWordKakunin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassWordKakunin.Location = New System.Drawing.Point(28, 108)
        Me.lblPassWordKakunin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassWordKakunin.Name = "lblPassWordKakunin"
        Me.lblPassWordKakunin.Size = New System.Drawing.Size(144, 30)
        Me.lblPassWordKakunin.TabIndex = 0
        Me.lblPassWordKakunin.Text = "パスワード再入力"
        Me.lblPassWordKakunin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtlPassWord
        '
        Me.txtlPassWord.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtlPassWord.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtlPassWord.Location = New System.Drawing.Point(175, 76)
        Me.txtlPassWord.MaxLength = 15
        Me.txtlPassWord.Name = "txtlPassWord"
        Me.txtlPassWord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtlPassWord.Size = New System.Drawing.Size(192, 30)
        Me.txtlPassWord.TabIndex = 3
        Me.txtlPassWord.Text = "**********"
        '
        'lblPassWord
        '
        Me.lblPassWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblPassWord.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblPassWord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassWord.Location = New System.Drawing.Point(28, 76)
        Me.lblPassWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassWord.Name = "lblPassWord"
        Me.lblPassWord.Size = New System.Drawing.Size(144, 30)
        Me.lblPassWord.TabIndex = 0
        Me.lblPassWord.Text = "パスワード"
        Me.lblPassWord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserNm
        '
        Me.txtUserNm.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUserNm.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.txtUserNm.Location = New System.Drawing.Point(175, 44)
        Me.txtUserNm.MaxLength = 30
        Me.txtUserNm.Name = "txtUserNm"
        Me.txtUserNm.Size = New System.Drawing.Size(192, 30)
        Me.txtUserNm.TabIndex = 2
        Me.txtUserNm.Text = "ＮＮＮＮＮＮＮＮＮＮ"
        '
        'lblUserNm
        '
        Me.lblUserNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblUserNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblUserNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserNm.Location = New System.Drawing.Point(28, 44)
        Me.lblUserNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserNm.Name = "lblUserNm"
        Me.lblUserNm.Size = New System.Drawing.Size(144, 30)
        Me.lblUserNm.TabIndex = 0
        Me.lblUserNm.Text = "ユーザ名"
        Me.lblUserNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserID
        '
        Me.txtUserID.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(175, 12)
        Me.txtUserID.MaxLength = 15
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(192, 30)
        Me.txtUserID.TabIndex = 1
        Me.txtUserID.Text = "1234567890"
        '
        'lblUserID
        '
        Me.lblUserID.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblUserID.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserID.Location = New System.Drawing.Point(28, 12)
        Me.lblUserID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(144, 30)
        Me.lblUserID.TabIndex = 0
        Me.lblUserID.Text = "ユーザID"
        Me.lblUserID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(8, 216)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 100
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.lblHissu3)
        Me.pnlPanel1.Controls.Add(Me.lblHissu1)
        Me.pnlPanel1.Controls.Add(Me.lblUserID)
        Me.pnlPanel1.Controls.Add(Me.lblHissu4)
        Me.pnlPanel1.Controls.Add(Me.lblPassWord)
        Me.pnlPanel1.Controls.Add(Me.txtUserNm)
        Me.pnlPanel1.Controls.Add(Me.txtlPassWord)
        Me.pnlPanel1.Controls.Add(Me.lblHissu2)
        Me.pnlPanel1.Controls.Add(Me.lblUserNm)
        Me.pnlPanel1.Controls.Add(Me.lblPassWordKakunin)
        Me.pnlPanel1.Controls.Add(Me.txtUserID)
        Me.pnlPanel1.Controls.Add(Me.txtPassWordKakunin)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 0
        '
        'lblHissu3
        '
        Me.lblHissu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu3.ForeColor = System.Drawing.Color.Red
        Me.lblHissu3.Location = New System.Drawing.Point(156, 76)
        Me.lblHissu3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu3.Name = "lblHissu3"
        Me.lblHissu3.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu3.TabIndex = 0
        Me.lblHissu3.Text = "＊"
        Me.lblHissu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHissu1
        '
        Me.lblHissu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblHissu1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblHissu1.ForeColor = System.Drawing.Color.Red
        Me.lblHissu1.Location = New System.Drawing.Point(156, 13)
        Me.lblHissu1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHissu1.Name = "lblHissu1"
        Me.lblHissu1.Size = New System.Drawing.Size(16, 29)
        Me.lblHissu1.TabIndex = 0
        Me.lblHissu1.Text = "＊"
        Me.lblHissu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPK
        '
        Me.lblPK.Location = New System.Drawing.Point(370, 9)
        Me.lblPK.Name = "lblPK"
        Me.lblPK.Size = New System.Drawing.Size(27, 25)
        Me.lblPK.TabIndex = 106
        Me.lblPK.Visible = False
        '
        'Frm_User_Master_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.lblPK)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExec)
        Me.MinimizeBox = False
        Me.Name = "Frm_User_Master_Main"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.Controls.SetChildIndex(Me.lblPK, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents txtlPassWord As System.Windows.Forms.TextBox
    Friend WithEvents lblPassWord As System.Windows.Forms.Label
    Friend WithEvents txtUserNm As System.Windows.Forms.TextBox
    Friend WithEvents lblUserNm As System.Windows.Forms.Label
    Friend WithEvents txtPassWordKakunin As System.Windows.Forms.TextBox
    Friend WithEvents lblPassWordKakunin As System.Windows.Forms.Label
    Friend WithEvents lblHissu4 As System.Windows.Forms.Label
    Friend WithEvents lblHissu2 As System.Windows.Forms.Label
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHissu3 As System.Windows.Forms.Label
    Friend WithEvents lblHissu1 As System.Windows.Forms.Label
    Friend WithEvents lblPK As Label
End Class
