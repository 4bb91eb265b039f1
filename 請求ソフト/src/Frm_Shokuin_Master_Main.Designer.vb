<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Shokuin_Master_Main
    Inherits 請求ソフト.Frm_Base_Main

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSHOKUIN_NO_Title = New System.Windows.Forms.Label()
        Me.txtSHOKUIN_NO = New System.Windows.Forms.TextBox()
        Me.lblShokuinMasterPk = New System.Windows.Forms.Label()
        Me.dtpTEKIYOU_START_arg = New System.Windows.Forms.DateTimePicker()
        Me.dgvKoumoku = New System.Windows.Forms.DataGridView()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.dgcKoumoku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAtai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvKoumoku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSHOKUIN_NO_Title
        '
        Me.lblSHOKUIN_NO_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblSHOKUIN_NO_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSHOKUIN_NO_Title.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSHOKUIN_NO_Title.Location = New System.Drawing.Point(20, 62)
        Me.lblSHOKUIN_NO_Title.Name = "lblSHOKUIN_NO_Title"
        Me.lblSHOKUIN_NO_Title.Size = New System.Drawing.Size(150, 30)
        Me.lblSHOKUIN_NO_Title.TabIndex = 0
        Me.lblSHOKUIN_NO_Title.Text = "職員番号"
        '
        'txtSHOKUIN_NO
        '
        Me.txtSHOKUIN_NO.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSHOKUIN_NO.Location = New System.Drawing.Point(172, 62)
        Me.txtSHOKUIN_NO.Name = "txtSHOKUIN_NO"
        Me.txtSHOKUIN_NO.Size = New System.Drawing.Size(160, 30)
        Me.txtSHOKUIN_NO.TabIndex = 1
        Me.txtSHOKUIN_NO.MaxLength = 10
        '
        'lblShokuinMasterPk
        '
        Me.lblShokuinMasterPk.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblShokuinMasterPk.Location = New System.Drawing.Point(600, 62)
        Me.lblShokuinMasterPk.Name = "lblShokuinMasterPk"
        Me.lblShokuinMasterPk.Size = New System.Drawing.Size(40, 30)
        Me.lblShokuinMasterPk.TabIndex = 0
        Me.lblShokuinMasterPk.Visible = False
        '
        'dtpTEKIYOU_START_arg
        '
        Me.dtpTEKIYOU_START_arg.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpTEKIYOU_START_arg.Location = New System.Drawing.Point(700, 62)
        Me.dtpTEKIYOU_START_arg.Name = "dtpTEKIYOU_START_arg"
        Me.dtpTEKIYOU_START_arg.Size = New System.Drawing.Size(150, 30)
        Me.dtpTEKIYOU_START_arg.TabIndex = 0
        Me.dtpTEKIYOU_START_arg.Visible = False
        '
        'dgvKoumoku
        '
        Me.dgvKoumoku.AllowUserToAddRows = False
        Me.dgvKoumoku.AllowUserToDeleteRows = False
        Me.dgvKoumoku.AllowUserToResizeRows = False
        Me.dgvKoumoku.BackgroundColor = System.Drawing.Color.White
        Me.dgvKoumoku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKoumoku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcKoumoku, Me.dgcAtai})
        Me.dgvKoumoku.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.dgvKoumoku.RowHeadersVisible = False
        Me.dgvKoumoku.RowTemplate.Height = 24
        Me.dgvKoumoku.Location = New System.Drawing.Point(20, 100)
        Me.dgvKoumoku.Name = "dgvKoumoku"
        Me.dgvKoumoku.Size = New System.Drawing.Size(968, 532)
        Me.dgvKoumoku.TabIndex = 3
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.UseVisualStyleBackColor = False
        Me.btnExec.Location = New System.Drawing.Point(776, 649)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 7
        Me.btnExec.Text = "登　録"
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnBack.UseVisualStyleBackColor = False
        Me.btnBack.Location = New System.Drawing.Point(888, 649)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(107, 31)
        Me.btnBack.TabIndex = 8
        Me.btnBack.Text = "戻　る"
        '
        'dgcKoumoku
        '
        Me.dgcKoumoku.HeaderText = "項目"
        Me.dgcKoumoku.Name = "dgcKoumoku"
        Me.dgcKoumoku.ReadOnly = True
        Me.dgcKoumoku.Width = 380
        Me.dgcKoumoku.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgcAtai
        '
        Me.dgcAtai.HeaderText = "値"
        Me.dgcAtai.Name = "dgcAtai"
        Me.dgcAtai.Width = 560
        Me.dgcAtai.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Frm_Shokuin_Master_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 690)
        Me.Controls.Add(Me.lblSHOKUIN_NO_Title)
        Me.Controls.Add(Me.txtSHOKUIN_NO)
        Me.Controls.Add(Me.lblShokuinMasterPk)
        Me.Controls.Add(Me.dtpTEKIYOU_START_arg)
        Me.Controls.Add(Me.dgvKoumoku)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.btnBack)
        Me.Name = "Frm_Shokuin_Master_Main"
        Me.Controls.SetChildIndex(Me.lblSHOKUIN_NO_Title, 0)
        Me.Controls.SetChildIndex(Me.txtSHOKUIN_NO, 0)
        Me.Controls.SetChildIndex(Me.lblShokuinMasterPk, 0)
        Me.Controls.SetChildIndex(Me.dtpTEKIYOU_START_arg, 0)
        Me.Controls.SetChildIndex(Me.dgvKoumoku, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.btnBack, 0)
        CType(Me.dgvKoumoku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSHOKUIN_NO_Title As Label
    Friend WithEvents txtSHOKUIN_NO As TextBox
    Friend WithEvents lblShokuinMasterPk As Label
    Friend WithEvents dtpTEKIYOU_START_arg As DateTimePicker
    Friend WithEvents dgvKoumoku As DataGridView
    Friend WithEvents btnExec As Button
    Friend WithEvents btnBack As Button
    Friend WithEvents dgcKoumoku As DataGridViewTextBoxColumn
    Friend WithEvents dgcAtai As DataGridViewTextBoxColumn
End Class
