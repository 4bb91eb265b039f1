<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Choseigaku_Shi_Input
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
        Me.lblKyushokuhi1 = New System.Windows.Forms.Label()
        Me.txtKyushokuhi1 = New System.Windows.Forms.TextBox()
        Me.lblKyushokuhi23 = New System.Windows.Forms.Label()
        Me.txtKyushokuhi23 = New System.Windows.Forms.TextBox()
        Me.lblKonetsuhi = New System.Windows.Forms.Label()
        Me.txtKonetsuhi = New System.Windows.Forms.TextBox()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKyushokuhi1
        '
        Me.lblKyushokuhi1.Location = New System.Drawing.Point(16, 56)
        Me.lblKyushokuhi1.Name = "lblKyushokuhi1"
        Me.lblKyushokuhi1.Size = New System.Drawing.Size(160, 22)
        Me.lblKyushokuhi1.TabIndex = 0
        Me.lblKyushokuhi1.Text = "給食費（1号）"
        Me.lblKyushokuhi1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKyushokuhi1
        '
        Me.txtKyushokuhi1.Location = New System.Drawing.Point(180, 56)
        Me.txtKyushokuhi1.MaxLength = 9
        Me.txtKyushokuhi1.Name = "txtKyushokuhi1"
        Me.txtKyushokuhi1.Size = New System.Drawing.Size(120, 22)
        Me.txtKyushokuhi1.TabIndex = 1
        Me.txtKyushokuhi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKyushokuhi23
        '
        Me.lblKyushokuhi23.Location = New System.Drawing.Point(16, 96)
        Me.lblKyushokuhi23.Name = "lblKyushokuhi23"
        Me.lblKyushokuhi23.Size = New System.Drawing.Size(160, 22)
        Me.lblKyushokuhi23.TabIndex = 0
        Me.lblKyushokuhi23.Text = "給食費（2号・3号）"
        Me.lblKyushokuhi23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKyushokuhi23
        '
        Me.txtKyushokuhi23.Location = New System.Drawing.Point(180, 96)
        Me.txtKyushokuhi23.MaxLength = 9
        Me.txtKyushokuhi23.Name = "txtKyushokuhi23"
        Me.txtKyushokuhi23.Size = New System.Drawing.Size(120, 22)
        Me.txtKyushokuhi23.TabIndex = 2
        Me.txtKyushokuhi23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKonetsuhi
        '
        Me.lblKonetsuhi.Location = New System.Drawing.Point(16, 136)
        Me.lblKonetsuhi.Name = "lblKonetsuhi"
        Me.lblKonetsuhi.Size = New System.Drawing.Size(160, 22)
        Me.lblKonetsuhi.TabIndex = 0
        Me.lblKonetsuhi.Text = "光熱費"
        Me.lblKonetsuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKonetsuhi
        '
        Me.txtKonetsuhi.Location = New System.Drawing.Point(180, 136)
        Me.txtKonetsuhi.MaxLength = 9
        Me.txtKonetsuhi.Name = "txtKonetsuhi"
        Me.txtKonetsuhi.Size = New System.Drawing.Size(120, 22)
        Me.txtKonetsuhi.TabIndex = 3
        Me.txtKonetsuhi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(172, 216)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 4
        Me.btnExec.Text = "決　定"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'Frm_Dialog_Choseigaku_Shi_Input
        '
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.txtKonetsuhi)
        Me.Controls.Add(Me.lblKonetsuhi)
        Me.Controls.Add(Me.txtKyushokuhi23)
        Me.Controls.Add(Me.lblKyushokuhi23)
        Me.Controls.Add(Me.txtKyushokuhi1)
        Me.Controls.Add(Me.lblKyushokuhi1)
        Me.Name = "Frm_Dialog_Choseigaku_Shi_Input"
        Me.Controls.SetChildIndex(Me.lblKyushokuhi1, 0)
        Me.Controls.SetChildIndex(Me.txtKyushokuhi1, 0)
        Me.Controls.SetChildIndex(Me.lblKyushokuhi23, 0)
        Me.Controls.SetChildIndex(Me.txtKyushokuhi23, 0)
        Me.Controls.SetChildIndex(Me.lblKonetsuhi, 0)
        Me.Controls.SetChildIndex(Me.txtKonetsuhi, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKyushokuhi1 As Label
    Friend WithEvents txtKyushokuhi1 As TextBox
    Friend WithEvents lblKyushokuhi23 As Label
    Friend WithEvents txtKyushokuhi23 As TextBox
    Friend WithEvents lblKonetsuhi As Label
    Friend WithEvents txtKonetsuhi As TextBox
    Friend WithEvents btnExec As Button
End Class
