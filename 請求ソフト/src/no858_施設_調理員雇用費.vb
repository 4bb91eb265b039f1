' Computes the cook employment cost add-on for a facility in four variants, each writing its
' amounts into the ShiJoseiJoho object passed ByRef. Every variant turns iKijunDT into an
' applicable year-month with メイン処理.get適用年月. It then asks 単価取得2 for a unit-price row, keyed by the
' subsidy object's business code, the fixed code "250", year, revision class, price type and
' variable type, and filled into an EOFZJigyoYokenJohou. A -1 from 単価取得2 is handed back at once
' with nothing written. Otherwise the row's items, the facility's add-on rate and the screen
' quantity are combined and stored, and 結果値 is returned as the status.
Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.単価取得ロジック

Module no858_施設_調理員雇用費
    ''' <summary>
    ''' The amount is (item 01 + item 02 × facility add-on rate) × screen input 1. For example, item
    ''' 01 = 1000, item 02 = 200, rate 3 and input 2 give 200 × 3 = 600, a sum of 1600 and an add-on
    ''' amount of 3200. The row items, the rate and the quantity are also stored as result fields so
    ''' the basis of the amount can be shown.
    ''' </summary>
    Public Function 施設_調理員雇用費001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_調理員雇用費001
        '   機能   : 施設_調理員雇用費の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_調理員雇用費001 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 結果値 As Integer

        Dim 項目０１ As Long
        Dim 項目０２ As Long
        Dim 加算率 As Integer
        Dim 画面入力値１ As Decimal
        Dim 加算計 As String

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim 項目０１data As String = String.Empty
        ' Receives the looked-up price row; only the year-month and the subsidy object's codes
        ' select it here, with every optional key argument left blank.
        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou

        結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                          "250", _
                           p_eoFNB市助成_情報.get年度(), _
                           p_eoFNB市助成_情報.get改正区分(), _
                           p_eoFNB市助成_情報.get公定価格算定種別(), _
                           p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                           適用年月, eo事業者区分)

        ' -1 is the only failure value checked; any other value continues and is passed back to
        ' the caller unchanged at the end.
        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_調理員雇用費001 終了/ " & 結果値, "")
            施設_調理員雇用費001 = 結果値
            Exit Function
        End If

        項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        項目０２ = Long.Parse(Val(eo事業者区分.get項目０２().ToString.Trim()))

        加算率 = p_eoFNB公定施設情報.get加算率()
        Dim 端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim 端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()

        ' Long × Integer is evaluated in Long, so the rate-weighted item 02 is not limited to
        ' Integer range; a blank or non-numeric item reaches this point as 0 through Val, which
        ' makes the term 0.
        Dim 加算後値 As Long = 項目０２ * 加算率

        画面入力値１ = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim()))

        加算計 = CStr(項目０１ + 加算後値)

        ' The sum is multiplied as a Decimal by the possibly fractional screen input, then CType
        ' to Long rounds to the nearest whole number with halves going to the even number: 1600 ×
        ' 2.5 gives 4000, but 1001 × 0.5 = 500.5 becomes 500.
        p_eoFNB市助成_情報.set加算額(CType(CType(Long.Parse(加算計), Decimal) * 画面入力値１, Long))
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(項目０１)
        p_eoFNB市助成_情報.set結果処遇改善等単価(項目０２)
        p_eoFNB市助成_情報.set結果加算率(加算率)
        p_eoFNB市助成_情報.set結果数量(画面入力値１)
        LogClass.OutDebugLog("施設_調理員雇用費001 終了/ " & 結果値, "")
        施設_調理員雇用費001 = 結果値
        Exit Function

    End Function
    ''' <summary>
    ''' Reduction variant: the lookup is the same as in the first function, but only item 01 is
    ''' used. It becomes both the unit price and the add-on amount, with a fixed quantity of 1, and
    ''' the facility's rate and the screen input play no part.
    ''' </summary>
    Public Function 施設_調理員雇用費002(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_調理員雇用費002
        '   機能   : 施設_調理員雇用費の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_調理員雇用費002 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 結果値 As Integer

        Dim 減額項目０１ As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim 減額項目０１data As String = String.Empty
        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou

        結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                          "250", _
                           p_eoFNB市助成_情報.get年度(), _
                           p_eoFNB市助成_情報.get改正区分(), _
                           p_eoFNB市助成_情報.get公定価格算定種別(), _
                           p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                           適用年月, eo事業者区分)

        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_調理員雇用費002 終了/ " & 結果値, "")
            施設_調理員雇用費002 = 結果値
            Exit Function
        End If

        減額項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        p_eoFNB市助成_情報.set結果単価(減額項目０１)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set加算額(減額項目０１)
        p_eoFNB市助成_情報.set結果数量(1)
        LogClass.OutDebugLog("施設_調理員雇用費002 終了/ " & 結果値, "")
        施設_調理員雇用費002 = 結果値
        Exit Function

    End Function
    ''' <summary>
    ''' Bonus variant: the per-unit base (item 01 + item 02 × rate) is multiplied by the row's item
    ''' 03, held in 項目０５, and by the screen quantity. The result is rounded through 端数計算.加算調整額端数処理２
    ''' using 100 and the facility's rounding digits and method. Where the rounding happens depends
    ''' on iKijunDT, as shown below.
    ''' </summary>
    Public Function 施設_調理員雇用費_賞与001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_調理員雇用費_賞与001
        '   機能   : 施設_調理員雇用費_賞与の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_調理員雇用費_賞与001 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 結果値 As Integer

        Dim 項目０１ As Long
        Dim 項目０２ As Long
        Dim 加算率 As Integer
        ' Filled from the row's item 03 despite its name, and stored as basis text 05 at the end;
        ' the second bonus function fills it from item 04 instead.
        Dim 項目０５ As Decimal
        Dim 端数処理桁数 As String
        Dim 端数処理方法 As String
        Dim 画面項目０１ As Decimal
        Dim 加算後値 As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim 項目０１data As String = String.Empty
        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou

        結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                          "250", _
                           p_eoFNB市助成_情報.get年度(), _
                           p_eoFNB市助成_情報.get改正区分(), _
                           p_eoFNB市助成_情報.get公定価格算定種別(), _
                           p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                           適用年月, eo事業者区分)

        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_調理員雇用費_賞与001 終了/ " & 結果値, "")
            施設_調理員雇用費_賞与001 = 結果値
            Exit Function
        End If

        項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        項目０２ = Long.Parse(Val(eo事業者区分.get項目０２().ToString.Trim()))

        加算率 = p_eoFNB公定施設情報.get加算率()

        項目０５ = Decimal.Parse(Val(eo事業者区分.get項目０３().ToString.Trim()))

        端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        加算後値 = 項目０２ * 加算率

        画面項目０１ = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim()))

        ' Filled as text by 端数計算.加算調整額端数処理２ and parsed to Long afterwards, so the code relies on
        ' that call writing a numeric string here.
        Dim 加算調整額 As String = String.Empty
        ' The Date is compared with a date string that VB converts. Before the cutoff, the whole
        ' product including the quantity is rounded once. From the cutoff on, only the per-unit
        ' amount is rounded, then multiplied by the quantity, with Decimal.ToInt64 dropping any
        ' fraction. For example, with base 1600, item 0.5 and quantity 3, the older path rounds
        ' 2400 and the newer path rounds 800 and multiplies it by 3. The two paths can differ once
        ' the per-unit amount has a fraction.
        If iKijunDT < "2022/06/01" Then
            端数計算.加算調整額端数処理２((項目０１ + 加算後値) * 項目０５ * 画面項目０１, 100, 端数処理桁数, 端数処理方法, 加算調整額)
        Else
            端数計算.加算調整額端数処理２((項目０１ + 加算後値) * 項目０５, 100, 端数処理桁数, 端数処理方法, 加算調整額)
            加算調整額 = Convert.ToString(Decimal.ToInt64(Decimal.Parse(加算調整額) * Decimal.Parse(画面項目０１)))
        End If

        p_eoFNB市助成_情報.set加算額(Long.Parse(加算調整額))
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(項目０１)
        p_eoFNB市助成_情報.set結果処遇改善等単価(項目０２)
        p_eoFNB市助成_情報.set結果加算率(加算率)
        p_eoFNB市助成_情報.set結果数量(画面項目０１)
        p_eoFNB市助成_情報.set根拠内容０５(項目０５.ToString)
        LogClass.OutDebugLog("施設_調理員雇用費_賞与001 終了/ " & 結果値, "")
        施設_調理員雇用費_賞与001 = 結果値
        Exit Function

    End Function

    ''' <summary>
    ''' Same calculation as the first bonus function, except that the multiplier comes from the
    ''' row's item 04. The screen quantity is read before the lookup, which is harmless because none
    ''' of the lookup's arguments depend on it.
    ''' </summary>
    Public Function 施設_調理員雇用費_賞与002(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_調理員雇用費_賞与002
        '   機能   : 施設_調理員雇用費_賞与の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_調理員雇用費_賞与002 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 結果値 As Integer

        Dim 項目０１ As Long
        Dim 項目０２ As Long
        Dim 加算率 As Integer
        Dim 項目０５ As Decimal
        Dim 端数処理桁数 As String
        Dim 端数処理方法 As String
        Dim 画面項目０１ As Decimal
        Dim 加算後値 As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim 項目０１data As String = String.Empty

        画面項目０１ = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim()))
        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou
        結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                          "250", _
                           p_eoFNB市助成_情報.get年度(), _
                           p_eoFNB市助成_情報.get改正区分(), _
                           p_eoFNB市助成_情報.get公定価格算定種別(), _
                           p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                           適用年月, eo事業者区分)

        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_調理員雇用費_賞与002 終了/ " & 結果値, "")
            施設_調理員雇用費_賞与002 = 結果値
            Exit Function
        End If

        項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        項目０２ = Long.Parse(Val(eo事業者区分.get項目０２().ToString.Trim()))

        加算率 = p_eoFNB公定施設情報.get加算率()

        項目０５ = Decimal.Parse(Val(eo事業者区分.get項目０４().ToString.Trim()))

        端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        加算後値 = 項目０２ * 加算率

        Dim 加算調整額 As String = String.Empty
        ' Same cutoff rule as the first bonus function: a single rounding over the full product
        ' before it; after it, per-unit rounding followed by a truncating multiplication by the
        ' quantity.
        If iKijunDT < "2022/06/01" Then
            端数計算.加算調整額端数処理２((項目０１ + 加算後値) * 項目０５ * 画面項目０１, 100, _
                                         端数処理桁数, 端数処理方法, 加算調整額)
        Else
            端数計算.加算調整額端数処理２((項目０１ + 加算後値) * 項目０５, 100, _
                                         端数処理桁数, 端数処理方法, 加算調整額)
            加算調整額 = Convert.ToString(Decimal.ToInt64(Decimal.Parse(加算調整額) * Decimal.Parse(画面項目０１)))
        End If

        p_eoFNB市助成_情報.set加算額(Long.Parse(加算調整額))
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(項目０１)
        p_eoFNB市助成_情報.set結果処遇改善等単価(項目０２)
        p_eoFNB市助成_情報.set結果加算率(加算率)
        p_eoFNB市助成_情報.set結果数量(画面項目０１)
        p_eoFNB市助成_情報.set根拠内容０５(項目０５.ToString)
        LogClass.OutDebugLog("施設_調理員雇用費_賞与002 終了/ " & 結果値, "")
        施設_調理員雇用費_賞与002 = 結果値
        Exit Function

    End Function

End Module
