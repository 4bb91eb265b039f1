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

    ''' <summary>
    ''' 配置基準人数（202404～）
    ''' 年齢ごとに 児童数 ÷ 配置基準 を小数点第1位未満切り捨てで求めて合計し、四捨五入する。
    ''' 配置基準：0歳 3:1、1歳 6:1（1歳児配置改善 5:1）、2歳 6:1、満3歳 20:1（満3歳児対応 6:1）、
    ''' 3歳 20:1（3歳児配置改善 15:1）、4・5歳 30:1（4歳以上児配置改善 25:1）。
    ''' 改善の区分は "0"（または空）で改善なし、それ以外で改善あり。
    ''' </summary>
    Public Function calcHaichiKijun(ByVal i0歳 As Decimal, ByVal i1歳 As Decimal, ByVal i2歳 As Decimal, ByVal i満3歳 As Decimal,
                                    ByVal i3歳 As Decimal, ByVal i4_5歳 As Decimal,
                                    ByVal s1歳改善 As String, ByVal s満3歳改善 As String, ByVal s3歳改善 As String, ByVal s4_5歳改善 As String) As Long
        Dim fn改善 = Function(s As String) s <> "" AndAlso s <> "0"
        Dim decKijun As Decimal = ToRoundDown(i0歳 / 3D, 1) +
                                  ToRoundDown(i1歳 / If(fn改善(s1歳改善), 5D, 6D), 1) +
                                  ToRoundDown(i2歳 / 6D, 1) +
                                  ToRoundDown(i満3歳 / If(fn改善(s満3歳改善), 6D, 20D), 1) +
                                  ToRoundDown(i3歳 / If(fn改善(s3歳改善), 15D, 20D), 1) +
                                  ToRoundDown(i4_5歳 / If(fn改善(s4_5歳改善), 25D, 30D), 1)
        Return CLng(Math.Round(decKijun, 0, MidpointRounding.AwayFromZero))
    End Function

End Module
