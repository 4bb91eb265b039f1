''' <summary>
''' Computes an addition for one child as a looked-up unit price plus a looked-up
''' treatment-improvement price multiplied by the facility's addition rate. It writes the total and
''' its three inputs onto the subsidy object passed in. Both prices come from one 単価取得2 call, keyed
''' by the subsidy object's codes, the trimmed first calculation parameter of the facility and the
''' value get適用年月 derives from the base date. A -1 from the lookup returns at once and leaves the
''' subsidy object unchanged.
''' </summary>
Module no802_児童_障害児保育加算
    ''' <summary>
    ''' 児童_障害児保育加算
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">自治体助成 情報</param>
    ''' <returns>0:正常終了、0以外:異常終了</returns>
    Public Function 児童_障害児保育加算001(ByVal iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho _
                                ) As Integer
        Call LogClass.OutDebugLog("児童_障害児保育加算001 開始", "")

        Dim l_Nendo As String = "" '適用年月
        l_Nendo = get適用年月(iKijunDT)

        'ADD 2021/05/13 加算率項目取得（児童のみ） 障害種別取得
        Dim l_str計算用パラメータ１ As String = p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim

        '取得値返却用
        Dim eo_項目_情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        '元となる施設限定の処理を実行
        Dim ILa_Kosuu As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(),
                                                        "250",
                                                        p_eoFNB市助成_情報.get年度(),
                                                        p_eoFNB市助成_情報.get改正区分(),
                                                        p_eoFNB市助成_情報.get公定価格算定種別(),
                                                        p_eoFNB市助成_情報.get保育所変数種別(),
                                                        Nothing,
                                                        Nothing,
                                                        Nothing,
                                                        Nothing,
                                                        l_str計算用パラメータ１,
                                                        Nothing,
                                                        Nothing,
                                                        Nothing,
                                                        l_Nendo,
                                                        eo_項目_情報)
        ' Only -1 is treated as failure; any other return value carries on and is also what the
        ' function returns at the end.
        If ILa_Kosuu = -1 Then
            '単価取得処理の返却値に異常がある場合
            Call LogClass.OutDebugLog("児童_障害児保育加算001 終了/ " & ILa_Kosuu, "")
            児童_障害児保育加算001 = ILa_Kosuu
            Exit Function
        End If

        ' Val takes the leading number of the trimmed text, so text with no leading digits yields
        ' 0 rather than an error.
        Dim l_dec単価 As Long = Long.Parse(Val(eo_項目_情報.get項目０１.ToString.Trim))
        Dim l_dec処遇 As Long = Long.Parse(Val(eo_項目_情報.get項目０２.ToString.Trim))
        Dim l_dec加算率 As Integer = p_eoFNB公定施設情報.get加算率()

        ' With unit price 5000, treatment price 100 and rate 3 this is 300, so the addition set
        ' next is 5300.
        Dim l_dec加算_処遇改善等 As Long = l_dec処遇 * l_dec加算率
        p_eoFNB市助成_情報.set加算額(l_dec単価 + l_dec加算_処遇改善等)

        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT,
                                                p_eoFNB市助成_情報.get保育所変数種別()))

        '処理結果を追加する
        p_eoFNB市助成_情報.set結果単価(l_dec単価)
        p_eoFNB市助成_情報.set結果処遇改善等単価(l_dec処遇)
        p_eoFNB市助成_情報.set結果加算率(l_dec加算率)

        Call LogClass.OutDebugLog("児童_障害児保育加算001 終了/ " & ILa_Kosuu, "")
        児童_障害児保育加算001 = ILa_Kosuu
    End Function
End Module
