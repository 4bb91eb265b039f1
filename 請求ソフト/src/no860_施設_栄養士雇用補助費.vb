''' <summary>
''' Computes nutritionist-employment subsidy amounts in three variants: a base amount and two bonus
''' amounts that differ in which unit-price item supplies the bonus coefficient. Each looks up the
''' unit-price record under category "250" for the month derived from the base date and takes item
''' 01 as unit price. It adds item 02 when the facility's 一括調理有無 is "0" and Get_SHOKUIN_EIYOSHI
''' counts at least one nutritionist. The base variant multiplies that price by screen input 1; the
''' bonus variants also multiply by a coefficient and round via 加算調整額端数処理２ in a date-dependent
''' order. Results are written into the ByRef subsidy object.
''' </summary>
Module no860_施設_栄養士雇用補助費
    ''' <summary>
    ''' Base variant: the amount is the unit price times screen input 1, turned into an integer by
    ''' Convert.ToInt64 with no 端数処理 step.
    ''' </summary>
    Function 施設_栄養士雇用補助費001(ByVal iKijunDT As DateTime,
                            ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                            ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                            ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_栄養士雇用補助費001 開始", "")

        Dim sEKIJITSU As String = "" '係数を取得する対象日
        sEKIJITSU = get適用年月(iKijunDT)

        Dim iStr As String = String.Empty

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
        ' Only -1 is treated as failure; any other return value is passed back to the caller
        ' unchanged at the end.
        If ret = -1 Then
            LogClass.OutDebugLog("施設_栄養士雇用補助費001 終了/ " & ret, "")
            Return ret
        End If

        Dim lngTankaTeigakou01 As Long            '単価金額　単価取得金額
        Dim lngTankaShoguKaizen As Long = 0       '単価金額　処遇改善等

        ' Val yields 0 for blank text, so a missing item 01 gives a unit price of 0 before any
        ' item 02 addition.
        lngTankaTeigakou01 = Long.Parse(Val(eoFZJigyoYoken.get項目０１.ToString.Trim)) '単価取得金額

        ' Only a facility whose 一括調理有無 is "0" can receive the item 02 addition; any other value
        ' keeps the unit price at item 01 alone.
        If p_eoFNB公定施設情報.get一括調理有無 = "0" Then

            Dim bunenList() As String

            ReDim bunenList(0)
            ' The returned entries are passed one by one to Get_SHOKUIN_EIYOSHI with the base
            ' date, and empty entries are skipped.
            bunenList = Module1.getTaenShojitsuJidousu(p_eoFNB公定施設情報.get分園区分,
                                                p_eoFNB公定施設情報.get分園有無,
                                                p_eoFNB公定施設情報.get保育所コード,
                                                iKijunDT)

            Dim ii As Integer
            Dim iShokuin As Integer = 0
            ' An empty list leaves iShokuin at 0, so no item 02 is added.
            If bunenList.Count > 0 Then
                For ii = 0 To bunenList.Count - 1
                    If bunenList(ii) <> "" Then
                        iShokuin = iShokuin + Get_SHOKUIN_EIYOSHI(iKijunDT, bunenList(ii))
                    End If
                Next

                ' The addition is all-or-nothing: any positive count adds item 02 exactly once.
                ' Example: item 01 = 5000, item 02 = 1000, count 2 gives a unit price of 6000, and
                ' 1000 is kept as the 処遇改善等 result.
                If iShokuin > 0 Then ' 栄養士がいる場合加算する
                    lngTankaShoguKaizen = Long.Parse(Val(eoFZJigyoYoken.get項目０２.ToString.Trim)) '処遇改善等加算　単価金額３
                    lngTankaTeigakou01 = lngTankaTeigakou01 + lngTankaShoguKaizen
                End If
            End If

        End If

        ' Recorded as 結果加算率 only; the amount computed here is not scaled by it.
        Dim sKasanRitsu As Integer = p_eoFNB公定施設情報.get加算率()           '加算率

        Dim sHasuShoriKeta As String = p_eoFNB公定施設情報.get端数処理桁数()       '端数処理桁数
        Dim sHasuShoriHoho As String = p_eoFNB公定施設情報.get端数処理方法()       '端数処理方法

        Dim kasangakuKarasagaku As Long = 0 '加算元額の算出を行う

        Dim dblKyakutaisuKasanriyou As Decimal '客体数　入られている値（区分によって意味が異なる)
        ' Screen input 1 is the quantity multiplier; Val makes a blank input 0, which gives an
        ' amount of 0.
        dblKyakutaisuKasanriyou = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        Dim sTankaTeigakouString As String

        ' Long times Decimal gives a Decimal product, and Convert.ToInt64 below rounds it to the
        ' nearest whole with halves going to the even neighbour: 333 × 0.5 = 166.5 becomes 166,
        ' while 6000 × 2.5 = 15000 stays exact.
        sTankaTeigakouString = lngTankaTeigakou01 + kasangakuKarasagaku

        ''----------------------------------------
        ''加算額の計算
        ''　加算額＝単価金額×客体数
        ''----------------------------------------
        p_eoFNB市助成_情報.set加算額(Convert.ToInt64(Long.Parse(sTankaTeigakouString) * dblKyakutaisuKasanriyou))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        ' The unit result includes any item 02 addition, while 結果処遇改善等単価 stays 0 when none was
        ' added.
        p_eoFNB市助成_情報.set結果単価(lngTankaTeigakou01)
        p_eoFNB市助成_情報.set結果処遇改善等単価(lngTankaShoguKaizen)
        p_eoFNB市助成_情報.set結果加算率(sKasanRitsu)
        p_eoFNB市助成_情報.set結果数量(dblKyakutaisuKasanriyou)

        LogClass.OutDebugLog("施設_栄養士雇用補助費001 終了/ " & ret, "")

        Return ret

    End Function

    ''' <summary>
    ''' Bonus variant using item 03 as coefficient; unlike the base variant, the amount goes through
    ''' 加算調整額端数処理２ with the facility's rounding digits and method.
    ''' </summary>
    Function 施設_栄養士雇用補助費_賞与001(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                        ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_栄養士雇用補助費_賞与001 開始", "")

        Dim sEKIJITSU As String = "" '係数を取得する対象日
        sEKIJITSU = get適用年月(iKijunDT)

        Dim iStr As String = String.Empty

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
            LogClass.OutDebugLog("施設_栄養士雇用補助費_賞与001 終了/ " & ret, "")
            Return ret
        End If

        Dim lngTankaTeigakou01 As Long            '単価金額　単価取得金額
        Dim lngTankaShoguKaizen As Long = 0       '単価金額　処遇改善等

        lngTankaTeigakou01 = Long.Parse(Val(eoFZJigyoYoken.get項目０１.ToString.Trim)) '単価取得金額


        ' Same nutritionist check as the base variant: item 02 joins the unit price only when
        ' 一括調理有無 is "0" and the summed count is positive.
        If p_eoFNB公定施設情報.get一括調理有無 = "0" Then

            Dim bunenList() As String

            ReDim bunenList(0)
            bunenList = Module1.getTaenShojitsuJidousu(p_eoFNB公定施設情報.get分園区分,
                                                p_eoFNB公定施設情報.get分園有無,
                                                p_eoFNB公定施設情報.get保育所コード,
                                                iKijunDT)

            Dim ii As Integer
            Dim iShokuin As Integer = 0
            If bunenList.Count > 0 Then
                For ii = 0 To bunenList.Count - 1
                    If bunenList(ii) <> "" Then
                        iShokuin = iShokuin + Get_SHOKUIN_EIYOSHI(iKijunDT, bunenList(ii))
                    End If
                Next

                If iShokuin > 0 Then ' 栄養士がいる場合加算する
                    lngTankaShoguKaizen = Long.Parse(Val(eoFZJigyoYoken.get項目０２.ToString.Trim)) '処遇改善等加算　単価金額３
                    lngTankaTeigakou01 = lngTankaTeigakou01 + lngTankaShoguKaizen
                End If
            End If

        End If

        Dim lngTankaShogu As Long                 '単価金額賞与
        Dim sKasanRitsu As Integer                '加算率
        Dim sTankaSyogu As Decimal                '単価項目　賞与 
        Dim sHasuShoriKeta As String              '端数処理桁数
        Dim sHasuShoriHoho As String              '端数処理方法
        Dim kasangakuKarasagaku As Long           '加算元額の算出を行う
        Dim dblSuuryouYoso As Decimal             '数量の要素
        Dim kasangaku As String                   '加算額

        ' Item 02 is read unconditionally, so 結果処遇改善等単価 shows item 02 even when the staff check
        ' did not add it to the unit price, unlike the base variant, which reports 0 in that case.
        lngTankaShogu = Long.Parse(Val(eoFZJigyoYoken.get項目０２.ToString.Trim)) '処遇改善等加算　単価金額３
        sKasanRitsu = p_eoFNB公定施設情報.get加算率()

        ' Item 03 is the bonus coefficient multiplied into the unit price below; it is also
        ' recorded as 根拠内容０５ text.
        sTankaSyogu = Decimal.Parse(Val(eoFZJigyoYoken.get項目０３.ToString.Trim)) '単価項目　賞与 
        sHasuShoriKeta = p_eoFNB公定施設情報.get端数処理桁数()     '端数処理桁数
        sHasuShoriHoho = p_eoFNB公定施設情報.get端数処理方法()     '端数処理方法
        kasangakuKarasagaku = 0 '加算元額の算出を行う
        dblSuuryouYoso = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)) '画面入力値１（数量）
        kasangaku = String.Empty

        ' The switch date decides when the quantity is applied. Before it, the whole product of
        ' unit, coefficient and quantity is rounded once by 加算調整額端数処理２. From it on, only unit
        ' times coefficient is rounded, then multiplied by the quantity and cut to an integer by
        ' Decimal.ToInt64, which drops any fraction toward zero.
        If iKijunDT < CDate("2022/06/01") Then
            加算調整額端数処理２((lngTankaTeigakou01 + kasangakuKarasagaku) * sTankaSyogu * dblSuuryouYoso,
                            100,
                            sHasuShoriKeta,
                            sHasuShoriHoho,
                            kasangaku)
        Else
            加算調整額端数処理２((lngTankaTeigakou01 + kasangakuKarasagaku) * sTankaSyogu,
                           100,
                           sHasuShoriKeta,
                           sHasuShoriHoho,
                           kasangaku)

            ' Example: a rounded per-unit amount of 931 with quantity 1.5 gives 1396.5, stored as
            ' 1396. kasangaku must hold number text from the rounding call for Decimal.Parse to
            ' succeed.
            kasangaku = Convert.ToString(Decimal.ToInt64((Decimal.Parse(kasangaku)) * Decimal.Parse(dblSuuryouYoso)))


        End If


        ' kasangaku is parsed as Int64 here, so on the earlier-date branch the rounding call must
        ' leave whole-number text in it.
        p_eoFNB市助成_情報.set加算額(Int64.Parse(kasangaku))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        p_eoFNB市助成_情報.set結果単価(lngTankaTeigakou01)
        p_eoFNB市助成_情報.set結果処遇改善等単価(lngTankaShogu)
        p_eoFNB市助成_情報.set結果加算率(sKasanRitsu)
        p_eoFNB市助成_情報.set結果数量(dblSuuryouYoso)
        p_eoFNB市助成_情報.set根拠内容０５(sTankaSyogu.ToString)

        LogClass.OutDebugLog("施設_栄養士雇用補助費_賞与001 終了/ " & ret, "")

        Return ret

    End Function
    ''' <summary>
    ''' Same calculation as 施設_栄養士雇用補助費_賞与001, except that the bonus coefficient comes from item 04
    ''' instead of item 03 and the quantity dblHeimentanka1 is read from screen input 1 before the
    ''' lookup.
    ''' </summary>
    Function 施設_栄養士雇用補助費_賞与002(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                        ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_栄養士雇用補助費_賞与002 開始", "")

        Dim sEKIJITSU As String = "" '係数を取得する対象日
        sEKIJITSU = get適用年月(iKijunDT)


        '平米単価１を使用した計算を適用

        Dim dblHeimentanka1 As Decimal

        ' Val turns a blank screen input into 0, which makes the bonus amount 0 on both date
        ' branches.
        dblHeimentanka1 = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))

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
            LogClass.OutDebugLog("施設_栄養士雇用補助費_賞与002 終了/ " & ret, "")
            Return ret
        End If

        Dim lngTankaTeigakou01 As Long            '単価金額　単価取得金額
        Dim lngTankaShoguKaizen As Long = 0       '単価金額　処遇改善等

        lngTankaTeigakou01 = Long.Parse(Val(eoFZJigyoYoken.get項目０１.ToString.Trim)) '単価取得金額

        If p_eoFNB公定施設情報.get一括調理有無 = "0" Then

            Dim bunenList() As String

            ReDim bunenList(0)
            bunenList = Module1.getTaenShojitsuJidousu(p_eoFNB公定施設情報.get分園区分,
                                                p_eoFNB公定施設情報.get分園有無,
                                                p_eoFNB公定施設情報.get保育所コード,
                                                iKijunDT)

            Dim ii As Integer
            Dim iShokuin As Integer = 0
            If bunenList.Count > 0 Then
                For ii = 0 To bunenList.Count - 1
                    If bunenList(ii) <> "" Then
                        iShokuin = iShokuin + Get_SHOKUIN_EIYOSHI(iKijunDT, bunenList(ii))
                    End If
                Next

                If iShokuin > 0 Then ' 栄養士がいる場合加算する
                    lngTankaShoguKaizen = Long.Parse(Val(eoFZJigyoYoken.get項目０２.ToString.Trim)) '処遇改善等加算　単価金額３
                    lngTankaTeigakou01 = lngTankaTeigakou01 + lngTankaShoguKaizen
                End If
            End If

        End If

        Dim kasangaku As String '加算額
        Dim sKasanRitsu As Integer                '加算率

        Dim lngTankaShogu As Long                 '単価金額　処遇改善等
        ' Item 02 is reported as 結果処遇改善等単価 whether or not the staff check added it to the unit
        ' price.
        lngTankaShogu = Long.Parse(Val(eoFZJigyoYoken.get項目０２.ToString.Trim))  '処遇改善等加算　単価金額３
        sKasanRitsu = p_eoFNB公定施設情報.get加算率()
        Dim sTankaSyogu As Decimal          '単価項目　賞与
        ' Item 04 is the coefficient here; the rest of the formula matches the item 03 variant.
        sTankaSyogu = Decimal.Parse(Val(eoFZJigyoYoken.get項目０４.ToString.Trim))  '単価項目　賞与

        Dim sHasuShoriKeta As String = p_eoFNB公定施設情報.get端数処理桁数()     '端数処理桁数
        Dim sHasuShoriHoho As String = p_eoFNB公定施設情報.get端数処理方法()     '端数処理方法
        Dim kasangakuKarasagaku As Long = 0 '加算元額の算出を行う

        kasangaku = String.Empty

        ' Same date split as the item 03 variant: before the switch date the quantity is inside
        ' the rounded product; afterwards it multiplies the rounded per-unit amount and the
        ' fraction is truncated.
        If iKijunDT < CDate("2022/06/01") Then
            加算調整額端数処理２((lngTankaTeigakou01 + kasangakuKarasagaku) * sTankaSyogu * dblHeimentanka1,
                            100,
                            sHasuShoriKeta,
                            sHasuShoriHoho,
                            kasangaku)
        Else

            加算調整額端数処理２((lngTankaTeigakou01 + kasangakuKarasagaku) * sTankaSyogu,
                            100,
                            sHasuShoriKeta,
                            sHasuShoriHoho,
                            kasangaku)

            ' Example: a rounded per-unit amount of 500 × dblHeimentanka1 2.35 = 1175 stays exact,
            ' while 501 × 2.35 = 1177.35 becomes 1177.
            kasangaku = Convert.ToString(Decimal.ToInt64((Decimal.Parse(kasangaku)) * Decimal.Parse(dblHeimentanka1)))

        End If


        p_eoFNB市助成_情報.set加算額(Int64.Parse(kasangaku))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        p_eoFNB市助成_情報.set結果単価(lngTankaTeigakou01)
        p_eoFNB市助成_情報.set結果処遇改善等単価(lngTankaShogu)
        p_eoFNB市助成_情報.set結果加算率(sKasanRitsu)
        p_eoFNB市助成_情報.set結果数量(dblHeimentanka1)
        ' Stores the item 04 coefficient as text alongside the other results.
        p_eoFNB市助成_情報.set根拠内容０５(sTankaSyogu.ToString)


        LogClass.OutDebugLog("施設_栄養士雇用補助費_賞与002 終了/ " & ret, "")

        Return ret

    End Function

End Module
