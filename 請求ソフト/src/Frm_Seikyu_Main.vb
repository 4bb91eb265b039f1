' Declares the designer-side part of a form that inherits Frm_Base_Main: a timer, a background
' worker, buttons, two split containers and twenty-two data grid columns. It also holds integer
' constants that name column positions in that grid, form-level state fields and the constructor.
' A Dispose override releases the designer's component container before handing off to the base
' class. The controls are declared WithEvents so that handlers elsewhere in the partial class can
' attach to them with Handles clauses.
Imports Ionic.Zip
Imports Npgsql
Imports NpgsqlTypes
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Seikyu_Main
    Inherits Frm_Base_Main

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents tmrFileResult As System.Windows.Forms.Timer
    Friend WithEvents bgwBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnFold As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFold2 As System.Windows.Forms.Button
    ''' <summary>
    ''' The twenty-two column fields below pair by name and order with the position constants 0
    ''' through 21 further down.
    ''' </summary>
    Friend WithEvents dgcJodouCd_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJodouNm_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuKyuhu_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuShijosei_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuKinGaku_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShiharaiKyuhu_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShiharaiShijosei_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShiharaiKinGaku_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHoikuhitsuyoryo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcGenmenKbn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIgai As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcJidouSeinenYMD_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNinteiKbn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcError_Jidou_Hikaku As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcError_Jidou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcTorikeshi_Jidou_Hikaku As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcTorikeshi_Jidou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcRirekiCd_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShimeDate_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMaxanNo_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuSbtCd_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcKakuteiFlg_Jidou As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Each constant is a zero-based grid column index. If the grid's columns are reordered, added
    ''' or removed, these values must be updated too, or index lookups will read or write the wrong
    ''' cell.
    ''' </summary>
    Private Const JIDOUNO_NO As Integer = 0
    Private Const JIDOUNM_NO As Integer = 1
    Private Const SEIKYUKYUHU_NO As Integer = 2
    Private Const SEIKYUSHIJOSEI_NO As Integer = 3
    Private Const KINGAKU_NO As Integer = 4
    Private Const SHIHARAIKYUHU_NO As Integer = 5
    Private Const SHIHARAISHIJOSEI_NO As Integer = 6
    Private Const SHIHARAIKINGAKU_NO As Integer = 7
    Private Const HOIKUHITSUYORYO As Integer = 8
    Private Const GENMEN_KBN As Integer = 9
    Private Const SHIGAI_FLG As Integer = 10
    Private Const SEINEN_DATE As Integer = 11
    Private Const NINTEI_KBN As Integer = 12
    Private Const ERRFLG_H_NO As Integer = 13
    Private Const ERRFLG_NO As Integer = 14
    Private Const KAGOFLG_H_NO As Integer = 15
    Private Const KAGOFLG_NO As Integer = 16
    Private Const RIREKI_NO As Integer = 17
    Private Const SHIME_NO As Integer = 18
    Private Const MAX_HAN_NO_NO As Integer = 19
    Private Const SEIKYUSBTCD_NO As Integer = 20
    Private Const KAKUTEIFLG_NO As Integer = 21

    'ローカル変数
    Private Const NASHI As String = "無し"
    ''' <summary>
    ''' These fields are instance members initialised when the form is constructed, so every new
    ''' form starts with the version, flag and state counters at 0.
    ''' </summary>
    Dim intHanFlg As Integer = 0          '現在の版Flgを設定
    Dim intHan As Integer = 0             '現在の版を設定
    Dim intshimeFlg As Integer = 0        '前月締めFlgを設定
    Dim intjidouFlg As Integer = 0        '前行の自動登録料減免区分取得(判定用)
    ''' <summary>
    ''' Now is evaluated once, as the field initialiser runs during construction, so the value is
    ''' the form's creation time rather than the time of any later button press.
    ''' </summary>
    Dim dtDate As DateTime = Now          'AddButton用の時刻取得
    Dim intGrpBoxInitSize As Integer = 0  'GroupBox用初期サイズ記録
    ''' <summary>
    ''' One progress dialog is created per form instance and kept for the form's lifetime, instead
    ''' of creating a new dialog for each blocking operation.
    ''' </summary>
    Dim FrmDialogProgress As Frm_Dialog_Progress = New Frm_Dialog_Progress 'ブロック処理中ダイアログ

    ''' <summary>
    ''' These are public fields, so code outside the form can read and set the path and the error
    ''' value directly.
    ''' </summary>
    Public wPath As String
    Public pExcelError As Integer
    '認定証番号位置(20200107)
    Const c認定証番号 = 2
    '預り種別位置
    Const c預かり種別 = 6
    '利用開始時間位置(201910)
    Const c利用開始時間 = 7
    '利用終了時間位置(201910)
    Const c利用終了時間 = 8

    ''' <summary>
    ''' Field initialisers have already run when the constructor body starts. InitializeComponent
    ''' then builds and wires up the declared controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class's Dispose still runs even if disposing the
        ' components throws.
        Try
            ' Managed components are released only when disposing is True, meaning Dispose was
            ' called explicitly. The container stays Nothing if the designer never created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
