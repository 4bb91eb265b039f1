' Computes the community activity cost add-on in two ways. The first caps the facility amount from
' calculation parameter 1 by item 01 of the row fetched with 単価取得2. The second takes the
' facility's recorded actual community activity cost directly, with no lookup. Both store the
' amount as the add-on amount and as basis field 05, with a unit price of 0.
Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.単価取得ロジック

Module no878_施設_地域活動事業費
    Public Function 施設_地域活動事業費001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_地域活動事業費001
        '   機能   : 施設_地域活動事業費の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_地域活動事業費001 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 結果値 As Integer
        Dim 事業者上限項目０１ As Long
        Dim 施設値 As Long
        Dim 結果加算額 As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        施設値 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim()))

        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou
        結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                          "250", _
                           p_eoFNB市助成_情報.get年度(), _
                           p_eoFNB市助成_情報.get改正区分(), _
                           p_eoFNB市助成_情報.get公定価格算定種別(), _
                           p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                           適用年月, eo事業者区分)

        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_地域活動事業費001 終了/ " & 結果値, "")
            施設_地域活動事業費001 = 結果値
            Exit Function
        End If

        事業者上限項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        '事業者上限項目０１
        If 事業者上限項目０１ < 施設値 Then
            結果加算額 = 事業者上限項目０１
        Else
            結果加算額 = 施設値
        End If
        ' The smaller of the cap and the facility amount is kept: a cap of 50000 with an amount of
        ' 30000 gives 30000, and with 80000 gives 50000. Equal values take the facility amount,
        ' which is the same number.
        p_eoFNB市助成_情報.set加算額(結果加算額)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set根拠内容０５(結果加算額)
        LogClass.OutDebugLog("施設_地域活動事業費001 終了/ " & 結果値, "")
        施設_地域活動事業費001 = 結果値
        Exit Function

    End Function
    ''' <summary>
    ''' No price row is needed here: the amount comes straight from the facility object, and a value
    ''' of -1 is treated as failure and returned with nothing written.
    ''' </summary>
    Public Function 施設_地域活動事業費002(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_地域活動事業費002
        '   機能   : 施設_地域活動事業費の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_地域活動事業費002 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------
        Dim 施設地域活動事業費 As Integer
        施設地域活動事業費 = p_eoFNB公定施設情報.get地域活動事業費実費()
        Dim 結果加算額 As Integer = 0
        '----------------------------------------------------------------------------------------
        '   施設地域活動事業費
        '----------------------------------------------------------------------------------------
        If 施設地域活動事業費 = -1 Then
            ' The same variable holds both the amount and the status, so this log shows -1 and the
            ' success log further down shows 0.
            LogClass.OutDebugLog("施設_地域活動事業費002 終了/ " & 施設地域活動事業費, "")
            施設_地域活動事業費002 = 施設地域活動事業費
            Exit Function
        End If

        結果加算額 = 施設地域活動事業費
        施設地域活動事業費 = 0

        ' The amount is copied into 結果加算額 and the source variable is then set to 0, so on success
        ' the function returns 0 rather than the amount.
        p_eoFNB市助成_情報.set加算額(結果加算額)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set根拠内容０５(結果加算額)
        LogClass.OutDebugLog("施設_地域活動事業費002 終了/ " & 施設地域活動事業費, "")
        施設_地域活動事業費002 = 施設地域活動事業費
        Exit Function

    End Function
End Module
