' A data-entry form for child records, built on the shared base form Frm_Base_Main. It lays out a
' grid whose columns are declared here as fields. Two separate sets of integer indexes are kept:
' one for grid column positions, and one prefixed with c for another record layout. A few flags
' and a DataTable hold screen state, such as whether a search has run and how many rows are
' targeted.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Jidou_Master
    Inherits Frm_Base_Main

    ''' <summary>
    ''' InitializeComponent must run first: it creates the controls, and every WithEvents column
    ''' field stays Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its own resources even if
        ' disposing the component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True), and
            ' only if the designer ever created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The columns are declared WithEvents so that event handlers can bind to them with Handles.
    ''' dgcTaisho and dgcIgai are checkbox columns, and all the others are text columns.
    ''' </summary>
    Friend WithEvents dgcTaisho As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcNenrei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouShimei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouShi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouMei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJidouSeinenYMD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNinteiKb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHoikuHituyoRyo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHogoshaShimei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHogoshaShi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHogoshaMei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouYMD_Kaishi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTekiyouYMD_Syuryo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNyushoYMD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaishoYMD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHutanKb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcKuniHutanKb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcKyoudaiKb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHutanGaku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSiKijyunHoiku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIgai As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcJidouCd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNinteiYMD_Kaishi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNinteiYMD_Syuryo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcZip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJusho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHosokuKyuhu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHosokuYMD_Kaishi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHosokuYMD_Syuryo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcJuGyoin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEnchoRiyou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShouGaijiHoiku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShogainintei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcShogaijihoiku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFukushokuhi As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the other fields, this one uses the short type name, which relies on
    ''' System.Windows.Forms being imported for the project.
    ''' </summary>
    Friend WithEvents dgcUpdateTime As DataGridViewTextBoxColumn

#Region "定数設定"

    ''' <summary>
    '''①児童請求マスタグリッド定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const SISETSU_JIDOU_MASTERPK As Integer = 0
    ''' <summary>
    ''' The grid constants are zero-based column positions, with the key at 0 and the target
    ''' checkbox at 1. They must match the grid's actual column order, or reads and writes land in
    ''' the wrong cell.
    ''' </summary>
    Private Const TAISHO As Integer = 1

    ''' <summary>
    ''' The positions jump from 12 to 14 to 15, so these constants name only selected columns. The
    ''' columns in between are not meant to be reached through these names.
    ''' </summary>
    Private Const JIDOU_TEKIYOU_START As Integer = 12
    Private Const NYUSHO_DATE As Integer = 14
    Private Const TAISHO_DATE As Integer = 15

    ''' <summary>
    ''' This grid index is distinct from cSHIGAIJIDOU_FLG (21 here, 40 there), so the two constant
    ''' sets must never be swapped.
    ''' </summary>
    Private Const SHIGAIJIDOU_FLG As Integer = 21
    Private Const NINTEISHO_NO As Integer = 22
    Private Const JUGYOUINWAKJIOU_FLG As Integer = 30
#End Region

    ''' <summary>
    ''' 対象行数
    ''' </summary>
    ''' <remarks></remarks>
    Private intTaishoCnt As Integer = 0

    ''' <summary>
    ''' 検索フラグ 0:初期 1:検索済
    ''' </summary>
    ''' <remarks></remarks>
    Private intSearchFlg As Integer = 0

    ''' <summary>
    ''' 対象を含むボタン押下フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private intTaishoBtnFlg As Integer = 0

    ''' <summary>
    ''' 一括対象ボタン押下フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private flgIkkatsuTaisho As Boolean = False

    ''' <summary>
    ''' The DataTable is created together with the form instance, so it is never Nothing, though it
    ''' starts with no columns or rows.
    ''' </summary>
    Private dtFnData As New DataTable

    ''' <summary>
    ''' There is no As clause, so this field is typed as Object and any assignment is accepted
    ''' without conversion.
    ''' </summary>
    Private _strTekiyoukikanKaishi

    ''' <summary>
    ''' The c-prefixed constants are a second numbering that rises in uneven steps, from 2 up to
    ''' 135. They are unrelated to the grid column positions above.
    ''' </summary>
    Private Const cSHISETSUJIDOU_MASTER_PK As Integer = 2
    Private Const cSHISETSU_NO As Integer = 3
    Private Const cJIDOU_TEKIYOU_START As Integer = 7
    Private Const cJIDOU_TEKIYOU_END As Integer = 12
    Private Const cJIDOU_NAME As Integer = 19
    Private Const cJIDOU_KANA_NAME As Integer = 21
    Private Const cJIDOU_HOGOSHANAME As Integer = 23
    Private Const cJIDOU_HOGOSHA_KANA_NAME As Integer = 25
    Private Const cZIP As Integer = 27
    Private Const cJIDOU_ADDRESS1 As Integer = 31
    Private Const cJIDOU_ADDRESS2 As Integer = 33
    Private Const cJIDOU_SEINEN_DATE As Integer = 35
    Private Const cSHIGAIJIDOU_FLG As Integer = 40
    Private Const cNINTEISHO_NO As Integer = 43
    Private Const cNINTEIYUKOU_START As Integer = 47
    Private Const cNINTEIYUKOU_END As Integer = 52
    Private Const cNINTEI_KBN As Integer = 59
    Private Const cHOIKUHITSUYORYO_KBN As Integer = 63
    Private Const cFUTAN_KBN As Integer = 67
    Private Const cFUTAN_KBN_KUNI As Integer = 70
    Private Const cKYOUDAI_KBN As Integer = 73
    Private Const cRIYOUSHAFUTANGAKU As Integer = 76
    Private Const cSHIKIJUN_HOIKURYO As Integer = 80
    Private Const cHOSOKUKYUHU As Integer = 84
    Private Const cHOSOKUTEKIYOU_START As Integer = 87
    Private Const cHOSOKUTEKIYOU_END As Integer = 92
    Private Const cNYUSHO_DATE As Integer = 99
    Private Const cTAISHO_DATE As Integer = 104
    Private Const cJUGYOUINWAKJIOU_FLG As Integer = 111
    Private Const cENCHOU_RIYOU_KBN As Integer = 114
    Private Const cSHOGAIJI_KBN As Integer = 117
    Private Const cSHOGAININTEI_KBN As Integer = 120
    Private Const cSHOGAIJIHOIKU_KBN As Integer = 123
    Private Const cTOKUREI_GAITOU_JIYU As Integer = 126
    Private Const cENCHOU_RIYOU_KBN_ASA As Integer = 132
    Private Const cENCHOU_RIYOU_KBN_YU As Integer = 135
    ''' <summary>
    ''' This value, 129, is listed last but sits numerically between cTOKUREI_GAITOU_JIYU (126) and
    ''' cENCHOU_RIYOU_KBN_ASA (132). Check all neighbouring values before inserting or shifting any
    ''' position.
    ''' </summary>
    Private Const cFUKUSHOKUHI_MENJO_KBN As Integer = 129

End Class
