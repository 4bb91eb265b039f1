''' <summary>
''' Computes the 204 addition for a facility in two variants. Both use the plain capacity class, fix
''' the age-class key of the unit lookup to "02", and choose columns by the facility's first
''' calculation parameter, not the age adjustment flag. Variant 001 multiplies the treatment unit by
''' the integer facility rate and stores the sum as the final amount. Variant 002 adds a percentage
''' from the data to the rate, floors the product and rounds the total with the facility's settings.
''' Each returns -1 on lookup failure before writing anything, else fills the record and returns 0.
''' </summary>
Module no204_満３歳児対応教諭配置加算
    Public Function 満３歳児対応教諭配置加算001(ByVal iKijunDT As DateTime, _
                      ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                      ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                      ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("満３歳児対応教諭配置加算001 開始", "")

        Dim w_strTekiyoYM As String = ""
        w_strTekiyoYM = get適用年月(iKijunDT)

        Dim w_strTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()
        Dim w_eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' 事業情報取得
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "204", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), _
               p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), w_strTeiinKubun, p_eoFNB公定加算１情報.get認定区分(), "02", Nothing, Nothing, Nothing, _
               Nothing, Nothing, w_strTekiyoYM, w_eoFZJigyoYokenJohou) = -1 Then
            LogClass.OutDebugLog("満３歳児対応教諭配置加算001 終了/ -1", "")
            Return -1
        End If

        Dim w_strNenreiChosei As String = p_eoFNB公定施設情報.get計算用パラメータ１()
        Dim w_KihonTanka As Long = 0
        Dim w_ShokuekiTanka As Long = 0

        ' Parameter "0" reads columns 01 and 02, "1" reads 03 and 04, the reverse pairing of the
        ' 203 code; any other value leaves both units at 0, so the addition becomes 0.
        Select Case w_strNenreiChosei
            Case "0"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
            Case "1"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０３().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０４().ToString().Trim()))
        End Select

        Dim w_Kasanritsu As Integer = p_eoFNB公定施設情報.get加算率()
        ' With an integer rate the product is exact: a treatment unit of 400 at rate 10 gives
        ' 4000, which is added to the base unit.
        Dim w_ShokuekiKasanTanka As Long = w_ShokuekiTanka * w_Kasanritsu

        ' 2024/10/01 add -S- 
        p_eoFNB公定加算１情報.set加算額(w_KihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(w_ShokuekiKasanTanka)
        p_eoFNB公定加算１情報.set加算額計(w_KihonTanka + w_ShokuekiKasanTanka)
        ' Without rounding, the final amount simply copies the total.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(w_KihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(w_ShokuekiTanka))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(w_Kasanritsu))
        ' 2024/10/01 add -E-

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("満３歳児対応教諭配置加算001 終了/ 0", "")

        Return 0

    End Function

    ''' <summary>
    ''' Same lookup and column choice as 001, plus an extra percentage and rounding of the total.
    ''' </summary>
    Public Function 満３歳児対応教諭配置加算002(ByVal iKijunDT As DateTime, _
                      ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                      ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                      ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("満３歳児対応教諭配置加算002 開始", "")

        Dim w_strTekiyoYM As String = ""
        w_strTekiyoYM = get適用年月(iKijunDT)

        Dim w_strTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()
        Dim w_eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' 事業情報取得
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "204", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), _
               p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), w_strTeiinKubun, p_eoFNB公定加算１情報.get認定区分(), "02", Nothing, Nothing, Nothing, _
               Nothing, Nothing, w_strTekiyoYM, w_eoFZJigyoYokenJohou) = -1 Then
            LogClass.OutDebugLog("満３歳児対応教諭配置加算002 終了/ -1", "")
            Return -1
        End If

        Dim w_strNenreiChosei As String = p_eoFNB公定施設情報.get計算用パラメータ１()
        Dim w_KihonTanka As Long = 0
        Dim w_ShokuekiTanka As Long = 0
        Dim w_KihonTankaKasan As Decimal = 0

        Select Case w_strNenreiChosei
            Case "0"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
                ' Columns 05 and 06 hold the extra percentage for parameter "0" and "1"; a blank
                ' or non-numeric value counts as 0.
                If IsNumeric(w_eoFZJigyoYokenJohou.get項目０５().ToString().Trim()) Then
                    w_KihonTankaKasan = w_eoFZJigyoYokenJohou.get項目０５().ToString().Trim()
                Else
                    w_KihonTankaKasan = 0
                End If
            Case "1"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０３().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０４().ToString().Trim()))
                If IsNumeric(w_eoFZJigyoYokenJohou.get項目０６().ToString().Trim()) Then
                    w_KihonTankaKasan = w_eoFZJigyoYokenJohou.get項目０６().ToString().Trim()
                Else
                    w_KihonTankaKasan = 0
                End If
        End Select

        ' 2024/12/06 add -S-
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            w_KihonTankaKasan = 0
        End If
        ' 2024/12/06 add -E-

        Dim w_Kasanritsu As Decimal = p_eoFNB公定施設情報.get加算率()

        ' 2024/10/01 change -S- 
        w_Kasanritsu += w_KihonTankaKasan / 100
        ' 2024/10/01 change -E- 

        Dim w_ShokuekiKasanTanka As Long = Math.Floor(w_ShokuekiTanka * w_Kasanritsu)
        Dim w_KihonShokuekiTotal As Long = Math.Floor(w_KihonTanka + w_ShokuekiKasanTanka)

        Dim w_KihonShokuekiTotal_TYOSEI As String = "0"
        Dim w_strSouiten As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim w_strHasuuShori As String = p_eoFNB公定施設情報.get端数処理方法()
        端数計算.加算調整額端数処理２(w_KihonShokuekiTotal, 1, w_strSouiten, w_strHasuuShori, w_KihonShokuekiTotal_TYOSEI)

        p_eoFNB公定加算１情報.set加算額(w_KihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(w_ShokuekiKasanTanka)
        p_eoFNB公定加算１情報.set加算額計(w_KihonShokuekiTotal)
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(w_KihonShokuekiTotal_TYOSEI)))

        ' 2024/10/01 add -S-
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(w_KihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(w_ShokuekiTanka))
        ' The basis shows the combined Decimal rate, so its text can carry decimals such as
        ' "10.03".
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(w_Kasanritsu))
        ' 2024/10/01 add -E-

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("満３歳児対応教諭配置加算002 終了/ 0", "")

        Return 0

    End Function
End Module
