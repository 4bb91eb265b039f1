<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NendoKoushin_Confirm_Shisetsu
    Inherits Frm_Base_View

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblKakuninMessage = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.dgcShisetsuMasterPK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcShisetsuName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouYMD_Kaishi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTekiyouYMD_Syuryo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpTaishouNendo = New System.Windows.Forms.DateTimePicker()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 937)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1512, 73)
        Me.Label1.TabIndex = 116
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(2, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1510, 73)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "年度更新（確認）"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Location = New System.Drawing.Point(1166, 953)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 45)
        Me.Button2.TabIndex = 119
        Me.Button2.Text = "更　新"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Location = New System.Drawing.Point(1338, 953)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 45)
        Me.Button1.TabIndex = 118
        Me.Button1.Text = "キャンセル"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblKakuninMessage
        '
        Me.lblKakuninMessage.BackColor = System.Drawing.Color.White
        Me.lblKakuninMessage.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblKakuninMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKakuninMessage.Location = New System.Drawing.Point(6, 73)
        Me.lblKakuninMessage.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblKakuninMessage.Name = "lblKakuninMessage"
        Me.lblKakuninMessage.Size = New System.Drawing.Size(957, 41)
        Me.lblKakuninMessage.TabIndex = 120
        Me.lblKakuninMessage.Text = "以下の児童情報から、2016年4月適用期間（開始）の履歴を作成します。よろしいですか。"
        Me.lblKakuninMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcShisetsuMasterPK, Me.dgcShisetsuName, Me.dgcTekiyouYMD_Kaishi, Me.dgcTekiyouYMD_Syuryo})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(0, 119)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.RowTemplate.Height = 10
        Me.DataGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1512, 814)
        Me.DataGridView1.StandardTab = True
        Me.DataGridView1.TabIndex = 121
        '
        'dgcShisetsuMasterPK
        '
        Me.dgcShisetsuMasterPK.Frozen = True
        Me.dgcShisetsuMasterPK.HeaderText = "施設マスタPK"
        Me.dgcShisetsuMasterPK.MinimumWidth = 8
        Me.dgcShisetsuMasterPK.Name = "dgcShisetsuMasterPK"
        Me.dgcShisetsuMasterPK.ReadOnly = True
        Me.dgcShisetsuMasterPK.Visible = False
        Me.dgcShisetsuMasterPK.Width = 93
        '
        'dgcShisetsuName
        '
        Me.dgcShisetsuName.DataPropertyName = "shisetsu_name"
        Me.dgcShisetsuName.Frozen = True
        Me.dgcShisetsuName.HeaderText = "施設名"
        Me.dgcShisetsuName.MinimumWidth = 8
        Me.dgcShisetsuName.Name = "dgcShisetsuName"
        Me.dgcShisetsuName.ReadOnly = True
        Me.dgcShisetsuName.Width = 112
        '
        'dgcTekiyouYMD_Kaishi
        '
        Me.dgcTekiyouYMD_Kaishi.DataPropertyName = "shisetsu_tekiyou_start"
        Me.dgcTekiyouYMD_Kaishi.HeaderText = "適用期間(開始)"
        Me.dgcTekiyouYMD_Kaishi.MinimumWidth = 8
        Me.dgcTekiyouYMD_Kaishi.Name = "dgcTekiyouYMD_Kaishi"
        Me.dgcTekiyouYMD_Kaishi.ReadOnly = True
        Me.dgcTekiyouYMD_Kaishi.Width = 192
        '
        'dgcTekiyouYMD_Syuryo
        '
        Me.dgcTekiyouYMD_Syuryo.DataPropertyName = "shisetsu_tekiyou_end"
        Me.dgcTekiyouYMD_Syuryo.HeaderText = "適用期間(終了)"
        Me.dgcTekiyouYMD_Syuryo.MinimumWidth = 8
        Me.dgcTekiyouYMD_Syuryo.Name = "dgcTekiyouYMD_Syuryo"
        Me.dgcTekiyouYMD_Syuryo.ReadOnly = True
        Me.dgcTekiyouYMD_Syuryo.Width = 192
        '
        'dtpTaishouNendo
        '
        Me.dtpTaishouNendo.Location = New System.Drawing.Point(1149, 82)
        Me.dtpTaishouNendo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpTaishouNendo.Name = "dtpTaishouNendo"
        Me.dtpTaishouNendo.Size = New System.Drawing.Size(298, 29)
        Me.dtpTaishouNendo.TabIndex = 122
        Me.dtpTaishouNendo.Visible = False
        '
        'Frm_NendoKoushin_Confirm_Shisetsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1512, 1012)
        Me.Controls.Add(Me.dtpTaishouNendo)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblKakuninMessage)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Name = "Frm_NendoKoushin_Confirm_Shisetsu"
        Me.Text = "Frm_NendoKoushin_Confirm_Shisetsu"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.Button2, 0)
        Me.Controls.SetChildIndex(Me.lblKakuninMessage, 0)
        Me.Controls.SetChildIndex(Me.DataGridView1, 0)
        Me.Controls.SetChildIndex(Me.dtpTaishouNendo, 0)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents lblKakuninMessage As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents dtpTaishouNendo As DateTimePicker
    Friend WithEvents dgcShisetsuMasterPK As DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuName As DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouYMD_Kaishi As DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouYMD_Syuryo As DataGridViewTextBoxColumn
End Class
