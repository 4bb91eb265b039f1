' Calculates the instructional meal cost addition as unit price × (quantity + 項目０５ value). The
' quantity comes from screen input 1 or from Ningetsu_Set, and the unit price and 項目０５ come from
' table "250". Type "11" and the shared flag strShinKyuuTanka = "2" let a typed quantity replace
' Ningetsu_Set. Whenever the typed quantity is used, the 項目０５ value is dropped.
Imports 請求ソフト.単価取得ロジック

Module no870_施設_指導用給食費

    Public Function 施設_指導用給食費001(ByVal iKijunDT As DateTime,
                                  ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                  ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                  ) As Integer
        LogClass.OutDebugLog("施設_指導用給食費001 開始", "")
        Dim strRtnCode As Integer   '値
        Dim strTekiyouNengetsu As String = ""
        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)

        Dim 数量 As Long = 0
        ' Type "11" falls back to Ningetsu_Set with argument 2, while other types use argument 1.
        If p_eoFNB市助成_情報.get公定価格算定種別() = "11" Then
            If p_eoFNB市助成_情報.get画面入力値１().ToString.Trim <> "" Then
                数量 = CLng(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)))
            Else
                数量 = Ningetsu_Set(strTekiyouNengetsu, 2)
            End If
        Else
            ' For types other than "11", typed input is honoured only under flag "2"; otherwise
            ' screen input 1 is ignored entirely.
            If strShinKyuuTanka = "2" Then
                If p_eoFNB市助成_情報.get画面入力値１().ToString.Trim <> "" Then
                    数量 = CLng(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)))
                Else
                    数量 = Ningetsu_Set(strTekiyouNengetsu, 1)
                End If
            Else
                数量 = Ningetsu_Set(strTekiyouNengetsu, 1)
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
            LogClass.OutDebugLog("施設_指導用給食費001 終了/ " & strRtnCode, "")
            施設_指導用給食費001 = strRtnCode
            Exit Function
        End If
        Dim 加算額 As Long = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０１().ToString.Trim))
        Dim 処遇改善等加算額 As Long = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０５().ToString.Trim))
        ' The two zeroing checks mirror the quantity choice above: whenever typed input supplied
        ' the quantity, the 項目０５ value is dropped.
        If p_eoFNB市助成_情報.get公定価格算定種別() = "11" Then
            If p_eoFNB市助成_情報.get画面入力値１().ToString.Trim <> "" Then
                処遇改善等加算額 = 0
            End If
        End If
        If strShinKyuuTanka = "2" Then
            If p_eoFNB市助成_情報.get画面入力値１().ToString.Trim <> "" Then
                処遇改善等加算額 = 0
            End If
        End If
        ' For example, price 500 with Ningetsu_Set returning 20 and 項目０５ 2 gives 11000 and
        ' quantity 22. A typed 20 under type "11" gives 10000 and quantity 20.
        p_eoFNB市助成_情報.set加算額(加算額 * (数量 + 処遇改善等加算額))
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(加算額)
        ' This is set after the zeroing, so it records 0 whenever the typed quantity was used.
        p_eoFNB市助成_情報.set結果処遇改善等単価(処遇改善等加算額)
        p_eoFNB市助成_情報.set結果数量(数量 + 処遇改善等加算額)
        LogClass.OutDebugLog(vbCrLf & p_eoFNB市助成_情報.get年度() & ", " & p_eoFNB市助成_情報.get改正区分() & ", " & p_eoFNB市助成_情報.get公定価格算定種別() & ", " & p_eoFNB市助成_情報.get保育所変数種別() & "," & strTekiyouNengetsu & ", " & 加算額 & ", " & 数量 & ", " & 処遇改善等加算額, "")

        LogClass.OutDebugLog("施設_指導用給食費001 終了/ " & strRtnCode, "")
        施設_指導用給食費001 = strRtnCode


    End Function


End Module
