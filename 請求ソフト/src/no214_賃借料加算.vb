''' <summary>
''' Computes the 賃借料加算 as a flat price looked up for business code 214 and writes it unchanged into
''' 加算額, 加算額計 and 最終加算額 of the 加算１ object. The facility's 計算用パラメータ１ serves as an extra lookup key
''' and is recorded as basis 04, and 計算用パラメータ２ chooses between the two price items.
''' </summary>
Module no214_賃借料加算

    ''' <summary>
    ''' 加算001 賃借料加算(認可外保育施設)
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
    Public Function 賃借料加算001(iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                                ) As Integer
        'パラメータ：事業ｺｰﾄﾞ:214
        LogClass.OutDebugLog("賃借料加算001 開始", "")

        Dim strTKY適用年月 As String = ""
        '適用開始年月取得
        strTKY適用年月 = メイン処理.get適用年月(iKijunDT)

        ' Unlike the 処遇改善等加算 functions, a non-blank 一括調理有無 here switches from 定員区分 to 本分園定員区分; the
        ' default value is taken untrimmed.
        Dim strTKY定員区分 As String
        strTKY定員区分 = p_eoFNB公定施設情報.get定員区分()

        If p_eoFNB公定施設情報.get一括調理有無().ToString.Trim <> "" Then
            strTKY定員区分 = p_eoFNB公定施設情報.get本分園定員区分().ToString.Trim
        End If

        Dim strTKY地域区分 As String
        strTKY地域区分 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim

        ' Only the exact value "2" selects item 02; blank or any other value selects item 01.
        Dim strTKY児童_職員 As String
        strTKY児童_職員 = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim

        '事業用途ﾃｰﾌﾞﾙｴｲﾘｱｽ（EOFZJigyoYokenJohou)を取得する
        'パラメータ：事業ｺｰﾄﾞ:214
        Dim p_eoFZ事業用途情報 As New 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' On lookup failure -1 is returned before any amount is written.
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "214", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), strTKY定員区分, strTKY地域区分, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTKY適用年月, p_eoFZ事業用途情報) = -1 Then
            LogClass.OutDebugLog("賃借料加算001 終了/ -1", "")
            Return -1
        End If

        Dim lngKasan加算用単価 As Long = 0

        ' Val reads the leading number of the item, so a blank item gives 0 rather than an error.
        If strTKY児童_職員 = "2" Then
            '加算用単価９
            lngKasan加算用単価 = Long.Parse(CStr(Val(p_eoFZ事業用途情報.get項目０２.ToString.Trim)))
        Else
            '加算用単価８
            lngKasan加算用単価 = Long.Parse(CStr(Val(p_eoFZ事業用途情報.get項目０１.ToString.Trim)))
        End If

        '加算額算出
        p_eoFNB公定加算１情報.set加算額(lngKasan加算用単価)

        '加算額計算出
        p_eoFNB公定加算１情報.set加算額計(lngKasan加算用単価)

        '最終加算額計算
        p_eoFNB公定加算１情報.set最終加算額(lngKasan加算用単価)

        '根拠内容名称設定
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０４("賃借料加算地域区分")
        '根拠内容設定
        p_eoFNB公定加算１情報.set根拠内容０４(strTKY地域区分)
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(lngKasan加算用単価))

        '印刷用加算名称取得
        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("賃借料加算001 終了/ 0", "")
        Return 0
    End Function

End Module
