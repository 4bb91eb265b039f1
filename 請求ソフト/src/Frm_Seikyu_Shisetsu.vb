'************************/
'* 処理概要　　：訪問診療請求ソフト　施設請求入力画面定義ファイル
'************************/
Imports 請求ソフト.Frm_Dialog_Choseigaku_Shi_Input
Imports 請求ソフト.Frm_Dialog_Choseigaku_Shi_Input.ENCHO_INFO_OUT

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Part of a designer-generated partial form that builds on Frm_Base_Main. It declares two
    ''' grids' worth of text and combo columns, an unnamed folding button and a recalculation
    ''' button, then named index constants, colour components and per-form editing state. The
    ''' constructor builds the controls through InitializeComponent, and Dispose releases the
    ''' component container before the base form. Any logic that reads these columns, constants or
    ''' flags sits in other parts of the class.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFold As Button
    Friend WithEvents dgcSeikyuCd_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcRiyouNaiyou_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcTanka_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcSuryo_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcKinGaku_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcJosan_Flg_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcNiniKingaku_Flg_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcShikyuzumi_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcSagaku_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcSanteiSbt_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcBunruiCd_Josei As DataGridViewTextBoxColumn
    Friend WithEvents dgcShoguKaizenKasan_Josei As DataGridViewTextBoxColumn
    Friend WithEvents btnHosei_Josei_Keisan As Button
    Friend WithEvents dgcSeikyuCd_Sonota As DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuCd_Old_Sonota As DataGridViewTextBoxColumn
    Friend WithEvents dgcSonotaSbt_Sonota As DataGridViewComboBoxColumn
    Friend WithEvents dgcKinGaku_Sonota As DataGridViewTextBoxColumn
    Friend WithEvents dgcShikyuzumi_Sonota As DataGridViewTextBoxColumn
    Friend WithEvents dgcSagaku_Sonota As DataGridViewTextBoxColumn
    Friend WithEvents dgcSonotaKoumoku_Sonota As DataGridViewTextBoxColumn
    Friend WithEvents dgcBunruiCd_Sonota As DataGridViewTextBoxColumn

    Public choseigakuShiInfo As ENCHO_INFO_OUT
    ''' <summary>
    ''' Indexes 0 to 11 follow the declaration order of the twelve _Josei columns above; changing
    ''' either list means renumbering the other.
    ''' </summary>
    Const SEIKYU_NO As Integer = 0
    Const RIYOUNAIYOU_NO As Integer = 1
    Const TANKA_NO As Integer = 2
    Const SURYOU_NO As Integer = 3
    Const KINGAKU_NO As Integer = 4
    Const JOUSANFLG_NO As Integer = 5
    Const NINIFLG_NO As Integer = 6
    Const SIKYUGAKU_NO As Integer = 7
    Const SAGAKU_NO As Integer = 8
    Const SANTEISBT_NO As Integer = 9
    Const BUNRUICD_NO As Integer = 10
    Const SHOGUKAIZENKASAN_NO As Integer = 11
    ''' <summary>
    ''' Indexes 0 to 7 restart from zero and follow the eight _Sonota columns, so they index a
    ''' different grid from the constants above.
    ''' </summary>
    Const SONOTASEIKYUCD_NO As Integer = 0
    Const SONOTASEIKYUCD_OLD_NO As Integer = 1
    Const SONOTASBT_NO As Integer = 2
    Const SONOTASANTEIGAKU_NO As Integer = 3
    Const SONOTASIKYUGAKU_NO As Integer = 4
    Const SONOTASAGAKU_NO As Integer = 5
    Const SONOTANM_NO As Integer = 6
    Const SONOTABUNRUICD_NO As Integer = 7
    ''' <summary>
    ''' These are red, green and blue components kept as separate integers, each within 0 to 255.
    ''' </summary>
    Const RCOLOR As Integer = 255
    Const GCOLOR As Integer = 251
    Const BCOLOR As Integer = 168
    ''' <summary>
    ''' Declared Long despite the int prefix, and it starts at 1 rather than 0.
    ''' </summary>
    Dim intRireki As Long = 1
    Dim strShikyuTaishouYM As String = ""
    Dim intKoushinFlg As Integer = 0
    Dim intKinGakuFlg As Integer = 1
    Dim tecKeyCtrl As DataGridViewTextBoxEditingControl
    Dim strTanka As String = Nothing        '単価（訂正前）
    Dim strOldTanka As String = Nothing     '単価（履歴）
    Dim strSuryo As String = Nothing        '数量（訂正前）
    Dim strOldSuryo As String = Nothing     '数量（履歴）
    Dim strKingaku As String = Nothing      '金額（訂正前）
    Dim strOldKingaku As String = Nothing   '金額（履歴）
    ''' <summary>
    ''' This is a second red, green and blue set, named with the same HOSEI suffix as the correction
    ''' flag below.
    ''' </summary>
    Const RCOLOR_HOSEI As Integer = 250
    Const GCOLOR_HOSEI As Integer = 128
    Const BCOLOR_HOSEI As Integer = 114
    Dim intHoseiFlg As Integer = 0          '補正フラグ（請求見直）
    ''' <summary>
    ''' The integer 0 is implicitly converted, so the field starts as the string "0", not Nothing or
    ''' an empty string.
    ''' </summary>
    Dim strKouteiKakakuSbt As String = 0
    Public pAutoMode As Integer
    Dim dataGridViewComboBox As DataGridViewComboBoxEditingControl = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    'クラスをオーバーライドしてフォームの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' The container is released only on an explicit dispose, and only once it has been
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
