' Computes the city rent addition in four variants. Each takes the claimed rent from screen input
' 1 and caps it at a city assessment. That assessment comes from the table "250" lookup in 001,
' 003 and 004, and from facility parameter 2 in 002. Variants 003 and 004 can lower the assessment
' further by screen input 2, and 004 scales a per-area lookup by facility area. Variants 002 to
' 004 store in 根拠内容０５ the part of the capped amount above the standard monthly rent (facility
' parameter 1), floored at zero, while 001 stores the capped amount itself.
Imports 請求ソフト.単価取得ロジック

Module no877_施設_市賃借料加算

    Public Function 施設_市賃借料加算001(ByVal iKijunDT As DateTime,
                                  ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                  ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                  ) As Integer
        LogClass.OutDebugLog("施設_市賃借料加算001 開始", "")
        Dim strRtnCode As Integer   '値
        Dim strTekiyouNengetsu As String = ""
        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)


        ' Val gives 0 on a blank input, so an empty claim yields an addition of 0.
        Dim 数量 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))

        Dim eoFZJigyoYokenJohou小規模対象年齢 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou


        strRtnCode = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                       p_eoFNB市助成_情報.get年度,
                                       p_eoFNB市助成_情報.get改正区分,
                                       p_eoFNB市助成_情報.get公定価格算定種別,
                                       p_eoFNB市助成_情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                       Nothing,
                                       Nothing, strTekiyouNengetsu, eoFZJigyoYokenJohou小規模対象年齢)

        If strRtnCode = -1 Then
            LogClass.OutDebugLog("施設_市賃借料加算001 終了/ " & strRtnCode, "")
            施設_市賃借料加算001 = strRtnCode
            Exit Function
        End If

        Dim 市個別評価額 As Long = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０１().ToString.Trim))
        Dim 加算額 As Long
        ' The smaller value wins. For example, an assessment of 300000 with a claim of 250000
        ' gives 250000.
        If 市個別評価額 < 数量 Then
            加算額 = 市個別評価額
        Else
            加算額 = 数量
        End If
        p_eoFNB市助成_情報.set加算額(加算額)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        ' The unit price is 0 and the amount goes into the 処遇改善等 unit price field; the quantity
        ' records the raw claim.
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set結果処遇改善等単価(加算額)
        p_eoFNB市助成_情報.set結果数量(数量)
        p_eoFNB市助成_情報.set根拠内容０５(加算額)

        LogClass.OutDebugLog("施設_市賃借料加算001 終了/ " & strRtnCode, "")
        施設_市賃借料加算001 = strRtnCode
    End Function


    Public Function 施設_市賃借料加算002(ByVal iKijunDT As DateTime,
                                  ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                  ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                  ) As Integer
        LogClass.OutDebugLog("施設_市賃借料加算002 開始", "")
        Dim strTekiyouNengetsu As String = ""
        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)


        Dim 数量 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        ' Parameter 1 is the standard rent subtracted below, and parameter 2 is the cap, so this
        ' variant needs no table lookup.
        Dim 標準月額賃借料 As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))
        Dim 市個別評価額 As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim))
        Dim 保育所入所定員数 As Long = p_eoFNB公定施設情報.get初日児童数計
        Dim 加算相当額 As Long = 標準月額賃借料

        Dim 加算額 As Long = 0
        If 市個別評価額 < 数量 Then
            加算額 = 市個別評価額
        Else
            加算額 = 数量
        End If

        ' Only the excess over the standard rent is kept. For example, claim 250000, assessment
        ' 300000 and standard 200000 give 加算額 250000 and 徴収額 50000; a standard of 260000 gives 徴収額
        ' 0.
        Dim 徴収額 As Long = 加算額 - 加算相当額
        If 徴収額 < 0 Then
            徴収額 = 0
        End If


        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set結果処遇改善等単価(加算額)
        p_eoFNB市助成_情報.set結果数量(数量)
        p_eoFNB市助成_情報.set根拠内容０５(徴収額)

        ' This variant has no lookup that could return -1, so it always returns 0.
        LogClass.OutDebugLog("施設_市賃借料加算002 終了/ " & 0, "")
        施設_市賃借料加算002 = 0
    End Function

    Public Function 施設_市賃借料加算003(ByVal iKijunDT As DateTime,
                                  ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                  ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                  ) As Integer
        LogClass.OutDebugLog("施設_市賃借料加算003 開始", "")
        Dim strRtnCode As Integer   '値
        Dim strTekiyouNengetsu As String = ""
        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)


        Dim 数量 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        ' A value of 0 or a blank input means no extra cap is applied.
        Dim 定員上限 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値２().ToString.Trim))
        Dim 標準月額賃借料 As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))
        Dim 保育所入所定員数 As Long = p_eoFNB公定施設情報.get初日児童数計
        Dim 加算相当額 As Long = 標準月額賃借料

        Dim eoFZJigyoYokenJohou小規模対象年齢 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        strRtnCode = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                       p_eoFNB市助成_情報.get年度,
                                       p_eoFNB市助成_情報.get改正区分,
                                       p_eoFNB市助成_情報.get公定価格算定種別,
                                       p_eoFNB市助成_情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                       Nothing,
                                       Nothing, strTekiyouNengetsu, eoFZJigyoYokenJohou小規模対象年齢)

        If strRtnCode = -1 Then
            LogClass.OutDebugLog("施設_市賃借料加算003 終了/ " & strRtnCode, "")
            施設_市賃借料加算003 = strRtnCode
            Exit Function
        End If

        Dim 市個別評価額 As Long = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０１().ToString.Trim))
        ' For example, an assessment of 300000 with input 2 of 280000 lowers it to 280000, and a
        ' claim of 290000 then gives 280000.
        If 定員上限 > 0 Then
            If 定員上限 < 市個別評価額 Then
                市個別評価額 = 定員上限
            End If
        End If


        Dim 加算額 As Long = 0
        If 市個別評価額 < 数量 Then
            加算額 = 市個別評価額
        Else
            加算額 = 数量
        End If

        Dim 徴収額 As Long = 加算額 - 加算相当額
        If 徴収額 < 0 Then
            徴収額 = 0
        End If


        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set結果処遇改善等単価(加算額)
        p_eoFNB市助成_情報.set結果数量(数量)
        p_eoFNB市助成_情報.set根拠内容０５(徴収額)

        LogClass.OutDebugLog("施設_市賃借料加算003 終了/ " & strRtnCode, "")
        施設_市賃借料加算003 = strRtnCode
    End Function

    Public Function 施設_市賃借料加算004(ByVal iKijunDT As DateTime,
                                 ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                 ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                 ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                 ) As Integer
        LogClass.OutDebugLog("施設_市賃借料加算004 開始", "")
        Dim strRtnCode As Integer   '値
        Dim strTekiyouNengetsu As String = ""
        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)


        Dim 数量 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))
        Dim 定員上限 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値２().ToString.Trim))
        Dim 標準月額賃借料 As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))
        ' Area may be fractional. A blank area gives 0, making 市個別評価額 0.
        Dim 施設面積 As Double = Val(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim)
        Dim 保育所入所定員数 As Long = p_eoFNB公定施設情報.get初日児童数計
        Dim 加算相当額 As Long = 標準月額賃借料

        Dim eoFZJigyoYokenJohou小規模対象年齢 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        strRtnCode = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                       p_eoFNB市助成_情報.get年度,
                                       p_eoFNB市助成_情報.get改正区分,
                                       p_eoFNB市助成_情報.get公定価格算定種別,
                                       p_eoFNB市助成_情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                       Nothing,
                                       Nothing, strTekiyouNengetsu, eoFZJigyoYokenJohou小規模対象年齢)

        If strRtnCode = -1 Then
            LogClass.OutDebugLog("施設_市賃借料加算004 終了/ " & strRtnCode, "")
            施設_市賃借料加算004 = strRtnCode
            Exit Function
        End If

        ' The looked-up item is a per-area rate. For example, 2000 × 120.5 floors to 241000.
        Dim 市個別評価額 As Long = CLng(Math.Floor(Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０１().ToString.Trim)) * 施設面積))
        ' The cap from screen input 2 is applied after scaling, so it limits the area-based total.
        If 定員上限 > 0 Then
            If 定員上限 < 市個別評価額 Then
                市個別評価額 = 定員上限
            End If
        End If


        Dim 加算額 As Long = 0
        If 市個別評価額 < 数量 Then
            加算額 = 市個別評価額
        Else
            加算額 = 数量
        End If

        ' The same excess-over-standard rule as 002 and 003, floored at zero.
        Dim 徴収額 As Long = 加算額 - 加算相当額
        If 徴収額 < 0 Then
            徴収額 = 0
        End If


        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set結果処遇改善等単価(加算額)
        p_eoFNB市助成_情報.set結果数量(数量)
        p_eoFNB市助成_情報.set根拠内容０５(徴収額)

        LogClass.OutDebugLog("施設_市賃借料加算004 終了/ " & strRtnCode, "")
        施設_市賃借料加算004 = strRtnCode
    End Function
End Module
