''' <summary>
''' Computes the senior-teacher adjustment deduction for key 239 in two variants that share the same
''' setup. Each derives the applicable month, loads the master row with the facility's capacity
''' class, and returns -1 with the record untouched if the lookup fails. Both combine a base amount
''' from 項目０１ with the unit price in 項目０２ times the facility's addition rate, then store the result
''' as the deduction with labelled basis values. Variant 001 uses integer arithmetic with no
''' rounding. Variant 002 adds a master rate, floors the result and passes it through the second
''' rounding routine.
''' </summary>
Module no239_主幹教諭等調整
    ''' <summary>
    ''' 主幹教諭等調整001用関数
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_listEOFNB公定加算１情報"></param>
    ''' <param name="p_eoFNB公定調整情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 主幹教諭等調整001(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                            ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho), _
                            ByRef p_eoFNB公定調整情報 As 単価取得ロジック.eo.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("主幹教諭等調整001 開始", "")

        Dim strTekiyoNengetsu As String = "" '適用年月

        '適用年月取得
        strTekiyoNengetsu = メイン処理.get適用年月(iKijunDT)

        '定員区分取得
        Dim strTeiinKbn As String = p_eoFNB公定施設情報.get定員区分

        '事業定義マスタより事業要件・単位数情報を取得
        Dim tmpEoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード, "239", p_eoFNB公定調整情報.get年度, p_eoFNB公定調整情報.get改正区分, _
                                                    p_eoFNB公定調整情報.get公定価格算定種別, _
                                                    p_eoFNB公定施設情報.get地域区分, _
                                                    strTeiinKbn, Nothing, Nothing, Nothing, _
                                                    Nothing, Nothing, Nothing, Nothing, strTekiyoNengetsu, tmpEoFZJigyoYoken)

        If iRtn = -1 Then
            LogClass.OutDebugLog("主幹教諭等調整001 終了/ " & iRtn, "")
            Return iRtn
        End If
        '計算

        '金額計算
        Dim lngKihonKingaku As Long = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０１.ToString.Trim()))

        Dim lngShogu As Long = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０２.ToString.Trim()))

        ' The rate is held as an Integer here, while 002 keeps it as a Decimal so the fractional
        ' master rate can be added.
        Dim intKansanritsu As Integer = p_eoFNB公定施設情報.get加算率

        ' The deduction is the base amount plus the unit price times the rate, with no rounding;
        ' for example, 1000 + 50 × 12 gives 1600.
        Dim lngTan As Long = lngKihonKingaku + (lngShogu * intKansanritsu)

        'EOF公定調整情報クラスにデータをセット
        p_eoFNB公定調整情報.set加算調整額(0)
        p_eoFNB公定調整情報.set減算調整額(lngTan)
        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(lngKihonKingaku))
        p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(lngShogu))
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(intKansanritsu))
        ' 予備０５ gets the addition name looked up by base date and the record's variable kind.
        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))


        LogClass.OutDebugLog("主幹教諭等調整001 終了/ " & iRtn, "")
        Return iRtn
    End Function

    ''' <summary>
    ''' 主幹教諭等調整002用関数
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_listEOFNB公定加算１情報"></param>
    ''' <param name="p_eoFNB公定調整情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 主幹教諭等調整002(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                            ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho), _
                            ByRef p_eoFNB公定調整情報 As 単価取得ロジック.eo.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("主幹教諭等調整002 開始", "")

        Dim strTekiyoNengetsu As String = "" '適用年月

        '適用年月取得
        strTekiyoNengetsu = メイン処理.get適用年月(iKijunDT)

        '定員区分取得
        Dim strTeiinKbn As String = p_eoFNB公定施設情報.get定員区分

        '事業定義マスタより事業要件・単位数情報を取得
        Dim tmpEoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード, "239", p_eoFNB公定調整情報.get年度, p_eoFNB公定調整情報.get改正区分, _
                                                    p_eoFNB公定調整情報.get公定価格算定種別, _
                                                    p_eoFNB公定施設情報.get地域区分, _
                                                    strTeiinKbn, Nothing, Nothing, Nothing, _
                                                    Nothing, Nothing, Nothing, Nothing, strTekiyoNengetsu, tmpEoFZJigyoYoken)

        If iRtn = -1 Then
            LogClass.OutDebugLog("主幹教諭等調整002 終了/ " & iRtn, "")
            Return iRtn
        End If
        '計算

        '金額計算
        Dim lngKingaku As Long = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０１.ToString.Trim()))
        Dim lngTanka As Long = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０２.ToString.Trim()))

        'コール元パラメータに設定されている加算率にマスタで設定されている加算率(加算率C)
        'を加算した上で計算する

        Dim decKasanRate As Decimal = 0
        ' 項目０３ holds the master percentage rate. Blank or non-numeric text leaves it at 0 instead
        ' of reaching CDec.
        If IsNumeric(tmpEoFZJigyoYoken.get項目０３.ToString.Trim()) Then
            decKasanRate = CDec(tmpEoFZJigyoYoken.get項目０３.ToString.Trim())
        End If

        ' A facility 加算率ｃ of exactly "0" discards the master rate, so only the facility rate
        ' applies.
        If p_eoFNB公定施設情報.get加算率ｃ = "0" Then
            decKasanRate = 0
        End If

        Dim decAllKanzanRate As Decimal = p_eoFNB公定施設情報.get加算率
        ' The master percentage is divided by 100 before it is added; for example, facility rate
        ' 12 and 項目０３ of 4 give 12.04.
        decAllKanzanRate = decAllKanzanRate + (decKasanRate / 100)

        Dim decTanka As Decimal = lngKingaku + (lngTanka * decAllKanzanRate)
        ' Floor drops the fraction before the rounding routine sees the amount; for example, 1000
        ' + 55 × 12.04 = 1662.2 becomes 1662.
        Dim lngTanka2 As Long = Math.Floor(decTanka)

        ' strKanzanGaku starts at "0" and receives the output of 端数計算.加算調整額端数処理２. That routine is
        ' called with the floored amount, 1 as its second argument, and the facility's rounding
        ' digits and method.
        Dim strKanzanGaku As String = "0"
        Dim keta As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim housiki As String = p_eoFNB公定施設情報.get端数処理方法
        端数計算.加算調整額端数処理２(lngTanka2, 1, keta, housiki, strKanzanGaku)

        'EOF公定調整情報クラスにデータをセット
        p_eoFNB公定調整情報.set加算調整額(0)
        p_eoFNB公定調整情報.set減算調整額(Long.Parse(Val(strKanzanGaku)))
        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(lngKingaku))
        p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(lngTanka))
        ' 根拠内容０３ records the combined rate, not the facility rate alone.
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(decAllKanzanRate))
        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("主幹教諭等調整002 終了/ " & iRtn, "")
        Return iRtn
    End Function
End Module
