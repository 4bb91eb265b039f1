' Computes the facility function strengthening addition for one month and writes the amount and
' its basis into the addition record passed by reference. A month key from the reference date
' drives a unit-price lookup under code 230. The table limit is lowered to any actual cost and
' scaled for kind 04. It is then passed with a first-day child count to the shared fraction
' routine, whose text result becomes the addition amount.
Imports 請求ソフト.単価取得ロジック.eo
Module no230_施設機能強化推進費加算

    ''' <summary>
    ''' 公定加算クラスから名称を取得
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
    Public Function 施設機能強化推進費加算001(ByVal iKijunDT As DateTime, _
                               ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                      ByRef p_eoFNB公定加算２情報 As EOFNBKoteiKasan2Joho) As Integer

        LogClass.OutDebugLog(NameOf(施設機能強化推進費加算001) + " " + "開始", "")
        Dim w_Key As String = ""

        w_Key = 請求ソフト.メイン処理.get適用年月(iKijunDT)

        Dim iRet As Integer
        '***************************************************************************************************

        Dim stKeisanYoParam2 As Long
        ' Val reads only the leading number of the trimmed text, so empty or non-numeric input
        ' gives 0, which later counts as no actual cost and leaves the table limit in force.
        stKeisanYoParam2 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString().Trim())) '実費による請求であれば実費額が設定されている

        'これは開所日数で按分しない
        '***************************************************************************************************

        Dim intRatio As Integer
        intRatio = p_eoFNB公定施設情報.get計算用パラメータ２().ToString().Trim()

        '=============================================================================================================
        '単価取得
        '=============================================================================================================
        Dim eoFZJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou
        iRet = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード(), "230", p_eoFNB公定加算２情報.get年度(), p_eoFNB公定加算２情報.get改正区分(),
                                    p_eoFNB公定加算２情報.get公定価格算定種別(), p_eoFNB公定加算２情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing,
                                    Nothing, Nothing, Nothing, w_Key, eoFZJigyoYokenJohou)

        ' Only -1 stops here; -40 and 1 fall through, use whatever the lookup object holds, and
        ' are returned as the result at the end.
        If iRet = -1 Then
            LogClass.OutDebugLog(NameOf(施設機能強化推進費加算001) + " " + "終了/ " & iRet, "")
            Return iRet
        End If

        Dim l_Gengaku As Long = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim)) '限度額
        ' The lower of the actual cost and the limit is used. A limit of 300000 with an actual
        ' cost of 120000 gives 120000, while an actual cost of 0 or 350000 keeps 300000.
        If stKeisanYoParam2 > 0 AndAlso stKeisanYoParam2 < l_Gengaku Then
            l_Gengaku = stKeisanYoParam2
        End If

        ' This check reads the kind from the addition record, while the child count below selects
        ' on the kind held by the facility record.
        If p_eoFNB公定加算２情報.get公定価格算定種別() = "04" Then
            l_Gengaku = l_Gengaku * intRatio
        End If

        Dim stHasuuTaniKeta As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim stHasuuKeisanHouhou As String = p_eoFNB公定施設情報.get端数処理方法()

        Dim intCnt As Long = p_eoFNB公定施設情報.get予備０７()

        Dim lngKouhiCnt As Long
        ' Kind 03 counts first-day type 1 children, kind 04 sums types 2 and 3, and any other kind
        ' parses the total count.
        Select Case p_eoFNB公定施設情報.get公定価格算定種別()
            Case "03"
                lngKouhiCnt = p_eoFNB公定施設情報.get初日１号認定児童数()
            Case "04"
                lngKouhiCnt = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()
            Case Else
                lngKouhiCnt = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString().Trim))
        End Select

        Dim stHasuu As String = String.Empty
        端数計算.加算調整額端数処理２(l_Gengaku, lngKouhiCnt, stHasuuTaniKeta, stHasuuKeisanHouhou, stHasuu)

        p_eoFNB公定加算２情報.set加算額(Long.Parse(stHasuu))

        p_eoFNB公定加算２情報.set根拠内容名称０１("限度額")
        p_eoFNB公定加算２情報.set根拠内容名称０４("実費")
        p_eoFNB公定加算２情報.set根拠内容名称０５("初日の利用子ども数")

        ' The basis keeps the raw table limit, not the capped or scaled one, beside the actual
        ' cost and the child count.
        p_eoFNB公定加算２情報.set根拠内容０１(eoFZJigyoYokenJohou.get項目０１())
        p_eoFNB公定加算２情報.set根拠内容０４(System.Convert.ToString(stKeisanYoParam2))
        p_eoFNB公定加算２情報.set根拠内容０５(System.Convert.ToString(lngKouhiCnt))
        LogClass.OutDebugLog(NameOf(施設機能強化推進費加算001) + " " + "終了/ " & iRet, "")

        Return iRet


    End Function
End Module
