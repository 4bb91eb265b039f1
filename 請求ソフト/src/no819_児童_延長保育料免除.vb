''' <summary>
'''No819_児童_延長保育料免除
''' </summary>
''' <remarks></remarks>
Module no819_児童_延長保育料免除

    ''' <summary>
    ''' 児童_延長保育料免除001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_延長保育料免除001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_延長保育料免除001 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        '日数
        Dim wNissu As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        '単価取得
        Dim eoSS065 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Looks up the category "250" row for the subsidy's business code, year, revision class,
        ' pricing type, variable type and applicable month; no further keys are passed.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eoSS065)


        ' On -1 nothing is written to the subsidy record.
        If rtn = -1 Then
            LogClass.OutDebugLog("児童_延長保育料免除001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wTanka As Long = Long.Parse(Val(eoSS065.get項目０１().ToString.Trim)) '項目０１‥一人あたり月額

        ' Dividing by 0.5 doubles the product: a unit of 300 and 4 days give 300 × 4 / 0.5 = 2400.
        p_eoFNB市助成_情報.set加算額(wTanka * wNissu / 0.5)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        ' The stored unit and quantity are the two factors of that product, not the doubled
        ' amount.
        p_eoFNB市助成_情報.set結果単価(wTanka)
        p_eoFNB市助成_情報.set結果数量(wNissu)

        LogClass.OutDebugLog("児童_延長保育料免除001 終了/ " & rtn, "")
        Return rtn

    End Function

End Module
