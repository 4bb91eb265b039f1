'チーム保育加配加算
Module no206_チーム保育加配加算
    Public Function チーム保育加配加算001(ByVal iKijunDT As Date, _
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        ' The starting log line includes the calculation type, so the -1 and 0 exit logs below can
        ' be matched to the run that produced them.
        LogClass.OutDebugLog("チーム保育加配加算001 開始：" + p_eoFNB公定加算１情報.get公定価格算定種別(), "")

        Dim ikji1 As String = ""
        ' The applied year-month derived from the base date is one key of the condition lookup
        ' below. It takes the place of the base date itself.
        ikji1 = メイン処理.get適用年月(iKijunDT)
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        ' The capacity class read on the line above is replaced here: for this addition the lookup
        ' key is calculation parameter 2, trimmed.
        adrk1 = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim

        ' The lookup fills this object with the amounts for addition code "206". When it returns
        ' -1, the function returns -1 at once and nothing is written to 加算１情報.
        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "206", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("チーム保育加配加算001 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long
        Dim l_lng公定価格２ As Long
        Dim l_lng加算率 As Integer
        Dim l_sng加算人数 As Decimal


        ' Val reads the leading number of the text, so a blank or non-numeric item gives 0 instead
        ' of raising.
        l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
        l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))
        '11%などの指定があるため追記
        l_sng加算人数 = Decimal.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim)) / 100
        ' 加算人数 above is parameter 1 divided by 100, so an entry of 11 becomes 0.11. The rate is
        ' held as an Integer in this variant; the 002 variant keeps it Decimal.
        l_lng加算率 = p_eoFNB公定施設情報.get加算率()

        Dim l_lng原資１ As Long
        ' This is the rate-adjusted base for the treatment-improvement part. For example, 500 × 3
        ' = 1500.
        l_lng原資１ = l_lng公定価格２ * l_lng加算率

        ' Convert.ToInt64 on a Decimal rounds to the nearest whole number, with ties going to
        ' even. For example, 12345 × 0.11 = 1357.95 is stored as 1358.
        p_eoFNB公定加算１情報.set加算額(Convert.ToInt64(l_lng公定価格１ * l_sng加算人数))
        ' With the figures above, 1500 × 0.11 = 165.
        p_eoFNB公定加算１情報.set処遇改善等加算額(Convert.ToInt64(l_lng原資１ * l_sng加算人数))
        ' The sum is passed as a Double to Module1.ToRoundDown with -1 as its digit argument. The
        ' stored total is that function's result, not necessarily the plain sum.
        p_eoFNB公定加算１情報.set加算額計(CLng(Module1.ToRoundDown(Double.Parse(p_eoFNB公定加算１情報.get加算額() + p_eoFNB公定加算１情報.get処遇改善等加算額()), -1)))
        ' In this variant the final amount is the total as is. The facility's rounding digits and
        ' method are not applied.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())
        ' Label slots 01 to 04 pair by index with the value slots 01 to 04 set below.
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容名称０４("加算人数")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        ' The head count is recorded as the fraction, e.g. "0.11", not as the entered 11.
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(l_sng加算人数))
        ' 予備０５ gets the addition-name code looked up from the base date and the nursery variable
        ' type.
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("チーム保育加配加算001 終了/ 0", "")
        Return 0
    End Function

    ''' <summary>
    ''' The flow is the same as 001, with two additions: an optional extra rate from the conditions,
    ''' and the facility's rounding rule applied to the final amount.
    ''' </summary>
    Public Function チーム保育加配加算002(ByVal iKijunDT As Date, _
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("チーム保育加配加算002 開始：" + p_eoFNB公定加算１情報.get公定価格算定種別(), "")

        Dim ikji1 As String = ""
        ikji1 = メイン処理.get適用年月(iKijunDT)
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        ' As in 001, calculation parameter 2 replaces the capacity class as the lookup key.
        adrk1 = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim

        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "206", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("チーム保育加配加算002 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long
        Dim l_lng公定価格２ As Long
        Dim l_lng公定価格５ As Decimal
        Dim l_lng加算率 As Decimal
        Dim l_sng加算人数 As Decimal


        l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
        l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))
        ' Item 03 is an optional extra rate in percent. Any non-numeric value counts as 0, and the
        ' string is converted implicitly into the Decimal.
        l_lng公定価格５ = 0
        If IsNumeric(eo_JigyoYokenJohou.get項目０３().ToString.Trim) Then
            l_lng公定価格５ = eo_JigyoYokenJohou.get項目０３().ToString.Trim
        Else
            l_lng公定価格５ = 0
        End If

        '11%などの指定があるため追記
        l_sng加算人数 = Decimal.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim)) / 100

        Dim l_lng原資１ As Long
        Dim l_lng原資２ As Long
        Dim l_lng原資５ As Long

        '加算率≠取扱条件（加算率）の場合、（Ａ）に施設別加算率を採用するものとする。
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            ' A rate-condition flag of "0" drops the extra rate, so only the facility's own rate
            ' is used.
            l_lng公定価格５ = 0
        End If

        '取扱条件より加算率追加
        l_lng加算率 = p_eoFNB公定施設情報.get加算率()
        ' The extra percent is added as a fraction. For example, a rate of 3 with item 03 = 2
        ' gives 3 + 0.02 = 3.02.
        l_lng加算率 = l_lng加算率 + (l_lng公定価格５ / 100)
        '加算額の元となる金額
        l_lng原資２ = CType(Math.Floor(l_lng公定価格２ * l_lng加算率), Long)

        '≪加算額≫  ：（Ａ）×（Ｂ）
        l_lng原資１ = l_lng公定価格１ * l_sng加算人数
        '≪調整後の処遇改善等加算額≫  ：（Ｃ）[（ア）×（イ）]×（Ｂ）　※１０円未満は切り捨て
        l_lng原資５ = CType(l_lng原資２ * l_sng加算人数, Long)

        ' These receive the rounded results. s処遇加算額 holds the rounded 原資１ (amount 1 × head count),
        ' and s加算額 holds the rounded 原資５. For example, floor(500 × 3.02) = 1510, and 1510 × 0.11 =
        ' 166.1 becomes 166 before rounding.
        Dim s処遇加算額 As String = ""
        Dim s加算額 As String = ""

        ' The facility's digits and method are used only on the total; both parts use the fixed
        ' arguments "1" and "2".
        Dim l_str端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim l_str端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()

        '処遇改善等額は端数処理をする
        端数計算.加算調整額端数処理２(l_lng原資１, 1, "1", "2", s処遇加算額)
        端数計算.加算調整額端数処理２(l_lng原資５, 1, "1", "2", s加算額)

        '加算額計は加算額の処理後に集計
        Dim l_lng合計 As Long = 0
        ' The total adds the two already-rounded parts, read back from their strings.
        l_lng合計 = (Long.Parse(Val(s処遇加算額)) + Long.Parse(Val(s加算額)))

        ' Despite its prefix, this is a String. It receives the rounded total as text.
        Dim l_lng最終 As String = "0"
        '計に対して端数処理
        端数計算.加算調整額端数処理２(l_lng合計, 1, l_str端数処理桁数, l_str端数処理方法, l_lng最終)

        '処遇改善等額は端数処理をする
        p_eoFNB公定加算１情報.set加算額(Long.Parse(Val(s処遇加算額)))
        ' 処遇改善等加算額 takes s加算額, the rounded 原資５. 加算額 above took the rounded 原資１.
        p_eoFNB公定加算１情報.set処遇改善等加算額(Long.Parse(Val(s加算額)))

        '加算額計
        p_eoFNB公定加算１情報.set加算額計(l_lng合計)
        ' 加算額計 keeps the unrounded sum, while 最終加算額 holds the facility-rounded one, so the two can
        ' differ.
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(l_lng最終)))

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容名称０４("加算人数")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        ' The recorded rate includes the extra percent, e.g. "3.02".
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(l_sng加算人数))
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("チーム保育加配加算002 終了/ 0", "")
        Return 0
    End Function

End Module
