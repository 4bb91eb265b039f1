<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Update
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
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(288, 216)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 5
        Me.btnExec.Text = "実" & Global.Microsoft.VisualBasic.ChrW(12288) & "行"
        Me.btnExec.UseVisualStyleBackColor = False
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
        Me.btnBack.TabIndex = 103
        Me.btnBack.Text = "戻" & Global.Microsoft.VisualBasic.ChrW(12288) & "る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'lblMsg1
        '
        Me.lblMsg1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblMsg1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg1.Location = New System.Drawing.Point(16, 48)
        Me.lblMsg1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(376, 152)
        Me.lblMsg1.TabIndex = 530
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bgwBackgroundWorker
        '
        '
        'Frm_Dialog_Update
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.lblMsg1)
        Me.Name = "Frm_Dialog_Update"
        Me.Text = "Frm_Dialog_Update"
        Me.Controls.SetChildIndex(Me.lblMsg1, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents bgwBackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
