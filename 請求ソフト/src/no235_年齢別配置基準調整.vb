' Computes the 235 adjustment as a reduction and writes it, with its basis, into p_eoFNB公定調整情報.
' Both functions derive the year-month and call 単価取得.j with code "235", the adjustment record's
' keys, the facility region and capacity class, and return -1 at once if that call returns -1.
' Each then combines item 01 and item 02 of o_EOF事業域情報 with an add rate and a headcount taken from
' 計算用パラメータ１. 年齢別配置基準調整001 rounds inline, truncating each half-term. 年齢別配置基準調整002 adds a fractional
' rate from item 03 and leaves the final rounding to 端数計算.加算調整額端数処理２ with the facility's rounding
' settings.
Imports EO = 請求ソフト.単価取得ロジック.eo

Module no235_年齢別配置基準調整

    '----------------------------------------------------------------------
    '　機能：２３５年齢別配置基準調整の加算ロジック
    '----------------------------------------------------------------------
    '　引数：　ByVal作業基準日 AS Date, _
    '          ByVal ION公定施設情報 AS Eo.EOFNBKoteiShisetsuJoho, _
    '          ByVal ION公定価格情報 AS Eo.EOFNBKoteiKakakuJoho, _
    '          ByVal ION公定加算１情報リスト AS List(Of Eo.EOFNBKoteiKasan1Joho), _
    '          OUT OUT公定調整情報 AS Eo.EOFNBKoteiChoseiJoho
    '　戻値：　 0 ： 正常
    '　　　：　-1 ： 単価取得ロジックエラー
    '----------------------------------------------------------------------
    Public Function 年齢別配置基準調整001(ByVal iKijunDT As Date, _
                         ByVal p_eoFNB公定施設情報 As EO.EOFNBKoteiShisetsuJoho, _
                         ByVal p_eoFNB公定価格情報 As EO.EOFNBKoteiKakakuJoho, _
                         ByVal p_listEOFNB公定加算１情報 As List(Of EO.EOFNBKoteiKasan1Joho), _
                         ByRef p_eoFNB公定調整情報 As EO.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("年齢別配置基準調整001 開始", "")

        Dim str適用年月 As String = ""                              '作業適用年月
        str適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim str定員区分 As String = p_eoFNB公定施設情報.get定員区分

        '事業域決定
        Dim o_EOF事業域情報 As New EO.EOFZJigyoYokenJohou

        '単価取得
        Dim wint結果 As Integer
        ' The keys come from the adjustment record, not the pricing record; the seven Nothing
        ' arguments leave the remaining key positions empty.
        wint結果 = 単価取得.j(p_eoFNB公定調整情報.get事業コード, "235", p_eoFNB公定調整情報.get年度 _
                                                  , p_eoFNB公定調整情報.get改正区分 _
                                                  , p_eoFNB公定調整情報.get公定価格算定種別 _
                                                  , p_eoFNB公定施設情報.get地域区分 _
                                                  , str定員区分 _
                                                  , Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing _
                                                  , str適用年月 _
                                                  , o_EOF事業域情報)
        ' On -1 the adjustment record is left unchanged and -1 goes back to the caller.
        If wint結果 = -1 Then
            LogClass.OutDebugLog("年齢別配置基準調整001 終了/ " & wint結果, "")
            Return wint結果
        End If

        '単価取得結果＋公定施設情報より、ロジック処理を行う
        Dim str処遇改善等加算単価１ As String = o_EOF事業域情報.get項目０１.ToString.Trim    '項目０１の値を取得する
        Dim str処遇改善等加算単価２ As String = o_EOF事業域情報.get項目０２.ToString.Trim    '項目０２の値を取得する
        ' Val reads the leading number of the trimmed text, so a blank parameter becomes 0.
        ' Long.Parse then turns that number into the headcount.
        Dim l計算用パラメータ１ As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim))    '項目の小数点計算後取得
        Dim l_加算率1 As Integer = p_eoFNB公定施設情報.get加算率   '項目の小数点計算後取得

        Dim l計算後金額 As Long     '計算後格納用変数
        ' Types "03" and "04" divide each term by 20 and truncate it before multiplying the sum by
        ' 10. Example: item 01 1030, item 02 510, rate 3, headcount 7 gives Fix(7210/20)=360 and
        ' Fix(10710/20)=535, so (360+535)×10=8950. The other types give (1030+510×3)×7=17490.
        If p_eoFNB公定調整情報.get公定価格算定種別 = "03" Or p_eoFNB公定調整情報.get公定価格算定種別 = "04" Then
            '計算式
            '計算後金額=(処遇改善等加算項目１×人数÷20＋処遇改善等加算項目２×加算率×人数÷20)×10
            Dim lngKihonkaku As Long = CLng(Fix(Long.Parse(str処遇改善等加算単価１) * l計算用パラメータ１ / 20))
            Dim lngKasangaku As Long = CLng(Fix(Long.Parse(str処遇改善等加算単価２) * l_加算率1 * l計算用パラメータ１ / 20))
            l計算後金額 = (lngKihonkaku + lngKasangaku) * 10
        Else
            '計算式
            '計算後金額=(処遇改善等加算項目１＋(処遇改善等加算項目２×加算率))×人数
            l計算後金額 = ((Long.Parse(str処遇改善等加算単価１) + Long.Parse(str処遇改善等加算単価２) * l_加算率1) * l計算用パラメータ１)
        End If


        ' The computed value goes to 減算調整額 with 加算調整額 zeroed, so the positive result is recorded
        ' as a reduction.
        p_eoFNB公定調整情報.set加算調整額(0)
        p_eoFNB公定調整情報.set減算調整額(l計算後金額)
        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")
        p_eoFNB公定調整情報.set根拠内容名称０４("人数")
        ' The basis values pair with names 01 to 04 in order: item 01, item 02, add rate,
        ' headcount.
        p_eoFNB公定調整情報.set根拠内容０１(str処遇改善等加算単価１)
        p_eoFNB公定調整情報.set根拠内容０２(str処遇改善等加算単価２)
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(l_加算率1))
        p_eoFNB公定調整情報.set根拠内容０４(Convert.ToString(l計算用パラメータ１))


        ' 予備０５ receives the name returned by FNコード.Get_FNコード_加算名 for the reference date and this
        ' record's 保育所変数種別.
        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("年齢別配置基準調整001 終了/ " & wint結果, "")
        Return wint結果
    End Function


    ''' <summary>
    ''' Same lookup and output fields as 年齢別配置基準調整001, but it uses a fractional rate and passes the
    ''' rounding to 端数計算.加算調整額端数処理２.
    ''' </summary>
    Public Function 年齢別配置基準調整002(ByVal iKijunDT As Date, _
                                     ByVal p_eoFNB公定施設情報 As EO.EOFNBKoteiShisetsuJoho, _
                                     ByVal p_eoFNB公定価格情報 As EO.EOFNBKoteiKakakuJoho, _
                                     ByVal p_listEOFNB公定加算１情報 As List(Of EO.EOFNBKoteiKasan1Joho), _
                                     ByRef p_eoFNB公定調整情報 As EO.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("年齢別配置基準調整002 開始", "")

        Dim str適用年月 As String = ""                              '作業適用年月
        str適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim str定員区分 As String = p_eoFNB公定施設情報.get定員区分

        '事業域決定
        Dim o_EOF事業域情報 As New EO.EOFZJigyoYokenJohou

        '単価取得
        Dim wint結果 As Integer
        wint結果 = 単価取得.j(p_eoFNB公定調整情報.get事業コード, "235", p_eoFNB公定調整情報.get年度 _
                                                  , p_eoFNB公定調整情報.get改正区分 _
                                                  , p_eoFNB公定調整情報.get公定価格算定種別 _
                                                  , p_eoFNB公定施設情報.get地域区分 _
                                                  , str定員区分 _
                                                  , Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing _
                                                  , str適用年月 _
                                                  , o_EOF事業域情報)
        If wint結果 = -1 Then
            LogClass.OutDebugLog("年齢別配置基準調整002 終了/ " & wint結果, "")
            Return wint結果
        End If

        '単価取得結果＋公定施設情報より、ロジック処理を行う
        Dim str処遇改善等加算単価１ As String = o_EOF事業域情報.get項目０１.ToString.Trim    '項目０１の値を取得する
        Dim str処遇改善等加算単価２ As String = o_EOF事業域情報.get項目０２.ToString.Trim    '項目０２の値を取得する
        Dim i_加算率率ｃ As Decimal  '項目の小数点計算後取得
        ' A non-numeric or blank item 03 counts as 0, which avoids a conversion error in CDec.
        If (Not IsNumeric(o_EOF事業域情報.get項目０３.ToString.Trim)) Then
            i_加算率率ｃ = 0
        Else
            i_加算率率ｃ = CDec(o_EOF事業域情報.get項目０３.ToString.Trim)
        End If
        Dim l_計算用パラメータ１ As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim))    '項目の小数点計算後取得
        ' A facility 加算率ｃ of "0" cancels the item 03 rate even when item 03 is numeric.
        If p_eoFNB公定施設情報.get加算率ｃ = "0" Then
            i_加算率率ｃ = 0
        End If

        ' Division binds tighter than addition, so item 03 is added as a hundredth. Example: 加算率 3
        ' with item 03 "50" gives 3.5.
        Dim lngKasanritu As Decimal = p_eoFNB公定施設情報.get加算率 + i_加算率率ｃ / 100      '項目の小数点計算後取得

        Dim l_分子 As Long
        Dim l_分母 As Long
        ' Types "03" and "04" truncate the product and use denominator 2, and other types floor it
        ' and use denominator 1. Example: item 01 1030, item 02 510, rate 3.5, headcount 7 gives
        ' numerator (1030+1785)×7=19705. With denominator 2 this becomes 9852.5 before rounding.
        If p_eoFNB公定調整情報.get公定価格算定種別 = "03" Or p_eoFNB公定調整情報.get公定価格算定種別 = "04" Then
            '計算式
            '計算後金額=(処遇改善等加算項目１＋(処遇改善等加算項目２×加算率))×人数÷2
            l_分子 = CLng(System.Math.Truncate((Long.Parse(str処遇改善等加算単価１) + Long.Parse(str処遇改善等加算単価２) * lngKasanritu) * l_計算用パラメータ１))
            l_分母 = 2
        Else
            '計算式
            '計算後金額=(処遇改善等加算項目１＋(処遇改善等加算項目２×加算率))×人数
            l_分子 = CLng(System.Math.Floor((Long.Parse(str処遇改善等加算単価１) + Long.Parse(str処遇改善等加算単価２) * lngKasanritu) * l_計算用パラメータ１))
            l_分母 = 1
        End If

        Dim str_最終調整額 As String = "0"
        ' With rounding digit "2" and method "1", the 9852.5 example becomes 985.25 tens, rounds
        ' to 985, and yields "9850".
        Call 端数計算.加算調整額端数処理２(l_分子, l_分母, p_eoFNB公定施設情報.get端数処理桁数(), p_eoFNB公定施設情報.get端数処理方法(), str_最終調整額)
        p_eoFNB公定調整情報.set加算調整額(0)
        ' The rounded string is read back through Val and Long.Parse to store it as the reduction.
        p_eoFNB公定調整情報.set減算調整額(Long.Parse(Val(str_最終調整額)))
        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")
        p_eoFNB公定調整情報.set根拠内容名称０４("人数")
        p_eoFNB公定調整情報.set根拠内容０１(str処遇改善等加算単価１)
        p_eoFNB公定調整情報.set根拠内容０２(str処遇改善等加算単価２)
        ' The basis shows the combined decimal rate, for example "3.5", not the integer 加算率.
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(lngKasanritu))
        p_eoFNB公定調整情報.set根拠内容０４(Convert.ToString(l_計算用パラメータ１))


        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("年齢別配置基準調整002 終了/ " & wint結果, "")
        Return wint結果
    End Function

End Module
