'************************/
'* 処理概要　　：延長保育時間入力ダイアログ（1号認定）
'************************/
Partial Public Class Frm_Dialog_Encho1gou_Input

    ''' <summary>利用時間（開始・終了）</summary>
    Public Structure RIYOU_TIME
        Public RiyouTime_S As String
        Public RiyouTime_E As String
    End Structure

    ''' <summary>ダイアログの入力結果</summary>
    Public Structure ENCHO_INFO_OUT_1G
        Public selectFlg As Boolean
        Public sNinteiKbn As String
        Public RiyouChecked_Mon As Boolean
        Public RiyouChecked_Tue As Boolean
        Public RiyouChecked_Wed As Boolean
        Public RiyouChecked_Thu As Boolean
        Public RiyouChecked_Fri As Boolean
        Public RiyouChecked_Sat As Boolean
        Public RiyouChecked_Sun As Boolean
        Public encho_Mon As RIYOU_TIME
        Public encho_Tue As RIYOU_TIME
        Public encho_Wed As RIYOU_TIME
        Public encho_Thu As RIYOU_TIME
        Public encho_Fri As RIYOU_TIME
        Public encho_SAT As RIYOU_TIME
        Public encho_SUN As RIYOU_TIME
    End Structure

    ''' <summary>呼び出し元から渡す情報</summary>
    Public Structure ENCHO_INFO_IN
        Public sTaishouYM As String
        Public sShisetsu_No As String
        Public sJidouKey As String
    End Structure

    Public enchoInfo_In As ENCHO_INFO_IN

End Class
