''' <summary>
''' Computes the director-placement addition as a base amount plus a rate-scaled adjustment, both
''' taken from the addition-code 210 unit-price record. The function derives the application month,
''' chooses the capacity key from the calculation type on the price information, and calls
''' 単価取得.単価取得2 to fill p事業. A lookup result of -1 ends the call with -1 and no output. Otherwise it
''' stores the base, adjustment, total and final amount, along with three basis label/value pairs
''' and the addition name, then returns 0.
''' </summary>
Module no210_所長設置加算

#Region "所長設置加算001"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 所長設置加算001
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
    Public Function 所長設置加算001(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer
        'ログ出力
        Call LogClass.OutDebugLog("所長設置加算001 開始", "")
        '適用年月
        Dim sTEKIYO_YM As String = ""   '処理対象年月

        '処理対象年月 = 基準日より取得
        sTEKIYO_YM = メイン処理.get適用年月(iKijunDT)


        '本分園フラグ
        Dim s本分園フラグ As String = ""


        Select Case p_eoFNB公定価格情報.get公定価格算定種別().ToString()
            Case "02"

                ' For calculation type 02 the branch/main-site capacity class is the default key.
                s本分園フラグ = p_eoFNB公定施設情報.get本分園定員区分().ToString.Trim

                ' Any non-blank batch-cooking value switches the key back to the ordinary capacity
                ' class.
                If Not p_eoFNB公定施設情報.get一括調理有無().ToString.Trim = "" Then
                    s本分園フラグ = p_eoFNB公定施設情報.get定員区分().ToString.Trim
                End If

            Case Else
                s本分園フラグ = p_eoFNB公定施設情報.get定員区分().ToString.Trim
        End Select

        Dim p事業 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou 'nullで検索項目数を確保、その際に確保した件数をセット

        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "210", p_eoFNB公定加算１情報.get年度(), _
                        p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                        p_eoFNB公定施設情報.get地域区分(), s本分園フラグ, _
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, sTEKIYO_YM, p事業) = -1 Then
            'ログ出力
            Call LogClass.OutDebugLog("所長設置加算001 終了/ -1", "")

            Return -1
        End If

        Dim l基本額 As Long = 0
        Dim l年齢別調整請求額 As Long = 0
        Dim n加算率 As Integer
        Dim l加算額 As Long

        l基本額 = Long.Parse(Val(p事業.get項目０１().ToString.Trim)) '項目０１を取得
        l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０２().ToString.Trim)) '項目０２を取得


        '加算率取得
        n加算率 = p_eoFNB公定施設情報.get加算率()
        ' The rate multiplies the item 02 amount directly: 300 at a rate of 4 gives 1200, and with
        ' a base of 10000 the total and final amount become 11200.
        l加算額 = l年齢別調整請求額 * n加算率

        p_eoFNB公定加算１情報.set加算額(l基本額)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l加算額)
        p_eoFNB公定加算１情報.set加算額計(l基本額 + l加算額)
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        ' The basis pairs record the inputs (base, item 02 value, rate) rather than the computed
        ' addition, so the total can be re-derived from them.
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l基本額))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l年齢別調整請求額))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(n加算率))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        'ログ出力
        Call LogClass.OutDebugLog("所長設置加算001 終了/ 0", "")

        Return 0

    End Function

#End Region

End Module
