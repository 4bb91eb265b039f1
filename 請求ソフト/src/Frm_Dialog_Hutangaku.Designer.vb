<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Dialog_Hutangaku
    Inherits 請求ソフト.Frm_Base_Dialog

    'フォームが dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.btnKakunin = New System.Windows.Forms.Button()
        Me.HutangakuKoushinBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.HutangakuKoushinShisetsuBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.pnlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.Label1)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 105
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(359, 97)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "児童マスタの2019年10月以降の利用者負担額を更新します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※更新に時間がかかる場合があります。"
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(173, 217)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 106
        Me.btnExec.Text = "更" & Global.Microsoft.VisualBasic.ChrW(12288) & "新"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'btnKakunin
        '
        Me.btnKakunin.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnKakunin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKakunin.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKakunin.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnKakunin.Location = New System.Drawing.Point(162, 216)
        Me.btnKakunin.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKakunin.Name = "btnKakunin"
        Me.btnKakunin.Size = New System.Drawing.Size(118, 31)
        Me.btnKakunin.TabIndex = 107
        Me.btnKakunin.Text = "実行"
        Me.btnKakunin.UseVisualStyleBackColor = False
        '
        'HutangakuKoushinBackgroundWorker
        '
        '
        'HutangakuKoushinShisetsuBackgroundWorker
        '
        '
        'Frm_Dialog_Hutangaku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.btnKakunin)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Name = "Frm_Dialog_Hutangaku"
        Me.Text = "年度更新"
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnKakunin, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExec As Button
    Friend WithEvents btnKakunin As Button
    Friend WithEvents HutangakuKoushinBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents HutangakuKoushinShisetsuBackgroundWorker As System.ComponentModel.BackgroundWorker

End Class
