' Computes a morning extended-care addition from the count c in the first screen input and two
' looked-up amounts, f and a per-unit amount. At six or more, the amount is f plus the per-unit
' amount for each unit above six; below six, the rounding routine's result for f and 6 is
' multiplied by c. Both functions derive a two-digit key from the facility parameter and pass it
' in the second optional lookup slot. 002 additionally zeroes every result when that parameter is
' blank.
Imports System.Data.SqlClient
Imports Npgsql
Imports System.Data.OleDb
Imports 請求ソフト.単価取得ロジック
Module no882_施設_延長保育費加算_朝
    ''' <summary>
    ''' 施設_延長保育費加算_朝002
    ''' </summary>
    ''' <param name="iKijunDT">[IN]基準日時</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>0：正常、0以外：エラー</returns>
    Public Function 施設_延長保育費加算_朝002(ByVal iKijunDT As Date, _
                            ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho, _
                            ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho, _
                            ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho _
                            ) As Integer

        Dim rtn As Integer = C_OK
        Dim strTekiyoNengetu As String = ""

        LogClass.OutDebugLog("施設_延長保育費加算_朝002 開始", "")

        strTekiyoNengetu = メイン処理.get適用年月(iKijunDT)

        Dim c As Long = 0
        c = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        ' Right("00" & x, 2) left-pads to two digits: "1" becomes "01", and a blank value becomes
        ' "00".
        Dim d As String = Right("00" & p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim, 2)
        ' Key "00" is replaced by "02" for the lookup, yet a blank parameter still has its results
        ' zeroed further down.
        If d = "00" Then
            d = "02"
        End If

        Dim s_eo As New eo.EOFZJigyoYokenJohou
        ' The key d goes in the second optional slot; the evening module passes it in the third.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", _
                          p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), _
                           Nothing, d, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTekiyoNengetu, _
                           s_eo)

        ' Only -1 stops before any setter runs, leaving the record as it was.
        If rtn = -1 Then
            LogClass.OutDebugLog("施設_延長保育費加算_朝002 終了/ " & rtn, "")
            Return rtn
        End If

        Dim f As Long
        Dim g As Long
        f = Long.Parse(Val(s_eo.get項目０１().ToString.Trim))
        g = Long.Parse(Val(s_eo.get項目０２().ToString.Trim))

        Dim m端数_加算率1 As Integer = p_eoFNB公定施設情報.get加算率
        Dim m端数_端数処理 As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim m端数_端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法

        Dim k As Double = g * m端数_加算率1

        Dim 加算額 As String = String.Empty
        ' Counts below six, including 0, take the rounding branch: the routine gets f and 6 with
        ' the facility's rounding digits and method, and its text output is multiplied by c. From
        ' six up, c = 8, f = 3000 and g = 400 give 3000 + 400 × 2 = 3800.
        If c < 6 Then
            Dim strKasanSaki As String = String.Empty
            端数計算.加算調整額端数処理２(f, 6, m端数_端数処理, m端数_端数処理方法, strKasanSaki)
            加算額 = strKasanSaki * c
        Else
            加算額 = f + (g * (c - 6))
        End If

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        ' The addition name is already set, but a blank calculation parameter zeroes amount, both
        ' prices, rate and quantity.
        If Not p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim = "" Then
            p_eoFNB市助成_情報.set加算額(Long.Parse(加算額))
            p_eoFNB市助成_情報.set結果単価(f)
            p_eoFNB市助成_情報.set結果処遇改善等単価(g)
            p_eoFNB市助成_情報.set結果加算率(m端数_加算率1)
            p_eoFNB市助成_情報.set結果数量(c)
        Else
            p_eoFNB市助成_情報.set加算額(0)
            p_eoFNB市助成_情報.set結果単価(0)
            p_eoFNB市助成_情報.set結果処遇改善等単価(0)
            p_eoFNB市助成_情報.set結果加算率(0)
            p_eoFNB市助成_情報.set結果数量(0)
        End If

        LogClass.OutDebugLog("施設_延長保育費加算_朝002 終了/ " & rtn, "")
        Return rtn

    End Function
    ''' <summary>
    ''' 施設_延長保育費加算_朝001
    ''' </summary>
    ''' <param name="iKijunDT">[IN]基準日時</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>0：正常、0以外：エラー</returns>
    Public Function 施設_延長保育費加算_朝001(ByVal iKijunDT As Date, _
                            ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho, _
                            ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho, _
                            ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho _
                            ) As Integer

        ' Same calculation as 002, but a second screen input can choose the lookup key, and
        ' results are always stored.
        Dim rtn As Integer = C_OK
        Dim strTekiyoNengetu As String = ""

        LogClass.OutDebugLog("施設_延長保育費加算_朝001 開始", "")

        strTekiyoNengetu = メイン処理.get適用年月(iKijunDT)

        Dim c As Long = 0
        c = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        Dim g As Long = 0
        g = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値２().ToString.Trim))

        Dim d As String
        ' A nonzero second input overrides the parameter: 3 gives "03", and 123 keeps its last two
        ' digits, "23". A zero input falls back to the parameter without any "02" default, so a
        ' blank parameter gives key "00".
        If g = 0 Then
            d = Right("00" & p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim, 2)
        Else
            d = Right("00" & g, 2)
        End If

        Dim s_eo As New eo.EOFZJigyoYokenJohou
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", _
                          p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), _
                           Nothing, d, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTekiyoNengetu, _
                           s_eo)

        If rtn = -1 Then
            LogClass.OutDebugLog("施設_延長保育費加算_朝001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim f As Long
        Dim h As Long
        f = Long.Parse(Val(s_eo.get項目０１().ToString.Trim))
        h = Long.Parse(Val(s_eo.get項目０２().ToString.Trim))

        Dim m端数_加算率1 As Integer = p_eoFNB公定施設情報.get加算率
        Dim m端数_端数処理 As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim m端数_端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法

        Dim k As Double = h * m端数_加算率1

        Dim 加算額 As String = String.Empty
        ' Same split at six as in 002, with h as the per-unit amount above six.
        If c < 6 Then
            Dim strKasanSaki As String = String.Empty
            端数計算.加算調整額端数処理２(f, 6, m端数_端数処理, m端数_端数処理方法, strKasanSaki)
            加算額 = strKasanSaki * c
        Else
            加算額 = f + (h * (c - 6))
        End If

        p_eoFNB市助成_情報.set加算額(Long.Parse(加算額))
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(f)
        p_eoFNB市助成_情報.set結果処遇改善等単価(h)
        p_eoFNB市助成_情報.set結果加算率(m端数_加算率1)
        p_eoFNB市助成_情報.set結果数量(c)

        LogClass.OutDebugLog("施設_延長保育費加算_朝001 終了/ " & rtn, "")
        Return rtn

    End Function

End Module
