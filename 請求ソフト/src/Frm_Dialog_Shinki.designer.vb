<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Shinki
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
        Me.components = New System.ComponentModel.Container
        Me.btnExec = New System.Windows.Forms.Button
        Me.lblSetsumei2 = New System.Windows.Forms.Label
        Me.dtpTaishouYM = New System.Windows.Forms.DateTimePicker
        Me.pnlPanel1 = New System.Windows.Forms.Panel
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdbTsuika = New System.Windows.Forms.RadioButton
        Me.rdbTousho = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(40, 82, 74)
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(176, 216)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 3
        Me.btnExec.Text = "個別登録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblSetsumei2
        '
        Me.lblSetsumei2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.lblSetsumei2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSetsumei2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSetsumei2.Location = New System.Drawing.Point(192, 88)
        Me.lblSetsumei2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSetsumei2.Name = "lblSetsumei2"
        Me.lblSetsumei2.Size = New System.Drawing.Size(136, 30)
        Me.lblSetsumei2.TabIndex = 0
        Me.lblSetsumei2.Text = "分を作成します。"
        Me.lblSetsumei2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpTaishouYM
        '
        Me.dtpTaishouYM.CustomFormat = "yyyy年M月"
        Me.dtpTaishouYM.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTaishouYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishouYM.Location = New System.Drawing.Point(64, 89)
        Me.dtpTaishouYM.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTaishouYM.Name = "dtpTaishouYM"
        Me.dtpTaishouYM.Size = New System.Drawing.Size(128, 29)
        Me.dtpTaishouYM.TabIndex = 2
        Me.dtpTaishouYM.Value = New Date(2014, 7, 1, 0, 0, 0, 0)
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.pnlPanel1.Controls.Add(Me.grpGroupBox1)
        Me.pnlPanel1.Controls.Add(Me.lblSetsumei2)
        Me.pnlPanel1.Controls.Add(Me.dtpTaishouYM)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 104
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.rdbTsuika)
        Me.grpGroupBox1.Controls.Add(Me.rdbTousho)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(40, 8)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Size = New System.Drawing.Size(312, 56)
        Me.grpGroupBox1.TabIndex = 3
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "請求種別"
        '
        'rdbTsuika
        '
        Me.rdbTsuika.AutoSize = True
        Me.rdbTsuika.Location = New System.Drawing.Point(160, 21)
        Me.rdbTsuika.Name = "rdbTsuika"
        Me.rdbTsuika.Size = New System.Drawing.Size(58, 27)
        Me.rdbTsuika.TabIndex = 1
        Me.rdbTsuika.TabStop = True
        Me.rdbTsuika.Text = "追加"
        Me.rdbTsuika.UseVisualStyleBackColor = True
        '
        'rdbTousho
        '
        Me.rdbTousho.AutoSize = True
        Me.rdbTousho.Location = New System.Drawing.Point(24, 21)
        Me.rdbTousho.Name = "rdbTousho"
        Me.rdbTousho.Size = New System.Drawing.Size(58, 27)
        Me.rdbTousho.TabIndex = 0
        Me.rdbTousho.TabStop = True
        Me.rdbTousho.Text = "当初"
        Me.rdbTousho.UseVisualStyleBackColor = True
        '
        'Frm_Dialog_Shinki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.btnExec)
        Me.Name = "Frm_Dialog_Shinki"
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.grpGroupBox1.ResumeLayout(False)
        Me.grpGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents lblSetsumei2 As System.Windows.Forms.Label
    Friend WithEvents dtpTaishouYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbTsuika As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTousho As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
