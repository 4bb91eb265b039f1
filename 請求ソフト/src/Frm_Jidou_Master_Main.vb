' Holds the designer-side part of a form derived from Frm_Base_Main: it releases the designer's
' component container, forwards window messages to Win32Api.User32.SendMessage, and keeps saved
' copies of entered values, integer flags and fixed code strings as private state.
Imports Npgsql
Imports Ionic.Zip


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit dispose, where disposing is True, and
            ' only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base class dispose still runs even when releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    '//2019/05/08 個別 初期表示時にフォーカス変更が発生し入力中の値がクリアされる問題を修正 Start
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' The wrapper passes its four arguments through unchanged and returns the native result;
    ''' WM_SETREDRAW is the Win32 message that switches a window's repainting off or on through
    ''' wParam.
    ''' </summary>
    Private Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        Return Win32Api.User32.SendMessage(hWnd, msg, wParam, lParam)
    End Function
    '//2019/05/08 個別 初期表示時にフォーカス変更が発生し入力中の値がクリアされる問題を修正 End


    Private strJidou_Tekiyou_Start_Taihi As String = "" '適用期間開始(退避用)
    Private strJidou_Tekiyou_End_Taihi As String = "" '適用期間終了(退避用)
    Private booJidou_Tekiyou_End_Check_Taihi As Boolean = False '適用期間終了（チェックON/OFF）(退避用)
    Private strNyusho_Date_Taihi As String = "" '入所年月日(退避用)
    Private strTaisho_Date_Taihi As String = "" '退所年月日(退避用)
    Private booTaisho_Date_Check_Taihi As Boolean = False '退所年月日（チェクON/OFF）(退避用)
    Private strJidou_Seinen_Date_Taihi As String = "" '児童成年月日
    Private strNinteisho_No_Taihi As String = "" '認定証番号(退避用)
    '''↓'''2014/11/04 追加
    Private strNinteiKbn_Taihi As String = "" '認定区分(退避用)
    Private strHoikuHitsuyoryoKbn_Taihi As String = "" '保育必須料区分(退避用)
    '''↑'''2014/11/04 追加
    Private intMaeRirekiUpdateFlg As Integer = 0     '//前回履歴更新フラグ
    Private intFirstRirekiFlg As Integer = 0         '//先頭履歴フラグ
    Private intLastRirekiFlg As Integer = 0          '//末尾履歴フラグ
    Private lngPanelPos As Long = 0                  '//1より上のPanel位置

    ''' <summary>
    ''' These are two-digit codes held as plain text with no quotes.
    ''' </summary>
    Private Const hoikuMu As String = "00"
    Private Const hoikuTan As String = "01"
    Private Const hoikuHyou As String = "02"

    ''' <summary>
    ''' Each of these values carries its own single quotes, so text concatenated from them already
    ''' contains quoted literals.
    ''' </summary>
    Private Const sysCodeMu As String = "'14'"
    Private Const sysCodeMuH28Min As String = "'a0'"
    Private Const sysCodeMuH28Max As String = "'a6'"
    Private Const sysCodeTanMax As String = "'74'"

    Private Const sysCodeTan As String = "'48'"

    Private Const sysCodeHyou1 As String = "'21'"
    Private Const sysCodeHyou2 As String = "'47'"
    Private Const sysCodeHyou75 As String = "'75'"
    '//2020/01/04【No22】認定区分選択不可「免除」追加 Start
    Private Const sysCodeTan76 As String = "'76'"
    '//2020/01/04【No22】認定区分選択不可「免除」追加 End
    Private ninteiKb As String = ""

    ''' <summary>
    ''' The constructor must call InitializeComponent so that the designer-built controls exist
    ''' before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
