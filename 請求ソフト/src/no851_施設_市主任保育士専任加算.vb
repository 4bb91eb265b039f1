''' <summary>
''' Computes a flat-amount city subsidy addition. It looks up the unit-price record under category
''' "250" for the subsidy's business code, year, revision and types, as of the month derived from
''' the base date. It then writes item 01 as both the addition amount and the unit result, with a
''' quantity of 1, into the ByRef subsidy object.
''' </summary>
Module no851_施設_市主任保育士専任加算
    Function 施設_市主任保育士専任加算001(ByVal iKijunDT As DateTime,
                            ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                            ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                            ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_市主任保育士専任加算001 開始", "")

        Dim sEKIJITSU As String = "" '係数を取得する対象日
        sEKIJITSU = get適用年月(iKijunDT)

        Dim eoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim ret As Integer


        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード,
                    "250",
                    p_eoFNB市助成_情報.get年度,
                    p_eoFNB市助成_情報.get改正区分,
                    p_eoFNB市助成_情報.get公定価格算定種別,
                    p_eoFNB市助成_情報.get保育所変数種別,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    sEKIJITSU,
                    eoFZJigyoYoken)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_市主任保育士専任加算001 終了/ " & ret, "")
            Return ret
        End If

        ' Val turns blank or non-numeric text into 0, so a missing item 01 yields an amount of 0
        ' rather than an exception.
        Dim teigaku As Long = Long.Parse(Val(eoFZJigyoYoken.get項目０１.ToString.Trim())) '単価項目で設定された金額

        p_eoFNB市助成_情報.set加算額(teigaku)

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        p_eoFNB市助成_情報.set結果単価(teigaku)
        p_eoFNB市助成_情報.set結果数量(1)

        LogClass.OutDebugLog("施設_市主任保育士専任加算001 終了/ " & ret, "")

        Return ret

    End Function
End Module
