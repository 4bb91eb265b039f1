''' <summary>
'''No828_児童_長時間預かり_月ぎめ利用NO79
''' </summary>
''' <remarks></remarks>
Module no828_児童_長時間預かり_月ぎめ利用

    ''' <summary>
    ''' 児童_長時間預かり_月ぎめ利用001
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB市助成_情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function 児童_長時間預かり_月ぎめ利用001(iKijunDT As Date,
                                  p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                  p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer
        LogClass.OutDebugLog("児童_長時間預かり_月ぎめ利用001 開始", "")
        Dim rtn As Integer
        Dim wTekiyouYM As String = "" '適用年月
        '●適用年月を求める
        wTekiyouYM = メイン処理.get適用年月(iKijunDT)

        Dim strKeisanYokenPrams1 As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim
        Dim strKeisanYokenPrams2 As String = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim


        Dim eoSS0102 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Parameter 1 is passed as the fifth of the eight arguments between the variable type and
        ' the month.
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, strKeisanYokenPrams1, Nothing, Nothing, Nothing, wTekiyouYM, eoSS0102)

        If rtn = -1 Then
            LogClass.OutDebugLog("児童_長時間預かり_月ぎめ利用001 終了/ " & rtn, "")
            Return rtn
        End If

        Dim wTanka As Long

        ' Only parameter 2 equal to "3" selects item 11; any other value, blank included, selects
        ' item 01.
        If strKeisanYokenPrams2 = "3" Then '短時間 
            wTanka = Long.Parse(Val(eoSS0102.get項目１１().ToString.Trim))
        Else
            wTanka = Long.Parse(Val(eoSS0102.get項目０１().ToString.Trim))
        End If


        ' A blank parameter 1 zeroes the unit only after the lookup, so a -1 from that lookup
        ' still returns before this point.
        If strKeisanYokenPrams1 = "" Then
            wTanka = 0
        End If


        ' The amount equals the unit, with no count or rounding applied, and the same value is
        ' recorded as the unit.
        p_eoFNB市助成_情報.set加算額(wTanka)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別))
        p_eoFNB市助成_情報.set結果単価(wTanka)
        LogClass.OutDebugLog("児童_長時間預かり_月ぎめ利用001 終了/ " & rtn, "")
        Return rtn


    End Function

End Module
