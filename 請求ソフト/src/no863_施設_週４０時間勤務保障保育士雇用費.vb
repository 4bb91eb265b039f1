' Calculates the weekly-40-hour guaranteed childcare worker employment addition. A quantity is
' derived from screen input 1 or from Ningetsu_Set. A unit price and a second item (項目０５) are
' looked up in table "250", and the result is written into the subsidy object. Both the quantity
' rule and the final formula depend on the fee calculation type and on the shared flag
' strShinKyuuTanka.
Imports 請求ソフト.単価取得ロジック

Module no863_施設_週４０時間勤務保障保育士雇用費

    Public Function 施設_週４０時間勤務保障保育士雇用費001(ByVal iKijunDT As DateTime,
                                  ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                  ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                  ) As Integer
        LogClass.OutDebugLog("施設_週４０時間勤務保障保育士雇用費001 開始", "")
        Dim strRtnCode As Integer   '値
        Dim strTekiyouNengetsu As String = ""

        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)

        Dim 数量 As Long = 0
        ' Types 06, 07, 09 and 10 round the typed input up, so 2.3 becomes 3.
        If p_eoFNB市助成_情報.get公定価格算定種別() = "06" OrElse p_eoFNB市助成_情報.get公定価格算定種別() = "07" _
            OrElse p_eoFNB市助成_情報.get公定価格算定種別() = "09" OrElse p_eoFNB市助成_情報.get公定価格算定種別() = "10" Then
            数量 = CLng(Math.Ceiling(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim))))
        Else
            ' CLng on a Decimal rounds to the nearest value with ties to even, so 2.5 gives 2 and
            ' 2.6 gives 3. A blank input gives 0 here rather than using Ningetsu_Set.
            If strShinKyuuTanka = "2" Then
                数量 = CLng(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)))
            Else

                ' A blank input falls back to Ningetsu_Set with argument 0.
                If p_eoFNB市助成_情報.get画面入力値１().ToString.Trim <> "" Then
                    数量 = CLng(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)))
                Else

                    数量 = Ningetsu_Set(strTekiyouNengetsu, 0)
                End If
            End If
        End If



        Dim eoFZJigyoYokenJohou小規模対象年齢 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou


        strRtnCode = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                       p_eoFNB市助成_情報.get年度,
                                       p_eoFNB市助成_情報.get改正区分,
                                       p_eoFNB市助成_情報.get公定価格算定種別,
                                       p_eoFNB市助成_情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                       Nothing,
                                       Nothing, strTekiyouNengetsu, eoFZJigyoYokenJohou小規模対象年齢)

        If strRtnCode = -1 Then
            LogClass.OutDebugLog("施設_週４０時間勤務保障保育士雇用費001 終了/ " & strRtnCode, "")
            施設_週４０時間勤務保障保育士雇用費001 = strRtnCode
            Exit Function
        End If
        Dim 加算額 As Long = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０１().ToString.Trim))
        Dim 処遇改善等加算額 As Long = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０５().ToString.Trim))


        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(加算額)
        ' This is recorded before the zeroing below, so the field keeps the looked-up value even
        ' when the amount ignores it.
        p_eoFNB市助成_情報.set結果処遇改善等単価(処遇改善等加算額)

        If p_eoFNB市助成_情報.get公定価格算定種別() = "06" OrElse p_eoFNB市助成_情報.get公定価格算定種別() = "07" _
            OrElse p_eoFNB市助成_情報.get公定価格算定種別() = "09" OrElse p_eoFNB市助成_情報.get公定価格算定種別() = "10" Then
            ' The amount uses the rounded-up quantity, but the recorded quantity is the raw input.
            ' For example, price 1000 with input 2.3 gives amount 3000 and quantity 2.3.
            p_eoFNB市助成_情報.set加算額(加算額 * 数量)
            p_eoFNB市助成_情報.set結果数量(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)))
        Else
            ' Under flag "2", typed input drops the 項目０５ value from the multiplier.
            If strShinKyuuTanka = "2" Then
                If p_eoFNB市助成_情報.get画面入力値１().ToString.Trim <> "" Then
                    処遇改善等加算額 = 0
                End If
            End If
            ' The 項目０５ value is added to the quantity, not priced separately. For example, price
            ' 2000, quantity 5 and 項目０５ 1 give 12000 and quantity 6.
            p_eoFNB市助成_情報.set加算額(加算額 * (数量 + 処遇改善等加算額))
            p_eoFNB市助成_情報.set結果数量(数量 + 処遇改善等加算額)
            LogClass.OutDebugLog(vbCrLf & p_eoFNB市助成_情報.get年度() & ", " & p_eoFNB市助成_情報.get改正区分() & ", " & p_eoFNB市助成_情報.get公定価格算定種別() & ", " & p_eoFNB市助成_情報.get保育所変数種別() & "," & strTekiyouNengetsu & "," & 加算額 & ", " & 数量 & ", " & 処遇改善等加算額, "")
        End If


        LogClass.OutDebugLog("施設_週４０時間勤務保障保育士雇用費001 終了/ " & strRtnCode, "")
        施設_週４０時間勤務保障保育士雇用費001 = strRtnCode


    End Function


End Module
