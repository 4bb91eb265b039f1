Option Explicit On

Module no218_家庭的保育支援加算
    ''' <summary>家庭的保育支援加算001</summary>
    Public Function 家庭的保育支援加算001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        ' Every exit is logged with its return value, so the log shows whether the addition was
        ' set (0) or skipped (-1).
        LogClass.OutDebugLog("家庭的保育支援加算001 開始", "")

        Dim strTekiyouYM As String = ""

        ' The year-month string derived from the base date is used only as the last key of the
        ' lookup below.
        strTekiyouYM = メイン処理.get適用年月(iKijunDT)

        ' Only 項目０１ and 項目０３ of this object are read below, after it has been passed to the lookup
        ' call.
        Dim p_eoFZ事業所用途情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' The lookup is keyed by 事業コード, the fixed code "218", 年度, 改正区分 and 公定価格算定種別 from the
        ' addition record plus 地域区分 from the facility; a -1 result ends the calculation before any
        ' field of the addition record is written.
        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード(),
                    "218", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(),
                    p_eoFNB公定施設情報.get地域区分(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    strTekiyouYM, p_eoFZ事業所用途情報) = -1 Then

            LogClass.OutDebugLog("家庭的保育支援加算001 終了/ -1", "")
            Return -1
        End If

        ' 保育必要量区分が01(4時間以上8時間未満),02(8時間以上)ならば
        If Not "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) And Not "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) Then

            ' Any other 保育必要量区分, including Nothing, returns -1 with the addition record untouched.
            LogClass.OutDebugLog("家庭的保育支援加算001 終了/ -1", "")
            Return -1
        End If

        ' Val turns a blank item into 0, so "01" with a blank 項目０３ writes an amount of 0; an item
        ' of " 15000 " gives 15000.
        Dim 加算額 As Long = 0
        '保育必要量区分
        Select Case p_eoFNB公定価格情報.get保育必要量区分().ToString.Trim()
            '01(4時間以上8時間未満)ならば 項目０３
            Case "01"
                加算額 = Long.Parse(Val(p_eoFZ事業所用途情報.get項目０３.ToString.Trim()))
            '02(8時間以上)ならば 項目０１
            Case "02"
                加算額 = Long.Parse(Val(p_eoFZ事業所用途情報.get項目０１.ToString.Trim()))
        End Select

        '加算額
        p_eoFNB公定加算１情報.set加算額(加算額)
        '加算額計
        p_eoFNB公定加算１情報.set加算額計(p_eoFNB公定加算１情報.get加算額())
        '最終加算額
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額())

        '根拠内容名称０１
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        '根拠内容名称０４
        p_eoFNB公定加算１情報.set根拠内容名称０４("保育必要量区分")

        '根拠内容０４
        p_eoFNB公定加算１情報.set根拠内容０４(p_eoFNB公定価格情報.get保育必要量区分())
        '根拠内容０１
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(加算額))

        '保育所変数種別
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("家庭的保育支援加算001 終了/ 0", "")
        ' On success the same amount is stored as 加算額, 加算額計 and 最終加算額, so no further adjustment
        ' follows in this function.
        Return 0


    End Function

End Module
