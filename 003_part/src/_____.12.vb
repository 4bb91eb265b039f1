Option Strict Off
Option Explicit On

Imports 請求ソフト.共通関数
Imports System
Partial Module メイン処理
    ''' <summary>
    ''' 適用年月を取得
    ''' </summary>
    Public Function get適用年月(ByVal iKijunDT As Date) As String
        Dim KijunDT As Date = Date.Parse(CStr(iKijunDT))

        ' Year times 100 plus month gives yyyyMM text, month zero-padded: month 3 → "…03".
        get適用年月 = Convert.ToString(KijunDT.Year * 100 + KijunDT.Month)
    End Function

End Module
