''' <summary>
''' Computes the 203 addition for a facility in two variants that share the same lookup and record
''' layout. Both choose the capacity class, using the main/branch class for branch-type calculation
''' or when bulk cooking is set. They then fetch the unit data for the applicable month, choose
''' columns by the age adjustment flag, and zero the units when no age class is given. Variant 001
''' multiplies the treatment unit by the integer facility rate and stores the sum unrounded; 002
''' adds a percentage from the data to the rate and rounds the total with the facility's settings.
''' Each returns -1 on lookup failure with the record untouched, else 0.
''' </summary>
Module no203_三歳児配置改善加算
    ''' <summary>
    ''' Variant without the extra percentage or rounding, so 加算額計 and 最終加算額 end up equal.
    ''' </summary>
    Public Function 三歳児配置改善加算001(ByVal iKijunDT As DateTime, _
                      ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                      ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                      ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("三歳児配置改善加算001 開始", "")

        Dim w_strTekiyoYM As String = ""
        w_strTekiyoYM = get適用年月(iKijunDT)

        Dim w_strTeiinKubun As String

        ' 2024/10/31 add -S-
        Select Case p_eoFNB公定価格情報.get公定価格算定種別().ToString()
            ' The switch reads the calculation type from the price info, while the lookup below
            ' passes the one held on the addition record.
            Case "04" ' 分園の場合
                w_strTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim() '定員区分
            Case Else
                w_strTeiinKubun = p_eoFNB公定施設情報.get定員区分().ToString().Trim() '定員区分
                '一括調理有無が指定されている場合は、本分園定員区分に切り替える
                If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() <> "" Then
                    w_strTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim() '定員区分
                End If
        End Select

        ' 2024/10/31 add -E-
        Dim w_eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' 事業情報取得
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "203", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), _
               p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), w_strTeiinKubun, p_eoFNB公定加算１情報.get認定区分(), p_eoFNB公定加算１情報.get年齢区分(), Nothing, Nothing, Nothing, _
               Nothing, Nothing, w_strTekiyoYM, w_eoFZJigyoYokenJohou) = -1 Then
            LogClass.OutDebugLog("三歳児配置改善加算001 終了/ -1", "")
            Return -1
        End If

        Dim w_KihonTanka As Long = 0
        Dim w_ShokuekiTanka As Long = 0

        ' 2024/10/08 change -S-
        Select Case p_eoFNB公定価格情報.get年齢調整区分()
            Case "0"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０３().ToString().Trim()))
            Case "1"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０４().ToString().Trim()))
        End Select

        ' 2024/11/26 add -S-
        If p_eoFNB公定加算１情報.get年齢区分() = "" Then
            w_KihonTanka = 0
            w_ShokuekiTanka = 0
        End If
        ' 2024/11/26 add -E-

        Dim w_Kasanritsu As Integer = p_eoFNB公定施設情報.get加算率()
        ' 2024/10/08 add -S-
        Dim w_ShokuekiKasanTanka As Long = Math.Floor(w_ShokuekiTanka * w_Kasanritsu)
        ' 2024/10/08 add -E-

        p_eoFNB公定加算１情報.set加算額(w_KihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(w_ShokuekiKasanTanka)
        p_eoFNB公定加算１情報.set加算額計(w_KihonTanka + w_ShokuekiKasanTanka)
        ' 2024/11/01 add -S-
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())
        ' 2024/11/01 add -E-

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(w_KihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(w_ShokuekiTanka))
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(w_Kasanritsu))
        ' 2024/10/08 add -E-

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("三歳児配置改善加算001 終了/ 0", "")

        Return 0

    End Function

    ''' <summary>
    ''' Adds a percentage read from the unit data to the facility rate and rounds the total with the
    ''' facility's rounding settings.
    ''' </summary>
    Public Function 三歳児配置改善加算002(ByVal iKijunDT As DateTime, _
                      ByVal p_eoFNB公定施設情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                      ByVal p_eoFNB公定価格情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                      ByRef p_eoFNB公定加算１情報 As 請求ソフト.単価取得ロジック.eo.EOFNBKoteiKasan1Joho) As Integer

        LogClass.OutDebugLog("三歳児配置改善加算002 開始", "")

        Dim w_strTekiyoYM As String = ""
        w_strTekiyoYM = get適用年月(iKijunDT)

        Dim w_strTeiinKubun As String

        ' 2024/10/31 add -S-
        Select Case p_eoFNB公定価格情報.get公定価格算定種別().ToString()
            Case "04" ' 分園の場合
                w_strTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim() '定員区分
            Case Else
                w_strTeiinKubun = p_eoFNB公定施設情報.get定員区分().ToString().Trim() '定員区分
                '一括調理有無が指定されている場合は、本分園定員区分に切り替える
                If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() <> "" Then
                    w_strTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim() '定員区分
                End If
        End Select

        ' 2024/10/31 add -E-
        Dim w_eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' 事業情報取得
        If 単価取得.単価取得2(p_eoFNB公定加算１情報.get事業コード(), "203", p_eoFNB公定加算１情報.get年度(), p_eoFNB公定加算１情報.get改正区分(), _
               p_eoFNB公定加算１情報.get公定価格算定種別(), p_eoFNB公定施設情報.get地域区分(), w_strTeiinKubun, p_eoFNB公定加算１情報.get認定区分(), p_eoFNB公定加算１情報.get年齢区分(), Nothing, Nothing, Nothing, _
               Nothing, Nothing, w_strTekiyoYM, w_eoFZJigyoYokenJohou) = -1 Then
            LogClass.OutDebugLog("三歳児配置改善加算002 終了/ -1", "")
            Return -1
        End If

        Dim w_KihonTanka As Long = 0
        Dim w_ShokuekiTanka As Long = 0
        Dim w_KihonTankaKasan As Decimal = 0

        ' 2024/10/08 change -S-
        Select Case p_eoFNB公定価格情報.get年齢調整区分()
            Case "0"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０３().ToString().Trim()))
                ' IsNumeric guards the Decimal assignment; a blank or non-numeric column gives 0
                ' extra percent instead of a conversion error.
                If IsNumeric(w_eoFZJigyoYokenJohou.get項目０５().ToString().Trim()) Then
                    w_KihonTankaKasan = w_eoFZJigyoYokenJohou.get項目０５().ToString().Trim()
                Else
                    w_KihonTankaKasan = 0
                End If
            Case "1"
                w_KihonTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
                w_ShokuekiTanka = Long.Parse(Val(w_eoFZJigyoYokenJohou.get項目０４().ToString().Trim()))
                If IsNumeric(w_eoFZJigyoYokenJohou.get項目０６().ToString().Trim()) Then
                    w_KihonTankaKasan = w_eoFZJigyoYokenJohou.get項目０６().ToString().Trim()
                Else
                    w_KihonTankaKasan = 0
                End If
        End Select

        ' 2024/11/26 add -S-
        If p_eoFNB公定加算１情報.get年齢区分() = "" Then
            w_KihonTanka = 0
            w_ShokuekiTanka = 0
        End If
        ' 2024/11/26 add -E-

        ' 2024/12/06 add -S-
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            w_KihonTankaKasan = 0
        End If
        ' 2024/12/06 add -E-

        Dim w_Kasanritsu As Decimal = p_eoFNB公定施設情報.get加算率()

        ' 2024/10/08 add -S-
        w_Kasanritsu += w_KihonTankaKasan / 100

        ' The Decimal product is narrowed to Long by VB rounding to nearest, ties to even, not
        ' truncated; 333 × 10.02 = 3336.66 gives 3337.
        Dim w_ShokuekiKasanTanka As Long = w_ShokuekiTanka * w_Kasanritsu
        ' 2024/10/08 add -E-

        Dim w_KihonShokuekiTotal As Long = w_KihonTanka + w_ShokuekiKasanTanka

        Dim w_KihonShokuekiTotal_TYOSEI As String = "0"
        Dim w_strSouiten As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim w_strHasuuShori As String = p_eoFNB公定施設情報.get端数処理方法()
        端数計算.加算調整額端数処理２(w_KihonShokuekiTotal, 1, w_strSouiten, w_strHasuuShori, w_KihonShokuekiTotal_TYOSEI)

        p_eoFNB公定加算１情報.set加算額(w_KihonTanka)
        p_eoFNB公定加算１情報.set処遇改善等加算額(w_ShokuekiKasanTanka)
        ' 加算額計 keeps the unrounded sum, so it can differ from 最終加算額.
        p_eoFNB公定加算１情報.set加算額計(w_KihonShokuekiTotal)
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(w_KihonShokuekiTotal_TYOSEI)))

        ' 2024/10/01 change -S-
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(w_KihonTanka))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(w_ShokuekiTanka))
        ' The basis records the combined rate, e.g. "10.02", alongside the treatment unit before
        ' multiplication.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(w_Kasanritsu))
        ' 2024/10/01 change -E-

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("三歳児配置改善加算002 終了/ 0", "")

        Return 0

    End Function
End Module
