''' <summary>
'''No822_児童_物価高騰対応加算＿光熱費
''' </summary>
''' <remarks></remarks>
Module no822_児童_物価高騰対応加算＿光熱費

    ''' <summary>
    ''' 児童_物価高騰対応加算＿光熱費001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_物価高騰対応加算＿光熱費001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_物価高騰対応加算＿光熱費001 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        '単価取得
        Dim eoSS065 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Category "250" lookup with no extra keys; on -1 the subsidy record is left unchanged.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eoSS065)


        If rtn = -1 Then
            LogClass.OutDebugLog("児童_物価高騰対応加算＿光熱費001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wKasanngaku As Decimal
        ' The amount is item 01 unchanged, with no count or rounding; Val makes a blank item 0.
        wKasanngaku = Decimal.Parse(Val(eoSS065.get項目０１().ToString.Trim)) '金額
        p_eoFNB市助成_情報.set加算額(wKasanngaku)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        '--- 2022/10/11 国補正 --->
        p_eoFNB市助成_情報.set結果単価(wKasanngaku)
        '<--- 2022/10/11 国補正 ---

        LogClass.OutDebugLog("児童_物価高騰対応加算＿光熱費001 終了/ " & rtn, "")
        Return rtn

    End Function

End Module
