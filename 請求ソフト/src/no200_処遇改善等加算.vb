''' <summary>
''' Computes the 処遇改善等加算 amount for one facility and child category and writes it, with its basis
''' values and a print name, into the 加算１ object passed ByRef. Each function derives an application
''' month and a capacity class, looks up the business-use price row for code 200 through 単価取得.単価取得2,
''' then picks one price item from that row by 公定価格算定種別, 保育必要量区分 and 年齢調整区分 and multiplies it by the
''' facility's 加算率. 処遇改善等加算002 also picks a paired extra rate, adds it to the rate in hundredths,
''' and sends the product through 端数計算 before setting 最終加算額. Both return -1 only when the lookup
''' fails, before any output field is set, and 0 otherwise.
''' </summary>
Module no200_処遇改善等加算

    ''' <summary>
    ''' 加算001 処遇改善等加算(子ども・子育て支援法に規定する特定教育・保育施設等)
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">公定価格施設情報データクラス</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格データクラス</param>
    ''' <param name="p_eoFNB公定加算１情報">公定価格加算１データクラス</param>
    ''' <returns>
    ''' 0:処理成功
    ''' -1:処理失敗
    ''' </returns>
    ''' <remarks></remarks>
    Public Function 処遇改善等加算001(iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                                ) As Integer
        'パラメータ：事業ｺｰﾄﾞ:200
        LogClass.OutDebugLog("処遇改善等加算001 開始", "")

        ' The application month comes from the base date via メイン処理.get適用年月 and is the last key of
        ' the price lookup, so a different base date can select a different price row.
        Dim strTKY適用年月 As String = ""
        '適用開始年月取得
        strTKY適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim strTKY定員区分 As String
        ' For calculation types 02 and 04 the capacity class starts from 本分園定員区分; every other type
        ' uses 定員区分 directly. The type is compared here without Trim, while the Select Case below
        ' trims it, so a padded value takes the Else branch here.
        If p_eoFNB公定価格情報.get公定価格算定種別.ToString = "02" _
        OrElse p_eoFNB公定価格情報.get公定価格算定種別.ToString = "04" Then   '02:併設 04:満３歳以上）の場合は本分園の定員区分使用
            strTKY定員区分 = p_eoFNB公定施設情報.get本分園定員区分.ToString.Trim
            ' Any non-blank 一括調理有無, whatever its content, counts as present and switches back to
            ' 定員区分.
            If p_eoFNB公定施設情報.get一括調理有無.ToString.Trim <> "" Then   '一括調理ありの場合は単独調理の定員区分、つまり本園の定員区分を使用
                strTKY定員区分 = p_eoFNB公定施設情報.get定員区分.ToString.Trim
            End If
        Else
            strTKY定員区分 = p_eoFNB公定施設情報.get定員区分.ToString.Trim
        End If

        '事業用途ﾃｰﾌﾞﾙｴｲﾘｱｽ（EOFZJigyoYokenJohou)を取得する
        'パラメータ：事業ｺｰﾄﾞ:200
        Dim p_eoFZ事業用途情報 As New 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' The lookup is keyed by business code 200 plus year, revision, calculation type, region,
        ' the chosen capacity class, 認定区分, 年齢区分 and the application month, and fills p_eoFZ事業用途情報.
        ' On -1 the function leaves before writing anything into p_eoFNB公定加算１情報.
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "200", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), strTKY定員区分, p_eoFNB公定加算１情報.get認定区分, p_eoFNB公定加算１情報.get年齢区分, Nothing, Nothing, Nothing, Nothing, Nothing, strTKY適用年月, p_eoFZ事業用途情報) = -1 Then
            LogClass.OutDebugLog("処遇改善等加算001 終了/ -1", "")
            Return -1
        End If

        ' Despite the lng prefix this holds the price as text. It stays "0" when the calculation
        ' type matches none of the cases below, so every amount then comes out 0.
        Dim lngKasan加算用単価 As String = "0"
        '単価区分に応じて単価を取得
        Select Case p_eoFNB公定価格情報.get公定価格算定種別.ToString.Trim
            ' These types pick the price by the pair (保育必要量区分, 年齢調整区分): (02,0) item 11, (01,0)
            ' item 13, (02,1) item 12, (01,1) item 14; any other pair gives "0".
            Case "02", "04", "06", "07"
                '必要量区分のチェック
                If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価４
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価６
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１３.ToString.Trim
                ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価５
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価７
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１４.ToString.Trim
                Else
                    '返金額
                    lngKasan加算用単価 = "0"
                End If
            ' Education types ignore 保育必要量区分: 年齢調整区分 0 picks item 11, 1 picks item 12, anything
            ' else gives "0".
            Case "01", "03"
                '教育
                If "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) Then
                    '加算用単価４
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                ElseIf "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) Then
                    '加算用単価５
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                Else
                    lngKasan加算用単価 = "0"
                End If
                ' Runs after the branch above, so a blank 年齢区分 overrides whichever price was
                ' picked. VB string = treats Nothing as equal to "", so a missing 年齢区分 also gives
                ' 0.
                If p_eoFNB公定加算１情報.get年齢区分 = "" Then
                    '0:該当なし(エラー)
                    lngKasan加算用単価 = "0"
                End If
            ' Uses the same four-way mapping as the 02/04/06/07 group.
            Case "09", "10", "11", "08"
                '必要量区分のチェック
                If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価４
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価６
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１３.ToString.Trim
                ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価５
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価７
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１４.ToString.Trim
                Else
                    '返金額
                    lngKasan加算用単価 = "0"
                End If
            ' Type 05 always takes item 12, with no check on 保育必要量区分 or 年齢調整区分.
            Case "05"
                '5号
                lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
            ' Type 12 ignores 年齢調整区分: 保育必要量区分 02 takes item 11, 01 takes item 13, anything else
            ' gives "0".
            Case "12"
                '必要量区分 02 の場合
                If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True Then
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                    '必要量区分 01 の場合
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True Then
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１３.ToString.Trim
                Else
                    '返金額
                    lngKasan加算用単価 = "0"
                End If
        End Select

        '加算率取得
        Dim intKasanritsu As Integer
        ' Only the base rate is used; unlike 処遇改善等加算002 there is no extra rate and no check of
        ' 加算率ｃ.
        intKasanritsu = p_eoFNB公定施設情報.get加算率()

        '加算用単価×加算率の小数点第一位を切り捨て
        Dim lngKasankaisu As Long
        ' A blank or non-numeric price becomes "0" before parsing, and basis 01 then shows 0.
        ' With whole factors Math.Floor drops nothing: price 1234 at rate 3 gives 3702.
        ' All three amount fields get this value with no rounding rule.
        If IsNumeric(lngKasan加算用単価) <> True Then
            lngKasan加算用単価 = "0"
        End If
        lngKasankaisu = Convert.ToInt64(Math.Floor(Long.Parse(lngKasan加算用単価) * intKasanritsu))

        '加算額算出
        p_eoFNB公定加算１情報.set加算額(lngKasankaisu)
        '加算額計算出
        p_eoFNB公定加算１情報.set加算額計(lngKasankaisu)

        '最終加算額計算
        p_eoFNB公定加算１情報.set最終加算額(lngKasankaisu)

        '根拠内容名称設定
        p_eoFNB公定加算１情報.set根拠内容名称０１("加算用単価")
        ' Basis slots 01 and 03 are filled; slot 02 is left as it arrived.
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        '根拠内容設定
        p_eoFNB公定加算１情報.set根拠内容０１(lngKasan加算用単価)
        ' The rate is recorded as an integer string, such as "3".
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(intKasanritsu))

        '印刷用加算名称取得
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        ' Return 0 only after 加算額, 加算額計, 最終加算額, both basis pairs and the print name in 予備０５ have
        ' been set.
        LogClass.OutDebugLog("処遇改善等加算001 終了/ 0", "")
        Return 0
    End Function

    ''' <summary>
    ''' 加算002 処遇改善等加算(私立保育所)
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">公定価格施設情報データクラス</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格データクラス</param>
    ''' <param name="p_eoFNB公定加算１情報">公定価格加算１データクラス</param>
    ''' <returns>
    ''' 0:処理成功
    ''' -1:処理失敗
    ''' </returns>
    ''' <remarks></remarks>
    Public Function 処遇改善等加算002(iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                                ) As Integer
        'パラメータ：事業ｺｰﾄﾞ:200
        LogClass.OutDebugLog("処遇改善等加算002 開始", "")

        ' Application month and capacity class are derived exactly as in 処遇改善等加算001, so both
        ' functions look up the same price row for the same input.
        Dim strTKY適用年月 As String = ""
        '適用開始年月取得
        strTKY適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim strTKY定員区分 As String
        If p_eoFNB公定価格情報.get公定価格算定種別.ToString = "02" _
        OrElse p_eoFNB公定価格情報.get公定価格算定種別.ToString = "04" Then   '02:併設 04:満３歳以上）の場合は本分園の定員区分使用
            strTKY定員区分 = p_eoFNB公定施設情報.get本分園定員区分.ToString.Trim
            If p_eoFNB公定施設情報.get一括調理有無.ToString.Trim <> "" Then   '一括調理ありの場合は単独調理の定員区分、つまり本園の定員区分を使用
                strTKY定員区分 = p_eoFNB公定施設情報.get定員区分.ToString.Trim
            End If
        Else
            strTKY定員区分 = p_eoFNB公定施設情報.get定員区分.ToString.Trim
        End If

        '事業用途ﾃｰﾌﾞﾙｴｲﾘｱｽ（EOFZJigyoYokenJohou)を取得する
        'パラメータ：事業ｺｰﾄﾞ:200
        Dim p_eoFZ事業用途情報 As New 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Same lookup key as 処遇改善等加算001; on failure nothing is written to the output object.
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "200", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), strTKY定員区分, p_eoFNB公定加算１情報.get認定区分, p_eoFNB公定加算１情報.get年齢区分, Nothing, Nothing, Nothing, Nothing, Nothing, strTKY適用年月, p_eoFZ事業用途情報) = -1 Then
            LogClass.OutDebugLog("処遇改善等加算002 終了/ -1", "")
            Return -1
        End If

        ' The extra rate starts at 0 and keeps it in every branch that sets the price to "0" and
        ' for calculation types that no case lists.
        Dim lngKasan加算用単価 As String = "0"
        Dim decKumiagekasanritsu As Decimal
        decKumiagekasanritsu = 0

        '単価区分に応じて単価を取得
        Select Case p_eoFNB公定価格情報.get公定価格算定種別.ToString.Trim
            ' Each price item is paired with an extra-rate item nine positions later: 11 with 20,
            ' 13 with 22, 12 with 21, 14 with 23. The choice by (保育必要量区分, 年齢調整区分) matches
            ' 処遇改善等加算001.
            Case "02", "04", "06", "07"
                '必要量区分のチェック
                If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価４
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２０.ToString.Trim
                    ' A blank or non-numeric extra rate is taken as 0 rather than raising, so the
                    ' base rate is then used alone.
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価６
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１３.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２２.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価５
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２１.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価７
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１４.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２３.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                Else
                    '返金額
                    lngKasan加算用単価 = "0"
                End If
            ' Education types use 11 with 20 for 年齢調整区分 0 and 12 with 21 for 1.
            Case "01", "03"
                '教育
                If "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) Then
                    '加算用単価４
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２０.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) Then
                    '加算用単価５
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２１.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                Else
                    lngKasan加算用単価 = "0"
                End If
                ' A blank 年齢区分 zeroes only the price; the extra rate already read stays, so the
                ' amount is 0 but basis 03 still shows the raised rate.
                If p_eoFNB公定加算１情報.get年齢区分 = "" Then
                    '0:該当なし(エラー)
                    lngKasan加算用単価 = "0"
                End If
            ' Same price and extra-rate pairing as the 02/04/06/07 group.
            Case "09", "10", "11", "08"
                '必要量区分のチェック
                If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価４
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２０.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "0".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価６
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１３.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２２.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価５
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２１.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True AndAlso "1".Equals(p_eoFNB公定価格情報.get年齢調整区分()) = True Then
                    '加算用単価７
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１４.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２３.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                Else
                    '返金額
                    lngKasan加算用単価 = "0"
                End If
            ' Type 05 always pairs item 12 with item 21.
            Case "05"
                '5号
                lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１２.ToString.Trim
                Dim strKasanKumiagekasanritsu As String
                strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２１.ToString.Trim
                If IsNumeric(strKasanKumiagekasanritsu) = True Then
                    decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                Else
                    decKumiagekasanritsu = 0
                End If
            ' Type 12 pairs 11 with 20 for 保育必要量区分 02 and 13 with 22 for 01.
            Case "12"
                '必要量区分 02 の場合
                If "02".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True Then
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１１.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２０.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                    '必要量区分 01 の場合
                ElseIf "01".Equals(p_eoFNB公定価格情報.get保育必要量区分()) = True Then
                    lngKasan加算用単価 = p_eoFZ事業用途情報.get項目１３.ToString.Trim
                    Dim strKasanKumiagekasanritsu As String
                    strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目２２.ToString.Trim
                    If IsNumeric(strKasanKumiagekasanritsu) = True Then
                        decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
                    Else
                        decKumiagekasanritsu = 0
                    End If
                Else
                    '返金額
                    lngKasan加算用単価 = "0"
                End If
        End Select

        ' Only the exact flag "0" cancels the extra rate; a blank or any other value keeps it.
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            decKumiagekasanritsu = 0
        End If

        '加算率取得
        Dim decKasanritsu As Decimal
        decKasanritsu = p_eoFNB公定施設情報.get加算率()

        ' The extra rate counts in hundredths of the base rate unit: base rate 3 with extra rate 2
        ' gives 3 + 2/100 = 3.02.
        decKasanritsu = decKasanritsu + (decKumiagekasanritsu / 100)

        If IsNumeric(lngKasan加算用単価) <> True Then
            lngKasan加算用単価 = "0"
        End If

        '取得単価に組み上げ加算率を加算
        Dim lngKasankaisu As Long
        ' Price 1234 at combined rate 3.02 gives 3726.68, floored to 3726. The floor comes before
        ' the facility's rounding rule below.
        lngKasankaisu = Convert.ToInt64(Math.Floor(Long.Parse(lngKasan加算用単価) * decKasanritsu))

        ' The rounding routine gets the floored amount as Decimal with factor 1 plus the
        ' facility's digit count and method, and its result is read back from this string. Only
        ' 最終加算額 uses that result; 加算額 and 加算額計 keep the floored value. If the string stays "0" or
        ' has no leading number, Val makes the final amount 0.
        Dim strHasuSyoriHenkan As String = "0"
        Dim strHasuSyoriKetasu As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim strHasuSyoriHoho As String = p_eoFNB公定施設情報.get端数処理方法()

        '加算額係数×加算率の端数処理を行う
        Call 端数計算.加算調整額端数処理２(CType(lngKasankaisu, Decimal), 1, strHasuSyoriKetasu, strHasuSyoriHoho, strHasuSyoriHenkan)

        '加算額算出
        p_eoFNB公定加算１情報.set加算額(lngKasankaisu)
        '加算額計算出
        p_eoFNB公定加算１情報.set加算額計(lngKasankaisu)
        '最終加算額計算
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(CStr(Val(strHasuSyoriHenkan))))

        '根拠内容名称設定
        p_eoFNB公定加算１情報.set根拠内容名称０１("加算用単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        '根拠内容設定
        p_eoFNB公定加算１情報.set根拠内容０１(lngKasan加算用単価)
        ' Basis 03 records the combined rate such as 3.02, not the facility's base rate.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(decKasanritsu))

        '印刷用加算名称取得
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        ' Return 0 only after all three amounts, the basis pairs and the print name are set.
        LogClass.OutDebugLog("処遇改善等加算002 終了/ 0", "")
        Return 0
    End Function

End Module
