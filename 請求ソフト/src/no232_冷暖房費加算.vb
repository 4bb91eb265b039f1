' Looks up the heating and cooling cost addition for one month under code 232, keyed by the first
' calculation parameter. It writes the table amount unchanged as the addition amount, together
' with its basis, into the record passed by reference. No ratio, child count or fraction routine
' is involved.
Imports 請求ソフト.単価取得ロジック.eo
Module no232_冷暖房費加算

    ''' <summary>
    ''' 公定加算クラスから名称を取得 冷暖房費加算001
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
    Public Function 冷暖房費加算001(ByVal iKijunDT As DateTime, _
                               ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                      ByRef p_eoFNB公定加算２情報 As EOFNBKoteiKasan2Joho) As Integer

        LogClass.OutDebugLog(NameOf(冷暖房費加算001) + " " + "開始", "")
        Dim w_Key As String = ""

        w_Key = 請求ソフト.メイン処理.get適用年月(iKijunDT)

        Dim iRet As Integer
        '***************************************************************************************************
        '冷暖房費加算は開所日数で按分しない
        '***************************************************************************************************

        Dim stKeisanYoParam1 As String
        ' The trimmed first parameter goes into the fifth lookup slot, where the other additions
        ' pass the calculation kind, and is recorded as the grade-area category.
        stKeisanYoParam1 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString().Trim()

        '=============================================================================================================
        '単価取得
        '項目01	冷暖房費実費地域区分額 
        '項目02	加算率 
        '=============================================================================================================
        Dim eoFZJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou
        iRet = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード(), "232", p_eoFNB公定加算２情報.get年度(), p_eoFNB公定加算２情報.get改正区分(),
                           stKeisanYoParam1, Nothing, Nothing, Nothing, Nothing, Nothing,
                           Nothing, Nothing, Nothing, Nothing, w_Key, eoFZJigyoYokenJohou)
        ' Only -1 returns early; -40 and 1 continue with the lookup object as it stands and are
        ' returned at the end.
        If iRet = -1 Then
            LogClass.OutDebugLog(NameOf(冷暖房費加算001) + " " + "終了/ " & iRet, "")
            Return iRet
        End If

        ' Val turns an empty or non-numeric first item into an amount of 0 rather than an error.
        p_eoFNB公定加算２情報.set加算額(Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim)))

        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０４("級地区分")

        ' The basis repeats the same parsed amount, so it always equals the addition amount set
        ' above.
        p_eoFNB公定加算２情報.set根拠内容０１(Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim)))
        p_eoFNB公定加算２情報.set根拠内容０４(stKeisanYoParam1)
        LogClass.OutDebugLog(NameOf(冷暖房費加算001) + " " + "終了/ " & iRet, "")

        Return iRet

    End Function
End Module
