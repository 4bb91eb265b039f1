'************************/
'* 処理概要　　：物価高騰対応加算（市）調整額入力ダイアログ
'************************/
Partial Public Class Frm_Dialog_Choseigaku_Shi_Input

    ''' <summary>ダイアログの入力結果</summary>
    Public Structure ENCHO_INFO_OUT
        Public selectFlg As Boolean
        Public kyushokuhi1 As Long
        Public kyushokuhi23 As Long
        Public konetsuhi As Long
    End Structure

    ''' <summary>呼び出し元から渡す情報</summary>
    Public Structure ENCHO_INFO_IN
        Public sTaishouYM As String
        Public sShisetsu_Pk As String
        Public sShisetsu_No As String
    End Structure

    Public enchoInfo_In As ENCHO_INFO_IN

End Class
