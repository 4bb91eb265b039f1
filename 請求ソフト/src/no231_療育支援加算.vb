' Computes the therapeutic support addition for one month in two variants that share one
' unit-price lookup under code 231, keyed by the first calculation parameter, which is also
' recorded as the category. Each adds the base amount to the treatment-improvement amount
' multiplied by a rate. For kind 04 both amounts are first scaled by the second parameter. The sum
' is passed with a first-day child count to the shared fraction routine. Variant 001 uses the
' facility rate as an integer, while 003 adds a hundredth of the table's third item to it and
' floors the product. Both write the amount and five basis fields into the addition record passed
' by reference.
Imports 請求ソフト.単価取得ロジック.eo
Module no231_療育支援加算

    ''' <summary>
    ''' 公定加算クラスから名称を取得 療育支援加算001
    ''' </summary>
    ''' <param name="iKijunDT">指定日（この月の料金を取得します。）</param>
    ''' <param name="p_eoFNB公定施設情報">入力/施設情報</param>
    ''' <param name="p_eoFNB公定加算２情報">出力/公定加算情報</param>
    ''' <returns>
    ''' 0;取得できました
    ''' -40;該当するデータは存在しません。
    ''' 	1;複数件存在します。
    ''' 	-1;エラー
    ''' </returns>
    ''' <remarks></remarks>
    Public Function 療育支援加算001(ByVal iKijunDT As DateTime, _
                               ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                      ByRef p_eoFNB公定加算２情報 As EOFNBKoteiKasan2Joho) As Integer

        LogClass.OutDebugLog(NameOf(療育支援加算001) + " " + "開始", "")
        Dim w_Key As String = ""

        w_Key = 請求ソフト.メイン処理.get適用年月(iKijunDT)

        Dim iRet As Integer
        '***************************************************************************************************
        '療育支援加算は開所日数で按分しない
        '***************************************************************************************************

        Dim stKeisanYoParam1 As String
        ' The trimmed first parameter is both a lookup key, in the slot where code 230 passes the
        ' nursery variable kind, and the recorded category.
        stKeisanYoParam1 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString().Trim()

        Dim intRatio As Integer
        ' The second parameter text is converted implicitly to an integer and matters only when
        ' the addition kind is 04.
        intRatio = p_eoFNB公定施設情報.get計算用パラメータ２().ToString().Trim()

        '=============================================================================================================
        '単価取得
        '=============================================================================================================
        Dim eoFZJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou
        iRet = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード(), "231", p_eoFNB公定加算２情報.get年度(), p_eoFNB公定加算２情報.get改正区分(),
                                    p_eoFNB公定加算２情報.get公定価格算定種別(), stKeisanYoParam1, Nothing, Nothing, Nothing, Nothing, Nothing,
                                    Nothing, Nothing, Nothing, w_Key, eoFZJigyoYokenJohou)


        ' Only -1 returns early; -40 and 1 continue with the lookup object as it stands and are
        ' returned at the end.
        If iRet = -1 Then
            LogClass.OutDebugLog(NameOf(療育支援加算001) + " " + "終了/ " & iRet, "")
            Return iRet
        End If


        Dim l_Kihon As Long = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim)) '基本額
        Dim l_Kaijyou As Long = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim)) '処遇改善等額

        ' Both amounts are scaled before the rate is applied, so an improvement amount of 1000, a
        ' ratio of 3 and a rate of 12 give 36000.
        If p_eoFNB公定加算２情報.get公定価格算定種別() = "04" Then
            l_Kihon = l_Kihon * intRatio
            l_Kaijyou = l_Kaijyou * intRatio
        End If

        Dim iKasanRitsu As Integer = p_eoFNB公定施設情報.get加算率()

        Dim stHasuuTaniKeta As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim stHasuuKeisanHouhou As String = p_eoFNB公定施設情報.get端数処理方法()

        ' For example, a base of 50000, an improvement amount of 1000 and a rate of 12 give 50000
        ' + 12000 = 62000, which is handed to rounding with the child count.
        Dim l_Tassizan As Long = l_Kaijyou * iKasanRitsu

        Dim intCnt As Long = p_eoFNB公定施設情報.get予備０７()

        Dim lngKouhiCnt As Long
        ' The same kind selection as the facility strengthening addition: 03 gives type 1, 04
        ' gives types 2 plus 3, and others give the parsed total.
        Select Case p_eoFNB公定施設情報.get公定価格算定種別()
            Case "03"
                lngKouhiCnt = p_eoFNB公定施設情報.get初日１号認定児童数()
            Case "04"
                lngKouhiCnt = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()
            Case Else
                lngKouhiCnt = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString().Trim))
        End Select

        Dim stHasuu As String = String.Empty
        端数計算.加算調整額端数処理２(l_Kihon + l_Tassizan, lngKouhiCnt, stHasuuTaniKeta, stHasuuKeisanHouhou, stHasuu)

        p_eoFNB公定加算２情報.set加算額(Long.Parse(stHasuu))


        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算２情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算２情報.set根拠内容名称０４("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容名称０５("区分")

        ' The basis records the amounts after any ratio scaling, so they combine back into the
        ' figure handed to rounding.
        p_eoFNB公定加算２情報.set根拠内容０１(System.Convert.ToString(l_Kihon))
        p_eoFNB公定加算２情報.set根拠内容０２(System.Convert.ToString(l_Kaijyou))
        p_eoFNB公定加算２情報.set根拠内容０３(System.Convert.ToString(iKasanRitsu))
        p_eoFNB公定加算２情報.set根拠内容０４(System.Convert.ToString(lngKouhiCnt))
        p_eoFNB公定加算２情報.set根拠内容０５(stKeisanYoParam1)



        LogClass.OutDebugLog(NameOf(療育支援加算001) + " " + "終了/ " & iRet, "")

        Return iRet


    End Function


    ''' <summary>
    ''' 公定加算クラスから名称を取得 療育支援加算003
    ''' </summary>
    ''' <param name="iKijunDT">指定日（この月の料金を取得します。）</param>
    ''' <param name="p_eoFNB公定施設情報">入力/施設情報</param>
    ''' <param name="p_eoFNB公定加算２情報">出力/公定加算情報</param>
    ''' <returns>
    ''' 0;取得できました
    ''' -40;該当するデータは存在しません。
    ''' 	1;複数件存在します。
    ''' 	-1;エラー
    ''' </returns>
    ''' <remarks></remarks>
    Public Function 療育支援加算003(ByVal iKijunDT As DateTime, _
                               ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                      ByRef p_eoFNB公定加算２情報 As EOFNBKoteiKasan2Joho) As Integer

        LogClass.OutDebugLog(NameOf(療育支援加算003) + " " + "開始", "")
        Dim w_Key As String = ""

        w_Key = 請求ソフト.メイン処理.get適用年月(iKijunDT)

        Dim iRet As Integer
        '***************************************************************************************************
        '療育支援加算は開所日数で按分しない
        '***************************************************************************************************

        Dim stKeisanYoParam1 As String
        stKeisanYoParam1 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString().Trim()

        Dim intRatio As Integer
        intRatio = p_eoFNB公定施設情報.get計算用パラメータ２().ToString().Trim()

        '=============================================================================================================
        '単価取得
        '=============================================================================================================
        Dim eoFZJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou
        iRet = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード(), "231", p_eoFNB公定加算２情報.get年度(), p_eoFNB公定加算２情報.get改正区分(),
                           p_eoFNB公定加算２情報.get公定価格算定種別(), stKeisanYoParam1, Nothing, Nothing, Nothing, Nothing, Nothing,
                           Nothing, Nothing, Nothing, w_Key, eoFZJigyoYokenJohou)
        If iRet = -1 Then
            LogClass.OutDebugLog(NameOf(療育支援加算003) + " " + "終了/ " & iRet, "")
            Return iRet
        End If


        Dim l_Kihon As Long = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim)) '基本額
        Dim l_Kaijyou As Long = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim)) '処遇改善等額
        Dim idd_Kasan As Decimal = 0
        ' A missing or non-numeric third item gives a table rate of 0, leaving only the facility
        ' rate.
        If IsNumeric(eoFZJigyoYokenJohou.get項目０３().ToString().Trim) Then
            idd_Kasan = CDec(eoFZJigyoYokenJohou.get項目０３().ToString().Trim) '加算率
        Else
            idd_Kasan = 0
        End If

        If p_eoFNB公定加算２情報.get公定価格算定種別() = "04" Then
            l_Kihon = l_Kihon * intRatio
            l_Kaijyou = l_Kaijyou * intRatio
        End If

        Dim iKasanRitsu As Decimal = idd_Kasan
        ' A facility flag of "0" drops the table rate, whatever the table holds.
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            iKasanRitsu = 0
        End If
        ' The table rate counts as hundredths, so a facility rate of 12 and a table item of 3 give
        ' 12.03.
        iKasanRitsu = p_eoFNB公定施設情報.get加算率() + (iKasanRitsu / 100)

        Dim stHasuuTaniKeta As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim stHasuuKeisanHouhou As String = p_eoFNB公定施設情報.get端数処理方法()

        ' Floor drops the fraction of the decimal product: an improvement amount of 1234 at 12.03
        ' gives 14845.02, so 14845 is added to the base.
        Dim l_Tassizan As Long = Math.Floor(l_Kaijyou * iKasanRitsu)

        Dim intCnt As Long = p_eoFNB公定施設情報.get予備０７()

        Dim lngKouhiCnt As Long
        Select Case p_eoFNB公定施設情報.get公定価格算定種別()
            Case "03"
                lngKouhiCnt = p_eoFNB公定施設情報.get初日１号認定児童数()
            Case "04"
                lngKouhiCnt = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()
            Case Else
                lngKouhiCnt = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString().Trim))
        End Select

        Dim stHasuu As String = String.Empty
        端数計算.加算調整額端数処理２(l_Kihon + l_Tassizan, lngKouhiCnt, stHasuuTaniKeta, stHasuuKeisanHouhou, stHasuu)

        p_eoFNB公定加算２情報.set加算額(Long.Parse(stHasuu))


        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算２情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算２情報.set根拠内容名称０４("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容名称０５("区分")

        p_eoFNB公定加算２情報.set根拠内容０１(System.Convert.ToString(l_Kihon))
        p_eoFNB公定加算２情報.set根拠内容０２(System.Convert.ToString(l_Kaijyou))
        ' Records the combined decimal rate, such as 12.03, rather than the facility rate alone.
        p_eoFNB公定加算２情報.set根拠内容０３(System.Convert.ToString(iKasanRitsu))
        p_eoFNB公定加算２情報.set根拠内容０４(System.Convert.ToString(lngKouhiCnt))
        p_eoFNB公定加算２情報.set根拠内容０５(stKeisanYoParam1)



        LogClass.OutDebugLog(NameOf(療育支援加算003) + " " + "終了/ " & iRet, "")

        Return iRet


    End Function
End Module
