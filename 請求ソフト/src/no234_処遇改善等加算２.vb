''' <summary>
'''任意事業単価取得
''' </summary>
''' <remarks></remarks>
Module no234_処遇改善等加算２

    ''' <summary>
    ''' 処遇改善等加算２001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定加算２情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 処遇改善等加算２001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("処遇改善等加算２001 開始：" & p_eoFNB公定加算２情報.get公定価格算定種別(), "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        ' Parameter 1 holds two comma-separated numbers: A at index 0 and B at index 1. If it has
        ' fewer than two entries, or either entry is not numeric, this throws instead of returning
        ' -1.
        Dim wKeisanYokenParams() As String = p_eoFNB公定施設情報.get計算用パラメータ１().Split(",")
        'A:実年齢３－５歳児であって２号認定子ども数の単位時間（20時間）にある子ども数
        Dim wtannkaA As Decimal = Decimal.Parse(wKeisanYokenParams(0))
        'B:実年齢３－５歳児であって３号認定子ども数の単位時間（20時間）にある子ども数
        Dim wtannkaB As Decimal = Decimal.Parse(wKeisanYokenParams(1))
        '初日の利用子ども数
        Dim wHatsubiKosudaSu As Integer = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim

        '単価取得
        Dim eo処遇改善等加算JJ１ As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Looks up the category "230" row keyed by the add-on's business code, year, revision
        ' class, pricing type, variable type and applicable month. Item 01 and item 02 of the
        ' result feed both the amount and the basis fields.
        rtn = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード(), "230", p_eoFNB公定加算２情報.get年度(), p_eoFNB公定加算２情報.get改正区分(), p_eoFNB公定加算２情報.get公定価格算定種別(), p_eoFNB公定加算２情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eo処遇改善等加算JJ１)

        ' On -1 the function returns at once and leaves the add-on amount and basis fields
        ' untouched.
        If rtn = -1 Then
            LogClass.OutDebugLog("処遇改善等加算２001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wtekacc(1) As Long
        ' Val turns a blank item into 0, so a missing table value gives a zero unit rather than an
        ' exception.
        wtekacc(0) = Long.Parse(Val(eo処遇改善等加算JJ１.get項目０１().ToString.Trim)) '事業単価
        wtekacc(1) = Long.Parse(Val(eo処遇改善等加算JJ１.get項目０２().ToString.Trim)) '処遇改善等加算単価

        '４号の場合２号、 ３号に区分け
        If p_eoFNB公定加算２情報.get公定価格算定種別() = "03" OrElse p_eoFNB公定加算２情報.get公定価格算定種別() = "04" Then
            ' For pricing types "03" and "04", each unit is halved, multiplied by the first-day
            ' count from parameter 2, and stored back as Long. For example, unit 1000 with count 4
            ' gives 500 × 4 = 2000.
            wtekacc(0) = (wtekacc(0) / 2) * wHatsubiKosudaSu
            wtekacc(1) = (wtekacc(1) / 2) * wHatsubiKosudaSu
        End If

        '●端数処理に使う項目を取得
        Dim strPrmHasuSyoriketasu As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim strPrmHasuSyorihouhou As String = p_eoFNB公定施設情報.get端数処理方法
        Dim hasuHomonID As String = p_eoFNB公定施設情報.get予備０７

        '初日の子ども数は現在保管してる施設公定情報から取得するように改定
        Dim wHatsubiKosudaSuKintou As Long
        ' This reads the pricing type from the facility record, not from the add-on record tested
        ' above, so the two checks can take different branches.
        Select Case p_eoFNB公定施設情報.get公定価格算定種別()
            Case "03"
                wHatsubiKosudaSuKintou = p_eoFNB公定施設情報.get初日１号認定児童数()
            Case "04"
                wHatsubiKosudaSuKintou = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()
            Case Else
                wHatsubiKosudaSuKintou = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString.Trim))
        End Select

        '加算額=A*単価１+B*単価２
        Dim wKasanngaku As Long = 0
        Dim wHasu As String = String.Empty
        ' The raw total and the first-day count go to the rounding routine, which writes its
        ' result as a string into wHasu. For example, under another pricing type, A=2, B=3 and
        ' units 1000 and 200 give 2×1000 + 3×200 = 2600 before rounding.
        Call 端数計算.加算調整額端数処理２(((wtekacc(0) * wtannkaA) + (wtekacc(1) * wtannkaB)), wHatsubiKosudaSuKintou, strPrmHasuSyoriketasu, strPrmHasuSyorihouhou, wHasu)
        wKasanngaku = Long.Parse(wHasu)

        '加算額をセット
        p_eoFNB公定加算２情報.set加算額(wKasanngaku)

        '--- 追加 --->
        p_eoFNB公定加算２情報.set根拠内容名称０１("人数Ａ")
        p_eoFNB公定加算２情報.set根拠内容名称０２("人数Ｂ")
        p_eoFNB公定加算２情報.set根拠内容名称０３("単価１")
        p_eoFNB公定加算２情報.set根拠内容名称０４("単価２")
        p_eoFNB公定加算２情報.set根拠内容名称０５("初日の利用子ども数")

        p_eoFNB公定加算２情報.set根拠内容０１(Convert.ToString(wtannkaA))
        p_eoFNB公定加算２情報.set根拠内容０２(Convert.ToString(wtannkaB))
        ' Basis values 03 and 04 are the raw table items, so under types "03" and "04" they show
        ' the unhalved units.
        p_eoFNB公定加算２情報.set根拠内容０３(eo処遇改善等加算JJ１.get項目０１())
        p_eoFNB公定加算２情報.set根拠内容０４(eo処遇改善等加算JJ１.get項目０２())
        p_eoFNB公定加算２情報.set根拠内容０５(Convert.ToString(wHatsubiKosudaSuKintou))
        '<--- 追加 ---

        LogClass.OutDebugLog("処遇改善等加算２001 終了/ " & rtn, "")
        Return rtn

    End Function

End Module
