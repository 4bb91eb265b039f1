''' <summary>
''' Computes the staffing-standard adjustment deduction for key 240. It uses a master base amount, a
''' master unit price scaled by the facility's addition rate, and a head count taken from 計算用パラメータ１.
''' After the shared lookup, which returns -1 with the record untouched on failure, the amount is
''' stored as the deduction with four labelled basis values and an addition name.
''' </summary>
Module no240_職員配置基準調整
    ''' <summary>
    ''' 職員配置基準調整001用関数
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_listEOFNB公定加算１情報"></param>
    ''' <param name="p_eoFNB公定調整情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 職員配置基準調整001(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                            ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho), _
                            ByRef p_eoFNB公定調整情報 As 単価取得ロジック.eo.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("職員配置基準調整001 開始", "")

        Dim strTekiyoNengetsu As String = "" '適用年月

        '適用年月取得
        strTekiyoNengetsu = メイン処理.get適用年月(iKijunDT)


        '定員区分取得
        Dim strTeiinKbn As String = p_eoFNB公定施設情報.get定員区分

        '事業定義マスタより事業要件・単位数情報を取得
        Dim tmpEoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード, "240", p_eoFNB公定調整情報.get年度, p_eoFNB公定調整情報.get改正区分, _
                                                    p_eoFNB公定調整情報.get公定価格算定種別, _
                                                    p_eoFNB公定施設情報.get地域区分, _
                                                    strTeiinKbn, Nothing, Nothing, Nothing, _
                                                    Nothing, Nothing, Nothing, Nothing, strTekiyoNengetsu, tmpEoFZJigyoYoken)

        If iRtn = -1 Then
            LogClass.OutDebugLog("職員配置基準調整001 終了/ " & iRtn, "")
            Return iRtn
        End If

        '計算

        Dim 項目０１ As String = tmpEoFZJigyoYoken.get項目０１.ToString.Trim()
        Dim 項目０２ As String = tmpEoFZJigyoYoken.get項目０２.ToString.Trim()
        ' Val turns blank head-count text into 0, which makes the deduction 0 under either
        ' formula.
        Dim lngJinzu As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim))

        Dim intKansanritsu As Integer = p_eoFNB公定施設情報.get加算率
        Dim lngGaku As Long
        ' For pricing types 03 and 04, each part is divided by 20, truncated toward zero, summed
        ' and multiplied by 10. With 項目０１ 3000, 項目０２ 100, rate 12 and 3 persons, this gives 450 +
        ' 180 = 630, then 6300. Other types give (3000 + 100 × 12) × 3 = 12600.
        If p_eoFNB公定調整情報.get公定価格算定種別 = "03" Or p_eoFNB公定調整情報.get公定価格算定種別 = "04" Then
            ' 項目０１ and 項目０２ are parsed with Long.Parse without Val, so they must hold plain
            ' integer text.
            Dim tmp1 As Long = CLng(Fix(Long.Parse(項目０１) * lngJinzu / 20))
            Dim tmp2 As Long = CLng(Fix(Long.Parse(項目０２) * intKansanritsu * lngJinzu / 20))
            lngGaku = (tmp1 + tmp2) * 10
        Else
            lngGaku = (Long.Parse(項目０１) + Long.Parse(項目０２) * intKansanritsu) * lngJinzu
        End If

        'EOF公定調整情報クラスにデータをセット
        p_eoFNB公定調整情報.set加算調整額(0)
        p_eoFNB公定調整情報.set減算調整額(lngGaku)
        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")
        p_eoFNB公定調整情報.set根拠内容名称０４("人数")

        p_eoFNB公定調整情報.set根拠内容０１(項目０１)
        p_eoFNB公定調整情報.set根拠内容０２(項目０２)
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(intKansanritsu))
        p_eoFNB公定調整情報.set根拠内容０４(Convert.ToString(lngJinzu))
        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("職員配置基準調整001 終了/ " & iRtn, "")
        Return iRtn
    End Function
End Module
