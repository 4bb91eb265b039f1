'給食実施加算
Module no208_給食実施加算
    Public Function 給食実施加算001(ByVal iKijunDT As Date, _
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("給食実施加算001 開始", "")

        Dim ikji1 As String = ""
        ikji1 = メイン処理.get適用年月(iKijunDT)
        ' The capacity class is the lookup key for addition code "208".
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "208", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("給食実施加算001 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long
        Dim l_lng公定価格２ As Long
        Dim l_lng実施日数 As Long

        l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
        l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))
        ' Parameter 1 is the number of days the service ran; it multiplies both unit prices.
        l_lng実施日数 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))
        ' Val turns the text into a number, and assigning it to a String gives text such as "2"
        ' for "02". Blank text gives "0".
        Dim l_str給食の形態 As String = Val(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim)

        ' Form "2" swaps to items 03 and 04. Any other form keeps items 01 and 02.
        If ("2".Equals(l_str給食の形態)) Then
            l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０３().ToString.Trim))
            l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０４().ToString.Trim))
        End If

        Dim l_lng加算率 As Integer
        Dim l_lng調整後加算額_処遇 As Long
        Dim l_lng加算額_処遇 As Long

        Dim l_lng加算額 As Long


        ' Per-day treatment price × days. For example, 20 × 20 = 400.
        l_lng加算額_処遇 = l_lng公定価格２ * l_lng実施日数

        l_lng加算率 = p_eoFNB公定施設情報.get加算率()

        l_lng調整後加算額_処遇 = l_lng加算額_処遇 * l_lng加算率
        ' With a rate of 3 and a base price of 100: treatment 400 × 3 = 1200, base 100 × 20 =
        ' 2000.
        l_lng加算額 = l_lng公定価格１ * l_lng実施日数


        p_eoFNB公定加算１情報.set加算額(l_lng加算額)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l_lng調整後加算額_処遇)

        ' The total is read back from the two values just stored, giving 3200 in the example.
        p_eoFNB公定加算１情報.set加算額計(p_eoFNB公定加算１情報.get加算額() + p_eoFNB公定加算１情報.get処遇改善等加算額())


        ' No facility rounding is applied; the final amount equals the total.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")

        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")

        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容名称０４("実施日数")

        p_eoFNB公定加算１情報.set根拠内容名称０５("給食の実施形態")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(l_lng実施日数))

        ' The form is recorded as normalized by Val, e.g. "2".
        p_eoFNB公定加算１情報.set根拠内容０５(l_str給食の形態)
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("給食実施加算001 終了/ 0", "")
        Return 0
    End Function

    Public Function 給食実施加算002(ByVal iKijunDT As Date, _
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("給食実施加算002 開始", "")

        Dim ikji1 As String = ""
        ikji1 = メイン処理.get適用年月(iKijunDT)
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "208", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("給食実施加算002 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long
        Dim l_lng公定価格２ As Long
        ' Items 10 and 11 feed an extra term, 10 × 11 / 100, added to the total. Non-numeric text
        ' counts as 0.
        Dim l_lng公定価格１１ As Decimal
        Dim l_lng公定価格１０ As Decimal
        Dim l_lng実施日数 As Long

        l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
        l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))

        l_lng公定価格１１ = 0
        If IsNumeric(eo_JigyoYokenJohou.get項目１１.ToString.Trim) Then
            l_lng公定価格１１ = eo_JigyoYokenJohou.get項目１１.ToString.Trim
        Else
            l_lng公定価格１１ = 0
        End If

        l_lng公定価格１０ = 0
        If IsNumeric(eo_JigyoYokenJohou.get項目１０.ToString.Trim) Then
            l_lng公定価格１０ = eo_JigyoYokenJohou.get項目１０.ToString.Trim
        Else
            l_lng公定価格１０ = 0
        End If

        l_lng実施日数 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))
        Dim l_str給食の形態 As String = Val(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim)

        ' Form "2" also swaps the extra-term items to 12 and 13.
        If ("2".Equals(l_str給食の形態)) Then
            l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０３().ToString.Trim))
            l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０４().ToString.Trim))

            If IsNumeric(eo_JigyoYokenJohou.get項目１３.ToString.Trim) Then
                l_lng公定価格１１ = eo_JigyoYokenJohou.get項目１３.ToString.Trim
            Else
                l_lng公定価格１１ = 0
            End If

            If IsNumeric(eo_JigyoYokenJohou.get項目１２.ToString.Trim) Then
                l_lng公定価格１０ = eo_JigyoYokenJohou.get項目１２.ToString.Trim
            Else
                l_lng公定価格１０ = 0
            End If
        End If

        '加算率≠取扱条件（加算率）の場合、（Ａ）に施設別加算率を採用するものとする。
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            ' A rate-condition flag of "0" zeroes item 11, which removes the extra term entirely.
            l_lng公定価格１１ = 0
        End If


        Dim l_lng加算率 As Integer
        Dim l_lng調整後加算額_処遇 As Long
        Dim l_lng加算額_処遇 As Long

        Dim l_lng加算額 As Long


        l_lng加算額_処遇 = l_lng公定価格２ * l_lng実施日数

        l_lng加算率 = p_eoFNB公定施設情報.get加算率()

        l_lng調整後加算額_処遇 = l_lng加算額_処遇 * l_lng加算率
        l_lng加算額 = l_lng公定価格１ * l_lng実施日数

        Dim l_sng加算額計 As Decimal
        Dim l_lng加算額計 As Long
        ' For example, 2000 + 1200 + 500 × 2 / 100 = 3210.
        l_sng加算額計 = (l_lng加算額 + l_lng調整後加算額_処遇) + (l_lng公定価格１０ * l_lng公定価格１１ / 100)

        ' Convert.ToInt64 rounds to the nearest whole number, ties to even. This value becomes
        ' 加算額計.
        l_lng加算額計 = System.Convert.ToInt64(l_sng加算額計)


        Dim s最終額 As String = "0"

        ' The facility rounding is applied to the Decimal total, not to the integer one.
        Dim l_str端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim l_str端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()

        '端数処理
        端数計算.加算調整額端数処理２(l_sng加算額計, 1, l_str端数処理桁数, l_str端数処理方法, s最終額)

        p_eoFNB公定加算１情報.set加算額(l_lng加算額)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l_lng調整後加算額_処遇)

        ' 加算額計 includes the extra term, but the evidence slots below do not show items 10 to 13.
        p_eoFNB公定加算１情報.set加算額計(l_lng加算額計)


        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(s最終額)))

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")

        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")

        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容名称０４("実施日数")

        p_eoFNB公定加算１情報.set根拠内容名称０５("給食の実施形態")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(l_lng実施日数))

        p_eoFNB公定加算１情報.set根拠内容０５(l_str給食の形態)

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("給食実施加算002 終了/ 0", "")
        Return 0
    End Function
End Module
