''' <summary>
''' Computes the linked-facility addition, addition code 244, as a flat amount chosen by the
''' facility's calculation parameter 1. The trimmed parameter must be "1" or "2"; otherwise the
''' function returns -1 before any lookup. The lookup passes Nothing for region, capacity and the
''' other optional keys, so only business code, year, revision, calculation type and application
''' month select the record. Parameter "1" takes item 01 and "2" takes item 02, and the amount,
''' total and final amount all get that value.
''' </summary>
Module no244_連携施設加算

#Region "連携施設加算001"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 連携施設加算001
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
    Public Function 連携施設加算001(ByVal iKijunDT As DateTime,
                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                        ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer
        'ログ出力
        Call LogClass.OutDebugLog("連携施設加算001 開始", "")
        '適用年月
        Dim sTEKIYO_YM As String = ""   '処理対象年月

        '処理対象年月 = 基準日より取得
        sTEKIYO_YM = メイン処理.get適用年月(iKijunDT)

        ' 計算用パラメータ１
        Dim s計算用パラメータ１ As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim

        ' 計算用パラメータ１が 1 or 2 以外の場合スルー
        If ("1".Equals(s計算用パラメータ１) = False AndAlso _
            "2".Equals(s計算用パラメータ１) = False) Then
            'ログ出力
            Call LogClass.OutDebugLog("連携施設加算001 終了/ -1", "")
            ' Returning -1 here leaves the addition record as it was, the same outcome as a failed
            ' lookup.
            Return -1
        End If

        Dim p事業 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou 'nullで検索項目数を確保、その際に確保した件数をセット

        '事業単価マスタＴ（項目）の年度(項目コード102)が「年度」AND加算コード(項目コード002)が「244」、招集年月日(項目コード031)が適用年月
        If 単価取得2(p_eoFNB公定加算１情報.get事業コード(), "244", p_eoFNB公定加算１情報.get年度(), _
                        p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                        Nothing, Nothing, Nothing, _
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                         sTEKIYO_YM, p事業) = -1 Then
            'ログ出力
            Call LogClass.OutDebugLog("連携施設加算001 終了/ -1", "")

            Return -1
        End If

        Dim l基本額 As Long = 0


        ' The earlier check guarantees that one of these two cases runs, so the base is always
        ' read from an item.
        Select Case s計算用パラメータ１
            Case "1"
                l基本額 = Long.Parse(Val(p事業.get項目０１().ToString.Trim)) '項目０１を取得
            Case "2"
                l基本額 = Long.Parse(Val(p事業.get項目０２().ToString.Trim)) '項目０２を取得
        End Select


        p_eoFNB公定加算１情報.set加算額(l基本額)
        p_eoFNB公定加算１情報.set加算額計(l基本額)
        p_eoFNB公定加算１情報.set最終加算額(l基本額)

        ' The chosen parameter is recorded in basis slot 04, so the basis shows which item
        ' supplied the amount.
        p_eoFNB公定加算１情報.set根拠内容名称０４("連携施設加算用区分")
        p_eoFNB公定加算１情報.set根拠内容０４(s計算用パラメータ１)

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(l基本額))

        '加算名
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))


        'ログ出力
        Call LogClass.OutDebugLog("連携施設加算001 終了/ 0", "")

        Return 0

    End Function
#End Region

End Module
