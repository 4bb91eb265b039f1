<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Kakorirekitsuika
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
        Me.btnExec = New System.Windows.Forms.Button()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.dtpTekiyouYMD_Kaishi = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTekiyoukikankaishi = New System.Windows.Forms.Label()
        Me.tmrFileResult = New System.Windows.Forms.Timer(Me.components)
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.btnExec.TabIndex = 4
        Me.btnExec.Text = "登録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.dtpTekiyouYMD_Kaishi)
        Me.pnlPanel1.Controls.Add(Me.Label1)
        Me.pnlPanel1.Controls.Add(Me.lblTekiyoukikankaishi)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 104
        '
        'dtpTekiyouYMD_Kaishi
        '
        Me.dtpTekiyouYMD_Kaishi.CustomFormat = "yyyy年M月d日"
        Me.dtpTekiyouYMD_Kaishi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpTekiyouYMD_Kaishi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTekiyouYMD_Kaishi.Location = New System.Drawing.Point(165, 36)
        Me.dtpTekiyouYMD_Kaishi.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTekiyouYMD_Kaishi.Name = "dtpTekiyouYMD_Kaishi"
        Me.dtpTekiyouYMD_Kaishi.Size = New System.Drawing.Size(162, 29)
        Me.dtpTekiyouYMD_Kaishi.TabIndex = 105
        Me.dtpTekiyouYMD_Kaishi.Value = New Date(2016, 4, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 69)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 66)
        Me.Label1.TabIndex = 531
        Me.Label1.Text = "※入力された年月を適用期間（開始）とする" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　履歴を作成します。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTekiyoukikankaishi
        '
        Me.lblTekiyoukikankaishi.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTekiyoukikankaishi.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblTekiyoukikankaishi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTekiyoukikankaishi.Location = New System.Drawing.Point(28, 37)
        Me.lblTekiyoukikankaishi.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTekiyoukikankaishi.Name = "lblTekiyoukikankaishi"
        Me.lblTekiyoukikankaishi.Size = New System.Drawing.Size(131, 30)
        Me.lblTekiyoukikankaishi.TabIndex = 530
        Me.lblTekiyoukikankaishi.Text = "適用期間（開始）"
        Me.lblTekiyoukikankaishi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrFileResult
        '
        '
        'bgwBackgroundWorker
        '
        '
        'Frm_Dialog_Kakorirekitsuika
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.btnExec)
        Me.Name = "Frm_Dialog_Kakorirekitsuika"
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents tmrFileResult As System.Windows.Forms.Timer
    Friend WithEvents bgwBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblTekiyoukikankaishi As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpTekiyouYMD_Kaishi As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
