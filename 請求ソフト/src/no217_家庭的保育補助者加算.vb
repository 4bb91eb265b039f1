''' <summary>
''' Computes the home-based childcare assistant addition for one facility and base date, and writes
''' the amounts and their evidence into the caller's addition-1 record. Both versions look up unit
''' prices under addition code "217" for the month derived from the base date. They pick the price
''' pair for the 4-or-more or the 1–3 first-day child band and add a treatment-improvement amount
''' scaled by the facility's addition rate. 001 stores the unrounded total as the final amount. 002
''' also adds a percentage from the price record and passes the total through the facility's
''' rounding rule.
''' </summary>
Module no217_家庭的保育補助者加算

#Region "家庭的保育補助者加算 "
    ''' <summary>
    ''' 家庭的保育補助者加算 -------------------------------------------------------------------------
    ''' </summary>
    ''' <param name="iKijunDT"></param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB公定加算１情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 家庭的保育補助者加算001(ByVal iKijunDT As Date _
                        , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                        , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                        , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        Call LogClass.OutDebugLog("家庭的保育補助者加算001 開始", "") '関数の最初でログを書き込む

        '変数宣言
        Dim sTekiyoYM As String = ""                                                            '対象年月（YYYYMM）
        ' Filled by the lookup: items 01/02 hold the base and treatment-improvement prices for the
        ' 4-or-more band, 03/04 those for the 1–3 band, and 05/06 the extra percentages that only
        ' 002 reads.
        Dim eoJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou                         '取得した単価情報（基本単価）
        Dim liKihonTanka As Long = 0                                                            '単価情報の単価
        Dim liShogukuKaizen As Long = 0                                                         '単価情報の単価
        Dim lKasanReiritsu As Integer = 0
        Dim lKasanKakaku As Long                                                                '単位数（算出結果）
        Dim lKasanKakakuTotal As Long                                                           '単位数（算出結果）

        ' The month string is passed as the lookup's applicable month, so the price row matches
        ' the base date.
        sTekiyoYM = get適用年月(iKijunDT)

        '基本単価情報を取得
        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "217", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, sTekiyoYM, eoJigyoYoken) = -1 Then
            ' A -1 from the lookup ends the function before any setter runs, so the caller's
            ' record is left as it was.
            Call LogClass.OutDebugLog("家庭的保育補助者加算001 終了/ -1", "") '関数の最後でログを書き込む
            Return -1
        End If

        '初日に係る実利用児童が4人以上の場合
        If p_eoFNB公定施設情報.get初日児童数計() >= 4 Then
            ' Val turns blank or non-numeric text into 0, so a missing price gives a zero amount
            ' rather than a lookup error.
            liKihonTanka = Long.Parse(Val(eoJigyoYoken.get項目０１().ToString().Trim()))
            liShogukuKaizen = Long.Parse(Val(eoJigyoYoken.get項目０２().ToString().Trim()))
        Else
            '初日に係る実利用児童が1～3人の場合
            liKihonTanka = Long.Parse(Val(eoJigyoYoken.get項目０３().ToString().Trim()))
            ' Only the >= 4 test is made, so a count of 0 also takes this 1–3 band.
            liShogukuKaizen = Long.Parse(Val(eoJigyoYoken.get項目０４().ToString().Trim()))
        End If

        ' Here the rate is an Integer multiplier, so fractional rates cannot be expressed in 001.
        lKasanReiritsu = p_eoFNB公定施設情報.get加算率()

        ' Example: treatment-improvement price 100 and rate 3 give 300.
        lKasanKakaku = liShogukuKaizen * lKasanReiritsu

        ' Continuing the example, a base price of 1000 gives a total of 1300.
        lKasanKakakuTotal = liKihonTanka + lKasanKakaku

        p_eoFNB公定加算１情報.set加算額(liKihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(lKasanKakaku)
        p_eoFNB公定加算１情報.set加算額計(lKasanKakakuTotal)
        ' No rounding is applied in 001, so the final amount equals the total.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        ' Evidence names 01–04 pair with the values set below in the same order.
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容名称０４("利用子ども数")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(liKihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(liShogukuKaizen))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(lKasanReiritsu))
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(p_eoFNB公定施設情報.get初日児童数計()))

        ' Stores the addition name looked up from the base date and the nursery variable type.
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        Call LogClass.OutDebugLog("家庭的保育補助者加算001 終了/ 0", "") '関数の最後でログを書き込む
        Return 0

    End Function


    ''' <summary>
    ''' 家庭的保育補助者加算002
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB公定加算１情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 家庭的保育補助者加算002(ByVal iKijunDT As Date _
                        , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                        , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                        , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        Call LogClass.OutDebugLog("家庭的保育補助者加算002 開始", "") '関数の最初でログを書き込む

        '変数宣言
        Dim sTekiyoYM As String = ""                                                            '対象年月（YYYYMM）
        Dim eoJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou                         '取得した単価情報（基本単価）
        Dim liKihonTanka As Long = 0                                                            '単価情報の単価
        Dim liShogukuKaizen As Long = 0                                                         '単価情報の単価
        ' Decimal here so the facility rate can carry the fraction added from the percentage.
        Dim lKasanReiritsu As Decimal = Nothing
        Dim lKasanKakaku As Long                                                                '単位数（算出結果）
        Dim lKasanKakakuTotal As Long                                                           '単位数（算出結果）
        Dim sHasuShoriKetasu As String                                                          '（施設）端数処理／桁数
        Dim sHasuShoriHoho As String                                                            '（施設）端数処理／方法

        sTekiyoYM = get適用年月(iKijunDT)

        '基本単価情報を取得
        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "217", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, sTekiyoYM, eoJigyoYoken) = -1 Then
            Call LogClass.OutDebugLog("家庭的保育補助者加算002 終了/ -1", "") '関数の最後でログを書き込む
            Return -1
        End If

        ' Nothing for a Decimal is 0, so an absent or non-numeric percentage adds nothing to the
        ' rate.
        Dim lKasanParsent As Decimal = Nothing

        '初日に係る実利用児童が4人以上の場合
        If p_eoFNB公定施設情報.get初日児童数計() >= 4 Then
            liKihonTanka = Long.Parse(Val(eoJigyoYoken.get項目０１().ToString().Trim()))
            liShogukuKaizen = Long.Parse(Val(eoJigyoYoken.get項目０２().ToString().Trim()))
            If IsNumeric(eoJigyoYoken.get項目０５().ToString().Trim()) Then
                ' The percentage text is converted to Decimal on assignment; the IsNumeric test
                ' above keeps this conversion to numeric text.
                lKasanParsent = eoJigyoYoken.get項目０５().ToString().Trim()
            Else
                lKasanParsent = Nothing
            End If
        Else
            '初日に係る実利用児童が1～3人の場合
            liKihonTanka = Long.Parse(Val(eoJigyoYoken.get項目０３().ToString().Trim()))
            liShogukuKaizen = Long.Parse(Val(eoJigyoYoken.get項目０４().ToString().Trim()))
            If IsNumeric(eoJigyoYoken.get項目０６().ToString().Trim()) Then
                lKasanParsent = eoJigyoYoken.get項目０６().ToString().Trim()
            Else
                lKasanParsent = Nothing
            End If
        End If

        '1%もないし、項目定義書に入力させることもないじゃん
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            ' When the facility's rate flag is "0", the looked-up percentage is dropped and only
            ' the facility rate applies.
            lKasanParsent = Nothing
        End If

        lKasanReiritsu = CDec(p_eoFNB公定施設情報.get加算率())
        ' Example: facility rate 2 and percentage "1.5" give 2 + 0.015 = 2.015.
        lKasanReiritsu = lKasanReiritsu + (lKasanParsent / 100)   'ぱーせんと　加算率をプラス

        ' Floor truncates toward negative infinity; with price 333 and rate 2.015, 670.995 becomes
        ' 670.
        lKasanKakaku = Convert.ToInt64(Math.Floor(CDec(liShogukuKaizen) * lKasanReiritsu))

        lKasanKakakuTotal = liKihonTanka + lKasanKakaku

        Dim sKasanTanka As String = "0"
        sHasuShoriKetasu = p_eoFNB公定施設情報.get端数処理桁数()
        sHasuShoriHoho = p_eoFNB公定施設情報.get端数処理方法()
        ' The total is rounded with a quantity of 1, using the facility's rounding digits and
        ' method, and the result is returned as text in sKasanTanka.
        Call 端数計算.加算調整額端数処理２(CDec(lKasanKakakuTotal), 1, sHasuShoriKetasu, sHasuShoriHoho, sKasanTanka)  '端数処理　加算単価


        p_eoFNB公定加算１情報.set加算額(liKihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(lKasanKakaku)
        ' The total stays unrounded here, while the final amount below holds the rounded figure.
        p_eoFNB公定加算１情報.set加算額計(lKasanKakakuTotal)
        ' Unlike 001, the final amount comes from the rounded text, not from the total.
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(sKasanTanka)))

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容名称０４("利用子ども数")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(liKihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(liShogukuKaizen))
        ' Evidence 03 shows the combined rate including the percentage, not the raw facility rate.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(lKasanReiritsu))
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(p_eoFNB公定施設情報.get初日児童数計()))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        Call LogClass.OutDebugLog("家庭的保育補助者加算002 終了/ 0", "") '関数の最後でログを書き込む
        Return 0

    End Function

#End Region

End Module
