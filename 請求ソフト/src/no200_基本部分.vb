' Works out the amount for the basic part, code "200", and returns it as a string through p_str金額.
' It derives the applicable year-month from the reference date and picks a capacity class. It then
' passes the pricing and facility attributes with code "200" and a new EOFZJigyoYokenJohou to
' 単価取得.j. Once the call succeeds, it reads item 01, 02, 03 or 04 from that object, chosen by the
' calculation type, 保育必要量区分 and 年齢調整区分. It returns 0 on success, and returns -1 as soon as the
' call returns -1, leaving p_str金額 untouched.
Imports EO = 請求ソフト.単価取得ロジック.eo

Module no200_基本部分
    Private Property p_str金額 As Object

    '----------------------------------------------------------------------
    '　機能：２００基本部分の処理ロジック
    '----------------------------------------------------------------------
    '　引数：　ByVal作業基準日 AS Date,ION公定施設情報 AS Eo.EOFNBKoteiShisetsuJoho, _
    '          ByVal ION公定価格情報 AS Eo.EOFNBKoteiKakakuJoho, _
    '          OUT金額 AS String
    '　戻値：　 0 ： 正常
    '　　　：　-1 ： 単価取得ロジックエラー
    '----------------------------------------------------------------------
    Public Function 基本部分001(ByVal iKijunDT As Date, _
                                   ByVal p_eoFNB公定施設情報 As EO.EOFNBKoteiShisetsuJoho, _
                                   ByVal p_eoFNB公定価格情報 As EO.EOFNBKoteiKakakuJoho, _
                                   ByRef p_str金額 As String) As Integer

        LogClass.OutDebugLog("基本部分001 開始", "")
        ' 各パラメータに戻り値を設定

        Dim str適用年月 As String = ""                              '作業適用年月
        ' The year-month string is passed to 単価取得.j along with the other keys.
        str適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim str定員区分 As String = ""
        ' For calculation types "02" and "04" the capacity class comes from 本分園定員区分, unless 一括調理有無
        ' holds any non-blank text; in that case, as for every other type, 定員区分 is used. Example:
        ' type "02", 本分園定員区分 "3", 定員区分 "5", 一括調理有無 blank gives "3"; a non-blank 一括調理有無 gives "5".
        If p_eoFNB公定価格情報.get公定価格算定種別.ToString = "02" OrElse p_eoFNB公定価格情報.get公定価格算定種別.ToString = "04" Then
            str定員区分 = p_eoFNB公定施設情報.get本分園定員区分.ToString.Trim
            If p_eoFNB公定施設情報.get一括調理有無.ToString.Trim <> "" Then
                str定員区分 = p_eoFNB公定施設情報.get定員区分.ToString.Trim
            End If
        Else
            str定員区分 = p_eoFNB公定施設情報.get定員区分.ToString.Trim
        End If

        '事業域決定
        Dim o_EOF事業域情報 As New EO.EOFZJigyoYokenJohou

        '単価取得
        If 単価取得.j(p_eoFNB公定価格情報.get事業コード, "200", p_eoFNB公定価格情報.get年度.ToString.Trim _
                                           , p_eoFNB公定価格情報.get改正区分.ToString.Trim _
                                           , p_eoFNB公定価格情報.get公定価格算定種別.ToString.Trim _
                                           , p_eoFNB公定施設情報.get地域区分.ToString.Trim _
                                           , str定員区分 _
                                           , p_eoFNB公定価格情報.get認定区分.ToString.Trim _
                                           , p_eoFNB公定価格情報.get年齢区分.ToString.Trim _
                                           , Nothing _
                                           , Nothing _
                                           , Nothing _
                                           , Nothing _
                                           , Nothing _
                                           , str適用年月 _
                                           , o_EOF事業域情報) = -1 Then
            ' p_str金額 is not assigned on this path, so the caller keeps whatever value it passed
            ' in.
            LogClass.OutDebugLog("基本部分001 終了/-1", "")
            Return -1
        Else
            ' If the type code matches none of the Case lists, no branch assigns p_str金額 and it
            ' keeps the caller's value, while the function still returns 0.
            Select Case p_eoFNB公定価格情報.get公定価格算定種別.ToString.Trim
                Case "02", "04", "06", "07"
                    ' Mapping used here and for types "08" to "11": need "02" with adjust "0"
                    ' gives item 01, need "01" with "0" gives item 03, need "02" with "1" gives
                    ' item 02, need "01" with "1" gives item 04. Any other pair gives "0". Calling
                    ' Equals on the literal means a Nothing value falls through to "0" rather than
                    ' throwing.
                    If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０１.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０３.ToString.Trim
                    ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０２.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０４.ToString.Trim
                    Else
                        p_str金額 = "0"
                    End If
                ' Types "01" and "03" ignore 保育必要量区分: adjust "0" gives item 01, "1" gives item 02,
                ' anything else gives "0".
                Case "01", "03"
                    If "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０１.ToString.Trim
                    ElseIf "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０２.ToString.Trim
                    Else
                        p_str金額 = "0"
                    End If
                    ' This check runs after the selection above, so a blank 年齢区分 forces "0"
                    ' whatever item was picked.
                    If p_eoFNB公定価格情報.get年齢区分 = "" Then
                        p_str金額 = "0"
                    End If
                ' Same four-way mapping as types "02"/"04"; the result is built in a temporary and
                ' assigned once at the end.
                Case "09", "10", "11"
                    Dim str_金額_Temp As String
                    If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                       AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        str_金額_Temp = o_EOF事業域情報.get項目０１.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        str_金額_Temp = o_EOF事業域情報.get項目０３.ToString.Trim
                    ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        str_金額_Temp = o_EOF事業域情報.get項目０２.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        str_金額_Temp = o_EOF事業域情報.get項目０４.ToString.Trim
                    Else
                        str_金額_Temp = "0"
                    End If
                    p_str金額 = str_金額_Temp
                Case "08"
                    If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０１.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０３.ToString.Trim
                    ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０２.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) _
                        AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０４.ToString.Trim
                    Else
                        p_str金額 = "0"
                    End If
                ' Type "05" always takes item 01, with no check of need or age adjustment.
                Case "05"
                    p_str金額 = o_EOF事業域情報.get項目０１.ToString.Trim
                ' Type "12" looks only at 保育必要量区分: "02" gives item 01, "01" gives item 03,
                ' anything else gives "0".
                Case "12"
                    If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０１.ToString.Trim
                    ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分) Then
                        p_str金額 = o_EOF事業域情報.get項目０３.ToString.Trim
                    Else
                        p_str金額 = "0"

                    End If
            End Select
            LogClass.OutDebugLog("基本部分001 終了/ 0", "")
            Return 0
        End If
    End Function
End Module
