''' <summary>
'''No821_児童_物価高騰対応加算給食費
''' </summary>
''' <remarks></remarks>
Module no821_児童_物価高騰対応加算＿給食費

    ''' <summary>
    ''' 児童_物価高騰対応加算＿給食費001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_物価高騰対応加算＿給食費001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費001 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        '単価取得
        Dim eoSS064 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Category "250" lookup with no extra keys; on -1 the subsidy record is left unchanged.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eoSS064)


        If rtn = -1 Then
            LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wKasanngaku As Decimal
        ' The amount is item 01 as it stands, with no count, multiplier or rounding applied; a
        ' blank item gives 0.
        wKasanngaku = Decimal.Parse(Val(eoSS064.get項目０１().ToString.Trim)) '金額
        p_eoFNB市助成_情報.set加算額(wKasanngaku)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        '--- 2022/10/11 国補正 --->
        p_eoFNB市助成_情報.set結果単価(wKasanngaku)
        '<--- 2022/10/11 国補正 ---

        LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費001 終了/ " & rtn, "")
        Return rtn

    End Function
    ''' <summary>
    ''' 児童_物価高騰対応加算＿給食費002
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_物価高騰対応加算＿給食費002(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費002 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        '園児数 (施設公定情報の「月初日２号園児数（満３～満５歳）」を取得
        Dim wKeisanYokenParams As Long = CLng(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))

        '単価取得
        Dim eoSS064 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Parameter 1 has already been converted at this point, so a blank or non-numeric
        ' count is taken as 0 before this lookup runs.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eoSS064)


        ' A failed lookup returns before the count read above is used.
        If rtn = -1 Then
            LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費002 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wTankaKeisanYouKagaku As Decimal = 0

        Dim wKeisanGaku As Decimal = Decimal.Parse(Val(eoSS064.get項目０１().ToString.Trim)) '金額
        Dim wKeisanGaku_Kach As Decimal = Decimal.Parse(Val(eoSS064.get項目０２().ToString.Trim)) '加算額(単価/金額)
        ' Amount before rounding is item 01 × item 02 × the count from parameter 1. For example,
        ' 120 × 2 × 30 = 7200, and a blank count gives 0.
        wTankaKeisanYouKagaku = wKeisanGaku * wKeisanGaku_Kach * wKeisanYokenParams

        '端数処理
        Dim strPrmHasuSyoriketasu As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim strPrmHasuSyorihouhou As String = p_eoFNB公定施設情報.get端数処理方法
        Dim wKasanngaku As String = String.Empty
        ' A count of 1 is passed, so the routine only rounds the total. Its string result is
        ' stored directly as the amount.
        Call 端数計算.加算調整額端数処理２(wTankaKeisanYouKagaku, 1, strPrmHasuSyoriketasu, strPrmHasuSyorihouhou, wKasanngaku)

        p_eoFNB市助成_情報.set加算額(wKasanngaku)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        '--- 2022/10/11 国補正 --->
        p_eoFNB市助成_情報.set結果単価(wKeisanGaku)
        p_eoFNB市助成_情報.set結果数量(wKeisanYokenParams)
        '<--- 2022/10/11 国補正 ---

        LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費002 終了/ " & rtn, "")
        Return rtn

    End Function
    ''' <summary>
    ''' 児童_物価高騰対応加算＿給食費003
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_物価高騰対応加算＿給食費003(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費003 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        '支給認定区分（施設公定情報の「計算用パラメータ１」）を取得
        Dim wKeisanYokenParams As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim

        '単価取得
        Dim eoSS064 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eoSS064)


        If rtn = -1 Then
            LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費003 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wKasanngaku As Decimal = 0

        Dim wKeisanGaku As Decimal = Decimal.Parse(Val(eoSS064.get項目０１().ToString.Trim)) '金額
        Dim wKeisanGaku_Kach As Decimal = Decimal.Parse(Val(eoSS064.get項目０２().ToString.Trim)) '加算額(単価/金額)

        ' Only the exact string "1" selects item 01. Any other value, blank included, selects item
        ' 02.
        If wKeisanYokenParams = "1" Then
            wKasanngaku = wKeisanGaku
        Else
            wKasanngaku = wKeisanGaku_Kach
        End If

        p_eoFNB市助成_情報.set加算額(wKasanngaku)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        '--- 2022/10/11 国補正 --->
        p_eoFNB市助成_情報.set結果単価(wKasanngaku)
        ' The quantity recorded is the classification string itself, not a number of children.
        p_eoFNB市助成_情報.set結果数量(wKeisanYokenParams)
        '<--- 2022/10/11 国補正 ---

        LogClass.OutDebugLog("児童_物価高騰対応加算＿給食費003 終了/ " & rtn, "")
        Return rtn

    End Function

End Module
