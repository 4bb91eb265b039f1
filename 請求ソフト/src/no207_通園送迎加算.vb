'通園送迎加算
Module no207_通園送迎加算
    Public Function 通園送迎加算001(ByVal iKijunDT As Date, _
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("通園送迎加算001 開始", "")

        Dim ikji1 As String = ""
        ikji1 = メイン処理.get適用年月(iKijunDT)
        ' Unlike the 206 functions, this one keeps the capacity class as the lookup key.
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        ' The amounts for addition code "207" are loaded into this object. A -1 from the lookup
        ' ends the call with -1 and leaves the result object unchanged.
        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "207", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("通園送迎加算001 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long
        Dim l_lng公定価格２ As Long
        Dim l_lng加算率 As Integer


        l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
        l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))
        ' The rate is truncated into an Integer in this variant.
        l_lng加算率 = p_eoFNB公定施設情報.get加算率()

        '処遇改善等加算分（加算率分）
        Dim l_lng処遇改善等加算 As Long
        ' The treatment part is unit price 2 × rate. For example, 400 × 3 = 1200.
        l_lng処遇改善等加算 = l_lng公定価格２ * l_lng加算率

        ' The base amount is unit price 1 as a flat sum, not multiplied by any count.
        p_eoFNB公定加算１情報.set加算額(l_lng公定価格１)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l_lng処遇改善等加算)
        '加算額を計
        p_eoFNB公定加算１情報.set加算額計(l_lng公定価格１ + l_lng処遇改善等加算)

        ' No facility rounding is applied here; the final amount equals the total.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        ' Only three evidence slots are filled for this addition; there is no head count.
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")

        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("通園送迎加算001 終了/ 0", "")
        Return 0
    End Function

    Public Function 通園送迎加算002(ByVal iKijunDT As Date, _
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("通園送迎加算002 開始", "")

        Dim ikji1 As String = ""
        ikji1 = メイン処理.get適用年月(iKijunDT)
        ' The capacity class is the lookup key, as in 001.
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "207", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("通園送迎加算002 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long
        Dim l_lng公定価格２ As Long
        Dim l_lng公定価格５ As Decimal
        Dim l_lng加算率 As Decimal


        l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
        l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))
        ' Item 03 is the optional extra percent; any non-numeric text gives 0.
        l_lng公定価格５ = 0
        If IsNumeric(eo_JigyoYokenJohou.get項目０３().ToString.Trim) Then
            l_lng公定価格５ = eo_JigyoYokenJohou.get項目０３().ToString.Trim
        Else
            l_lng公定価格５ = 0
        End If

        '加算率≠取扱条件（加算率）の場合、（Ａ）に施設別加算率を採用するものとする。
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            ' A rate-condition flag of "0" discards the extra percent.
            l_lng公定価格５ = 0
        End If

        l_lng加算率 = p_eoFNB公定施設情報.get加算率()
        ' For example, 3 + 2/100 = 3.02.
        l_lng加算率 = l_lng加算率 + (l_lng公定価格５ / 100)

        '処遇改善等額　：（Ａ）×（Ｂ）
        Dim l_lng処遇改善等額 As Long
        ' The product is floored. For example, 400 × 3.02 = 1208.
        l_lng処遇改善等額 = CType(Math.Floor(l_lng公定価格２ * l_lng加算率), Long)

        '加算額
        Dim l_lng加算額 As Long
        l_lng加算額 = l_lng公定価格１

        '加算額計
        Dim l_lng合計 As Long
        ' This sum is stored as 加算額計 unrounded. Only the final amount below is rounded.
        l_lng合計 = l_lng加算額 + l_lng処遇改善等額
        '上記イコールではなく、上記を端数処理する

        Dim s最終額 As String = "0"

        ' Both rounding settings come from the facility and apply to the total only.
        Dim l_str端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim l_str端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()

        '計に対して端数処理
        端数計算.加算調整額端数処理２(l_lng合計, 1, l_str端数処理桁数, l_str端数処理方法, s最終額)


        p_eoFNB公定加算１情報.set加算額(l_lng公定価格１)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l_lng処遇改善等額)
        '加算額計
        p_eoFNB公定加算１情報.set加算額計(l_lng合計)

        ' The rounded text is parsed back through Val; empty text would give 0.
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(s最終額)))

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")

        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        ' The recorded rate includes the extra percent.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("通園送迎加算002 終了/ 0", "")
        Return 0
    End Function

End Module
