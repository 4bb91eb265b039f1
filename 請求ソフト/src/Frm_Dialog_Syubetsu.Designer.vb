<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Syubetsu
    Inherits Frm_Base_Dialog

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
        Me.cmbShisetsuKb = New System.Windows.Forms.ComboBox()
        Me.lblShisetsuKb = New System.Windows.Forms.Label()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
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
        Me.btnExec.TabIndex = 2
        Me.btnExec.Text = "特　定"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'cmbShisetsuKb
        '
        Me.cmbShisetsuKb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbShisetsuKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbShisetsuKb.FormattingEnabled = True
        Me.cmbShisetsuKb.Location = New System.Drawing.Point(87, 60)
        Me.cmbShisetsuKb.Name = "cmbShisetsuKb"
        Me.cmbShisetsuKb.Size = New System.Drawing.Size(286, 31)
        Me.cmbShisetsuKb.TabIndex = 1
        '
        'lblShisetsuKb
        '
        Me.lblShisetsuKb.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuKb.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuKb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuKb.Location = New System.Drawing.Point(15, 61)
        Me.lblShisetsuKb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuKb.Name = "lblShisetsuKb"
        Me.lblShisetsuKb.Size = New System.Drawing.Size(72, 29)
        Me.lblShisetsuKb.TabIndex = 0
        Me.lblShisetsuKb.Text = "施設種別"
        Me.lblShisetsuKb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuKb)
        Me.pnlPanel1.Controls.Add(Me.cmbShisetsuKb)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 104
        '
        'Frm_Dialog_Syubetsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.btnExec)
        Me.Name = "Frm_Dialog_Syubetsu"
        Me.Text = "種別選択"
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents lblShisetsuKb As System.Windows.Forms.Label
    Friend WithEvents cmbShisetsuKb As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
End Class
