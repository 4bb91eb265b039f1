''' <summary>
''' Computes the external-audit addition from one unit-price record and writes it into the addition
''' record passed by reference. The function takes the application month from the base date, picks a
''' capacity class by calculation type, and looks up addition code 209 through 単価取得2 into p事業. It
''' then reads item 01 as the unit price. When the lookup reports -1 it returns -1 and writes
''' nothing. Otherwise it sets the amount, total, final amount, basis text and addition name, and
''' returns 0.
''' </summary>
Module no209_外部監査費加算

#Region "外部監査費加算002"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 外部監査費加算002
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
    Public Function 外部監査費加算002(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer
        'ログ出力
        Call LogClass.OutDebugLog("外部監査費加算002 開始", "")
        '適用年月
        Dim sTEKIYO_YM As String = ""   '処理対象年月

        '処理対象年月 = 基準日より取得
        sTEKIYO_YM = メイン処理.get適用年月(iKijunDT)

        Dim s管理区分 As String
        ' Calculation types 03 and 04 key the lookup by the facility-wide capacity class; every
        ' other type uses the ordinary capacity class.
        If p_eoFNB公定加算１情報.get公定価格算定種別() = "03" Or p_eoFNB公定加算１情報.get公定価格算定種別() = "04" Then
            s管理区分 = p_eoFNB公定施設情報.get園定員区分()
        Else
            s管理区分 = p_eoFNB公定施設情報.get定員区分()
        End If

        ' CInt runs only for calculation type 04, so this parameter must be numeric when type
        ' 04 is in play. A blank value throws.
        Dim n個所数 As Integer = 0
        If p_eoFNB公定加算１情報.get公定価格算定種別() = "04" Then
            n個所数 = CInt(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim)
        End If

        Dim p事業 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou 'nullで検索項目数を確保、その際に確保した件数をセット

        '事業単価マスタＴ（項目）の年度(項目コード102)が「年度」AND加算コード(項目コード002)が「209」、招集年月日(項目コード031)が適用年月 AND 地域区分(項目コード011)が｛公定施設情報.地域区分 OR 0 ｝
        '抽出条件に上記の地域区分を含む場合は2回処理を行う。
        If 単価取得2(p_eoFNB公定加算１情報.get事業コード(), "209", p_eoFNB公定加算１情報.get年度(), _
                        p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                        p_eoFNB公定施設情報.get地域区分(), s管理区分, _
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, sTEKIYO_YM, p事業) = -1 Then
            'ログ出力
            Call LogClass.OutDebugLog("外部監査費加算002 終了/ -1", "")

            Return -1
        End If

        Dim l単価 As Long = 0

        ' Val turns a blank or non-numeric item into 0, so a missing unit price gives a zero
        ' amount rather than an error.
        l単価 = Long.Parse(Val(p事業.get項目０１().ToString.Trim)) '項目０１を取得

        '実施事業所の場合
        If p_eoFNB公定加算１情報.get公定価格算定種別() = "04" Then
            ' For type 04 the price is per site: a unit price of 5000 with 3 sites gives 15000.
            l単価 = l単価 * n個所数
        End If

        ' No rate and no rounding step apply, so the amount, total and final amount all carry the
        ' same value.
        p_eoFNB公定加算１情報.set加算額(l単価)
        p_eoFNB公定加算１情報.set加算額計(p_eoFNB公定加算１情報.get加算額())
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額())

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l単価))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        'ログ出力
        Call LogClass.OutDebugLog("外部監査費加算002 終了/ 0", "")

        Return 0

    End Function
#End Region

End Module
