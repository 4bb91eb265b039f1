<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Base_Sub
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
        Me.lblBaseHeader = New System.Windows.Forms.Label
        Me.lblBaseFooter = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblBaseHeader
        '
        Me.lblBaseHeader.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBaseHeader.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBaseHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblBaseHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseHeader.Name = "lblBaseHeader"
        Me.lblBaseHeader.Size = New System.Drawing.Size(664, 43)
        Me.lblBaseHeader.TabIndex = 0
        Me.lblBaseHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaseFooter
        '
        Me.lblBaseFooter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBaseFooter.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseFooter.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBaseFooter.Location = New System.Drawing.Point(0, 600)
        Me.lblBaseFooter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseFooter.Name = "lblBaseFooter"
        Me.lblBaseFooter.Size = New System.Drawing.Size(664, 43)
        Me.lblBaseFooter.TabIndex = 0
        Me.lblBaseFooter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_Base_Sub
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(664, 642)
        Me.Controls.Add(Me.lblBaseFooter)
        Me.Controls.Add(Me.lblBaseHeader)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "Frm_Base_Sub"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblBaseHeader As System.Windows.Forms.Label
    Friend WithEvents lblBaseFooter As System.Windows.Forms.Label
End Class
