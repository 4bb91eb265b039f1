' Part of a billing-entry form that inherits Frm_Base_Main: it declares designer-managed labels,
' text boxes, a split container and DataGridView columns, then the constants and working fields
' the form relies on. Column-position constants name the cells of three grid layouts: an amounts
' grid, a daily usage grid and an "other" grid. Billing system codes, deposit-type codes,
' certification, age and care-need codes are all held as fixed-width strings, so leading zeros are
' significant. Integer flags, maxima and a counter are module-level, so their values persist
' between calls until the form resets them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    '請求コード変更に対応
    Friend WithEvents lblHoikuHitsuyoryo As System.Windows.Forms.Label
    Friend WithEvents lblHutanGaku_Shi As System.Windows.Forms.Label
    Friend WithEvents txtSyojitsuJidouSu As System.Windows.Forms.TextBox
    Friend WithEvents lblSyojitsuJidouSu As System.Windows.Forms.Label
    ''' <summary>
    ''' These twenty usage-grid columns run in the same order as the YOUBI_NO to STDTIME_E_NO
    ''' constants (1 to 19), so dgcHi_Riyou falls at position 0, which has no constant of its own;
    ''' moving a column in the designer without renumbering the constants would make code read the
    ''' wrong cell.
    ''' </summary>
    Friend WithEvents dgcHi_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcYoubi_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Yasumi, Asa, Yu, Ta and Azukari are checkbox columns, so their cells hold Boolean states
    ''' rather than text like the neighbouring time columns.
    ''' </summary>
    Friend WithEvents dgcYasumi_Riyou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcAsa_Riyou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcYu_Riyou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcTa_Riyou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcRiyouKaishi_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRiyouSyuryo_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAzukari_Riyou As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcJ_Asa_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc_Asa_H_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc_Yu_H_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJ_Yu_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJ_Azukari_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSoJikan_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcKingaku_Riyou As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The core-time and standard-time start and end columns occupy positions 16 to 19, after the
    ''' amount column at 15.
    ''' </summary>
    Friend WithEvents dgcCoreTime_Start As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCoreTime_End As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcStdTime_Start As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcStdTime_End As System.Windows.Forms.DataGridViewTextBoxColumn
    '請求コード変更に対応
    Friend WithEvents dgcSeikyuCd_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeikyuCd_Old_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The type column is a combo box; the dataGridViewComboBox field declared below has the
    ''' matching editing-control type for handling its in-cell editor.
    ''' </summary>
    Friend WithEvents dgcSonotaSbt_Sonota As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcKinGaku_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShikyuzumi_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSagaku_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSonotaKoumoku_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcBunruiCd_Sonota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnFold As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' These three text boxes carry flag and payment values as text, not as numeric controls.
    ''' </summary>
    Friend WithEvents txtFukushokuhiMenjo_FLG As System.Windows.Forms.TextBox
    Friend WithEvents txtTokureiHAndF_FLG As System.Windows.Forms.TextBox
    Friend WithEvents txtTokureiHAndF_Shiharai As System.Windows.Forms.TextBox

#Region "定数宣言"
    '--------------------
    '　定数宣言
    '--------------------
    Public enchoTimeInfo As Frm_Dialog_Encho_Input.ENCHO_INFO_OUT  '延長保育時間、休日保育時間、シフト区分を取得する
    Public enchoTimeInfo_1G As Frm_Dialog_Encho1gou_Input.ENCHO_INFO_OUT_1G  '延長保育時間、休日保育時間、シフト区分を取得する(1号認定)
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is sized with ReDim.
    ''' </summary>
    Private aryRiyouYasumi() As Integer                           '利用情報「休」のカウント
    ''' <summary>
    ''' Deposit-type codes are compared as strings, so "1" and "01" would not match.
    ''' </summary>
    Private Const cAZUKARISYUBETU_NASI As String = "0"            'テキストボックス　"　」
    Private Const cAZUKARISYUBETU_TUDO As String = "1"            'テキストボックス　"通"
    Private Const cAZUKARISYUBETU_TUKI As String = "2"            'テキストボックス　"月"

    ''' <summary>
    ''' System codes are three-character strings; comparing them with numbers instead of text would
    ''' depend on implicit conversion.
    ''' </summary>
    Private Const cSYSCD_HOIKURYOGENMEN As String = "819"         ' 01:保育料減免（食費：無償化）
    Private Const cSYSCD_SYOUGAIJIKASAN As String = "820"         ' 02:障害児加算
    Private Const cSYSCD_ITIJIAZ_TUDO_H As String = "826"         ' 03:一時預かり(通園、保育利用) ⇒ H（量）
    Private Const cSYSCD_ITIJIAZ_TUDO_Y As String = "827"         ' 03:一時預かり(通園、保育利用) ⇒ Y（量）
    Private Const cSYSCD_ITIJIAZ_TUKI As String = "828"           ' 04:一時預かり(月の子ども、園児の家庭)
    Private Const cSYSCD_SHISETSU_ENCHO_ASA As String = "882"     ' 5G:施設型給付時間延長加算（朝）
    Private Const cSYSCD_SHISETSU_ENCHO_YU As String = "883"      ' 5G:施設型給付時間延長加算（夕）
    Private Const cSYSCD_SHISETSU_TAN_ENCHO_ASA As String = "884" ' 6G:単価（施設分）（朝）      [2020/05/26]
    Private Const cSYSCD_SHISETSU_TAN_ENCHO_YU As String = "885"  ' 6G:単価（施設分）（夕）      [2020/05/26]

    ' 預り情報、処理用コンスト
    Private Const cAZUKARI_TUDO_ARI As String = "1"   '通園、保育の利用のレコード：利用種別の文字列1つだけのが設定されている「1」(ない場合は空白""が入っている)
    ''' <summary>
    ''' Two-character codes: the leading zero is part of the value, so "1" would not equal "01".
    ''' </summary>
    Private Const cAZUKARI_HEIKINRIYOU_8OVER As String = "01"    '月の子ども預かり・平均利用時間(保育標準時間認定の場合）：8時間を超える場合
    Private Const cAZUKARI_HEIKINRIYOU_8UNDER As String = "02"   '月の子ども預かり・平均利用時間(保育標準時間認定の場合）：8時間を超えない場合

    Private psShisetsuType As String    '施設種別設定
    Private psHoikuHitsuyoryoKbn As String '保育必要料区分
    Private psShogaijiKbn As String    '障害児区分
    ''' <summary>
    ''' As Integer fields these start at 0 and keep whatever the last caller left, so any
    ''' calculation using them must reset them before reuse.
    ''' </summary>
    Private pWkFlg_Hyoujun_Asa As Integer
    Private pWkFlg_Hyoujun_Yu As Integer
    Private pWkFlg_Sat_Asa As Integer
    Private pWkFlg_Sat_Yu As Integer
    Private pWkMax_Sat_Asa As Integer
    Private pWkMax_Sat_Yu As Integer
    Private pWkMax_Sat_Asa_T As Integer                      '利用時間 Max_相談所（朝）ワーク
    Private pWkMax_Sat_Yu_T As Integer                       '利用時間 Max_相談所（夕）ワーク
    Private pWkFlg_KyujitsuHoikuSyogaiji As Integer          '休日保育障害児加算用　2020/04/08
    ''' <summary>
    ''' The counter starts at 0 and only grows while it is incremented, so it needs clearing before
    ''' each new tally.
    ''' </summary>
    Private pWkCnt_8H_Ovr As Integer             'ワーク　8時間を超えているレコードをカウントする：2020/09/03

    '--------------------
    '　列インデックス
    '--------------------
    '「公定価格」情報、「助成費」情報
    Private Const SEIKYU_NO As Integer = 0          '請求CD
    Private Const RIYOUNAIYOU_NO As Integer = 1     '利用内容
    Private Const KINGAKU_NO As Integer = 2         '金額
    Private Const SIKYUGAKU_NO As Integer = 3       '支給済
    Private Const SAGAKU_NO As Integer = 4          '差額
    Private Const SANTEISBT_NO As Integer = 5       '算定SBT
    Private Const BUNRUICD_NO As Integer = 6        '分類CD
    Private Const SHOGUKAIZENKASAN_NO As Integer = 7 '処遇改善加算
    '「利用実績」情報
    Private Const YOUBI_NO As Integer = 1          '曜日
    Private Const YASUMI_NO As Integer = 2         '休み
    Private Const ASA_NO As Integer = 3            '朝
    Private Const YU_NO As Integer = 4             '夕
    Private Const TA_NO As Integer = 5             '他
    Private Const RIYOUKAISHI_NO As Integer = 6      '利用開始
    Private Const RIYOUSYURYO_NO As Integer = 7    '利用終了
    Private Const AZUKARI_NO As Integer = 8        '預かり
    Private Const JISSEKI_ASA_NO As Integer = 9    '実績(朝)
    Private Const JIKANGAI_ASA_NO As Integer = 10  '時間外(朝)
    Private Const JIKANGAI_YU_NO As Integer = 11   '時間外(夕)
    Private Const JISSEKI_YU_NO As Integer = 12    '実績(夕)
    Private Const JISSEKI_AZUKARI_NO As Integer = 13 '実績(預かり)
    Private Const SO_JIKAN_NO As Integer = 14        '総時間
    ''' <summary>
    ''' KINGAKU (15) is the usage-grid amount column; the amounts grid uses KINGAKU_NO (2) instead,
    ''' so the two cannot be swapped.
    ''' </summary>
    Private Const KINGAKU As Integer = 15          '金額
    '「利用実績」開所時間
    Private Const CORETIME_S_NO As Integer = 16            '開始
    Private Const CORETIME_E_NO As Integer = 17            '終了
    Private Const STDTIME_S_NO As Integer = 18             '開始
    Private Const STDTIME_E_NO As Integer = 19             '終了
    '「その他」情報
    Private Const SONOTASEIKYUCD_NO As Integer = 0           '請求コード
    Private Const SONOTASEIKYUCD_OLD_NO As Integer = 1       '旧請求コード
    Private Const SONOTASBT_NO As Integer = 2                'SBT
    Private Const SONOTASANTEIGAKU_NO As Integer = 3         '算定額
    Private Const SONOTASIKYUGAKU_NO As Integer = 4          '支給額
    Private Const SONOTASAGAKU_NO As Integer = 5             '差額
    Private Const SONOTANM_NO As Integer = 6                 '名称
    Private Const SONOTABUNRUICD_NO As Integer = 7           '分類CD(1:助成費，4:その他　の区分)


    '--------------------
    '　色定数
    '--------------------
    Private Const ROCOLOR As Integer = 255
    Private Const RCOLOR As Integer = 255
    Private Const GCOLOR As Integer = 251
    Private Const BCOLOR As Integer = 168

    '--------------------
    '　制約
    '--------------------
    '区分ID
    Private Const CDID_NINTEI As String = "022001"     '障害区分　認定

    '制約名称（公定価格＿速報）
    '認定
    Private Const NINTEI3 As String = "3"  '３号
    Private Const NINTEI2 As String = "2"  '２号
    Private Const NINTEI1 As String = "1"  '１号

    '制約名称（公定価格＿速報）
    '微修正①20191028 年齢区分・保育必要
    Private Const NENREI4 As String = "01"  '4号
    Private Const NENREI3 As String = "02" '3号
    Private Const NENREI2_1 As String = "03" '2号（１号認定）
    Private Const NENREI0 As String = "04" '2号　0歳
    ''' <summary>
    ''' "99" sits outside the 01 to 04 run; the comment marks it as provisional.
    ''' </summary>
    Private Const NENREIN As String = "99" '3号 0歳（暫定）
    Private Const NENREI2_12 As String = "30" '2号（保育必要２０情報）
    Private Const NENREI1_12 As String = "31" '2号（保育必要１１情報）
    Private Const NENREI0_12 As String = "40" '3号（新制度開始前）

    ''' <summary>
    ''' Care-need codes start at "00", so an empty or unset string matches none of them.
    ''' </summary>
    Private Const HOIKUHITUYOU1 As String = "00"  '標準時間
    Private Const HOIKUHITUYOU2 As String = "01"  '短時間
    Private Const HOIKUHITUYOU3 As String = "02"  'みなし

    Private Const SEIKYUKBN1 As String = "01"
    Private Const SEIKYUKBN2 As String = "02"
    Private Const SEIKYUKBN3 As String = "03"

#End Region

#Region "変数宣言"
    '--------------------
    '　変数宣言
    '--------------------
    Private tecKeyCtrl As System.Windows.Forms.DataGridViewTextBoxEditingControl
    Private strTime As String
    Private strOldTime As String
    Public pEditFlg As Integer
    Private strYearMonth As String
    Private strKingaku As String
    Private strOldKingaku As String
    ''' <summary>
    ''' A second colour triple, kept separate from ROCOLOR, RCOLOR, GCOLOR and BCOLOR above.
    ''' </summary>
    Private Const RCOLOR_HOSEI As Integer = 250
    Private Const GCOLOR_HOSEI As Integer = 128
    Private Const BCOLOR_HOSEI As Integer = 114
    ''' <summary>
    ''' Public Integer that starts at 0 unless a caller sets it before the form runs.
    ''' </summary>
    Public pAutoMode As Integer
    Private dataGridViewComboBox As System.Windows.Forms.DataGridViewComboBoxEditingControl
#End Region

End Class
