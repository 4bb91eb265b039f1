''' <summary>
''' Computes a disabled-child childcare supplement for one facility and writes it into the ByRef
''' subsidy entity. The facility's first calculation parameter becomes the addition code used as a
''' lookup key for the unit price. Its second parameter, read as a number, is an amount deducted
''' from that unit price. A lookup result of -1 returns at once and leaves the entity untouched;
''' otherwise the lookup's result code is passed back.
''' </summary>
Module no801_児童_障害児保育費

    ''' <summary>
    ''' [****] 児童_障害児保育費001
    ''' </summary>
    Public Function 児童_障害児保育費001(ByVal iKijunDT As Date,
                                      ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                      ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                      ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer

        Const ThisMethod As String = "児童_障害児保育費001"
        LogClass.OutDebugLog(ThisMethod & " 開始", "")

        '単価取得用基準日時 YYYYMM
        Dim iKijunNengetsu As String = ""
        iKijunNengetsu = get適用年月(iKijunDT)

        '****** 処理概要（1）単価（公定価格情報）を取得する ******
        'Ⅰ．単価取得に使用するキー情報を設定する。
        Dim keyInfo_01 As String '障害児加算コード 
        Dim keyInfo_02 As Long '利用者負担額

        '施設連絡テーブルから設定する
        keyInfo_01 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim
        ' Val yields 0 for text that is not numeric, so a blank parameter means no deduction is
        ' made later.
        keyInfo_02 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim))


        '障害児加算コードのコードによる加算額を取得する。
        'Ⅱ．事業→勘定科目→区分→時点の順に上位情報を単価を取得する。
        Dim eo事業条件情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou()

        ' The addition code goes in the key slot after the five Nothing arguments; the other key
        ' slots stay Nothing.
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, keyInfo_01, Nothing, Nothing, iKijunNengetsu, eo事業条件情報)
        If iRtn = -1 Then
            'エラーが発生して終了した場合
            LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
            児童_障害児保育費001 = iRtn
            Exit Function
        End If
        ' 金額
        Dim keigen As Long = Long.Parse(Val(eo事業条件情報.get項目０１().ToString.Trim))

        'Ⅲ．市助成事業情報を保持するエンティティに結果を設定する。
        p_eoFNB市助成_情報.set加算額(keigen)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(CStr(keigen))

        '****** 処理概要（2）算定額を求める ******

        If keyInfo_02 > 0 Then
            Dim riyouFutanKingaku As Long
            riyouFutanKingaku = keigen - keyInfo_02
            If riyouFutanKingaku < 0 Then
                riyouFutanKingaku = 0
            End If
            p_eoFNB市助成_情報.set加算額(riyouFutanKingaku)
            p_eoFNB市助成_情報.set結果単価(CStr(riyouFutanKingaku))
        End If

        LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
        児童_障害児保育費001 = iRtn
    End Function
End Module
