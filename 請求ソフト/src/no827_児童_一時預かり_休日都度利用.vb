''' <summary>
'''No827_児童_一時預かり_休日都度利用
''' </summary>
''' <remarks></remarks>
Module no827_児童_一時預かり_休日都度利用

    ''' <summary>
    ''' 児童_一時預かり_休日都度利用001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_一時預かり_休日都度利用001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_一時預かり_休日都度利用001 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        ' Screen input 1 is the child count and input 2 the hours. Val makes blanks 0, so a blank
        ' hours value takes the 8-hours-or-less branch.
        Dim wTankaKeisanYouKosuu As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        Dim wTankaKeisanYouJikan As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値２().ToString.Trim))

        Dim eoSS0102 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Unlike the weekday variant, no facility parameter is passed as a lookup argument.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, wTekiyouYM, eoSS0102)

        If rtn = -1 Then
            LogClass.OutDebugLog("児童_一時預かり_休日都度利用001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wTanka As Long = Long.Parse(Val(eoSS0102.get項目０１().ToString.Trim))
        Dim wTankaJoukaigojitaiJikan As Long = Long.Parse(Val(eoSS0102.get項目０２().ToString.Trim))

        ' At 8 hours or less the table unit is used unchanged: item 01 = 2000 and 2 children give
        ' 4000. At 8.5 hours with item 02 = 300, the amount becomes (2000 + 300) × 2 = 4600.
        If wTankaKeisanYouJikan <= 8 Then
            p_eoFNB市助成_情報.set加算額(wTanka * wTankaKeisanYouKosuu)
        Else
            p_eoFNB市助成_情報.set加算額((wTanka + wTankaJoukaigojitaiJikan) * wTankaKeisanYouKosuu)
        End If

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))

        ' In both branches the recorded unit is item 01 alone; item 02, the count and the hours
        ' are recorded separately.
        p_eoFNB市助成_情報.set結果単価(wTanka)

        ' NO7対応向け
        p_eoFNB市助成_情報.set結果処遇改善等単価(wTankaJoukaigojitaiJikan)
        p_eoFNB市助成_情報.set結果数量(wTankaKeisanYouKosuu)
        p_eoFNB市助成_情報.set根拠内容０５(wTankaKeisanYouJikan)

        LogClass.OutDebugLog("児童_一時預かり_休日都度利用001 終了/ " & rtn, "")
        Return rtn


    End Function

End Module
