<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_DB
    Inherits Frm_Base_Dialog
    'ダイアログベースクラスはオーバーライドが出来ない為、Dispose処理作成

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
        Me.btnExec = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtPassWord = New System.Windows.Forms.TextBox()
        Me.lblPassWord = New System.Windows.Forms.Label()
        Me.pnlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(176, 216)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 3
        Me.btnExec.Text = "確　定"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtPassWord)
        Me.pnlPanel1.Controls.Add(Me.lblPassWord)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 0
        '
        'txtPassWord
        '
        Me.txtPassWord.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord.Location = New System.Drawing.Point(144, 60)
        Me.txtPassWord.MaxLength = 255
        Me.txtPassWord.Name = "txtPassWord"
        Me.txtPassWord.Size = New System.Drawing.Size(192, 30)
        Me.txtPassWord.TabIndex = 1
        '
        'lblPassWord
        '
        Me.lblPassWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblPassWord.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblPassWord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassWord.Location = New System.Drawing.Point(56, 60)
        Me.lblPassWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassWord.Name = "lblPassWord"
        Me.lblPassWord.Size = New System.Drawing.Size(88, 30)
        Me.lblPassWord.TabIndex = 0
        Me.lblPassWord.Text = "パスワード"
        Me.lblPassWord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_Dialog_DB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.btnExec)
        Me.Name = "Frm_Dialog_DB"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "DB"
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExec As Button
    Friend WithEvents pnlPanel1 As Panel
    Friend WithEvents lblPassWord As Label
    Friend WithEvents txtPassWord As TextBox
End Class
