''' <summary>
''' Computes the disabled-child care addition, addition code 219, in two variants that share the
''' same gate and lookup but build the rate-scaled part differently. Both return -1 at once unless
''' the price information's disabled-child class is exactly "1". They then derive the application
''' month and call 単価取得2, keyed additionally by certification class and age class. 障害児保育加算001 picks
''' an item pair by the age-adjustment class and multiplies by an integer rate with no rounding.
''' 障害児保育加算002 also picks by calculation parameter 1, adds a percentage read from the record to the
''' rate, floors the product, and passes the total through the facility's rounding settings.
''' </summary>
Module no219_障害児保育加算

#Region "障害児保育加算001"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 障害児保育加算001
    ''' </summary>
    ''' <param name="iKijunDT"></param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB公定加算１情報"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Function 障害児保育加算001(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer
        'ログ出力
        Call LogClass.OutDebugLog("障害児保育加算001 開始", "")

        '公定価格情報の障害児区分(014)が1でない場合は-1を返す
        If "1".Equals(p_eoFNB公定価格情報.get障害児区分()) = False Then

            'ログ出力
            Call LogClass.OutDebugLog("障害児保育加算001 終了/ -1", "")

            ' A Nothing class also fails this test, since "1".Equals compares by value and is
            ' False for Nothing.
            Return -1
        End If

        '適用年月
        Dim sTEKIYO_YM As String = ""   '処理対象年月

        '処理対象年月 = 基準日より取得
        sTEKIYO_YM = メイン処理.get適用年月(iKijunDT)

        ' Both variants look up addition code 219 with the same keys, so they draw on the same
        ' unit-price rows and differ only in which items they read.
        Dim sADD_CODE As String = "219"

        '--------------------------------------
        Dim s管理区分 As String = p_eoFNB公定施設情報.get定員区分()
        '--------------------------------------

        Dim p事業 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou 'nullで検索項目数を確保、その際に確保した件数をセット

        '事業単価マスタＴ（項目）の年度(項目コード102)が「年度」AND加算コード(項目コード002)が「219」、招集年月日(項目コード031)が適用年月 AND 地域区分(項目コード011)が｛公定施設情報.地域区分 OR 0 ｝
        '抽出条件に上記の地域区分を含む場合は2回処理を行う。
        If 単価取得2(p_eoFNB公定加算１情報.get事業コード(), sADD_CODE, p_eoFNB公定加算１情報.get年度(),
                    p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(),
                    p_eoFNB公定施設情報.get地域区分(), s管理区分,
                    p_eoFNB公定加算１情報.get認定区分(), p_eoFNB公定加算１情報.get年齢区分(),
                    Nothing, Nothing, Nothing, Nothing, Nothing, sTEKIYO_YM, p事業) = -1 Then

            'ログ出力
            Call LogClass.OutDebugLog("障害児保育加算001 終了/ -1", "")

            Return -1
        End If

        Dim l基本額 As Long = 0
        Dim l年齢別調整請求額 As Long = 0
        Dim n加算率 As Integer
        Dim l加算額 As Long

        '公定価格情報.年齢調整区分
        Select Case p_eoFNB公定価格情報.get年齢調整区分().ToString.Trim
            ' Class "0" reads items 01 and 03 and class "1" reads items 02 and 04; any other value
            ' leaves both amounts at 0, so the function still returns 0 with a zero addition.
            Case "0" '非対象
                l基本額 = Long.Parse(Val(p事業.get項目０１().ToString.Trim)) '項目０１を取得
                l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０３().ToString.Trim)) '項目０３を取得
            Case "1" '対象
                l基本額 = Long.Parse(Val(p事業.get項目０２().ToString.Trim)) '項目０２を取得
                l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０４().ToString.Trim)) '項目０４を取得
        End Select

        '加算率取得
        n加算率 = p_eoFNB公定施設情報.get加算率()
        ' Example: an adjustment of 250 at rate 3 gives 750; with a base of 8000 the total and
        ' final amount are 8750.
        l加算額 = l年齢別調整請求額 * n加算率

        p_eoFNB公定加算１情報.set加算額(l基本額)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l加算額)
        ' The total is read back through the getters just set, so it equals the base plus the
        ' rate-scaled part; no rounding is applied before it becomes the final amount.
        p_eoFNB公定加算１情報.set加算額計(p_eoFNB公定加算１情報.get加算額() + p_eoFNB公定加算１情報.get処遇改善等加算額())
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l基本額))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l年齢別調整請求額))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(n加算率))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))


        'ログ出力
        Call LogClass.OutDebugLog("障害児保育加算001 終了/ 0", "")

        Return 0

    End Function
#End Region

#Region "障害児保育加算002"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 障害児保育加算002
    ''' </summary>
    ''' <param name="iKijunDT"></param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_eoFNB公定加算１情報"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Function 障害児保育加算002(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer
        'ログ出力
        Call LogClass.OutDebugLog("障害児保育加算002 開始", "")

        '公定価格情報の障害児区分(014)が1でない場合はスルー
        If "1".Equals(p_eoFNB公定価格情報.get障害児区分()) = False Then
            'ログ出力
            Call LogClass.OutDebugLog("障害児保育加算002 終了/ -1", "")
            Return -1
        End If

        '適用年月
        Dim sTEKIYO_YM As String = ""   '処理対象年月

        '処理対象年月 = 基準日より取得
        sTEKIYO_YM = メイン処理.get適用年月(iKijunDT)

        Dim sADD_CODE As String = "219"

        ''--------------------------------------
        Dim s管理区分 As String = p_eoFNB公定施設情報.get定員区分()
        ''--------------------------------------

        Dim p事業 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou 'nullで検索項目数を確保、その際に確保した件数をセット

        '事業単価マスタＴ（項目）の年度(項目コード102)が「年度」AND加算コード(項目コード002)が「219」、招集年月日(項目コード031)が適用年月 AND 地域区分(項目コード011)が｛公定施設情報.地域区分 OR 0 ｝
        '抽出条件に上記の地域区分を含む場合は2回処理を行う。
        If 単価取得2(p_eoFNB公定加算１情報.get事業コード(), sADD_CODE, p_eoFNB公定加算１情報.get年度(),
                    p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(),
                    p_eoFNB公定施設情報.get地域区分(), s管理区分,
                    p_eoFNB公定加算１情報.get認定区分(), p_eoFNB公定加算１情報.get年齢区分(),
                    Nothing, Nothing, Nothing, Nothing, Nothing, sTEKIYO_YM, p事業) = -1 Then

            'ログ出力
            Call LogClass.OutDebugLog("障害児保育加算002 終了/ -1", "")

            Return -1
        End If

        ' Parameter 1 is compared untrimmed below: only the exact string "0" selects the first
        ' item set, and anything else, including blank, selects items 07 to 12.
        Dim s計算用パラメータ１ As String = p_eoFNB公定施設情報.get計算用パラメータ１()

        Dim l基本額 As Long = 0
        Dim l年齢別調整請求額 As Long = 0

        '事務費と合計して端数を処理するパターン　地番で発生
        Dim d処遇改善支給対象加算率 As Decimal = 0
        Dim l処遇改善等加算額 As Long

        Dim n加算率計 As Decimal
        Dim l加算額計 As Long
        Dim s最終加算額 As String
        Dim s端数処理桁数 As String
        Dim s端数処理方法 As String

        '公定価格情報.年齢調整区分
        Select Case p_eoFNB公定価格情報.get年齢調整区分().ToString.Trim
            Case "0" '非対象
                ' With parameter "0", class "0" reads base 01, adjustment 03 and percentage 05;
                ' otherwise it reads 07, 09 and 11. Class "1" uses the next item in each pair
                ' (02/04/06 or 08/10/12).
                If "0".Equals(s計算用パラメータ１) = True Then
                    l基本額 = Long.Parse(Val(p事業.get項目０１().ToString.Trim)) '項目０１を取得
                    l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０３().ToString.Trim)) '項目０３を取得
                    ' The percentage is optional: a blank or non-numeric item keeps it at 0
                    ' instead of letting CDec fail.
                    If IsNumeric(p事業.get項目０５().ToString.Trim) = True Then
                        d処遇改善支給対象加算率 = CDec(p事業.get項目０５().ToString.Trim) '項目０５を取得
                    End If

                Else
                    l基本額 = Long.Parse(Val(p事業.get項目０７().ToString.Trim)) '項目０７を取得
                    l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０９().ToString.Trim)) '項目０９を取得
                    If IsNumeric(p事業.get項目１１().ToString.Trim) = True Then
                        d処遇改善支給対象加算率 = CDec(p事業.get項目１１().ToString.Trim) '項目１１を取得
                    End If
                End If
            Case "1" '対象
                If "0".Equals(s計算用パラメータ１) = True Then
                    l基本額 = Long.Parse(Val(p事業.get項目０２().ToString.Trim)) '項目０２を取得
                    l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０４().ToString.Trim)) '項目０４を取得
                    If IsNumeric(p事業.get項目０６().ToString.Trim) = True Then
                        d処遇改善支給対象加算率 = CDec(p事業.get項目０６().ToString.Trim) '項目０６を取得
                    End If
                Else
                    l基本額 = Long.Parse(Val(p事業.get項目０８().ToString.Trim)) '項目０８を取得
                    l年齢別調整請求額 = Long.Parse(Val(p事業.get項目１０().ToString.Trim)) '項目１０を取得
                    If IsNumeric(p事業.get項目１２().ToString.Trim) = True Then
                        d処遇改善支給対象加算率 = CDec(p事業.get項目１２().ToString.Trim) '項目１２を取得
                    End If
                End If


        End Select

        '処遇改善対象加算を支給する場合
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            ' A rate flag of "0" drops the item percentage, leaving only the facility rate.
            d処遇改善支給対象加算率 = 0
        End If

        '加算率取得
        n加算率計 = CDec(p_eoFNB公定施設情報.get加算率())
        ' The item holds a percentage, so it is divided by 100 before being added: a rate of 4
        ' plus 3.5 gives 4.035.
        n加算率計 = n加算率計 + (d処遇改善支給対象加算率 / 100)

        '処遇改善対象基本分単価
        l処遇改善等加算額 = Convert.ToInt64(System.Math.Floor(CDec(l年齢別調整請求額) * n加算率計))

        ' The scaled part was floored, so an adjustment of 300 at 4.035 (1210.5) contributes 1210,
        ' and a base of 8000 gives a pre-rounding total of 9210.
        l加算額計 = l基本額 + l処遇改善等加算額

        ' s最終加算額 starts as "0", and whatever string it holds after the rounding call is parsed
        ' with Val, so a blank result becomes 0.
        s最終加算額 = "0"
        s端数処理桁数 = p_eoFNB公定施設情報.get端数処理桁数()
        s端数処理方法 = p_eoFNB公定施設情報.get端数処理方法()

        '加算額計の端数処理
        Call 端数計算.加算調整額端数処理２(l加算額計, 1, s端数処理桁数, s端数処理方法, s最終加算額)

        p_eoFNB公定加算１情報.set加算額(l基本額)  '加算額
        p_eoFNB公定加算１情報.set処遇改善等加算額(l処遇改善等加算額)
        ' The unrounded total goes to 加算額計 and the rounded value to 最終加算額, so unlike 障害児保育加算001
        ' the two can differ.
        p_eoFNB公定加算１情報.set加算額計(l加算額計)
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(s最終加算額)))

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l基本額))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l年齢別調整請求額))
        ' Basis 03 holds the combined decimal rate (e.g. 4.035), not the integer facility rate
        ' recorded by 障害児保育加算001.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(n加算率計))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))


        'ログ出力
        Call LogClass.OutDebugLog("障害児保育加算002 終了/ 0", "")

        Return 0

    End Function

#End Region

End Module
