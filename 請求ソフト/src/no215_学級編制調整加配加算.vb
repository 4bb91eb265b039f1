''' <summary>
''' Computes the 学級編制調整加配加算 from one price row looked up for business code 215, keyed by the
''' facility's capacity class and the application month. Item 01 is a base amount and item 02 a
''' 処遇改善等 unit price multiplied by the facility's 加算率, and the two are summed into 加算額計.
''' 学級編制調整加配加算002 also adds an extra rate from item 03 in hundredths, floors the product and sends
''' the total through 端数計算 for 最終加算額, whereas 001 copies 加算額計 unchanged. Both return -1 only when
''' the lookup fails, before any output is set.
''' </summary>
Module no215_学級編制調整加配加算

    ''' <summary>
    ''' 加算001 学級編制調整加配加算(認可外保育施設)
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
    Public Function 学級編制調整加配加算001(iKijunDT As DateTime _
                                    , ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                    , ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                    , ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                                    ) As Integer
        LogClass.OutDebugLog("学級編制調整加配加算001 開始", "")

        Dim strTKY適用年月 As String = ""
        '適用開始年月取得
        strTKY適用年月 = メイン処理.get適用年月(iKijunDT)

        ' The capacity class is taken straight from 定員区分 with no 本分園 or 一括調理 handling, and the
        ' lookup below uses no further keys.
        Dim strTKY定員区分 As String
        strTKY定員区分 = p_eoFNB公定施設情報.get定員区分()

        '事業用途単価情報（EOFZJigyoYokenJohou)を取得する
        'パラメータ：事業ｺｰﾄﾞ:215
        Dim p_eoFZ事業用途情報 As New 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "215", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), strTKY定員区分, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTKY適用年月, p_eoFZ事業用途情報) = -1 Then
            LogClass.OutDebugLog("学級編制調整加配加算001 終了/ -1", "")
            Return -1
        End If

        '加配加算額を取得
        Dim lngKahaiKasangaku As Long
        ' Val reads the leading number, so a blank item gives 0.
        lngKahaiKasangaku = Long.Parse(CStr(Val(p_eoFZ事業用途情報.get項目０１().ToString().Trim())))

        '処遇改善等加算額を算出する。
        '処遇改善等加算額＝処遇改善等単価×加算率
        '処遇改善等単価を取得
        Dim lngShogukaisen As Long
        Dim intKasanritsu As Integer
        Dim longShogukaisen As Long
        lngShogukaisen = Long.Parse(CStr(Val(p_eoFZ事業用途情報.get項目０２().ToString().Trim())))
        '加算率取得
        intKasanritsu = p_eoFNB公定施設情報.get加算率()
        ' Integer price times integer rate needs no flooring: 5000 at rate 3 gives 15000. 最終加算額 is
        ' later copied via get加算額計, so 加算額計 must be set before it.
        longShogukaisen = lngShogukaisen * intKasanritsu

        '加算額算出
        p_eoFNB公定加算１情報.set加算額(lngKahaiKasangaku)
        '処遇改善等加算額算出
        p_eoFNB公定加算１情報.set処遇改善等加算額(longShogukaisen)
        '加算額計算出
        p_eoFNB公定加算１情報.set加算額計(lngKahaiKasangaku + longShogukaisen)

        '最終加算額計算
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計)

        '根拠内容名称設定
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        '根拠内容設定
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(lngKahaiKasangaku))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(lngShogukaisen))
        ' The rate is recorded as an integer string; basis 02 holds the unit price, not the
        ' product.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(intKasanritsu))

        '印刷用加算名称取得
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("学級編制調整加配加算001 終了/ 0", "")
        Return 0
    End Function

    ''' <summary>
    ''' 加算002 学級編制調整加配加算(幼保連携型認定こども園)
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
    Public Function 学級編制調整加配加算002(iKijunDT As DateTime _
                                    , ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                    , ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                    , ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                                    ) As Integer
        ' Shares the lookup of 学級編制調整加配加算001 but applies the extra rate and the facility's
        ' rounding rule.
        LogClass.OutDebugLog("学級編制調整加配加算002 開始", "")

        Dim strTKY適用年月 As String = ""
        '適用開始年月取得
        strTKY適用年月 = メイン処理.get適用年月(iKijunDT)

        Dim strTKY定員区分 As String
        strTKY定員区分 = p_eoFNB公定施設情報.get定員区分()

        '事業用途単価情報（EOFZJigyoYokenJohou)を取得する
        'パラメータ：事業ｺｰﾄﾞ:215
        Dim p_eoFZ事業用途情報 As New 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "215", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), strTKY定員区分, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTKY適用年月, p_eoFZ事業用途情報) = -1 Then
            LogClass.OutDebugLog("学級編制調整加配加算002 終了/ -1", "")
            Return -1
        End If

        Dim long基本単価額 As Long
        long基本単価額 = Long.Parse(CStr(Val(p_eoFZ事業用途情報.get項目０１().ToString.Trim)))
        Dim long処遇改善等単価 As Long
        long処遇改善等単価 = Long.Parse(CStr(Val(p_eoFZ事業用途情報.get項目０２().ToString.Trim)))

        Dim strKasanKumiagekasanritsu As String
        Dim decKumiagekasanritsu As Decimal

        strKasanKumiagekasanritsu = p_eoFZ事業用途情報.get項目０３.ToString.Trim
        ' A blank or non-numeric item 03 is treated as extra rate 0.
        If IsNumeric(strKasanKumiagekasanritsu) = True Then
            decKumiagekasanritsu = CDec(strKasanKumiagekasanritsu)
        Else
            decKumiagekasanritsu = 0
        End If

        ' Only the exact flag "0" cancels the extra rate.
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            decKumiagekasanritsu = 0
        End If

        '処遇改善等加算額を算出する。
        '処遇改善等加算額＝処遇改善等単価×加算率（切捨）

        '加算率取得
        Dim decKasanritsu As Decimal
        decKasanritsu = p_eoFNB公定施設情報.get加算率()
        ' Unit price 4321, base rate 3, extra rate 2: 3 + 2/100 = 3.02, and 4321 × 3.02 = 13049.42
        ' is floored to 13049.
        decKasanritsu = decKasanritsu + (decKumiagekasanritsu / 100)
        Dim long処遇改善等加算額 As Long
        long処遇改善等加算額 = System.Convert.ToInt64(System.Math.Floor(long処遇改善等単価 * decKasanritsu))

        '加算額計算出
        Dim long加算額係数 As Long
        ' With base amount 20000 the coefficient is 20000 + 13049 = 33049; this unrounded sum goes
        ' to 加算額計.
        long加算額係数 = long基本単価額 + long処遇改善等加算額

        ' Only 最終加算額 receives the rounded result read back from str加算額; if it stays "0" or has no
        ' leading number, Val gives 0.
        Dim str加算額 As String = "0"
        Dim str端数処理桁数 As String
        Dim str端数処理方法 As String
        str端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        str端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        '加算額係数の端数処理を行う
        Call 端数計算.加算調整額端数処理２(CType(long加算額係数, Decimal), 1, str端数処理桁数, str端数処理方法, str加算額)

        '加算額算出
        p_eoFNB公定加算１情報.set加算額(long基本単価額)
        '処遇改善等加算額算出
        p_eoFNB公定加算１情報.set処遇改善等加算額(long処遇改善等加算額)
        '加算額計算出
        p_eoFNB公定加算１情報.set加算額計(long加算額係数)
        '最終加算額計算
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(CStr(Val(str加算額))))

        '根拠内容名称設定
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        '根拠内容設定
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(long基本単価額))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(long処遇改善等単価))
        ' Basis 03 holds the combined rate, such as 3.02, while basis 02 holds the unit price
        ' before multiplication.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(decKasanritsu))

        '印刷用加算名称取得
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("学級編制調整加配加算002 終了/ 0", "")
        Return 0
    End Function

End Module
