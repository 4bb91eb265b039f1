<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Shokei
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtTaishouYM = New System.Windows.Forms.TextBox
        Me.txtSeikyuSbt = New System.Windows.Forms.TextBox
        Me.txtHan = New System.Windows.Forms.TextBox
        Me.lblHan = New System.Windows.Forms.Label
        Me.dgvShokei = New System.Windows.Forms.DataGridView
        CType(Me.dgvShokei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTaishouYM
        '
        Me.txtTaishouYM.Location = New System.Drawing.Point(8, 46)
        Me.txtTaishouYM.Name = "txtTaishouYM"
        Me.txtTaishouYM.ReadOnly = True
        Me.txtTaishouYM.Size = New System.Drawing.Size(120, 22)
        Me.txtTaishouYM.TabIndex = 1
        '
        'txtSeikyuSbt
        '
        Me.txtSeikyuSbt.Location = New System.Drawing.Point(136, 46)
        Me.txtSeikyuSbt.Name = "txtSeikyuSbt"
        Me.txtSeikyuSbt.ReadOnly = True
        Me.txtSeikyuSbt.Size = New System.Drawing.Size(80, 22)
        Me.txtSeikyuSbt.TabIndex = 2
        '
        'txtHan
        '
        Me.txtHan.Location = New System.Drawing.Point(224, 46)
        Me.txtHan.Name = "txtHan"
        Me.txtHan.ReadOnly = True
        Me.txtHan.Size = New System.Drawing.Size(40, 22)
        Me.txtHan.TabIndex = 3
        Me.txtHan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHan
        '
        Me.lblHan.Location = New System.Drawing.Point(268, 48)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(24, 20)
        Me.lblHan.Text = "版"
        '
        'dgvShokei
        '
        Me.dgvShokei.AllowUserToAddRows = False
        Me.dgvShokei.AllowUserToDeleteRows = False
        Me.dgvShokei.Location = New System.Drawing.Point(8, 74)
        Me.dgvShokei.Name = "dgvShokei"
        Me.dgvShokei.ReadOnly = True
        Me.dgvShokei.RowHeadersVisible = False
        Me.dgvShokei.Size = New System.Drawing.Size(388, 130)
        Me.dgvShokei.TabIndex = 4
        '
        'Frm_Dialog_Shokei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.txtTaishouYM)
        Me.Controls.Add(Me.txtSeikyuSbt)
        Me.Controls.Add(Me.txtHan)
        Me.Controls.Add(Me.lblHan)
        Me.Controls.Add(Me.dgvShokei)
        Me.Name = "Frm_Dialog_Shokei"
        CType(Me.dgvShokei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTaishouYM As System.Windows.Forms.TextBox
    Friend WithEvents txtSeikyuSbt As System.Windows.Forms.TextBox
    Friend WithEvents txtHan As System.Windows.Forms.TextBox
    Friend WithEvents lblHan As System.Windows.Forms.Label
    Friend WithEvents dgvShokei As System.Windows.Forms.DataGridView
End Class
