''' <summary>
''' Looks up a single unit price for this item and stores it on the subsidy object passed in, as
''' both the addition amount and the result unit price. The facility's trimmed first calculation
''' parameter goes into the sixth of the eight optional lookup keys, one place later than in the
''' 障害児保育加算 lookup, so the same value fills a different key there. A -1 from 単価取得2 returns
''' immediately and nothing is written to the subsidy object.
''' </summary>
Module no803_児童_特別支援教育研究研修事業
    ''' <summary>
    ''' 児童_特別支援教育研究研修事業
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">自治体助成 情報</param>
    ''' <returns>0:正常終了、0以外:異常終了</returns>
    Public Function 児童_特別支援教育研究研修事業001(ByVal iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho _
                                ) As Integer
        Call LogClass.OutDebugLog("児童_特別支援教育研究研修事業001 開始", "")

        Dim l_Nendo As String = "" '適用年月
        l_Nendo = get適用年月(iKijunDT)

        'ADD 2021/05/13 障害種別での「判定必要」項目取得（児童のみ） 障害種別取得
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
                                                        Nothing,
                                                        l_str計算用パラメータ１,
                                                        Nothing,
                                                        Nothing,
                                                        l_Nendo,
                                                        eo_項目_情報)
        ' Any return other than -1, not only 0, reaches the end and is returned as the result.
        If ILa_Kosuu = -1 Then
            '単価取得処理の返却値に異常がある場合
            Call LogClass.OutDebugLog("児童_特別支援教育研究研修事業001 終了/ " & ILa_Kosuu, "")
            児童_特別支援教育研究研修事業001 = ILa_Kosuu
            Exit Function
        End If

        ' Only the first item is read; Val keeps the leading number of the trimmed text, giving 0
        ' when there is none.
        Dim l_dec単価 As Long = Long.Parse(Val(eo_項目_情報.get項目０１.ToString.Trim))

        p_eoFNB市助成_情報.set加算額(l_dec単価)
        ' The addition name depends only on the base date and the nursery variable type.
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT,
                                                p_eoFNB市助成_情報.get保育所変数種別()))

        '処理結果を追加する
        p_eoFNB市助成_情報.set結果単価(l_dec単価)

        Call LogClass.OutDebugLog("児童_特別支援教育研究研修事業001 終了/ " & ILa_Kosuu, "")
        児童_特別支援教育研究研修事業001 = ILa_Kosuu
    End Function
End Module
