<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dialog_Encho_Input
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
        Me.chkRiyou_Tue = New System.Windows.Forms.CheckBox()
        Me.chkRiyou_Wed = New System.Windows.Forms.CheckBox()
        Me.chkRiyou_Thu = New System.Windows.Forms.CheckBox()
        Me.chkRiyou_Fri = New System.Windows.Forms.CheckBox()
        Me.lblRiyouTime_Day = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Day_S = New System.Windows.Forms.TextBox()
        Me.lblKara_Day = New System.Windows.Forms.Label()
        Me.txtRiyouTime_Day_E = New System.Windows.Forms.TextBox()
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
        Me.chkRiyou_Mon.Location = New System.Drawing.Point(16, 52)
        Me.chkRiyou_Mon.Name = "chkRiyou_Mon"
        Me.chkRiyou_Mon.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Mon.TabIndex = 1
        Me.chkRiyou_Mon.Text = "月"
        Me.chkRiyou_Mon.UseVisualStyleBackColor = True
        '
        'chkRiyou_Tue
        '
        Me.chkRiyou_Tue.AutoSize = True
        Me.chkRiyou_Tue.Location = New System.Drawing.Point(70, 52)
        Me.chkRiyou_Tue.Name = "chkRiyou_Tue"
        Me.chkRiyou_Tue.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Tue.TabIndex = 2
        Me.chkRiyou_Tue.Text = "火"
        Me.chkRiyou_Tue.UseVisualStyleBackColor = True
        '
        'chkRiyou_Wed
        '
        Me.chkRiyou_Wed.AutoSize = True
        Me.chkRiyou_Wed.Location = New System.Drawing.Point(124, 52)
        Me.chkRiyou_Wed.Name = "chkRiyou_Wed"
        Me.chkRiyou_Wed.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Wed.TabIndex = 3
        Me.chkRiyou_Wed.Text = "水"
        Me.chkRiyou_Wed.UseVisualStyleBackColor = True
        '
        'chkRiyou_Thu
        '
        Me.chkRiyou_Thu.AutoSize = True
        Me.chkRiyou_Thu.Location = New System.Drawing.Point(178, 52)
        Me.chkRiyou_Thu.Name = "chkRiyou_Thu"
        Me.chkRiyou_Thu.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Thu.TabIndex = 4
        Me.chkRiyou_Thu.Text = "木"
        Me.chkRiyou_Thu.UseVisualStyleBackColor = True
        '
        'chkRiyou_Fri
        '
        Me.chkRiyou_Fri.AutoSize = True
        Me.chkRiyou_Fri.Location = New System.Drawing.Point(232, 52)
        Me.chkRiyou_Fri.Name = "chkRiyou_Fri"
        Me.chkRiyou_Fri.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Fri.TabIndex = 5
        Me.chkRiyou_Fri.Text = "金"
        Me.chkRiyou_Fri.UseVisualStyleBackColor = True
        '
        'lblRiyouTime_Day
        '
        Me.lblRiyouTime_Day.Location = New System.Drawing.Point(16, 86)
        Me.lblRiyouTime_Day.Name = "lblRiyouTime_Day"
        Me.lblRiyouTime_Day.Size = New System.Drawing.Size(80, 22)
        Me.lblRiyouTime_Day.TabIndex = 0
        Me.lblRiyouTime_Day.Text = "平日"
        Me.lblRiyouTime_Day.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Day_S
        '
        Me.txtRiyouTime_Day_S.Location = New System.Drawing.Point(100, 86)
        Me.txtRiyouTime_Day_S.MaxLength = 5
        Me.txtRiyouTime_Day_S.Name = "txtRiyouTime_Day_S"
        Me.txtRiyouTime_Day_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Day_S.TabIndex = 6
        '
        'lblKara_Day
        '
        Me.lblKara_Day.Location = New System.Drawing.Point(176, 86)
        Me.lblKara_Day.Name = "lblKara_Day"
        Me.lblKara_Day.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Day.TabIndex = 0
        Me.lblKara_Day.Text = "～"
        Me.lblKara_Day.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Day_E
        '
        Me.txtRiyouTime_Day_E.Location = New System.Drawing.Point(200, 86)
        Me.txtRiyouTime_Day_E.MaxLength = 5
        Me.txtRiyouTime_Day_E.Name = "txtRiyouTime_Day_E"
        Me.txtRiyouTime_Day_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Day_E.TabIndex = 7
        '
        'chkRiyou_Sat
        '
        Me.chkRiyou_Sat.AutoSize = True
        Me.chkRiyou_Sat.Location = New System.Drawing.Point(16, 120)
        Me.chkRiyou_Sat.Name = "chkRiyou_Sat"
        Me.chkRiyou_Sat.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Sat.TabIndex = 8
        Me.chkRiyou_Sat.Text = "土"
        Me.chkRiyou_Sat.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Sat_S
        '
        Me.txtRiyouTime_Sat_S.Location = New System.Drawing.Point(100, 118)
        Me.txtRiyouTime_Sat_S.MaxLength = 5
        Me.txtRiyouTime_Sat_S.Name = "txtRiyouTime_Sat_S"
        Me.txtRiyouTime_Sat_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sat_S.TabIndex = 9
        '
        'lblKara_Sat
        '
        Me.lblKara_Sat.Location = New System.Drawing.Point(176, 118)
        Me.lblKara_Sat.Name = "lblKara_Sat"
        Me.lblKara_Sat.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Sat.TabIndex = 0
        Me.lblKara_Sat.Text = "～"
        Me.lblKara_Sat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Sat_E
        '
        Me.txtRiyouTime_Sat_E.Location = New System.Drawing.Point(200, 118)
        Me.txtRiyouTime_Sat_E.MaxLength = 5
        Me.txtRiyouTime_Sat_E.Name = "txtRiyouTime_Sat_E"
        Me.txtRiyouTime_Sat_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sat_E.TabIndex = 10
        '
        'chkRiyou_Sun
        '
        Me.chkRiyou_Sun.AutoSize = True
        Me.chkRiyou_Sun.Location = New System.Drawing.Point(16, 152)
        Me.chkRiyou_Sun.Name = "chkRiyou_Sun"
        Me.chkRiyou_Sun.Size = New System.Drawing.Size(44, 19)
        Me.chkRiyou_Sun.TabIndex = 11
        Me.chkRiyou_Sun.Text = "日"
        Me.chkRiyou_Sun.UseVisualStyleBackColor = True
        '
        'txtRiyouTime_Sun_S
        '
        Me.txtRiyouTime_Sun_S.Location = New System.Drawing.Point(100, 150)
        Me.txtRiyouTime_Sun_S.MaxLength = 5
        Me.txtRiyouTime_Sun_S.Name = "txtRiyouTime_Sun_S"
        Me.txtRiyouTime_Sun_S.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sun_S.TabIndex = 12
        '
        'lblKara_Sun
        '
        Me.lblKara_Sun.Location = New System.Drawing.Point(176, 150)
        Me.lblKara_Sun.Name = "lblKara_Sun"
        Me.lblKara_Sun.Size = New System.Drawing.Size(20, 22)
        Me.lblKara_Sun.TabIndex = 0
        Me.lblKara_Sun.Text = "～"
        Me.lblKara_Sun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiyouTime_Sun_E
        '
        Me.txtRiyouTime_Sun_E.Location = New System.Drawing.Point(200, 150)
        Me.txtRiyouTime_Sun_E.MaxLength = 5
        Me.txtRiyouTime_Sun_E.Name = "txtRiyouTime_Sun_E"
        Me.txtRiyouTime_Sun_E.Size = New System.Drawing.Size(70, 22)
        Me.txtRiyouTime_Sun_E.TabIndex = 13
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(172, 216)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 14
        Me.btnExec.Text = "決　定"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'Frm_Dialog_Encho_Input
        '
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.txtRiyouTime_Sun_E)
        Me.Controls.Add(Me.lblKara_Sun)
        Me.Controls.Add(Me.txtRiyouTime_Sun_S)
        Me.Controls.Add(Me.chkRiyou_Sun)
        Me.Controls.Add(Me.txtRiyouTime_Sat_E)
        Me.Controls.Add(Me.lblKara_Sat)
        Me.Controls.Add(Me.txtRiyouTime_Sat_S)
        Me.Controls.Add(Me.chkRiyou_Sat)
        Me.Controls.Add(Me.txtRiyouTime_Day_E)
        Me.Controls.Add(Me.lblKara_Day)
        Me.Controls.Add(Me.txtRiyouTime_Day_S)
        Me.Controls.Add(Me.lblRiyouTime_Day)
        Me.Controls.Add(Me.chkRiyou_Fri)
        Me.Controls.Add(Me.chkRiyou_Thu)
        Me.Controls.Add(Me.chkRiyou_Wed)
        Me.Controls.Add(Me.chkRiyou_Tue)
        Me.Controls.Add(Me.chkRiyou_Mon)
        Me.Name = "Frm_Dialog_Encho_Input"
        Me.Controls.SetChildIndex(Me.chkRiyou_Mon, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Tue, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Wed, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Thu, 0)
        Me.Controls.SetChildIndex(Me.chkRiyou_Fri, 0)
        Me.Controls.SetChildIndex(Me.lblRiyouTime_Day, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Day_S, 0)
        Me.Controls.SetChildIndex(Me.lblKara_Day, 0)
        Me.Controls.SetChildIndex(Me.txtRiyouTime_Day_E, 0)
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
    Friend WithEvents chkRiyou_Tue As CheckBox
    Friend WithEvents chkRiyou_Wed As CheckBox
    Friend WithEvents chkRiyou_Thu As CheckBox
    Friend WithEvents chkRiyou_Fri As CheckBox
    Friend WithEvents lblRiyouTime_Day As Label
    Friend WithEvents txtRiyouTime_Day_S As TextBox
    Friend WithEvents lblKara_Day As Label
    Friend WithEvents txtRiyouTime_Day_E As TextBox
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
