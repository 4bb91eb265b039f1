' Rounds a value entered on screen up to a whole count and stores it as the addition amount and
' the result quantity on the subsidy object passed in. The unit price from a 単価取得2 lookup is
' stored only as the result treatment-improvement price. The lookup is keyed by the subsidy
' object's codes and the value get適用年月 derives from the base date. A -1 from it returns at once
' with nothing written.
Imports Npgsql

Module no833_児童_補足給付
    ''' <summary>
    ''' 児童_補足給付
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">自治体助成 情報</param>
    ''' <returns>0:正常終了、0以外:異常終了</returns>
    Public Function 児童_補足給付001(ByVal iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho _
                                ) As Integer
        Call LogClass.OutDebugLog("児童_補足給付001 開始", "")

        Dim l_Nendo As String = "" '適用年月
        l_Nendo = get適用年月(iKijunDT)

        'ADD 2021/05/13 単位数項目取得（児童のみ） 単位数
        Dim LitNUCount As Long = CLng(Math.Ceiling(Decimal.Parse(CStr(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim())))))

        '取得値返却用
        Dim eo_項目_情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        '保育所の処理を実行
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
        If ILa_Kosuu = -1 Then
            '単価取得処理の返却値に異常がある場合
            Call LogClass.OutDebugLog("児童_補足給付001 終了/ " & ILa_Kosuu, "")
            児童_補足給付001 = ILa_Kosuu
            Exit Function
        End If

        Dim l_dec単価 As Long = Long.Parse(Val(eo_項目_情報.get項目０１.ToString.Trim))

        ' The addition amount is the rounded count itself, not the count times the looked-up
        ' price.
        p_eoFNB市助成_情報.set加算額(LitNUCount)

        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT,
                                                p_eoFNB市助成_情報.get保育所変数種別()))

        '処理結果を追加する
        p_eoFNB市助成_情報.set結果処遇改善等単価(l_dec単価)
        ' The count is also kept as the result quantity, while the looked-up price went to the
        ' treatment-improvement slot just above.
        p_eoFNB市助成_情報.set結果数量(LitNUCount)

        Call LogClass.OutDebugLog("児童_補足給付001 終了/ " & ILa_Kosuu, "")
        児童_補足給付001 = ILa_Kosuu
    End Function
End Module
