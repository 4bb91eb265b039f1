''' <summary>
'''No826_児童_一時預かり_平日都度利用
''' </summary>
''' <remarks></remarks>
Module no826_児童_一時預かり_平日都度利用

    ''' <summary>
    ''' 児童_一時預かり_平日都度利用001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_一時預かり_平日都度利用001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_一時預かり_平日都度利用001 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        ' Screen input 1 is the number of children and screen input 2 the hours; Val makes either
        ' one 0 when blank.
        Dim wTankaKeisanYouKosuu As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        Dim wTankaKeisanYouJikan As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値２().ToString.Trim))
        Dim strKeisanYokenPrams As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim
        Dim strKeisanYouKagakuPrams2 As String = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim

        Dim eoSS0102 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Parameter 1 is passed as the last of the eight arguments between the variable type and
        ' the month.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strKeisanYokenPrams, wTekiyouYM, eoSS0102)

        If rtn = -1 Then
            LogClass.OutDebugLog("児童_一時預かり_平日都度利用001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wTanka As Long = Long.Parse(Val(eoSS0102.get項目０１().ToString.Trim))
        Dim wTankaJoukaigojitaiJikan As Long = Long.Parse(Val(eoSS0102.get項目０２().ToString.Trim)) 'NO7向け対応

        ' Stays of 8 hours or less use a computed unit. Longer stays add item 02 to item 01.
        If wTankaKeisanYouJikan <= 8 Then
            Dim strTanka As String = ""
            ' Here item 01 is replaced: fixed 1600000 and parameter 2 go through the rounding
            ' routine with digits 2 and method 2, and 400 is taken off the result. Parameter 2
            ' must be an integer string or Long.Parse throws.
            Call 端数計算.加算調整額端数処理２(1600000, Long.Parse(strKeisanYouKagakuPrams2), 2, 2, strTanka)
            wTanka = Long.Parse(strTanka) - 400

            p_eoFNB市助成_情報.set加算額(wTanka * wTankaKeisanYouKosuu)

        Else
            ' For example, item 01 = 2000 and item 02 = 300 with 3 children over 9 hours give
            ' (2000 + 300) × 3 = 6900.
            p_eoFNB市助成_情報.set加算額((wTanka + wTankaJoukaigojitaiJikan) * wTankaKeisanYouKosuu)

        End If

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        ' The recorded unit is the computed value in the short branch but bare item 01 in the long
        ' branch; item 02 is stored separately below.
        p_eoFNB市助成_情報.set結果単価(wTanka)

        ' NO7対応向け
        p_eoFNB市助成_情報.set結果処遇改善等単価(wTankaJoukaigojitaiJikan)
        p_eoFNB市助成_情報.set結果数量(wTankaKeisanYouKosuu)
        p_eoFNB市助成_情報.set根拠内容０５(wTankaKeisanYouJikan)

        LogClass.OutDebugLog("児童_一時預かり_平日都度利用001 終了/ " & rtn, "")
        Return rtn


    End Function

End Module
