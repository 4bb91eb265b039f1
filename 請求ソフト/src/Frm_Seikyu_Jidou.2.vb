' Declares per-instance form state with starting values that other parts of this partial form
' class use, a constructor that builds the designer controls, and a Dispose override that releases
' the component container before handing disposal to the base form.
Option Explicit On
Option Strict On
Imports Microsoft.VisualBasic.FileIO
Imports Npgsql

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    ''' <summary>
    ''' 公定価格算定種別＜外部より取得＞
    ''' </summary>
    ''' <remarks>0:旧単価 1:標準 2:加算Ⅰ 3:加算Ⅱ 4:加算Ⅲ 5:加算Ⅳ 6:医療的ケア 9:未算定</remarks>
    Public p公定価格算定種別 As String = ""

    '========================================================================================
    '   項目３ 実績データ変換処理関連
    '========================================================================================
    Private intRireki As Integer = 1
    Private strShikyuTaishouYM As String = ""
    Private intKoushinFlg As Integer = 0
    ''' <summary>
    ''' Seven elements, indexes 0 to 6, each starting as an empty string.
    ''' </summary>
    Private aryYoubi() As String = New String() {"", "", "", "", "", "", ""}
    Private intKinGakuFlg As Integer = 1
    Private intHoseiFlg_Koutei As Integer = 0
    Private intHoseiFlg_Josei As Integer = 0
    Private intHoseiMaxCnt_Koutei As Integer = 0
    Private intHoseiMaxCnt_Josei As Integer = 0
    ' 2024/07/24 処遇改善対応 ADD 処遇改善対応（処遇加算Ⅰ～Ⅲ） -------------------------------- START
    Private arySeikyuCd1(4, 0) As String
    Private arySeikyuCd2(JIKANGAI_ASA_NO - 1, 0) As String
    ''' <summary>
    ''' Upper bounds 4 and 0 give five rows of one column each.
    ''' </summary>
    Private arySeikyuCdResult(4, 0) As String
    ' 2024/07/24 処遇改善対応 ADD 処遇改善対応（処遇加算Ⅰ～Ⅲ） -------------------------------- END
    Private intShigaiJidouFlg As Integer = 0   '2012/09/20 add
    ''' <summary>
    ''' CStr(0) stores the text "0", not a number.
    ''' </summary>
    Private strKouteiKakakuSbt As String = CStr(0) ' 2015/10/30 add 公定価格対応

    ' 2016/05/23 追加 ------------------------- BEGIN
    Private KAISHO_TIME_S As String = ""
    Private KAISHO_TIME_E As String = ""
    ' 2016/05/23 追加 ------------------------- END
    Private intHoikujoFlg As Integer = 0    ' 2020/05/08 追加 保育所版の場合は「1」が設定される

#Region "Visual Studio デザイナーで生成されたコード"

    ''' <summary>
    ''' InitializeComponent must run here before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' デザイナー サポートに必要なメソッドです。このメソッドの内容を
    ''' コード エディターで変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Finally makes the base Dispose run even if releasing components throws.
        Try
            ' AndAlso skips the Nothing check's right side, so components is only touched when
            ' disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class
