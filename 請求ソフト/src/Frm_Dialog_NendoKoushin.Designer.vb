<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_NendoKoushin
    Inherits 請求ソフト.Frm_Base_Dialog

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
        Me.components = New System.ComponentModel.Container()
        Me.lblTaishoYMD = New System.Windows.Forms.Label()
        Me.dtpTaishouNendo = New System.Windows.Forms.DateTimePicker()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.btnKakunin = New System.Windows.Forms.Button()
        Me.NendoKoushinBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NendoKoushinShisetsuBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.txtShisetsuNm = New System.Windows.Forms.TextBox()
        Me.lblShisetsuName = New System.Windows.Forms.Label()
        Me.pnlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTaishoYMD
        '
        Me.lblTaishoYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTaishoYMD.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTaishoYMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaishoYMD.Location = New System.Drawing.Point(7, 3)
        Me.lblTaishoYMD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaishoYMD.Name = "lblTaishoYMD"
        Me.lblTaishoYMD.Size = New System.Drawing.Size(75, 29)
        Me.lblTaishoYMD.TabIndex = 0
        Me.lblTaishoYMD.Text = "対象年度"
        Me.lblTaishoYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpTaishouNendo
        '
        Me.dtpTaishouNendo.CustomFormat = "yyyy年"
        Me.dtpTaishouNendo.Enabled = False
        Me.dtpTaishouNendo.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpTaishouNendo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaishouNendo.Location = New System.Drawing.Point(89, 3)
        Me.dtpTaishouNendo.MinDate = New Date(2017, 4, 1, 0, 0, 0, 0)
        Me.dtpTaishouNendo.Name = "dtpTaishouNendo"
        Me.dtpTaishouNendo.Size = New System.Drawing.Size(102, 30)
        Me.dtpTaishouNendo.TabIndex = 2
        Me.dtpTaishouNendo.Value = New Date(2017, 4, 1, 0, 0, 0, 0)
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.lblShisetsuName)
        Me.pnlPanel1.Controls.Add(Me.txtShisetsuNm)
        Me.pnlPanel1.Controls.Add(Me.Label1)
        Me.pnlPanel1.Controls.Add(Me.lblTaishoYMD)
        Me.pnlPanel1.Controls.Add(Me.dtpTaishouNendo)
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
        Me.Label1.Location = New System.Drawing.Point(32, 73)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(345, 77)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "※上記年度の履歴を一括で追加します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※上記年度に入所しない児童は、事前に「退所」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　させてください。（退所していない児童は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　処理の対" &
    "象となります。）"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnExec.Text = "更　新"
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
        Me.btnKakunin.Text = "更新対象確認"
        Me.btnKakunin.UseVisualStyleBackColor = False
        '
        'NendoKoushinBackgroundWorker
        '
        '
        'ToolTip1
        '
        '
        'NendoKoushinShisetsuBackgroundWorker
        '
        '
        'txtShisetsuNm
        '
        Me.txtShisetsuNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtShisetsuNm.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShisetsuNm.Location = New System.Drawing.Point(89, 40)
        Me.txtShisetsuNm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShisetsuNm.MaxLength = 30
        Me.txtShisetsuNm.Name = "txtShisetsuNm"
        Me.txtShisetsuNm.ReadOnly = True
        Me.txtShisetsuNm.Size = New System.Drawing.Size(230, 29)
        Me.txtShisetsuNm.TabIndex = 4
        Me.txtShisetsuNm.Visible = False
        '
        'lblShisetsuName
        '
        Me.lblShisetsuName.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblShisetsuName.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShisetsuName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShisetsuName.Location = New System.Drawing.Point(11, 40)
        Me.lblShisetsuName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShisetsuName.Name = "lblShisetsuName"
        Me.lblShisetsuName.Size = New System.Drawing.Size(75, 29)
        Me.lblShisetsuName.TabIndex = 5
        Me.lblShisetsuName.Text = "施設名"
        Me.lblShisetsuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShisetsuName.Visible = False
        '
        'Frm_Dialog_NendoKoushin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.btnKakunin)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Name = "Frm_Dialog_NendoKoushin"
        Me.Text = "年度更新"
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnKakunin, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTaishoYMD As Label
    Friend WithEvents dtpTaishouNendo As DateTimePicker
    Friend WithEvents pnlPanel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents btnExec As Button
    Friend WithEvents btnKakunin As Button
    Friend WithEvents NendoKoushinBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents NendoKoushinShisetsuBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtShisetsuNm As TextBox
    Friend WithEvents lblShisetsuName As Label
End Class
