' Looks up the office-staff employment addition for a facility. The facility's calculation
' parameter 1 is first sorted into a band code, and the banding depends on the fee calculation
' type. That band is then the extra key for a unit-price lookup in table "250", and the looked-up
' amount is written back into the city subsidy object passed by reference. A return of -1 means no
' band applied or the lookup failed, and the subsidy object is left unchanged in that case.
Imports 請求ソフト.単価取得ロジック

Module no862_施設_事務職員雇用費

    Public Function 施設_事務職員雇用費001(ByVal iKijunDT As DateTime,
                                  ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                  ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                  ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho
                                  ) As Integer
        LogClass.OutDebugLog("施設_事務職員雇用費001 開始", "")
        Dim strRtnCode As Integer   '値
        Dim strTekiyouNengetsu As String = ""
        ' The applicable year-month selects the price set in force at the base date; it is passed
        ' to the lookup below.
        strTekiyouNengetsu = メイン処理.get適用年月(iKijunDT)
        ' This value must be an integer string, because CInt in the type branches throws on blank
        ' or non-numeric text. An unmatched type never converts it.
        Dim shisetsuShubetsu As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim

        Dim eoFZJigyoYokenJohou小規模対象年齢 As 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim Code1 As String = ""
        ' Bands are upper bounds. For example, type "01" with 150 falls into "180", and anything
        ' over 300 gets the catch-all "9999999999". Types "02" and "11" have no 240 or 300 bands,
        ' so anything over 180 is already catch-all.
        Select Case p_eoFNB市助成_情報.get公定価格算定種別

            Case "01"
                Select Case CInt(shisetsuShubetsu)
                    Case Is <= 60
                        Code1 = "60"
                    Case Is <= 120
                        Code1 = "120"
                    Case Is <= 180
                        Code1 = "180"
                    Case Is <= 240
                        Code1 = "240"
                    Case Is <= 300
                        Code1 = "300"
                    Case Else
                        Code1 = "9999999999"
                End Select
            Case "02", "11"
                Select Case CInt(shisetsuShubetsu)
                    ' Values below 20 leave Code1 empty so the function returns -1. For example,
                    ' 15 under type "02" gets no addition.
                    Case Is < 20
                        Code1 = ""
                    Case Is <= 60
                        Code1 = "60"
                    Case Is <= 120
                        Code1 = "120"
                    Case Is <= 180
                        Code1 = "180"
                    Case Else
                        Code1 = "9999999999"
                End Select
            Case "03"
                Select Case CInt(shisetsuShubetsu)
                    ' Only exactly 0 is excluded here, so a negative value still lands in the "60"
                    ' band.
                    Case Is = 0
                        Code1 = ""
                    Case Is <= 60
                        Code1 = "60"
                    Case Is <= 120
                        Code1 = "120"
                    Case Is <= 180
                        Code1 = "180"
                    Case Is <= 240
                        Code1 = "240"
                    Case Is <= 300
                        Code1 = "300"
                    Case Else
                        Code1 = "9999999999"
                End Select
            Case "04"
                Select Case CInt(shisetsuShubetsu)
                    Case Is < 20
                        Code1 = ""
                    Case Is <= 60
                        Code1 = "60"
                    Case Is <= 120
                        Code1 = "120"
                    Case Is <= 180
                        Code1 = "180"
                    Case Is <= 240
                        Code1 = "240"
                    Case Is <= 300
                        Code1 = "300"
                    Case Else
                        Code1 = "9999999999"
                End Select
            ' Any other calculation type leaves Code1 empty, which returns -1 below.
            Case Else
                Exit Select
        End Select
        Dim 加算額 As Long = 0

        ' An empty band means no addition applies, so the function returns before the lookup and
        ' leaves the subsidy object as it was.
        If Code1 = "" Then
            LogClass.OutDebugLog("施設_事務職員雇用費001 終了/ " & -1, "")
            施設_事務職員雇用費001 = -1
            Exit Function
        End If

        eoFZJigyoYokenJohou小規模対象年齢 = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Code1 is the only key added beyond the subsidy's own codes, so each band maps to its own
        ' price row.
        strRtnCode = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード, "250",
                                       p_eoFNB市助成_情報.get年度,
                                       p_eoFNB市助成_情報.get改正区分,
                                       p_eoFNB市助成_情報.get公定価格算定種別,
                                       p_eoFNB市助成_情報.get保育所変数種別, Code1, Nothing, Nothing, Nothing, Nothing, Nothing,
                                       Nothing,
                                       Nothing, strTekiyouNengetsu, eoFZJigyoYokenJohou小規模対象年齢)

        If strRtnCode = -1 Then
            LogClass.OutDebugLog("施設_事務職員雇用費001 終了/ " & strRtnCode, "")
            施設_事務職員雇用費001 = strRtnCode
            Exit Function
        End If
        加算額 = Long.Parse(Val(eoFZJigyoYokenJohou小規模対象年齢.get項目０１().ToString.Trim))

        p_eoFNB市助成_情報.set加算額(加算額)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        ' This is a flat amount: the unit price equals the amount and the quantity is fixed at 1,
        ' so unit × quantity reproduces 加算額.
        p_eoFNB市助成_情報.set結果単価(加算額)
        p_eoFNB市助成_情報.set結果数量(1)

        LogClass.OutDebugLog("施設_事務職員雇用費001 終了/ " & strRtnCode, "")
        施設_事務職員雇用費001 = strRtnCode


    End Function


End Module
