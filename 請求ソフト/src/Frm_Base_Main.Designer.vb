<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Base_Main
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
        Me.lblBaseHeader = New System.Windows.Forms.Label()
        Me.lblBaseFooter = New System.Windows.Forms.Label()
        Me.brnBaseExit = New System.Windows.Forms.Button()
        Me.btnBaseLogOut = New System.Windows.Forms.Button()
        Me.lblBaseUserNm = New System.Windows.Forms.Label()
        Me.btnBaseVersion = New System.Windows.Forms.Button()
        Me.btnBaseMenu = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBaseHeader
        '
        Me.lblBaseHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBaseHeader.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseHeader.Font = New System.Drawing.Font("メイリオ", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lblBaseHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblBaseHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseHeader.Name = "lblBaseHeader"
        Me.lblBaseHeader.Size = New System.Drawing.Size(1008, 50)
        Me.lblBaseHeader.TabIndex = 0
        Me.lblBaseHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaseFooter
        '
        Me.lblBaseFooter.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBaseFooter.Font = New System.Drawing.Font("メイリオ", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lblBaseFooter.Location = New System.Drawing.Point(0, 640)
        Me.lblBaseFooter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseFooter.Name = "lblBaseFooter"
        Me.lblBaseFooter.Size = New System.Drawing.Size(1008, 50)
        Me.lblBaseFooter.TabIndex = 0
        Me.lblBaseFooter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'brnBaseExit
        '
        Me.brnBaseExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.brnBaseExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.brnBaseExit.CausesValidation = False
        Me.brnBaseExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.brnBaseExit.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.brnBaseExit.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.brnBaseExit.Location = New System.Drawing.Point(8, 649)
        Me.brnBaseExit.Margin = New System.Windows.Forms.Padding(4)
        Me.brnBaseExit.Name = "brnBaseExit"
        Me.brnBaseExit.Size = New System.Drawing.Size(107, 31)
        Me.brnBaseExit.TabIndex = 100
        Me.brnBaseExit.Text = "終　了"
        Me.brnBaseExit.UseVisualStyleBackColor = False
        '
        'btnBaseLogOut
        '
        Me.btnBaseLogOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBaseLogOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBaseLogOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBaseLogOut.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBaseLogOut.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBaseLogOut.Location = New System.Drawing.Point(840, 9)
        Me.btnBaseLogOut.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBaseLogOut.Name = "btnBaseLogOut"
        Me.btnBaseLogOut.Size = New System.Drawing.Size(107, 31)
        Me.btnBaseLogOut.TabIndex = 110
        Me.btnBaseLogOut.Text = "ログアウト"
        Me.btnBaseLogOut.UseVisualStyleBackColor = False
        '
        'lblBaseUserNm
        '
        Me.lblBaseUserNm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBaseUserNm.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblBaseUserNm.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBaseUserNm.Location = New System.Drawing.Point(256, 10)
        Me.lblBaseUserNm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseUserNm.Name = "lblBaseUserNm"
        Me.lblBaseUserNm.Size = New System.Drawing.Size(582, 30)
        Me.lblBaseUserNm.TabIndex = 0
        Me.lblBaseUserNm.Text = "ログインユーザ：ＮＥＣテストユーザ１－－－－＊－－－－２－－－－＊－－－－Ｅ"
        Me.lblBaseUserNm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBaseVersion
        '
        Me.btnBaseVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBaseVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBaseVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBaseVersion.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBaseVersion.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBaseVersion.Location = New System.Drawing.Point(952, 9)
        Me.btnBaseVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBaseVersion.Name = "btnBaseVersion"
        Me.btnBaseVersion.Size = New System.Drawing.Size(47, 31)
        Me.btnBaseVersion.TabIndex = 115
        Me.btnBaseVersion.Text = "ver"
        Me.btnBaseVersion.UseVisualStyleBackColor = False
        '
        'btnBaseMenu
        '
        Me.btnBaseMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBaseMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBaseMenu.CausesValidation = False
        Me.btnBaseMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBaseMenu.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBaseMenu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBaseMenu.Location = New System.Drawing.Point(120, 649)
        Me.btnBaseMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBaseMenu.Name = "btnBaseMenu"
        Me.btnBaseMenu.Size = New System.Drawing.Size(107, 31)
        Me.btnBaseMenu.TabIndex = 105
        Me.btnBaseMenu.Text = "メニュー"
        Me.btnBaseMenu.UseVisualStyleBackColor = False
        '
        'Frm_Base_Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.btnBaseMenu)
        Me.Controls.Add(Me.btnBaseVersion)
        Me.Controls.Add(Me.lblBaseUserNm)
        Me.Controls.Add(Me.btnBaseLogOut)
        Me.Controls.Add(Me.brnBaseExit)
        Me.Controls.Add(Me.lblBaseFooter)
        Me.Controls.Add(Me.lblBaseHeader)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1024, 728)
        Me.Name = "Frm_Base_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblBaseHeader As Label
    Friend WithEvents lblBaseFooter As Label
    Friend WithEvents brnBaseExit As Button
    Friend WithEvents btnBaseLogOut As Button
    Friend WithEvents lblBaseUserNm As Label
    Friend WithEvents btnBaseVersion As Button
    Friend WithEvents btnBaseMenu As Button
End Class
