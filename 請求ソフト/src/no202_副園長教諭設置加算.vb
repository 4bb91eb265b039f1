''' <summary>
''' Computes the 202 addition for one facility and writes it into the ByRef addition record. It
''' looks up unit data keyed by business code, year, revision, calculation type, region and capacity
''' class for the applicable month, and returns -1 before setting any field if that lookup fails.
''' Otherwise the record gets the base unit, the treatment unit multiplied by the facility rate, and
''' their sum as both total and final amount. It also gets the three basis values as text and the
''' addition name, and the function returns 0.
''' </summary>
Module no202_副園長教諭設置加算
    Public Function 副園長教諭設置加算001(ByVal iKijunDT As DateTime, _
                      ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                      ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                      ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("副園長教諭設置加算001 開始", "")

        Dim w_strTekiyoYM As String = ""
        w_strTekiyoYM = get適用年月(iKijunDT)

        Dim w_strTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()
        Dim w_eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' 事業情報取得
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "202", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), _
               p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), w_strTeiinKubun, Nothing, Nothing, Nothing, Nothing, Nothing, _
               Nothing, Nothing, w_strTekiyoYM, w_eoFZJigyoYokenJohou) = -1 Then
            LogClass.OutDebugLog("副園長教諭設置加算001 終了/ -1", "")
            Return -1
        End If

        ' Val reads the leading number of each column, so a blank or non-numeric column becomes 0
        ' instead of throwing.
        Dim w_KihonTanka As Long = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        Dim w_ShokuekiTanka As Long = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
        Dim w_Kasanritsu As Integer = p_eoFNB公定施設情報.get加算率()

        Dim w_ShokuekiKasanTanka As Long = w_ShokuekiTanka * w_Kasanritsu

        p_eoFNB公定加算１情報.set加算額(w_KihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(w_ShokuekiKasanTanka)
        p_eoFNB公定加算１情報.set加算額計(w_KihonTanka + w_ShokuekiKasanTanka)
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(w_KihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(w_ShokuekiTanka))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(w_Kasanritsu))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("副園長教諭設置加算001 終了/ 0", "")

        Return 0

    End Function
End Module
