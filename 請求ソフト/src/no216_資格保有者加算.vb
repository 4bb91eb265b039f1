'資格保有者加算（保育所）
Module no216_資格保有者加算
    Public Function 資格保有者加算001(ByVal iKijunDT As Date, _
    ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
    ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
    ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("資格保有者加算001 開始", "")

        Dim ikji1 As String = ""
        ikji1 = メイン処理.get適用年月(iKijunDT)
        ' The capacity class is the lookup key for addition code "216".
        Dim adrk1 As String = p_eoFNB公定施設情報.get定員区分()

        Dim eo_JigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        '覚書パラメータ取得
        If 単価取得.get事業実施条件情報(p_eoFNB公定加算１情報.get事業コード(), "216", p_eoFNB公定加算１情報.get年度(), _
                p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), adrk1, _
                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ikji1, eo_JigyoYokenJohou) = -1 Then

            LogClass.OutDebugLog("資格保有者加算001 終了/ -1", "")
            Return -1
        End If


        Dim l_lng公定価格１ As Long = 0
        Dim l_lng公定価格２ As Long = 0
        Dim l_lng加算人数 As Long
        Dim l_lng加算率 As Long

        ' Parameter 1 is the count of qualified staff; it selects the price pair and is not used
        ' as a multiplier.
        l_lng加算人数 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))

        ' Every Long falls into exactly one branch. Counts below 2 (including 0 and negatives) use
        ' items 01/02, exactly 2 uses 03/04, and above 2 uses 05/06.
        Select Case l_lng加算人数
            Case Is < 2
                l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０１().ToString.Trim))
                l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０２().ToString.Trim))

            Case Is = 2
                l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０３().ToString.Trim))
                l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０４().ToString.Trim))

            Case Is > 2
                l_lng公定価格１ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０５().ToString.Trim))
                l_lng公定価格２ = Long.Parse(Val(eo_JigyoYokenJohou.get項目０６().ToString.Trim))
        End Select
        l_lng加算率 = p_eoFNB公定施設情報.get加算率()

        '公定価格（Ｃ）にて調整された額
        Dim l_lng調整処遇額 As Long

        ' For example, 300 × 3 = 900, and with unit price 1 = 5000 the total is 5900.
        l_lng調整処遇額 = l_lng公定価格２ * l_lng加算率

        p_eoFNB公定加算１情報.set加算額(l_lng公定価格１)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l_lng調整処遇額)
        p_eoFNB公定加算１情報.set加算額計(l_lng公定価格１ + l_lng調整処遇額)
        ' No facility rounding is applied; the final amount equals the total.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")

        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l_lng公定価格１))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l_lng公定価格２))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(l_lng加算率))
        ' Slot 04 is written only for a positive count. For 0 or less, its label and value keep
        ' whatever the object already held.
        If l_lng加算人数 > 0 Then
            p_eoFNB公定加算１情報.set根拠内容名称０４("資格保有者")
            p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(l_lng加算人数))
        End If
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("資格保有者加算001 終了/ 0", "")
        Return 0
    End Function


End Module
