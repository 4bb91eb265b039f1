' Computes the rest-break childcare worker employment subsidy as one base amount and two bonus
' variants, and writes the amount and its breakdown into the ShiJoseiJoho passed by reference.
' Each function asks 単価取得2 to fill a correction-table entity, keyed by the subsidy record's
' business code, fiscal year, revision type, calculation type and variable type, plus the
' applicable month derived from the base date. A status of -1 ends the function before any result
' field is set. Item 01 supplies the unit price and item 02 the treatment improvement unit, which
' the facility's addition rate scales. The bonus variants also multiply by a percentage from item
' 03 or 04 and round the result through 端数計算.
Imports 請求ソフト.単価取得ロジック.eo

Module no852_施設_休憩休息保育士雇用費
    '単価取得
    'R4.6.1からの追加単価
    '根拠資料を更新（HPから取得）ver02.0
    Public Function 施設_休憩休息保育士雇用費001(iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer

        Dim ret As Integer

        ' The function returns the 単価取得2 status. On -1 it stops before it reads any table item. On
        ' any other value it returns that same status after it fills the result fields.
        LogClass.OutDebugLog("施設_休憩休息保育士雇用費001 開始", "")

        Dim s As String
        s = ""

        '適用年月の取得
        s = メイン処理.get適用年月(iKijunDT)

        '事業者用補正テーブルから、単価を取得する
        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ' 単価取得2 fills eoFZJigyoYokenJohou for these keys and the applicable month s. Only a return
        ' of -1 ends the function early; any other status goes on with whatever the entity holds.
        ret = 単価取得2(p_eoFNB市助成_情報.get事業コード(),
             "250",
             p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(),
             p_eoFNB市助成_情報.get保育所変数種別(),
             Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
             s, eoFZJigyoYokenJohou)


        If ret = -1 Then
            LogClass.OutDebugLog("施設_休憩休息保育士雇用費001 終了/ " & ret, "")
            Return ret
        End If


        ' Table items go through Val, which skips blanks and stops at the first non-numeric
        ' character. For example, ' 1200円' reads as 1200, and an empty item reads as 0.
        Dim 単価 As Long                              '単価
        Dim 処遇改善等加算I As Long                   '処遇改善等加算I
        Dim 加算率 As Integer                         '加算率

        '設定
        '単価
        単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString.Trim))
        処遇改善等加算I = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString.Trim))

        '加算率
        加算率 = p_eoFNB公定施設情報.get加算率

        Dim 端数処理桁数 As String         '端数処理桁数
        Dim 端数処理方法 As String         '端数処理方法
        端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        ' The addition rate applies only to the improvement unit, never to the unit price. For
        ' example, improvement 20 at rate 5 gives 100.
        Dim 処遇改善等加算I加算額 As Long    ''処遇改善等加算I加算額
        処遇改善等加算I加算額 = 処遇改善等加算I * 加算率     '端数処理の修正 パタ−ンが違います。

        'FN単位項目名
        Dim sFNTanniKoumokumei As String    'FN単位項目名
        Dim result加算額 As Decimal


        ' The per-unit total is held as text and parsed back below. With unit price 1000 and the
        ' 100 from above, it is '1100'.
        sFNTanniKoumokumei = 単価 + 処遇改善等加算I加算額

        ' Quantity comes from screen input 1 through Val, so a blank entry reads as 0 and makes
        ' the amount 0.
        Dim 数量 As Decimal   '数量
        数量 = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))


        ' This base variant applies no rounding step: 1100 × quantity 3 stores 3300 as the
        ' addition amount.
        result加算額 = Long.Parse(sFNTanniKoumokumei) * 数量
        p_eoFNB市助成_情報.set加算額(result加算額)


        ' The breakdown records the raw unit price, the unrated item 02 value, the rate and the
        ' quantity next to the amount.
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(単価)
        p_eoFNB市助成_情報.set結果処遇改善等単価(処遇改善等加算I)
        p_eoFNB市助成_情報.set結果加算率(加算率)
        p_eoFNB市助成_情報.set結果数量(数量)


        LogClass.OutDebugLog("施設_休憩休息保育士雇用費001 終了/ " & ret, "")
        Return ret

    End Function

    '賞与分
    Public Function 施設_休憩休息保育士雇用費_賞与001(iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        ' The lookup and status handling match the base function. The difference is that the
        ' amount is scaled by a percentage from item 03 and rounded before it is stored.
        Dim ret As Integer

        LogClass.OutDebugLog("施設_休憩休息保育士雇用費_賞与001 開始", "")

        Dim s As String
        s = ""

        '適用年月の取得
        s = メイン処理.get適用年月(iKijunDT)

        '事業者用補正テーブルから、単価を取得する
        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ret = 単価取得2(p_eoFNB市助成_情報.get事業コード(),
             "250",
             p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(),
             p_eoFNB市助成_情報.get保育所変数種別(),
             Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
             s, eoFZJigyoYokenJohou)


        If ret = -1 Then
            LogClass.OutDebugLog("施設_休憩休息保育士雇用費_賞与001 終了/ " & ret, "")
            Return ret
        End If

        Dim 単価 As Long                              '単価
        Dim 処遇改善等加算I As Long                   '処遇改善等加算I
        Dim 加算率 As Integer                         '加算率
        ' i100分率 holds the multiplier from table item 03. It is also stored as text in 根拠内容０５.
        Dim i100分率 As Decimal

        '設定
        '単価
        単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString.Trim))
        処遇改善等加算I = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString.Trim))

        '加算率
        加算率 = p_eoFNB公定施設情報.get加算率

        i100分率 = Decimal.Parse(Val(eoFZJigyoYokenJohou.get項目０３().ToString.Trim))


        Dim 端数処理桁数 As String         '端数処理桁数
        Dim 端数処理方法 As String         '端数処理方法
        端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        Dim 処遇改善等加算I加算額 As Long    ''処遇改善等加算I加算額
        処遇改善等加算I加算額 = 処遇改善等加算I * 加算率     '端数処理の修正 パタ−ンが違います。


        Dim 数量 As Decimal   '数量
        数量 = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        ' gaku receives the rounded amount as text from 端数計算.加算調整額端数処理２. That call is given the
        ' raw value, 100, and the facility's rounding digits and method.
        Dim gaku As String = String.Empty

        'R4.6.1 根拠資料変更による改修--------------------------------------START
        '2022/6/1以降と以前で計算方法が異なる。
        '以前の計算に関してはそれ迄の計算方法を踏襲。
        If iKijunDT < CDate("2022/06/01") Then
            端数計算.加算調整額端数処理２((単価 + 処遇改善等加算I加算額) * i100分率 * 数量, 100, 端数処理桁数, 端数処理方法, gaku)
        Else
            端数計算.加算調整額端数処理２((単価 + 処遇改善等加算I加算額) * i100分率, 100, 端数処理桁数, 端数処理方法, gaku)
            ' From 2022/06/01, one unit is rounded first and the result is multiplied by quantity,
            ' with Decimal.ToInt64 truncating toward zero. For example, a rounded unit of 55 at
            ' quantity 2.5 gives 137.5, stored as 137. Before that date the whole product,
            ' quantity included, is rounded once.
            gaku = Convert.ToString(Decimal.ToInt64(Decimal.Parse(gaku) * Decimal.Parse(数量)))
        End If
        'R4.6.1 根拠資料変更による改修--------------------------------------END

        p_eoFNB市助成_情報.set加算額(Long.Parse(gaku))

        ' As in the base function, 結果処遇改善等単価 holds the unrated item 02 value, not the rated
        ' amount.
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(単価)
        p_eoFNB市助成_情報.set結果処遇改善等単価(処遇改善等加算I)
        p_eoFNB市助成_情報.set結果加算率(加算率)
        p_eoFNB市助成_情報.set結果数量(数量)

        '根拠内容に単価()×100分率を表示する
        p_eoFNB市助成_情報.set根拠内容０５(i100分率.ToString)


        LogClass.OutDebugLog("施設_休憩休息保育士雇用費_賞与001 終了/ " & ret, "")
        Return ret

    End Function

    '賞与分 ２）の場合
    Public Function 施設_休憩休息保育士雇用費_賞与002(iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer

        ' This matches 賞与001 except that the percentage comes from item 04. Quantity is read
        ' before the lookup, which does not change the result because it depends only on screen
        ' input.
        Dim ret As Integer

        LogClass.OutDebugLog("施設_休憩休息保育士雇用費_賞与002 開始", "")

        Dim s As String
        s = ""

        '適用年月の取得
        s = メイン処理.get適用年月(iKijunDT)

        Dim 数量 As Decimal   '数量
        数量 = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        '事業者用補正テーブルから、単価を取得する
        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ret = 単価取得2(p_eoFNB市助成_情報.get事業コード(),
             "250",
             p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(),
             p_eoFNB市助成_情報.get保育所変数種別(),
             Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
             s, eoFZJigyoYokenJohou)

        If ret = -1 Then
            LogClass.OutDebugLog("施設_休憩休息保育士雇用費_賞与002 終了/ " & ret, "")
            Return ret
        End If

        Dim 単価 As Long                              '単価
        Dim 処遇改善等加算I As Long                   '処遇改善等加算I
        Dim 加算率 As Integer                         '加算率
        Dim i100分率 As Decimal

        '設定
        '単価
        単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString.Trim))
        処遇改善等加算I = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString.Trim))

        '加算率
        加算率 = p_eoFNB公定施設情報.get加算率

        ' Item 04 is the only source that differs from 賞与001. It drives both the bonus multiplier
        ' and the value shown in 根拠内容０５.
        i100分率 = Decimal.Parse(Val(eoFZJigyoYokenJohou.get項目０４().ToString.Trim))

        Dim 端数処理桁数 As String         '端数処理桁数
        Dim 端数処理方法 As String         '端数処理方法
        端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        Dim 処遇改善等加算I加算額 As Long    ''処遇改善等加算I加算額
        処遇改善等加算I加算額 = 処遇改善等加算I * 加算率     '端数処理の修正 パタ−ンが違います。

        Dim gaku As String = String.Empty

        'R4.6.1 根拠資料変更による改修--------------------------------------START
        '2022/6/1以降と以前で計算方法が異なる。
        '以前の計算に関してはそれ迄の計算方法を踏襲。
        If iKijunDT < CDate("2022/06/01") Then
            端数計算.加算調整額端数処理２((単価 + 処遇改善等加算I加算額) * i100分率 * 数量, 100, 端数処理桁数, 端数処理方法, gaku)
        Else
            端数計算.加算調整額端数処理２((単価 + 処遇改善等加算I加算額) * i100分率, 100, 端数処理桁数, 端数処理方法, gaku)
            ' The date rule is the same as in 賞与001: the rounded per-unit value times quantity,
            ' truncated to a whole number before Long.Parse stores it.
            gaku = Convert.ToString(Decimal.ToInt64(Decimal.Parse(gaku) * Decimal.Parse(数量)))
        End If
        'R4.6.1 根拠資料変更による改修--------------------------------------END

        p_eoFNB市助成_情報.set加算額(Long.Parse(gaku))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(単価)
        p_eoFNB市助成_情報.set結果処遇改善等単価(処遇改善等加算I)
        p_eoFNB市助成_情報.set結果加算率(加算率)
        p_eoFNB市助成_情報.set結果数量(数量)

        '根拠内容に単価()×100分率を表示する
        p_eoFNB市助成_情報.set根拠内容０５(i100分率.ToString)


        LogClass.OutDebugLog("施設_休憩休息保育士雇用費_賞与002 終了/ " & ret, "")
        Return ret
    End Function

End Module
