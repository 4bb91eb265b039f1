''' <summary>
''' Stores a looked-up unit price for the 行事用給食費 item on the subsidy object passed in, as its
''' addition amount and result unit price. 単価取得2 is called with the subsidy object's five codes, the
''' fixed "250" argument and the value get適用年月 derives from the base date, leaving all eight
''' optional keys as Nothing. If it returns -1 the method exits with -1 before any setter is called.
''' </summary>
Module no812_児童_行事用給食費
    ''' <summary>
    ''' 児童_行事用給食費
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">自治体助成 情報</param>
    ''' <returns>0:正常終了、0以外:異常終了</returns>
    Public Function 児童_行事用給食費001(ByVal iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho _
                                ) As Integer
        Call LogClass.OutDebugLog("児童_行事用給食費001 開始", "")

        Dim l_Nendo As String = "" '適用年月
        l_Nendo = get適用年月(iKijunDT)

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
                                                        Nothing,
                                                        Nothing,
                                                        Nothing,
                                                        l_Nendo,
                                                        eo_項目_情報)
        ' The check is for -1 alone; every other value proceeds and is returned unchanged at the
        ' end.
        If ILa_Kosuu = -1 Then
            '単価取得処理の返却値に異常がある場合
            Call LogClass.OutDebugLog("児童_行事用給食費001 終了/ " & ILa_Kosuu, "")
            児童_行事用給食費001 = ILa_Kosuu
            Exit Function
        End If

        ' Only the first returned item matters; text without a leading number becomes 0 through
        ' Val.
        Dim l_dec単価 As Long = Long.Parse(Val(eo_項目_情報.get項目０１.ToString.Trim))

        ' The addition amount and the result unit price below receive the same value.
        p_eoFNB市助成_情報.set加算額(l_dec単価)
        ' The name is chosen by the base date and nursery variable type passed to Get_FNコード_加算名.
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT,
                                                p_eoFNB市助成_情報.get保育所変数種別()))

        '処理結果を追加する
        p_eoFNB市助成_情報.set結果単価(l_dec単価)

        Call LogClass.OutDebugLog("児童_行事用給食費001 終了/ " & ILa_Kosuu, "")
        児童_行事用給食費001 = ILa_Kosuu
    End Function

End Module
