<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Encho1gou_Input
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
        Me.chkRiyou_Mon = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Mon_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Mon = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Mon_E = New System.Windows.Forms.TextBox()
        Me.chkRiyou_Tue = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Tue_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Tue = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Tue_E = New System.Windows.Forms.TextBox()
        Me.chkRiyou_Wed = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Wed_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Wed = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Wed_E = New System.Windows.Forms.TextBox()
        Me.chkRiyou_Thu = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Thu_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Thu = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Thu_E = New System.Windows.Forms.TextBox()
        Me.chkRiyou_Fri = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Fri_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Fri = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Fri_E = New System.Windows.Forms.TextBox()
        Me.chkRiyou_Sat = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Sat_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Sat = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Sat_E = New System.Windows.Forms.TextBox()
        Me.chkRiyou_Sun = New System.Windows.Forms.CheckBox()
        Me.txtRiyouTime_Sun_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Sun = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Sun_E = New System.Windows.Forms.TextBox()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkRiyou_Mon
        '
        Me.chkRiyou_Mon.AutoSize = True
        Me.chkRiyou_Mon.Location = New System.Drawing.Point(16, 50)
        Me.chkRiyou_Mon.Name = "chkRiyou_Mon"
        Me.chkRiyou_Mon.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Mon.TabIndex = 1
        Me.chkRiyou_Mon.Text = "月"
        Me.chkRiyou_Mon.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Mon_S
        '
        Me.txtRiyouTime_Mon_S.Location = New System.Drawing.Point(100, 48)
        Me.txtRiyouTime_Mon_S.MaxLength = 5
        Me.txtRiyouTime_Mon_S.Name = "txtRiyouTime_Mon_S"
        Me.txtRiyouTime_Mon_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Mon_S.TabIndex = 2
        '
        'lblKara_Mon
        '
        Me.lblKara_Mon.Location = New System.Drawing.Point(176, 48)
        Me.lblKara_Mon.Name = "lblKara_Mon"
        Me.lblKara_Mon.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Mon.TabIndex = 0
        Me.lblKara_Mon.Text = "～"
        Me.lblKara_Mon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Mon_E
        '
        Me.txtRiyouTime_Mon_E.Location = New System.Drawing.Point(200, 48)
        Me.txtRiyouTime_Mon_E.MaxLength = 5
        Me.txtRiyouTime_Mon_E.Name = "txtRiyouTime_Mon_E"
        Me.txtRiyouTime_Mon_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Mon_E.TabIndex = 3
        '
        'chkRiyou_Tue
        '
        Me.chkRiyou_Tue.AutoSize = True
        Me.chkRiyou_Tue.Location = New System.Drawing.Point(16, 80)
        Me.chkRiyou_Tue.Name = "chkRiyou_Tue"
        Me.chkRiyou_Tue.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Tue.TabIndex = 4
        Me.chkRiyou_Tue.Text = "火"
        Me.chkRiyou_Tue.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Tue_S
        '
        Me.txtRiyouTime_Tue_S.Location = New System.Drawing.Point(100, 78)
        Me.txtRiyouTime_Tue_S.MaxLength = 5
        Me.txtRiyouTime_Tue_S.Name = "txtRiyouTime_Tue_S"
        Me.txtRiyouTime_Tue_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Tue_S.TabIndex = 5
        '
        'lblKara_Tue
        '
        Me.lblKara_Tue.Location = New System.Drawing.Point(176, 78)
        Me.lblKara_Tue.Name = "lblKara_Tue"
        Me.lblKara_Tue.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Tue.TabIndex = 0
        Me.lblKara_Tue.Text = "～"
        Me.lblKara_Tue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Tue_E
        '
        Me.txtRiyouTime_Tue_E.Location = New System.Drawing.Point(200, 78)
        Me.txtRiyouTime_Tue_E.MaxLength = 5
        Me.txtRiyouTime_Tue_E.Name = "txtRiyouTime_Tue_E"
        Me.txtRiyouTime_Tue_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Tue_E.TabIndex = 6
        '
        'chkRiyou_Wed
        '
        Me.chkRiyou_Wed.AutoSize = True
        Me.chkRiyou_Wed.Location = New System.Drawing.Point(16, 110)
        Me.chkRiyou_Wed.Name = "chkRiyou_Wed"
        Me.chkRiyou_Wed.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Wed.TabIndex = 7
        Me.chkRiyou_Wed.Text = "水"
        Me.chkRiyou_Wed.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Wed_S
        '
        Me.txtRiyouTime_Wed_S.Location = New System.Drawing.Point(100, 108)
        Me.txtRiyouTime_Wed_S.MaxLength = 5
        Me.txtRiyouTime_Wed_S.Name = "txtRiyouTime_Wed_S"
        Me.txtRiyouTime_Wed_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Wed_S.TabIndex = 8
        '
        'lblKara_Wed
        '
        Me.lblKara_Wed.Location = New System.Drawing.Point(176, 108)
        Me.lblKara_Wed.Name = "lblKara_Wed"
        Me.lblKara_Wed.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Wed.TabIndex = 0
        Me.lblKara_Wed.Text = "～"
        Me.lblKara_Wed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Wed_E
        '
        Me.txtRiyouTime_Wed_E.Location = New System.Drawing.Point(200, 108)
        Me.txtRiyouTime_Wed_E.MaxLength = 5
        Me.txtRiyouTime_Wed_E.Name = "txtRiyouTime_Wed_E"
        Me.txtRiyouTime_Wed_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Wed_E.TabIndex = 9
        '
        'chkRiyou_Thu
        '
        Me.chkRiyou_Thu.AutoSize = True
        Me.chkRiyou_Thu.Location = New System.Drawing.Point(16, 140)
        Me.chkRiyou_Thu.Name = "chkRiyou_Thu"
        Me.chkRiyou_Thu.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Thu.TabIndex = 10
        Me.chkRiyou_Thu.Text = "木"
        Me.chkRiyou_Thu.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Thu_S
        '
        Me.txtRiyouTime_Thu_S.Location = New System.Drawing.Point(100, 138)
        Me.txtRiyouTime_Thu_S.MaxLength = 5
        Me.txtRiyouTime_Thu_S.Name = "txtRiyouTime_Thu_S"
        Me.txtRiyouTime_Thu_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Thu_S.TabIndex = 11
        '
        'lblKara_Thu
        '
        Me.lblKara_Thu.Location = New System.Drawing.Point(176, 138)
        Me.lblKara_Thu.Name = "lblKara_Thu"
        Me.lblKara_Thu.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Thu.TabIndex = 0
        Me.lblKara_Thu.Text = "～"
        Me.lblKara_Thu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Thu_E
        '
        Me.txtRiyouTime_Thu_E.Location = New System.Drawing.Point(200, 138)
        Me.txtRiyouTime_Thu_E.MaxLength = 5
        Me.txtRiyouTime_Thu_E.Name = "txtRiyouTime_Thu_E"
        Me.txtRiyouTime_Thu_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Thu_E.TabIndex = 12
        '
        'chkRiyou_Fri
        '
        Me.chkRiyou_Fri.AutoSize = True
        Me.chkRiyou_Fri.Location = New System.Drawing.Point(16, 170)
        Me.chkRiyou_Fri.Name = "chkRiyou_Fri"
        Me.chkRiyou_Fri.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Fri.TabIndex = 13
        Me.chkRiyou_Fri.Text = "金"
        Me.chkRiyou_Fri.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Fri_S
        '
        Me.txtRiyouTime_Fri_S.Location = New System.Drawing.Point(100, 168)
        Me.txtRiyouTime_Fri_S.MaxLength = 5
        Me.txtRiyouTime_Fri_S.Name = "txtRiyouTime_Fri_S"
        Me.txtRiyouTime_Fri_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Fri_S.TabIndex = 14
        '
        'lblKara_Fri
        '
        Me.lblKara_Fri.Location = New System.Drawing.Point(176, 168)
        Me.lblKara_Fri.Name = "lblKara_Fri"
        Me.lblKara_Fri.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Fri.TabIndex = 0
        Me.lblKara_Fri.Text = "～"
        Me.lblKara_Fri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Fri_E
        '
        Me.txtRiyouTime_Fri_E.Location = New System.Drawing.Point(200, 168)
        Me.txtRiyouTime_Fri_E.MaxLength = 5
        Me.txtRiyouTime_Fri_E.Name = "txtRiyouTime_Fri_E"
        Me.txtRiyouTime_Fri_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Fri_E.TabIndex = 15
        '
        'chkRiyou_Sat
        '
        Me.chkRiyou_Sat.AutoSize = True
        Me.chkRiyou_Sat.Location = New System.Drawing.Point(16, 200)
        Me.chkRiyou_Sat.Name = "chkRiyou_Sat"
        Me.chkRiyou_Sat.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Sat.TabIndex = 16
        Me.chkRiyou_Sat.Text = "土"
        Me.chkRiyou_Sat.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Sat_S
        '
        Me.txtRiyouTime_Sat_S.Location = New System.Drawing.Point(100, 198)
        Me.txtRiyouTime_Sat_S.MaxLength = 5
        Me.txtRiyouTime_Sat_S.Name = "txtRiyouTime_Sat_S"
        Me.txtRiyouTime_Sat_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sat_S.TabIndex = 17
        '
        'lblKara_Sat
        '
        Me.lblKara_Sat.Location = New System.Drawing.Point(176, 198)
        Me.lblKara_Sat.Name = "lblKara_Sat"
        Me.lblKara_Sat.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Sat.TabIndex = 0
        Me.lblKara_Sat.Text = "～"
        Me.lblKara_Sat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Sat_E
        '
        Me.txtRiyouTime_Sat_E.Location = New System.Drawing.Point(200, 198)
        Me.txtRiyouTime_Sat_E.MaxLength = 5
        Me.txtRiyouTime_Sat_E.Name = "txtRiyouTime_Sat_E"
        Me.txtRiyouTime_Sat_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sat_E.TabIndex = 18
        '
        'chkRiyou_Sun
        '
        Me.chkRiyou_Sun.AutoSize = True
        Me.chkRiyou_Sun.Location = New System.Drawing.Point(16, 230)
        Me.chkRiyou_Sun.Name = "chkRiyou_Sun"
        Me.chkRiyou_Sun.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Sun.TabIndex = 19
        Me.chkRiyou_Sun.Text = "日"
        Me.chkRiyou_Sun.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Sun_S
        '
        Me.txtRiyouTime_Sun_S.Location = New System.Drawing.Point(100, 228)
        Me.txtRiyouTime_Sun_S.MaxLength = 5
        Me.txtRiyouTime_Sun_S.Name = "txtRiyouTime_Sun_S"
        Me.txtRiyouTime_Sun_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sun_S.TabIndex = 20
        '
        'lblKara_Sun
        '
        Me.lblKara_Sun.Location = New System.Drawing.Point(176, 228)
        Me.lblKara_Sun.Name = "lblKara_Sun"
        Me.lblKara_Sun.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Sun.TabIndex = 0
        Me.lblKara_Sun.Text = "～"
        Me.lblKara_Sun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Sun_E
        '
        Me.txtRiyouTime_Sun_E.Location = New System.Drawing.Point(200, 228)
        Me.txtRiyouTime_Sun_E.MaxLength = 5
        Me.txtRiyouTime_Sun_E.Name = "txtRiyouTime_Sun_E"
        Me.txtRiyouTime_Sun_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sun_E.TabIndex = 21
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(172, 272)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 22
        Me.btnExec.Text = "決　定"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'btnBaseCancel
        '
        Me.btnBaseCancel.Location = New System.Drawing.Point(288, 272)
        '
        'lblBaseFooter
        '
        Me.lblBaseFooter.Location = New System.Drawing.Point(0, 264)
        '
        'Frm_Dialog_Encho1gou_Input
        '
        Me.ClientSize = New System.Drawing.Size(404, 314)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.txtRiyouTime_Sun_E)
        Me.Controls.Add(Me.lblKara_Sun)
        Me.Controls.Add(Me.txtRiyouTime_Sun_S)
        Me.Controls.Add(Me.chkRiyou_Sun)
        Me.Controls.Add(Me.txtRiyouTime_Sat_E)
        Me.Controls.Add(Me.lblKara_Sat)
        Me.Controls.Add(Me.txtRiyouTime_Sat_S)
        Me.Controls.Add(Me.chkRiyou_Sat)
        Me.Controls.Add(Me.txtRiyouTime_Fri_E)
        Me.Controls.Add(Me.lblKara_Fri)
        Me.Controls.Add(Me.txtRiyouTime_Fri_S)
        Me.Controls.Add(Me.chkRiyou_Fri)
        Me.Controls.Add(Me.txtRiyouTime_Thu_E)
        Me.Controls.Add(Me.lblKara_Thu)
        Me.Controls.Add(Me.txtRiyouTime_Thu_S)
        Me.Controls.Add(Me.chkRiyou_Thu)
        Me.Controls.Add(Me.txtRiyouTime_Wed_E)
        Me.Controls.Add(Me.lblKara_Wed)
        Me.Controls.Add(Me.txtRiyouTime_Wed_S)
        Me.Controls.Add(Me.chkRiyou_Wed)
        Me.Controls.Add(Me.txtRiyouTime_Tue_E)
        Me.Controls.Add(Me.lblKara_Tue)
        Me.Controls.Add(Me.txtRiyouTime_Tue_S)
        Me.Controls.Add(Me.chkRiyou_Tue)
        Me.Controls.Add(Me.txtRiyouTime_Mon_E)
        Me.Controls.Add(Me.lblKara_Mon)
        Me.Controls.Add(Me.txtRiyouTime_Mon_S)
        Me.Controls.Add(Me.chkRiyou_Mon)
        Me.Name = "Frm_Dialog_Encho1gou_Input"
        Me.Controls.SetChildIndex(Me.chkRiyou_Mon, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Mon_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Mon, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Mon_E, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Tue, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Tue_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Tue, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Tue_E, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Wed, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Wed_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Wed, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Wed_E, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Thu, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Thu_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Thu, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Thu_E, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Fri, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Fri_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Fri, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Fri_E, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Sat, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Sat_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Sat, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Sat_E, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Sun, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Sun_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Sun, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Sun_E, 0)
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkRiyou_Mon As CheckBox
    Friend WithEvents txtRiyouTime_Mon_S As TextBox
    Friend WithEvents lblKara_Mon As Label
    Friend WithEvents txtRiyouTime_Mon_E As TextBox
    Friend WithEvents chkRiyou_Tue As CheckBox
    Friend WithEvents txtRiyouTime_Tue_S As TextBox
    Friend WithEvents lblKara_Tue As Label
    Friend WithEvents txtRiyouTime_Tue_E As TextBox
    Friend WithEvents chkRiyou_Wed As CheckBox
    Friend WithEvents txtRiyouTime_Wed_S As TextBox
    Friend WithEvents lblKara_Wed As Label
    Friend WithEvents txtRiyouTime_Wed_E As TextBox
    Friend WithEvents chkRiyou_Thu As CheckBox
    Friend WithEvents txtRiyouTime_Thu_S As TextBox
    Friend WithEvents lblKara_Thu As Label
    Friend WithEvents txtRiyouTime_Thu_E As TextBox
    Friend WithEvents chkRiyou_Fri As CheckBox
    Friend WithEvents txtRiyouTime_Fri_S As TextBox
    Friend WithEvents lblKara_Fri As Label
    Friend WithEvents txtRiyouTime_Fri_E As TextBox
    Friend WithEvents chkRiyou_Sat As CheckBox
    Friend WithEvents txtRiyouTime_Sat_S As TextBox
    Friend WithEvents lblKara_Sat As Label
    Friend WithEvents txtRiyouTime_Sat_E As TextBox
    Friend WithEvents chkRiyou_Sun As CheckBox
    Friend WithEvents txtRiyouTime_Sun_S As TextBox
    Friend WithEvents lblKara_Sun As Label
    Friend WithEvents txtRiyouTime_Sun_E As TextBox
    Friend WithEvents btnExec As Button
End Class
