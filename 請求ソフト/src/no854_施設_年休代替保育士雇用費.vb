''' <summary>
''' Holds three calculators for the annual-leave substitute childcare worker employment cost, each
''' writing its amount into the ByRef subsidy entity. Each looks up a unit price (item 01) and its
''' treatment-improvement portion (item 02) with no extra keys. It scales the portion by the
''' facility's addition rate, adds the two, and multiplies by the quantity from screen input 1. The
''' bonus variants also apply a basic addition rate from the lookup and round through 端数計算 with the
''' facility's rounding digits and method. A lookup result of -1 stops each one before the entity is
''' changed.
''' </summary>
Module no854_施設_年休代替保育士雇用費

    ''' <summary>
    ''' 【施設_年休代替保育士雇用費】に対する加算減算額を取得する
    ''' </summary>
    Public Function 施設_年休代替保育士雇用費001(ByVal iKijunDT As Date,
                                          ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                          ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                          ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer


        Const ThisMethod As String = "施設_年休代替保育士雇用費001"
        LogClass.OutDebugLog(ThisMethod & " 開始", "")

        '単価取得用基準日時 YYYYMM
        Dim iKijunNengetsu As String = ""
        iKijunNengetsu = get適用年月(iKijunDT)

        '****** 処理概要（1）単価（公定価格情報）を取得する ******
        'Ⅰ．単価取得に使用するキー情報を設定する。
        Dim keyInfo_01 As String = String.Empty '加算件数

        'Ⅱ．事業→勘定科目→区分→時点の順に上位情報を単価を取得する。
        Dim eo事業条件情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou()

        ' No facility-specific key is passed: only the business code, fiscal year, revision,
        ' calculation type, nursery variable type and applied month go to the lookup.
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, iKijunNengetsu, eo事業条件情報)
        If iRtn = -1 Then
            'エラーが発生して終了した場合
            LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
            施設_年休代替保育士雇用費001 = iRtn
            Exit Function
        End If
        '金額
        Dim keigen1 As Long = Long.Parse(Val(eo事業条件情報.get項目０１().ToString.Trim))
        '金額（処遇改善等加算部分）
        Dim keigen2 As Long = Long.Parse(Val(eo事業条件情報.get項目０２().ToString.Trim))
        '加算率
        Dim kasanritu = p_eoFNB公定施設情報.get加算率()

        Dim keta As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim hoho As String = p_eoFNB公定施設情報.get端数処理方法()

        '単価に（処遇改善等加算部分）を加算する
        '   加算額　= （金額 * 加算件数)
        Dim tmpKasangaku = keigen2 * kasanritu  '処遇改善等 

        '数量
        Dim suryou As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        ' The sum goes to text and is parsed back as Decimal, so the quantity multiply runs in
        ' Decimal. With a unit price of 10000 plus the 100 above, a quantity of 3 gives 30300.
        Dim kingaku = CStr((keigen1 + tmpKasangaku))

        Dim kasangaku = Decimal.Parse(kingaku) * suryou

        ' The stored amount keeps any fraction coming from the rate or from a fractional quantity,
        ' because no rounding step runs in this variant.
        p_eoFNB市助成_情報.set加算額(kasangaku)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        ' Unit price, portion, rate and quantity are stored apart from the total, so the entity
        ' carries the basis of the amount as well as the amount itself.
        p_eoFNB市助成_情報.set結果単価(CStr(keigen1)) '金額
        p_eoFNB市助成_情報.set結果処遇改善等単価(CStr(keigen2)) '金額（処遇改善等加算部分）
        p_eoFNB市助成_情報.set結果加算率(CStr(kasanritu)) '加算率

        p_eoFNB市助成_情報.set結果数量(suryou)

        LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
        施設_年休代替保育士雇用費001 = iRtn
    End Function

    ''' <summary>
    ''' This bonus variant follows 001, but it multiplies in a basic addition rate read from item 03
    ''' and rounds the result through 端数計算 before storing it.
    ''' </summary>
    Public Function 施設_年休代替保育士雇用費_賞与001(ByVal iKijunDT As Date,
                                                 ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                                 ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                                 ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer

        Const ThisMethod As String = "施設_年休代替保育士雇用費_賞与001"
        LogClass.OutDebugLog(ThisMethod & " 開始", "")

        '単価取得用基準日時 YYYYMM
        Dim iKijunNengetsu As String = ""
        iKijunNengetsu = get適用年月(iKijunDT)

        '****** 処理概要（1）単価（公定価格情報）を取得する ******
        'Ⅰ．単価取得に使用するキー情報を設定する。
        Dim keyInfo_01 As String = String.Empty '加算件数

        'Ⅱ．事業→勘定科目→区分→時点の順に上位情報を単価を取得する。
        Dim eo事業条件情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou()

        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, iKijunNengetsu, eo事業条件情報)
        If iRtn = -1 Then
            'エラーが発生して終了した場合
            LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
            施設_年休代替保育士雇用費_賞与001 = iRtn
            Exit Function
        End If
        '金額
        Dim keigen1 As Long = Long.Parse(Val(eo事業条件情報.get項目０１().ToString.Trim))
        '金額（処遇改善等加算部分）
        Dim keigen2 As Long = Long.Parse(Val(eo事業条件情報.get項目０２().ToString.Trim))
        '加算率
        Dim kasanritu = p_eoFNB公定施設情報.get加算率()
        '基本加算率の取得
        Dim kihonkasanritu As Decimal = Decimal.Parse(Val(eo事業条件情報.get項目０３().ToString.Trim))
        Dim keta As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim hoho As String = p_eoFNB公定施設情報.get端数処理方法()

        '単価に（処遇改善等加算部分）を加算する
        '   加算額　= （金額 * 加算件数)
        Dim tmpKasangaku = keigen2 * kasanritu  '処遇改善等 

        '数量
        Dim suryou As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        Dim kingaku = keigen1 + tmpKasangaku
        Dim kasangaku_string As String = String.Empty

        ' Before the cutover date, rounding covers the whole product with the quantity included.
        ' From that date on, the per-unit amount is rounded first and then multiplied, so the
        ' total is the rounded unit amount times the quantity.
        If iKijunDT < "2022/06/01" Then
            端数計算.加算調整額端数処理２(kingaku * kihonkasanritu * suryou, 100, keta, hoho, kasangaku_string)
        Else
            端数計算.加算調整額端数処理２(kingaku * kihonkasanritu, 100, keta, hoho, kasangaku_string)
            ' Decimal.ToInt64 drops any fraction toward zero, which matters only for a fractional
            ' quantity; for example, a rounded unit of 1055 times 0.3 gives 316.5, stored as 316.
            kasangaku_string = Convert.ToString(Decimal.ToInt64(Decimal.Parse(kasangaku_string) * Decimal.Parse(CStr(suryou))))
        End If


        ' Long.Parse expects the rounding helper, or the conversion above, to have left
        ' whole-number text in the string.
        p_eoFNB市助成_情報.set加算額(Long.Parse(kasangaku_string))
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        p_eoFNB市助成_情報.set結果単価(CStr(keigen1)) '金額
        p_eoFNB市助成_情報.set結果処遇改善等単価(CStr(keigen2)) '処遇改善等金額
        p_eoFNB市助成_情報.set結果加算率(CStr(kasanritu)) '加算率

        p_eoFNB市助成_情報.set結果数量(suryou)
        ' 根拠内容０５ records, as text, the basic rate that was used.
        p_eoFNB市助成_情報.set根拠内容０５(kihonkasanritu.ToString())

        LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
        施設_年休代替保育士雇用費_賞与001 = iRtn
    End Function


    ''' <summary>
    ''' Same calculation as 賞与001, except that the basic rate comes from item 04; reading the
    ''' quantity before the lookup does not change the result.
    ''' </summary>
    Public Function 施設_年休代替保育士雇用費_賞与002(ByVal iKijunDT As Date,
                                                 ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                                 ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                                 ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer

        Const ThisMethod As String = "施設_年休代替保育士雇用費_賞与002"
        LogClass.OutDebugLog(ThisMethod & " 開始", "")

        '単価取得用基準日時 YYYYMM
        Dim iKijunNengetsu As String = ""
        iKijunNengetsu = get適用年月(iKijunDT)

        '****** 処理概要（1）単価（公定価格情報）を取得する ******
        Dim suryou As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        '単価（公定価格情報）を取得する
        Dim eo事業条件情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou()
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, iKijunNengetsu, eo事業条件情報)
        If iRtn = -1 Then
            'エラーが発生して終了した場合
            LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
            施設_年休代替保育士雇用費_賞与002 = iRtn
            Exit Function
        End If
        '金額
        Dim keigen1 As Long = Long.Parse(Val(eo事業条件情報.get項目０１().ToString.Trim))
        '金額（処遇改善等加算部分）
        Dim keigen2 As Long = Long.Parse(Val(eo事業条件情報.get項目０２().ToString.Trim))
        '加算率
        Dim kasanritu = p_eoFNB公定施設情報.get加算率()
        '加算部分の基本加算率の取得
        Dim kihonkasanritu As Decimal = Decimal.Parse(Val(eo事業条件情報.get項目０４().ToString.Trim))
        Dim keta As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim hoho As String = p_eoFNB公定施設情報.get端数処理方法()
        '単価（運営費）に（処遇改善等加算部分）を加算する

        '   加算額　= （金額 * 加算件数)
        Dim tmpKasangaku = keigen2 * kasanritu '処遇改善等
        Dim kingaku = keigen1 + tmpKasangaku
        Dim kasangaku As String = ""

        ' This uses the same date split as 賞与001; when one rounding rule changes, the other must
        ' be changed to match.
        If iKijunDT < "2022/06/01" Then
            端数計算.加算調整額端数処理２(kingaku * kihonkasanritu * suryou, 100, keta, hoho, kasangaku)
        Else
            端数計算.加算調整額端数処理２(kingaku * kihonkasanritu, 100, keta, hoho, kasangaku)
            kasangaku = Convert.ToString(Decimal.ToInt64(Decimal.Parse(kasangaku) * Decimal.Parse(CStr(suryou))))
        End If


        p_eoFNB市助成_情報.set加算額(Long.Parse(kasangaku))
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        p_eoFNB市助成_情報.set結果単価(CStr(keigen1)) '金額
        p_eoFNB市助成_情報.set結果処遇改善等単価(CStr(keigen2)) '処遇改善等金額
        p_eoFNB市助成_情報.set結果加算率(CStr(kasanritu)) '加算率

        p_eoFNB市助成_情報.set結果数量(suryou)
        p_eoFNB市助成_情報.set根拠内容０５(kihonkasanritu.ToString())

        LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
        施設_年休代替保育士雇用費_賞与002 = iRtn
    End Function
End Module
