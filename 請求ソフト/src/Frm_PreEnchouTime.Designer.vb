<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PreEnchouTime
    Inherits Frm_Base_Main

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

    ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblJidouCd = New System.Windows.Forms.Label()
        Me.txtJidouCd = New System.Windows.Forms.TextBox()
        Me.lblJidouNm = New System.Windows.Forms.Label()
        Me.txtJidouNm = New System.Windows.Forms.TextBox()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.dtpNendo = New System.Windows.Forms.DateTimePicker()
        Me.dgvEnchouTime = New System.Windows.Forms.DataGridView()
        Me.dgcTaisyoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaisyoYM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEnchouTimeAsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEnchouTimeYu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShortEnchouTimeAsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShortEnchouTimeYu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        CType(Me.dgvEnchouTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblJidouCd
        '
        Me.lblJidouCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouCd.Location = New System.Drawing.Point(8, 60)
        Me.lblJidouCd.Name = "lblJidouCd"
        Me.lblJidouCd.Size = New System.Drawing.Size(100, 29)
        Me.lblJidouCd.Text = "認定証番号"
        Me.lblJidouCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouCd
        '
        Me.txtJidouCd.Enabled = False
        Me.txtJidouCd.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtJidouCd.Location = New System.Drawing.Point(112, 60)
        Me.txtJidouCd.Name = "txtJidouCd"
        Me.txtJidouCd.Size = New System.Drawing.Size(150, 29)
        '
        'lblJidouNm
        '
        Me.lblJidouNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblJidouNm.Location = New System.Drawing.Point(280, 60)
        Me.lblJidouNm.Name = "lblJidouNm"
        Me.lblJidouNm.Size = New System.Drawing.Size(90, 29)
        Me.lblJidouNm.Text = "児童氏名"
        Me.lblJidouNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJidouNm
        '
        Me.txtJidouNm.Enabled = False
        Me.txtJidouNm.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.txtJidouNm.Location = New System.Drawing.Point(374, 60)
        Me.txtJidouNm.Name = "txtJidouNm"
        Me.txtJidouNm.Size = New System.Drawing.Size(250, 29)
        '
        'lblNendo
        '
        Me.lblNendo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblNendo.Location = New System.Drawing.Point(8, 96)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(100, 29)
        Me.lblNendo.Text = "年度"
        Me.lblNendo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpNendo
        '
        Me.dtpNendo.CustomFormat = "yyyy年度"
        Me.dtpNendo.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpNendo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNendo.Location = New System.Drawing.Point(112, 96)
        Me.dtpNendo.Name = "dtpNendo"
        Me.dtpNendo.ShowUpDown = True
        Me.dtpNendo.Size = New System.Drawing.Size(130, 29)
        '
        'dgvEnchouTime
        '
        Me.dgvEnchouTime.AllowUserToAddRows = False
        Me.dgvEnchouTime.AllowUserToDeleteRows = False
        Me.dgvEnchouTime.AllowUserToResizeRows = False
        Me.dgvEnchouTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEnchouTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEnchouTime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcTaisyoDate, Me.dgcTaisyoYM, Me.dgcEnchouTimeAsa, Me.dgcEnchouTimeYu, Me.dgcShortEnchouTimeAsa, Me.dgcShortEnchouTimeYu})
        Me.dgvEnchouTime.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dgvEnchouTime.Location = New System.Drawing.Point(8, 136)
        Me.dgvEnchouTime.Name = "dgvEnchouTime"
        Me.dgvEnchouTime.RowHeadersVisible = False
        Me.dgvEnchouTime.Size = New System.Drawing.Size(990, 500)
        '
        'dgcTaisyoDate
        '
        Me.dgcTaisyoDate.HeaderText = "対象年月"
        Me.dgcTaisyoDate.Name = "dgcTaisyoDate"
        Me.dgcTaisyoDate.Visible = False
        '
        'dgcTaisyoYM
        '
        Me.dgcTaisyoYM.HeaderText = "対象年月"
        Me.dgcTaisyoYM.Name = "dgcTaisyoYM"
        Me.dgcTaisyoYM.ReadOnly = True
        Me.dgcTaisyoYM.Width = 150
        '
        'dgcEnchouTimeAsa
        '
        Me.dgcEnchouTimeAsa.HeaderText = "延長利用時間(朝)"
        Me.dgcEnchouTimeAsa.Name = "dgcEnchouTimeAsa"
        Me.dgcEnchouTimeAsa.Width = 200
        '
        'dgcEnchouTimeYu
        '
        Me.dgcEnchouTimeYu.HeaderText = "延長利用時間(夕)"
        Me.dgcEnchouTimeYu.Name = "dgcEnchouTimeYu"
        Me.dgcEnchouTimeYu.Width = 200
        '
        'dgcShortEnchouTimeAsa
        '
        Me.dgcShortEnchouTimeAsa.HeaderText = "うち短時間延長(朝)"
        Me.dgcShortEnchouTimeAsa.Name = "dgcShortEnchouTimeAsa"
        Me.dgcShortEnchouTimeAsa.Width = 200
        '
        'dgcShortEnchouTimeYu
        '
        Me.dgcShortEnchouTimeYu.HeaderText = "うち短時間延長(夕)"
        Me.dgcShortEnchouTimeYu.Name = "dgcShortEnchouTimeYu"
        Me.dgcShortEnchouTimeYu.Width = 200
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.Location = New System.Drawing.Point(8, 649)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.Text = "戻　る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnExec
        '
        Me.btnExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(896, 649)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.Text = "登　録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'Frm_PreEnchouTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.dgvEnchouTime)
        Me.Controls.Add(Me.dtpNendo)
        Me.Controls.Add(Me.lblNendo)
        Me.Controls.Add(Me.txtJidouNm)
        Me.Controls.Add(Me.lblJidouNm)
        Me.Controls.Add(Me.txtJidouCd)
        Me.Controls.Add(Me.lblJidouCd)
        Me.Name = "Frm_PreEnchouTime"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.dgvEnchouTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblJidouCd As System.Windows.Forms.Label
    Friend WithEvents txtJidouCd As System.Windows.Forms.TextBox
    Friend WithEvents lblJidouNm As System.Windows.Forms.Label
    Friend WithEvents txtJidouNm As System.Windows.Forms.TextBox
    Friend WithEvents lblNendo As System.Windows.Forms.Label
    Friend WithEvents dtpNendo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvEnchouTime As System.Windows.Forms.DataGridView
    Friend WithEvents dgcTaisyoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaisyoYM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEnchouTimeAsa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEnchouTimeYu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShortEnchouTimeAsa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShortEnchouTimeYu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnExec As System.Windows.Forms.Button
End Class
