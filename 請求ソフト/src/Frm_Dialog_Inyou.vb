<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Dialog_Inyou
    Inherits 請求ソフト.Frm_Base_Dialog

    ''' <summary>
    ''' Field initializers such as FrmDialogProgress and DtpDelegate run after the implicit base
    ''' constructor but before this call, so none of the controls exist while they are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose; during finalization, when
            ' disposing is False, other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still released even if disposing the components
            ' throws.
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
        Me.lblSetsumei2 = New System.Windows.Forms.Label()
        Me.dtpInyouSaki = New System.Windows.Forms.DateTimePicker()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.txtEiyoshiHaichiKbn = New System.Windows.Forms.TextBox()
        Me.txtPROC = New System.Windows.Forms.TextBox()
        Me.txtHan = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbTsuika = New System.Windows.Forms.RadioButton()
        Me.rdbTousho = New System.Windows.Forms.RadioButton()
        Me.lblSHISETSU_NO_arg = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmrFileResult = New System.Windows.Forms.Timer(Me.components)
        Me.bgwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrFukusuNengetsu = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPanel1.SuspendLayout()
        Me.grpGroupBox1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExec.Location = New System.Drawing.Point(176, 216)
        Me.btnExec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(107, 31)
        Me.btnExec.TabIndex = 4
        Me.btnExec.Text = "一括登録"
        Me.btnExec.UseVisualStyleBackColor = False
        '
        'lblSetsumei2
        '
        Me.lblSetsumei2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblSetsumei2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lblSetsumei2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSetsumei2.Location = New System.Drawing.Point(169, 75)
        Me.lblSetsumei2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSetsumei2.Name = "lblSetsumei2"
        Me.lblSetsumei2.Size = New System.Drawing.Size(26, 30)
        Me.lblSetsumei2.TabIndex = 0
        Me.lblSetsumei2.Text = "分"
        Me.lblSetsumei2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpInyouSaki
        '
        Me.dtpInyouSaki.CustomFormat = "yyyy年M月"
        Me.dtpInyouSaki.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.dtpInyouSaki.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInyouSaki.Location = New System.Drawing.Point(40, 76)
        Me.dtpInyouSaki.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpInyouSaki.Name = "dtpInyouSaki"
        Me.dtpInyouSaki.Size = New System.Drawing.Size(128, 29)
        Me.dtpInyouSaki.TabIndex = 2
        Me.dtpInyouSaki.Value = New Date(2014, 7, 1, 0, 0, 0, 0)
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlPanel1.Controls.Add(Me.txtEiyoshiHaichiKbn)
        Me.pnlPanel1.Controls.Add(Me.txtPROC)
        Me.pnlPanel1.Controls.Add(Me.txtHan)
        Me.pnlPanel1.Controls.Add(Me.Label1)
        Me.pnlPanel1.Controls.Add(Me.grpGroupBox1)
        Me.pnlPanel1.Controls.Add(Me.lblSHISETSU_NO_arg)
        Me.pnlPanel1.Controls.Add(Me.lblSetsumei2)
        Me.pnlPanel1.Controls.Add(Me.dtpInyouSaki)
        Me.pnlPanel1.Controls.Add(Me.GroupBox1)
        Me.pnlPanel1.Location = New System.Drawing.Point(6, 48)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(392, 152)
        Me.pnlPanel1.TabIndex = 100
        '
        'txtEiyoshiHaichiKbn
        '
        Me.txtEiyoshiHaichiKbn.BackColor = System.Drawing.Color.Yellow
        Me.txtEiyoshiHaichiKbn.Enabled = False
        Me.txtEiyoshiHaichiKbn.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEiyoshiHaichiKbn.Location = New System.Drawing.Point(309, 118)
        Me.txtEiyoshiHaichiKbn.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEiyoshiHaichiKbn.MaxLength = 2
        Me.txtEiyoshiHaichiKbn.Name = "txtEiyoshiHaichiKbn"
        Me.txtEiyoshiHaichiKbn.ReadOnly = True
        Me.txtEiyoshiHaichiKbn.Size = New System.Drawing.Size(34, 30)
        Me.txtEiyoshiHaichiKbn.TabIndex = 532
        Me.txtEiyoshiHaichiKbn.Text = "99"
        Me.txtEiyoshiHaichiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEiyoshiHaichiKbn.Visible = False
        '
        'txtPROC
        '
        Me.txtPROC.BackColor = System.Drawing.Color.Yellow
        Me.txtPROC.Enabled = False
        Me.txtPROC.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPROC.Location = New System.Drawing.Point(351, 118)
        Me.txtPROC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPROC.MaxLength = 2
        Me.txtPROC.Name = "txtPROC"
        Me.txtPROC.ReadOnly = True
        Me.txtPROC.Size = New System.Drawing.Size(34, 30)
        Me.txtPROC.TabIndex = 531
        Me.txtPROC.Text = "99"
        Me.txtPROC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPROC.Visible = False
        '
        'txtHan
        '
        Me.txtHan.Enabled = False
        Me.txtHan.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHan.Location = New System.Drawing.Point(209, 75)
        Me.txtHan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHan.MaxLength = 2
        Me.txtHan.Name = "txtHan"
        Me.txtHan.Size = New System.Drawing.Size(34, 30)
        Me.txtHan.TabIndex = 3
        Me.txtHan.Text = "99"
        Me.txtHan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(242, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 30)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "版を作成します。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Controls.Add(Me.rdbTsuika)
        Me.grpGroupBox1.Controls.Add(Me.rdbTousho)
        Me.grpGroupBox1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.grpGroupBox1.Location = New System.Drawing.Point(40, 8)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Size = New System.Drawing.Size(312, 56)
        Me.grpGroupBox1.TabIndex = 1
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "請求種別"
        '
        'rdbTsuika
        '
        Me.rdbTsuika.AutoSize = True
        Me.rdbTsuika.Location = New System.Drawing.Point(160, 21)
        Me.rdbTsuika.Name = "rdbTsuika"
        Me.rdbTsuika.Size = New System.Drawing.Size(58, 27)
        Me.rdbTsuika.TabIndex = 1
        Me.rdbTsuika.TabStop = True
        Me.rdbTsuika.Text = "追加"
        Me.rdbTsuika.UseVisualStyleBackColor = True
        '
        'rdbTousho
        '
        Me.rdbTousho.AutoSize = True
        Me.rdbTousho.Location = New System.Drawing.Point(24, 21)
        Me.rdbTousho.Name = "rdbTousho"
        Me.rdbTousho.Size = New System.Drawing.Size(58, 27)
        Me.rdbTousho.TabIndex = 0
        Me.rdbTousho.TabStop = True
        Me.rdbTousho.Text = "当初"
        Me.rdbTousho.UseVisualStyleBackColor = True
        '
        'lblSHISETSU_NO_arg
        '
        Me.lblSHISETSU_NO_arg.AutoSize = True
        Me.lblSHISETSU_NO_arg.BackColor = System.Drawing.Color.Yellow
        Me.lblSHISETSU_NO_arg.Location = New System.Drawing.Point(248, 8)
        Me.lblSHISETSU_NO_arg.Name = "lblSHISETSU_NO_arg"
        Me.lblSHISETSU_NO_arg.Size = New System.Drawing.Size(138, 15)
        Me.lblSHISETSU_NO_arg.TabIndex = 527
        Me.lblSHISETSU_NO_arg.Text = "lblSHISETSU_NO_arg"
        Me.lblSHISETSU_NO_arg.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(39, 102)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(166, 43)
        Me.GroupBox1.TabIndex = 537
        Me.GroupBox1.TabStop = False
        Me.ToolTip2.SetToolTip(Me.GroupBox1, "指定した年月から〇か月分、まとめて一括登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※途中でキャンセルでき" &
        "ないため、処理時間にご注意ください。")
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(38, 15)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(46, 22)
        Me.NumericUpDown1.TabIndex = 539
        Me.ToolTip2.SetToolTip(Me.NumericUpDown1, "指定した年月から〇か月分、まとめて一括登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※途中でキャンセルでき" &
        "ないため、処理時間にご注意ください。")
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(93, 13)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 26)
        Me.Label3.TabIndex = 538
        Me.Label3.Text = "か月分"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip2.SetToolTip(Me.Label3, "指定した年月から〇か月分、まとめて一括登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※途中でキャンセルでき" &
        "ないため、処理時間にご注意ください。")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 30)
        Me.Label2.TabIndex = 537
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip2.SetToolTip(Me.Label2, "指定した年月から〇か月分、まとめて一括登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※途中でキャンセルでき" &
        "ないため、処理時間にご注意ください。")
        '
        'tmrFileResult
        '
        '
        'bgwBackgroundWorker
        '
        '
        'tmrFukusuNengetsu
        '
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 100
        Me.ToolTip2.AutoPopDelay = 5000
        Me.ToolTip2.InitialDelay = 10
        Me.ToolTip2.ReshowDelay = 20
        '
        'Frm_Dialog_Inyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 257)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.btnExec)
        Me.Name = "Frm_Dialog_Inyou"
        Me.Controls.SetChildIndex(Me.btnExec, 0)
        Me.Controls.SetChildIndex(Me.pnlPanel1, 0)
        Me.pnlPanel1.ResumeLayout(False)
        Me.pnlPanel1.PerformLayout()
        Me.grpGroupBox1.ResumeLayout(False)
        Me.grpGroupBox1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause bound to one follows the field, and
    ''' assigning a new control to it moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents lblSetsumei2 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the custom "yyyy年M月" format only year and month are shown, so the day and time in Value
    ''' stay as set, which in the designer is the first of the month at midnight.
    ''' </summary>
    Friend WithEvents dtpInyouSaki As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents tmrFileResult As System.Windows.Forms.Timer
    Friend WithEvents bgwBackgroundWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Hidden and never shown to the user, so whatever its Text holds is only read or written by
    ''' code.
    ''' </summary>
    Friend WithEvents lblSHISETSU_NO_arg As System.Windows.Forms.Label
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Both radio buttons sit in grpGroupBox1, so checking one clears the other; the designer
    ''' checks neither, so both can start out unchecked.
    ''' </summary>
    Friend WithEvents rdbTsuika As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTousho As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Disabled in the designer, limited to 2 characters and preset to "99".
    ''' </summary>
    Friend WithEvents txtHan As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Like txtEiyoshiHaichiKbn, this box is hidden, disabled and read-only with a preset "99", so
    ''' it can only hold a value set from code.
    ''' </summary>
    Friend WithEvents txtPROC As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ToolTip1 has no tips assigned in the designer; ToolTip2 shows the month-count hint on
    ''' GroupBox1 and all three of its child controls.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtEiyoshiHaichiKbn As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As GroupBox
    ''' <summary>
    ''' The designer limits the month count to 1 through 12, starting at 1.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tmrFukusuNengetsu As Timer
    Friend WithEvents ToolTip2 As ToolTip

    Private BAITAI_SEIKYU_KBN As String

#Region "メンバー"
    ''' <summary>
    ''' Constructed together with each dialog instance, so every Frm_Dialog_Inyou owns its own
    ''' progress dialog.
    ''' </summary>
    Private FrmDialogProgress As New Frm_Dialog_Progress

    ''' <summary>
    ''' Column positions run from 1 to 18; c内容 also sizes eiyoshiKbn, so renumbering it changes that
    ''' array's length.
    ''' </summary>
    Private Const c認定証番号 As Integer = 1
    Private Const c給付種別CD As Integer = 2
    Private Const c請求コード As Integer = 3
    Private Const c加算名 As Integer = 4
    Private Const c単価 As Integer = 5
    Private Const c数量 As Integer = 6
    Private Const c金額 As Integer = 7
    Private Const c乗算フラグ As Integer = 8
    Private Const c任意金額フラグ As Integer = 9
    Private Const c減算フラグ As Integer = 10
    Private Const c公定価格算定種別 As Integer = 11
    Private Const c内容 As Integer = 12
    Private Const c計算用単価 As Integer = 13
    Private Const c計算用処遇改善単価 As Integer = 14
    Private Const c加算率 As Integer = 15
    Private Const c計算用パラメータ1 As Integer = 16
    Private Const c計算用パラメータ2 As Integer = 17
    Private Const c保育所変数種別 As Integer = 18

    '一括登録前に表示されている対象年月を退避する。
    Private dtpInyousakiBk As DateTime
    '一括登録前に表示されている作成月数を退避する。
    Private sakuseiTsukisuBk As Decimal

    ''' <summary>
    ''' VB declares the upper bound, so c内容 - 1 = 11 gives 12 slots, indexes 0 to 11.
    ''' </summary>
    Private eiyoshiKbn(c内容 - 1) As String
#End Region

#Region "デリゲイト"
    ''' <summary>
    ''' Bound to SetDtpValue once per form instance when the field is initialized.
    ''' </summary>
    Dim DtpDelegate As New SetDtpValueDelegate(AddressOf SetDtpValue)
#End Region
End Class
