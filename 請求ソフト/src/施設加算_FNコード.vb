''' <summary>
''' Computes municipal subsidy additions for a facility. Each calculator reads screen inputs from
''' the ShiJoseiJoho object and resolves the applied year-month from the base date. It then fetches
''' a unit-price record through 単価取得.単価取得2 with the fixed key "250" plus the object's business code,
''' fiscal year, revision class and calculation kinds. A -1 from that lookup is returned at once
''' with no result field set. Otherwise amount, addition name, unit price and quantity are written
''' back into the same object, so callers read results there. The FNコード module supplies the addition
''' name and other values by querying the "FNコード" table through Npgsql, keyed by system code and a
''' date inside each row's validity range.
''' </summary>
Module no926_施設_産休代替等臨時職員等雇用費_栄養士＿准看護師
    ''' <summary>
    ''' Caps the first screen input at the table price k1 and multiplies the chosen unit by the
    ''' second input; for k1 = 50000, input 1 = 80000 and input 2 = 2, the addition is 100000 and
    ''' the result unit price is 50000.
    ''' </summary>
    Public Function 施設_産休代替等臨時職員等雇用費_栄養士＿准看護師001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_産休代替等臨時職員等雇用費_栄養士・准看護師001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)


        'パラメータ
        '２．入力値１
        Dim p_kazukazu As Long
        ' Val reads the leading numeric part of the text and yields 0 for blank or non-numeric
        ' text; its Double result goes back through text into Long.Parse, so the input is expected
        ' to be a whole number.
        p_kazukazu = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))

        '３．入力値２
        Dim p_kazukazu2 As Double

        ' A blank second input counts as zero, which makes the addition zero; any other text is
        ' converted implicitly to Double, so non-numeric text raises a conversion error here
        ' instead of becoming 0 as Val would.
        If p_eoFNB市助成_情報.get画面入力値２.ToString.Trim = "" Then
            p_kazukazu2 = 0
        Else
            p_kazukazu2 = p_eoFNB市助成_情報.get画面入力値２.ToString.Trim
        End If


        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' The record filled here carries the unit price in item 01, and the Integer return code is
        ' the only failure signal this function checks.
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        ' On -1 the function returns before any result field is set, so the object keeps whatever
        ' it held before the call.
        If ret = -1 Then
            LogClass.OutDebugLog("施設_産休代替等臨時職員等雇用費_栄養士・准看護師001 終了/ " & ret, "")
            Return ret
        Else
            '市助成単価：ｋ2（税抜）
            Dim k1 As Long
            ' A blank item 01 yields k1 = 0, and then any positive first input takes the capped
            ' branch with an addition of zero.
            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            '４．基準額
            'a=K1

            If k1 < p_kazukazu Then
                p_eoFNB市助成_情報.set加算額(k1 * p_kazukazu2)
                p_eoFNB市助成_情報.set結果単価(k1)
            Else
                ' When k1 equals the input, the input is used exactly as entered; only a strictly
                ' larger k1 sends it through ToRoundDown with -1, and that result replaces
                ' p_kazukazu.
                If k1 > p_kazukazu Then
                    p_kazukazu = CLng(ToRoundDown(Double.Parse(p_kazukazu), -1)).ToString
                End If
                ' In this branch the unit is the first input, possibly after ToRoundDown, not k1,
                ' and that same value becomes the result unit price.
                p_eoFNB市助成_情報.set加算額(p_kazukazu * p_kazukazu2)
                p_eoFNB市助成_情報.set結果単価(p_kazukazu)
            End If

            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            ' k1 is recorded whichever branch ran, while basis content 05 reads back the unit
            ' price just set, so it reflects the branch that was taken.
            p_eoFNB市助成_情報.set結果処遇改善等単価(k1)
            p_eoFNB市助成_情報.set根拠内容０５(p_eoFNB市助成_情報.get結果単価)
            ' Quantity is rebuilt from the raw second input through Val and Decimal rather than
            ' from p_kazukazu2, so a blank entry is recorded as 0.
            p_eoFNB市助成_情報.set結果数量(CStr(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値２.ToString.Trim))))

            LogClass.OutDebugLog("施設_産休代替等臨時職員等雇用費_栄養士・准看護師001 終了/ " & ret, "")
            Return ret
        End If
    End Function

End Module

Module no885_施設_短時間利用延長保育_夕
    ''' <summary>
    ''' Multiplies the looked-up unit k1 by the first screen input, for example 1200 × 15 = 18000,
    ''' and records k1 and the input as unit price and quantity.
    ''' </summary>
    Public Function 施設_短時間利用延長保育_夕001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_短時間利用延長保育_夕001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        Dim p_kazukazu As Long   'パラメータ
        p_kazukazu = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))


        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_短時間利用延長保育_夕001 終了/ " & ret, "")
            Return ret
        Else
            '市助成単価：ｋ2（税抜）
            Dim k1 As Long
            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            Dim strKingaku As String = String.Empty
            ' The Long product is turned into text and parsed back into a Long for set加算額; the
            ' round trip keeps the value, and with default integer overflow checking a product
            ' beyond Long's range throws at the multiplication.
            strKingaku = k1 * p_kazukazu

            '加算額
            p_eoFNB市助成_情報.set加算額(Long.Parse(strKingaku))
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            p_eoFNB市助成_情報.set結果単価(k1)
            ' The quantity is the screen input itself, so unit price × quantity reproduces the
            ' stored amount.
            p_eoFNB市助成_情報.set結果数量(p_kazukazu)
            LogClass.OutDebugLog("施設_短時間利用延長保育_夕001 終了/ " & ret, "")
            Return ret
        End If
    End Function

End Module

Module no884_施設_短時間利用延長保育_朝
    ''' <summary>
    ''' Performs the same calculation as the 夕 variant: k1 times the first screen input, with the
    ''' product passed through text before it is stored as the addition.
    ''' </summary>
    Public Function 施設_短時間利用延長保育_朝001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_短時間利用延長保育_朝001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        Dim p_kazukazu As Long   'パラメータ
        ' A blank or non-numeric first input becomes 0 through Val, so the addition is 0 rather
        ' than an error.
        p_kazukazu = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))


        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_短時間利用延長保育_朝001 終了/ " & ret, "")
            Return ret
        Else
            '市助成単価：ｋ2（税抜）
            Dim k1 As Long
            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            Dim strKingaku As String = String.Empty
            strKingaku = k1 * p_kazukazu

            '加算額
            p_eoFNB市助成_情報.set加算額(Long.Parse(strKingaku))
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            p_eoFNB市助成_情報.set結果単価(k1)
            p_eoFNB市助成_情報.set結果数量(p_kazukazu)
            LogClass.OutDebugLog("施設_短時間利用延長保育_朝001 終了/ " & ret, "")
            Return ret
        End If
    End Function

End Module

Module no887_施設_８時間超保育実施加算_実施日数
    ''' <summary>
    ''' Multiplies the looked-up unit k1 by the first screen input; with k1 = 300 and an input of
    ''' 20, the addition is 6000.
    ''' </summary>
    Public Function 施設_８時間超保育実施加算_実施日数001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_８時間超保育実施加算_実施日数001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        Dim p_kazukazu As Long   'パラメータ
        p_kazukazu = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))


        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_８時間超保育実施加算_実施日数001 終了/ " & ret, "")
            Return ret
        Else
            '市助成単価：ｋ2（税抜）
            Dim k1 As Long
            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            '加算額
            p_eoFNB市助成_情報.set加算額(k1 * p_kazukazu)
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            p_eoFNB市助成_情報.set結果単価(k1)
            p_eoFNB市助成_情報.set結果数量(p_kazukazu)
            LogClass.OutDebugLog("施設_８時間超保育実施加算_実施日数001 終了/ " & ret, "")
            Return ret
        End If
    End Function

    ''' <summary>
    ''' Multiplies k1 by both screen inputs: k1 = 300, input 1 = 10 and input 2 = 4 give 12000. Only
    ''' input 1 is recorded as the quantity, so unit price × quantity differs from the amount
    ''' whenever input 2 is not 1.
    ''' </summary>
    Public Function 施設_８時間超保育実施加算_実施日数002(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_８時間超保育実施加算_実施日数002 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        Dim p_kazukazu As Long   'パラメータ
        p_kazukazu = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))

        Dim p_kazukazu1 As Long
        ' Input 2 is parsed like input 1, so a blank value makes the whole addition zero.
        p_kazukazu1 = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値２.ToString.Trim))

        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_８時間超保育実施加算_実施日数002 終了/ " & ret, "")
            Return ret
        Else
            '市助成単価：ｋ2（税抜）
            Dim k1 As Long
            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            '加算額
            p_eoFNB市助成_情報.set加算額(k1 * p_kazukazu * p_kazukazu1)
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            p_eoFNB市助成_情報.set結果単価(k1)
            p_eoFNB市助成_情報.set結果数量(p_kazukazu)
            LogClass.OutDebugLog("施設_８時間超保育実施加算_実施日数002 終了/ " & ret, "")
            Return ret
        End If
    End Function
End Module

Module no888_施設_８時間超保育実施加算_延児童数
    ''' <summary>
    ''' Uses the same formula as 実施日数001: unit k1 times the first screen input, with k1 and that
    ''' input kept as unit price and quantity.
    ''' </summary>
    Public Function 施設_８時間超保育実施加算_延児童数001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_８時間超保育実施加算_延児童数001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        Dim p_kazukazu As Long   'パラメータ
        p_kazukazu = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))


        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_８時間超保育実施加算_延児童数001 終了/ " & ret, "")
            Return ret
        Else
            '市助成単価：ｋ2（税抜）
            Dim k1 As Long
            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            '加算額
            p_eoFNB市助成_情報.set加算額(k1 * p_kazukazu)
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            p_eoFNB市助成_情報.set結果単価(k1)
            p_eoFNB市助成_情報.set結果数量(p_kazukazu)
            LogClass.OutDebugLog("施設_８時間超保育実施加算_延児童数001 終了/ " & ret, "")
            Return ret
        End If
    End Function
End Module

Module no886_施設_延長保育費加算
    ''' <summary>
    ''' Looks up a record keyed additionally by a class derived from the facility's calculation
    ''' parameter 1, then adds items 01 and 02 into one flat amount.
    ''' </summary>
    Public Function 施設_延長保育費加算001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                     ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_延長保育費加算001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        ' The parameter is prefixed with "00" and passed to Module1.Right with length 2. The
        ' result fills the fourth optional key slot of 単価取得2, the only calculator here that sets
        ' one of those slots.
        Dim hanteiKubun As String = Module1.Right("00" & p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim, 2)

        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, hanteiKubun, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_延長保育費加算001 終了/ " & ret, "")
            Return ret
        Else

            Dim k1 As Long
            Dim k2 As Long

            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))
            ' Blank items parse to 0 through Val, so a record with only item 01 set yields k1
            ' alone.
            k2 = Long.Parse(Val(rec_事業用途.get項目０２.ToString.Trim))

            '加算額
            p_eoFNB市助成_情報.set加算額(k1 + k2)
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            p_eoFNB市助成_情報.set結果単価(k1 + k2)
            ' Quantity is fixed at 1 because the amount stored above equals the unit price.
            p_eoFNB市助成_情報.set結果数量(1)
            LogClass.OutDebugLog("施設_延長保育費加算001 終了/ " & ret, "")
            Return ret
        End If
    End Function

End Module

Module no850_施設_市処遇改善等加算Ⅱ
    ''' <summary>
    ''' Takes the addition directly from the facility's calculation parameter 1 rather than from the
    ''' price table, yet the table lookup must still succeed, since a -1 result returns before any
    ''' field is set.
    ''' </summary>
    Public Function 施設_市処遇改善等加算Ⅱ001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                     ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("施設_市処遇改善等加算Ⅱ001 開始", "")

        Dim ret As Integer
        Dim hanteinenngetu As String = ""

        hanteinenngetu = メイン処理.get適用年月(iKijunDT)

        Dim k2 As Long
        ' The parameter is parsed before the lookup, so text that Long.Parse rejects fails the
        ' call even when the lookup would have returned -1.
        k2 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim))  'パラメータ

        Dim rec_事業用途 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ret = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                p_eoFNB市助成_情報.get年度, p_eoFNB市助成_情報.get改正区分, p_eoFNB市助成_情報.get公定価格算定種別, p_eoFNB市助成_情報.get保育所変数種別,
                                Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, hanteinenngetu, rec_事業用途)
        If ret = -1 Then
            LogClass.OutDebugLog("施設_市処遇改善等加算Ⅱ001 終了/ " & ret, "")
            Return ret
        Else

            Dim k1 As Long

            k1 = Long.Parse(Val(rec_事業用途.get項目０１.ToString.Trim))

            Dim a As Long
            '★入所児童数の条件により加算額が変わる
            a = k2

            '加算額
            p_eoFNB市助成_情報.set加算額(a)
            p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
            ' Unlike the other calculators, the unit price is recorded as 0 and the amount also
            ' goes into basis content 05.
            p_eoFNB市助成_情報.set結果単価(0)
            p_eoFNB市助成_情報.set根拠内容０５(a)
            LogClass.OutDebugLog("施設_市処遇改善等加算Ⅱ001 終了/ " & ret, "")
            Return ret
        End If
    End Function

End Module

Module FNコード
    ''' <summary>
    ''' Returns 分類コード7 from the first type-020417 row whose 分類コード1 is '08', whose system code
    ''' matches and which is valid on the base date, or "00" when none matches.
    ''' </summary>
    Public Function Get_FNコード_020417(ByVal iKijunDT As Date, ByVal iCODE As String) As String

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT ""分類コード7"" AS X")
        sql.Append(" FROM ""FNコード""  ")
        sql.Append(" WHERE ""コード種別ID""   = '020417' ")
        sql.Append(" AND   ""分類コード1""    = '08' ")
        sql.Append(" AND   ""システムコード"" = @iCODE ")
        ' The base date is formatted as yyyyMMdd and compared as text, and BETWEEN is inclusive at
        ' both ends. A NULL start or end becomes '10000101' or '99981231', leaving the range open
        ' on that side.
        sql.Append(" AND   '" & Format(iKijunDT, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

        'コネクション
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)

        Dim cmd As New Npgsql.NpgsqlCommand

        Dim da As Npgsql.NpgsqlDataAdapter
        Dim ds As New DataSet

        'SQL発行
        da = New Npgsql.NpgsqlDataAdapter(sql.ToString, con)
        ' If(iCODE, "") turns Nothing into an empty string so the parameter always carries a
        ' value.
        da.SelectCommand.Parameters.AddWithValue("@iCODE", If(iCODE, ""))
        ' Fill opens and closes a closed connection by itself, so no explicit Open is needed
        ' before it.
        da.Fill(ds, "M_CODE")

        'データが取得できた場合
        If ds.Tables(0).Rows.Count > 0 Then
            ' Only the first row is read and the query has no ORDER BY, so when several rows
            ' match, the database decides which one is returned.
            Get_FNコード_020417 = ds.Tables(0).Rows(0)("X")
        Else
            Get_FNコード_020417 = "00"
        End If

    End Function
    ''' <summary>
    ''' Returns コード名称 for the system code under type 020417 on the base date, without the 分類コード1
    ''' filter, or an empty string when nothing matches. Every calculator above stores this as the
    ''' addition name, passing 保育所変数種別 as the code.
    ''' </summary>
    Public Function Get_FNコード_加算名(ByVal iKijunDT As Date, ByVal iCODE As String) As String

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT ""コード名称"" AS X")
        sql.Append(" FROM ""FNコード""  ")
        sql.Append(" WHERE ""コード種別ID""   = '020417' ")
        sql.Append(" AND   ""システムコード"" = @iCODE ")
        sql.Append(" AND   '" & Format(iKijunDT, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

        'コネクション
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)

        Dim cmd As New Npgsql.NpgsqlCommand

        Dim da As Npgsql.NpgsqlDataAdapter
        Dim ds As New DataSet

        'SQL発行
        da = New Npgsql.NpgsqlDataAdapter(sql.ToString, con)
        da.SelectCommand.Parameters.AddWithValue("@iCODE", If(iCODE, ""))
        da.Fill(ds, "M_CODE")

        'データが取得できた場合
        If ds.Tables(0).Rows.Count > 0 Then
            Get_FNコード_加算名 = ds.Tables(0).Rows(0)("X")
        Else
            Get_FNコード_加算名 = ""
        End If

    End Function
    ''' <summary>
    ''' Reads the column named by Code_Name from the type-028432 row for the code that is valid on
    ''' the given date, or returns "00" when none matches.
    ''' </summary>
    Public Function Get_FNコード_028432(ByVal Code_Name As String, ByVal iKijunDT As String, ByVal iCODE As String) As String

        Dim sql As New System.Text.StringBuilder
        ' Column names cannot be bound as parameters, so Code_Name is spliced in as a quoted
        ' identifier with each embedded double quote doubled, which keeps the text inside the
        ' identifier.
        sql.Append(" SELECT """ & Replace(Code_Name, """", """""") & """ AS X")
        sql.Append(" FROM ""FNコード""  ")
        sql.Append(" WHERE ""コード種別ID""   = '028432' ")
        sql.Append(" AND   ""システムコード"" = @iCODE ")
        ' The date arrives as a string parameter and is compared as text with the stored bounds.
        ' It needs the same eight-digit form as the COALESCE defaults for the range check to hold.
        sql.Append(" AND   @iKijunDT BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

        'コネクション
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)

        Dim cmd As New Npgsql.NpgsqlCommand

        Dim da As Npgsql.NpgsqlDataAdapter
        Dim ds As New DataSet

        'SQL発行
        da = New Npgsql.NpgsqlDataAdapter(sql.ToString, con)
        da.SelectCommand.Parameters.AddWithValue("@iCODE", If(iCODE, ""))
        da.SelectCommand.Parameters.AddWithValue("@iKijunDT", If(iKijunDT, ""))
        da.Fill(ds, "M_CODE")

        'データが取得できた場合
        If ds.Tables(0).Rows.Count > 0 Then
            Get_FNコード_028432 = ds.Tables(0).Rows(0)("X")
        Else
            Get_FNコード_028432 = "00"
        End If

    End Function

    ''' <summary>
    ''' Uses the same query shape as Get_FNコード_028432 but for type 028429, and an unmatched code
    ''' yields an empty string instead of "00".
    ''' </summary>
    Public Function Get_FNコード_028429(ByVal Code_Name As String, ByVal iKijunDT As String, ByVal iCODE As String) As String

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT """ & Replace(Code_Name, """", """""") & """ AS X")
        sql.Append(" FROM ""FNコード""  ")
        sql.Append(" WHERE ""コード種別ID""   = '028429' ")
        sql.Append(" AND   ""システムコード"" = @iCODE ")
        sql.Append(" AND   @iKijunDT BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

        'コネクション
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)

        Dim cmd As New Npgsql.NpgsqlCommand

        Dim da As Npgsql.NpgsqlDataAdapter
        Dim ds As New DataSet

        'SQL発行
        da = New Npgsql.NpgsqlDataAdapter(sql.ToString, con)
        da.SelectCommand.Parameters.AddWithValue("@iCODE", If(iCODE, ""))
        da.SelectCommand.Parameters.AddWithValue("@iKijunDT", If(iKijunDT, ""))
        da.Fill(ds, "M_CODE")

        'データが取得できた場合
        If ds.Tables(0).Rows.Count > 0 Then
            Get_FNコード_028429 = ds.Tables(0).Rows(0)("X")
        Else
            Get_FNコード_028429 = ""
        End If

    End Function


    ''' <summary>
    ''' Returns コード略語1 for the code under type 020424 that is valid on the given date string, or an
    ''' empty string when none matches.
    ''' </summary>
    Public Function Get_FNコード_020424(ByVal iKijunDT As String, ByVal iCODE As String) As String

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT ""コード略語1"" AS X")
        sql.Append(" FROM ""FNコード""  ")
        sql.Append(" WHERE ""コード種別ID""   = '020424' ")
        sql.Append(" AND   ""システムコード"" = @iCODE ")
        sql.Append(" AND   @iKijunDT BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

        'コネクション
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)

        Dim cmd As New Npgsql.NpgsqlCommand

        Dim da As Npgsql.NpgsqlDataAdapter
        Dim ds As New DataSet

        'SQL発行
        da = New Npgsql.NpgsqlDataAdapter(sql.ToString, con)
        da.SelectCommand.Parameters.AddWithValue("@iCODE", If(iCODE, ""))
        da.SelectCommand.Parameters.AddWithValue("@iKijunDT", If(iKijunDT, ""))
        da.Fill(ds, "M_CODE")

        'データが取得できた場合
        If ds.Tables(0).Rows.Count > 0 Then
            Get_FNコード_020424 = ds.Tables(0).Rows(0)("X")
        Else
            Get_FNコード_020424 = ""
        End If

    End Function

End Module
