<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Base_Dialog
    Inherits System.Windows.Forms.Form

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
        Me.btnBaseCancel = New System.Windows.Forms.Button()
        Me.lblBaseFooter = New System.Windows.Forms.Label()
        Me.lblBaseHeader = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnBaseCancel
        '
        Me.btnBaseCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBaseCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBaseCancel.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBaseCancel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBaseCancel.Location = New System.Drawing.Point(288, 216)
        Me.btnBaseCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBaseCancel.Name = "btnBaseCancel"
        Me.btnBaseCancel.Size = New System.Drawing.Size(107, 31)
        Me.btnBaseCancel.TabIndex = 4
        Me.btnBaseCancel.Text = "キャンセル"
        Me.btnBaseCancel.UseVisualStyleBackColor = False
        '
        'lblBaseFooter
        '
        Me.lblBaseFooter.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseFooter.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBaseFooter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseFooter.Location = New System.Drawing.Point(0, 208)
        Me.lblBaseFooter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseFooter.Name = "lblBaseFooter"
        Me.lblBaseFooter.Size = New System.Drawing.Size(405, 50)
        Me.lblBaseFooter.TabIndex = 101
        Me.lblBaseFooter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaseHeader
        '
        Me.lblBaseHeader.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseHeader.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblBaseHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblBaseHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseHeader.Name = "lblBaseHeader"
        Me.lblBaseHeader.Size = New System.Drawing.Size(405, 40)
        Me.lblBaseHeader.TabIndex = 0
        Me.lblBaseHeader.Text = "作成したい年月を入力してください。"
        Me.lblBaseHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_Base_Dialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.btnBaseCancel)
        Me.Controls.Add(Me.lblBaseHeader)
        Me.Controls.Add(Me.lblBaseFooter)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "Frm_Base_Dialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnBaseCancel As Button
    Friend WithEvents lblBaseFooter As Label
    Friend WithEvents lblBaseHeader As Label
End Class
