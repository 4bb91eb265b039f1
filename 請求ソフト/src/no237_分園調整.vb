' Computes the 分園 adjustment as a reduction on p_eoFNB公定調整情報. After 単価取得.j is called with code
' "237" and only the adjustment record's keys, items 21 to 40 of o_EOF事業域情報 are read as a list of
' variable-type codes. The 基本部分 amount plus the 最終加算額 of every 加算１ entry whose code matches one of
' them forms a total. That total is scaled by the percentage in item 11 and rounded by
' 端数計算.加算調整額端数処理 with the facility's rounding settings. The result and its basis are then stored.
Imports EO = 請求ソフト.単価取得ロジック.eo

Module no237_分園調整

    '----------------------------------------------------------------------
    '　機能：２３７分園調整の加算ロジック
    '----------------------------------------------------------------------
    '　引数：　ByVal作業基準日 AS Date, _
    '          ByVal ION公定施設情報 AS Eo.EOFNBKoteiShisetsuJoho, _
    '          ByVal ION公定価格情報 AS Eo.EOFNBKoteiKakakuJoho, _
    '          ByVal ION公定加算１情報リスト AS List(Of Eo.EOFNBKoteiKasan1Joho), _
    '          OUT OUT公定調整情報 AS Eo.EOFNBKoteiChoseiJoho
    '　戻値：　 0 ： 正常
    '　　　：　-1 ： 単価取得ロジックエラー
    '----------------------------------------------------------------------
    Public Function 分園調整001(ByVal iKijunDT As Date, _
                         ByVal p_eoFNB公定施設情報 As EO.EOFNBKoteiShisetsuJoho, _
                         ByVal p_eoFNB公定価格情報 As EO.EOFNBKoteiKakakuJoho, _
                         ByVal p_listEOFNB公定加算１情報 As List(Of EO.EOFNBKoteiKasan1Joho), _
                         ByRef p_eoFNB公定調整情報 As EO.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("分園調整001 開始", "")

        Dim str適用年月 As String = ""                              '作業適用年月
        str適用年月 = メイン処理.get適用年月(iKijunDT)


        '事業域決定
        Dim o_EOF事業域情報 As New EO.EOFZJigyoYokenJohou

        '単価取得
        Dim wint結果 As Integer
        ' Only the business code, year, revision and calculation type are keyed; all other
        ' positions are Nothing.
        wint結果 = 単価取得.j(p_eoFNB公定調整情報.get事業コード, "237", p_eoFNB公定調整情報.get年度 _
                                                  , p_eoFNB公定調整情報.get改正区分 _
                                                  , p_eoFNB公定調整情報.get公定価格算定種別 _
                                                  , Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing _
                                                  , str適用年月 _
                                                  , o_EOF事業域情報)
        If wint結果 = -1 Then
            LogClass.OutDebugLog("分園調整001 終了/ " & wint結果, "")
            Return wint結果
        End If



        '加算項目の合計金額を求める（基本部分＋各加算）
        Dim lng加算項目合計金額 As Long = p_eoFNB公定価格情報.get基本部分
        Dim str加算項目 As String = String.Empty
        Dim eoFNB公定加算１情報 As New EO.EOFNBKoteiKasan1Joho
        Dim cnta As Integer
        Dim row As Integer = p_listEOFNB公定加算１情報.Count
        ' Items 21 to 40 are scanned in order, at most twenty codes.
        For cnta = 1 To 20
            Select Case cnta
                Case 1
                    str加算項目 = o_EOF事業域情報.get項目２１.ToString.Trim
                Case 2
                    str加算項目 = o_EOF事業域情報.get項目２２.ToString.Trim
                Case 3
                    str加算項目 = o_EOF事業域情報.get項目２３.ToString.Trim
                Case 4
                    str加算項目 = o_EOF事業域情報.get項目２４.ToString.Trim
                Case 5
                    str加算項目 = o_EOF事業域情報.get項目２５.ToString.Trim
                Case 6
                    str加算項目 = o_EOF事業域情報.get項目２６.ToString.Trim
                Case 7
                    str加算項目 = o_EOF事業域情報.get項目２７.ToString.Trim
                Case 8
                    str加算項目 = o_EOF事業域情報.get項目２８.ToString.Trim
                Case 9
                    str加算項目 = o_EOF事業域情報.get項目２９.ToString.Trim
                Case 10
                    str加算項目 = o_EOF事業域情報.get項目３０.ToString.Trim
                Case 11
                    str加算項目 = o_EOF事業域情報.get項目３１.ToString.Trim
                Case 12
                    str加算項目 = o_EOF事業域情報.get項目３２.ToString.Trim
                Case 13
                    str加算項目 = o_EOF事業域情報.get項目３３.ToString.Trim
                Case 14
                    str加算項目 = o_EOF事業域情報.get項目３４.ToString.Trim
                Case 15
                    str加算項目 = o_EOF事業域情報.get項目３５.ToString.Trim
                Case 16
                    str加算項目 = o_EOF事業域情報.get項目３６.ToString.Trim
                Case 17
                    str加算項目 = o_EOF事業域情報.get項目３７.ToString.Trim
                Case 18
                    str加算項目 = o_EOF事業域情報.get項目３８.ToString.Trim
                Case 19
                    str加算項目 = o_EOF事業域情報.get項目３９.ToString.Trim
                Case 20
                    str加算項目 = o_EOF事業域情報.get項目４０.ToString.Trim
            End Select
            ' The scan stops at the first blank item, so codes placed after a gap are never
            ' summed.
            If String.Empty = str加算項目 Then
                Exit For
            End If
            For cntB As Integer = 0 To row - 1
                ' Codes are left-padded to three characters before comparison: "5" becomes "005"
                ' and "12" becomes "012". Every matching entry is added, so duplicate list
                ' entries, or a code repeated in the items, are counted more than once.
                If String.Equals(p_listEOFNB公定加算１情報(cntB).get保育所変数種別, Right("000" & str加算項目, 3)) Then
                    lng加算項目合計金額 += p_listEOFNB公定加算１情報(cntB).get最終加算額.ToString.Trim
                End If
            Next
        Next

        ' Item 11 is a percentage. Example: total 123456 and coefficient 15 give 18518.4, and
        ' rounding digit "2" with method "2" turns that into 18510.
        Dim lng係数 As Long = Long.Parse(Val(o_EOF事業域情報.get項目１１.ToString.Trim))                                     '項目の小数点計算後取得
        Dim str端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim str端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()
        Dim str_最終調整額 As String = String.Empty
        端数計算.加算調整額端数処理(lng加算項目合計金額, lng係数, str端数処理桁数, str端数処理方法, str_最終調整額)


        p_eoFNB公定調整情報.set加算調整額(0)
        ' The rounded string becomes the reduction, and 加算調整額 is set to 0.
        p_eoFNB公定調整情報.set減算調整額(Long.Parse(str_最終調整額))
        ' Only basis names 01 and 03 are set here; slots 02 and 04 keep whatever they held before.
        p_eoFNB公定調整情報.set根拠内容名称０１("金額計")
        p_eoFNB公定調整情報.set根拠内容名称０３("係数")
        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(lng加算項目合計金額))
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(lng係数))

        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("分園調整001 終了/ " & wint結果, "")
        Return wint結果

    End Function

End Module
