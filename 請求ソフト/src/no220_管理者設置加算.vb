''' <summary>
''' Computes the administrator-placement addition from the addition-code 220 unit-price record as a
''' base amount plus a rate-scaled amount. After deriving the application month, it keys 単価取得2 by
''' the ordinary capacity class and region only. It then reads item 01 as the base and item 02 as
''' the amount the facility rate multiplies. A failed lookup returns -1 with nothing written. On
''' success it stores the base, scaled part, total, identical final amount, three basis pairs and
''' the addition name, and returns 0.
''' </summary>
Module no220_管理者設置加算

#Region "管理者設置加算001"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 管理者設置加算001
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
    Public Function 管理者設置加算001(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer
        'ログ出力
        Call LogClass.OutDebugLog("管理者設置加算001 開始", "")
        '適用年月
        Dim sTEKIYO_YM As String = ""   '処理対象年月

        '処理対象年月 = 基準日より取得
        sTEKIYO_YM = メイン処理.get適用年月(iKijunDT)

        ' Addition code 220 selects this addition's rows; certification class and age class are
        ' not part of the key.
        Dim sADD_CODE As String = "220"

        '--------------------------------------
        Dim s管理区分 As String = p_eoFNB公定施設情報.get定員区分()
        '--------------------------------------

        Dim p事業 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou 'nullで検索項目数を確保、その際に確保した件数をセット

        '事業単価マスタＴ（項目）の年度(項目コード102)が「年度」AND加算コード(項目コード002)が「220」、招集年月日(項目コード031)が適用年月 AND 地域区分(項目コード011)が｛公定施設情報.地域区分 OR 0 ｝
        '抽出条件に上記の地域区分を含む場合は2回処理を行う。
        If 単価取得2(p_eoFNB公定加算１情報.get事業コード(), sADD_CODE, p_eoFNB公定加算１情報.get年度(),
                    p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(),
                    p_eoFNB公定施設情報.get地域区分(), s管理区分,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, sTEKIYO_YM, p事業) = -1 Then
            'ログ出力
            Call LogClass.OutDebugLog("管理者設置加算001 終了/ -1", "")

            Return -1
        End If

        Dim l基本額 As Long = 0
        Dim l年齢別調整請求額 As Long = 0
        Dim n加算率 As Integer
        Dim l加算額 As Long

        ' Val makes a blank item 0, so a record without item 02 yields a base-only addition.
        l基本額 = Long.Parse(Val(p事業.get項目０１().ToString.Trim)) '項目０１を取得
        l年齢別調整請求額 = Long.Parse(Val(p事業.get項目０２().ToString.Trim)) '項目０２を取得

        '加算率取得
        n加算率 = p_eoFNB公定施設情報.get加算率()

        ' Example: an item 02 of 200 at rate 5 gives 1000, so a base of 12000 becomes a total and
        ' final amount of 13000.
        l加算額 = l年齢別調整請求額 * n加算率

        p_eoFNB公定加算１情報.set加算額(l基本額)
        p_eoFNB公定加算１情報.set処遇改善等加算額(l加算額)
        p_eoFNB公定加算１情報.set加算額計(l基本額 + l加算額)
        ' No rounding step follows, so the final amount always equals the total.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l基本額))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(l年齢別調整請求額))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(n加算率))

        '加算名
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))


        'ログ出力
        Call LogClass.OutDebugLog("管理者設置加算001 終了/ 0", "")

        Return 0

    End Function
#End Region

End Module
