<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_CSV_Output
    Inherits 請求ソフト.Frm_Base_Main

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents dgvDataSentaku As System.Windows.Forms.DataGridView
    Friend WithEvents pnlPanel2 As System.Windows.Forms.Panel
    Friend WithEvents tabDataSoushin As System.Windows.Forms.TabControl
    Friend WithEvents tapDatasentaku As System.Windows.Forms.TabPage
    Friend WithEvents tapDataKakunin As System.Windows.Forms.TabPage
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
    Friend WithEvents dtpSyuryoYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpKaishiYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTaishouYM As System.Windows.Forms.Label
    Friend WithEvents btnKikanKensaku As System.Windows.Forms.Button
    Friend WithEvents lblKaishiYM As System.Windows.Forms.Label
    Friend WithEvents lblShuryoYM As System.Windows.Forms.Label
    Friend WithEvents pnlPanel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvDataKakunin As System.Windows.Forms.DataGridView
    Friend WithEvents btnSakujo As System.Windows.Forms.Button
    Friend WithEvents btnTsuika As System.Windows.Forms.Button
    Friend WithEvents btnDataSoushin As System.Windows.Forms.Button
    Friend WithEvents btnZenSentaku2 As System.Windows.Forms.Button
    Friend WithEvents btnZenSentaku1 As System.Windows.Forms.Button
    Friend WithEvents bgwBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrFileResult As System.Windows.Forms.Timer
    Friend WithEvents txtHan As System.Windows.Forms.TextBox
    Friend WithEvents lblHan As System.Windows.Forms.Label

#Region "画面用DataGridViewカラム定数定義"
    Private Const TSUIKA_S_NO As Integer = 0
    Private Const TAISHOUYM_S_NO As Integer = 1
    Private Const HAN_NO As Integer = 3
    Private Const SHISETSUNO_S_NO As Integer = 4

    Private Const TSUIKA_K_NO As Integer = 0
    Private Const TAISHOUYM_K_NO As Integer = 1
    Private Const HAN_K_NO As Integer = 3
    Private Const SYUBETSU_K_NO As Integer = 4
    Private Const JIDOUCD_K_NO As Integer = 5
    Private Const JIDOUNM_K_NO As Integer = 6
    Private Const KINGAKU_K_NO As Integer = 7
    Private Const SHISETSUNO_K_NO As Integer = 8
    Private Const SHISETSUNM_K_NO As Integer = 9
    Private Const SEIKYUYMD_K_NO As Integer = 10
    Private Const RIREKICD_K_NO As Integer = 11
    Private Const NEXTHAN_K_NO As Integer = 12
    Private Const SAKUJOFLG_NO As Integer = 14
#End Region

    Private Const OK As String = "OK"
    Private Const SHISETSU_NM As String = "施設"
    Private Const JIDOU_NM As String = "児童"
    Private Const DIRNM As String = "CSV"

    Private strPath As String = "..\CSV"

    Private FrmDialogProgress As New Frm_Dialog_Progress

    Private aryJidouData_NotNull(4, 0) As String
    Private intJidouData_NotNull As Integer = 0
    Private aryJidouData_Null(3, 0) As String
    Private intJidouData_Null As Integer = 0

    Private aryShisetsuData_NotNull(4, 0) As String
    Private intShisetsuData_NotNull As Integer = 0
    Private aryShisetsuData_Null(3, 0) As String
    Private intShisetsuData_Null As Integer = 0

#Region "Form変数定義"
    Private dtTable As New DataTable

    Private p市外児童１号の認定証番号 As String = ""
#End Region

    Private LOAD_OK As Boolean = False
    Private SEIKYUYMD As String = ""
    Private SEIKYUYMD_Flg As Boolean = False
#Region "同行記録用"
    Private Const NENREI4 As String = "01"
    Private Const NENREI3 As String = "02"
    Private Const NENREI2_1 As String = "03"
    Private Const NENREI0 As String = "04"
    Private Const NENREIN As String = "99"
    Private Const NENREI2_12 As String = "30"
    Private Const NENREI1_12 As String = "31"
    Private Const NENREI0_12 As String = "40"
#End Region

    Friend WithEvents dgcTsuika_Sentaku As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcTaishouYM_Sentaku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuSbtNm_Sentaku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHanNo_Sentaku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuCd_Sentaku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuNm_Sentaku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuKb_Sentakua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSakujo_Kakunin As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcTaishouYM_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuSbtNm_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHan_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSyubetsu_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcjidouCd_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouNm_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuKinGaku_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuCd_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShisetsuNm_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuYMD_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRirekiCd_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNextHan_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPK_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSakujoFlg_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHokanFlg_Kakunin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblSeikyuYMD2 As System.Windows.Forms.Label
    Friend WithEvents txtSeikyuYMD2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSeikyuYMD4 As System.Windows.Forms.Label
    Friend WithEvents lblSeikyuYMD3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
