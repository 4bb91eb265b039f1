''' <summary>
''' Computes the Saturday-closure deduction for the adjustment record in three variants. Each
''' variant fills the caller's EOFNBKoteiChoseiJoho in place and returns the lookup status. Every
''' variant first derives the applicable month from the base date, then loads the master row for key
''' 238 through 単価取得.単価取得2, and stops with -1 if that lookup fails. Variants 001 and 003 add the
''' matching addition amounts to the base portion and pass that total and a coefficient through the
''' shared rounding routine. Variant 002 takes a unit price straight from the master. Whenever the
''' lookup succeeds, the add amount is set to 0 and the result goes into the deduction amount.
''' </summary>
Module no238_土曜閉所調整
    ''' <summary>
    ''' 土曜閉所調整調整001用関数
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_listEOFNB公定加算１情報"></param>
    ''' <param name="p_eoFNB公定調整情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 土曜閉所調整001(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                            ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho), _
                            ByRef p_eoFNB公定調整情報 As 単価取得ロジック.eo.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("土曜閉所調整001 開始", "")

        Dim strTekiyoNengetsu As String = "" '適用年月

        '適用年月取得
        strTekiyoNengetsu = メイン処理.get適用年月(iKijunDT)

        '定員区分取得
        Dim strTeiinKbn As String = p_eoFNB公定施設情報.get定員区分
        ' When 一括調理有無 holds any non-blank value, the lookup uses 本分園定員区分 instead of the facility's
        ' own 定員区分. Variants 002 and 003 never make this switch.
        If p_eoFNB公定施設情報.get一括調理有無.ToString.Trim <> "" Then
            strTeiinKbn = p_eoFNB公定施設情報.get本分園定員区分.ToString.Trim
        End If

        '事業定義マスタより事業要件・単位数情報を取得
        Dim tmpEoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Fills tmpEoFZJigyoYoken with the master row for key 238, matched on business code,
        ' fiscal year, revision class, pricing type, region and capacity class. The remaining
        ' match arguments are passed as Nothing.
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード, "238", p_eoFNB公定調整情報.get年度, p_eoFNB公定調整情報.get改正区分, _
                                                    p_eoFNB公定調整情報.get公定価格算定種別, _
                                                    p_eoFNB公定施設情報.get地域区分, _
                                                    strTeiinKbn, Nothing, Nothing, Nothing, _
                                                    Nothing, Nothing, Nothing, Nothing, strTekiyoNengetsu, tmpEoFZJigyoYoken)

        ' Only -1 counts as failure: the record is left untouched and -1 is returned. Any other
        ' status lets the calculation continue and is returned at the end.
        If iRtn = -1 Then
            LogClass.OutDebugLog("土曜閉所調整001 終了/ " & iRtn, "")
            Return iRtn
        End If

        '計算

        '金額計算
        Dim lngKingakuKei As Long = p_eoFNB公定価格情報.get基本部分
        Dim strVariableSyubetsu As String = String.Empty
        Dim eoFNBKoteiKasan1Joho As New 単価取得ロジック.eo.EOFNBKoteiKasan1Joho
        Dim iCount2 As Integer = p_listEOFNB公定加算１情報.Count
        ' Master fields 項目２１ to 項目４０ list up to twenty variable kinds whose additions join the
        ' total. A blank field is skipped and the later fields are still checked, unlike 003,
        ' which stops at the first blank.
        For i As Integer = 1 To 20
            If i = 1 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２１.ToString.Trim
            ElseIf i = 2 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２２.ToString.Trim
            ElseIf i = 3 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２３.ToString.Trim
            ElseIf i = 4 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２４.ToString.Trim
            ElseIf i = 5 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２５.ToString.Trim
            ElseIf i = 6 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２６.ToString.Trim
            ElseIf i = 7 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２７.ToString.Trim
            ElseIf i = 8 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２８.ToString.Trim
            ElseIf i = 9 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目２９.ToString.Trim
            ElseIf i = 10 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３０.ToString.Trim
            ElseIf i = 11 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３１.ToString.Trim
            ElseIf i = 12 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３２.ToString.Trim
            ElseIf i = 13 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３３.ToString.Trim
            ElseIf i = 14 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３４.ToString.Trim
            ElseIf i = 15 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３５.ToString.Trim
            ElseIf i = 16 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３６.ToString.Trim
            ElseIf i = 17 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３７.ToString.Trim
            ElseIf i = 18 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３８.ToString.Trim
            ElseIf i = 19 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目３９.ToString.Trim
            ElseIf i = 20 Then
                strVariableSyubetsu = tmpEoFZJigyoYoken.get項目４０.ToString.Trim
            End If
            If String.Empty <> strVariableSyubetsu Then
                For j As Integer = 0 To (iCount2 - 1)
                    ' Each kind is prefixed with 000 and cut to three characters by Module1.Right,
                    ' so a master value 5 is compared as 005 against each entry's 保育所変数種別. Every
                    ' matching entry adds its 最終加算額, so an entry matched by two listed kinds is
                    ' counted twice.
                    If String.Equals(p_listEOFNB公定加算１情報(j).get保育所変数種別, Module1.Right("000" & strVariableSyubetsu, 3)) Then
                        lngKingakuKei += p_listEOFNB公定加算１情報(j).get最終加算額.ToString.Trim
                    End If
                Next
            End If
        Next
        ' The coefficient defaults to 項目１１. Val turns blank or non-numeric text into 0, so a
        ' missing coefficient yields 0 rather than an error.
        Dim lngHonTanka As Long = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１１.ToString.Trim))

        Dim keta As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim housiki As String = p_eoFNB公定施設情報.get端数処理方法
        ' kanzanGaku receives, as text, the output of 端数計算.加算調整額端数処理 for the total and coefficient
        ' with the facility's rounding digits and method. It is parsed with Long.Parse without
        ' Val, so it must come back as plain integer text.
        Dim kanzanGaku As String = String.Empty
        Dim 区分 As String = ""
        ' From fiscal year 2020, the facility's 土曜閉所日数区分 picks the coefficient: 1 gives 項目１１, 2
        ' gives 項目１２, 3 gives 項目１３ and any other value gives 項目１４. Earlier years keep 項目１１.
        If 2020 <= p_eoFNB公定調整情報.get年度 Then
            '土曜閉所日数取得
            区分 = p_eoFNB公定施設情報.get土曜閉所日数区分
            If 区分.Equals("1") Then
                lngHonTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１１.ToString.Trim))
            ElseIf 区分.Equals("2") Then
                lngHonTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１２.ToString.Trim))
            ElseIf 区分.Equals("3") Then
                lngHonTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１３.ToString.Trim))
            Else
                lngHonTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１４.ToString.Trim))
            End If
        End If
        端数計算.加算調整額端数処理(lngKingakuKei, lngHonTanka, keta, housiki, kanzanGaku)

        'EOF公定調整情報クラスにデータをセット
        p_eoFNB公定調整情報.set加算調整額(0)
        p_eoFNB公定調整情報.set減算調整額(Long.Parse(kanzanGaku))
        p_eoFNB公定調整情報.set根拠内容名称０１("金額計")
        p_eoFNB公定調整情報.set根拠内容名称０２("係数")
        p_eoFNB公定調整情報.set根拠内容名称０３("区分")

        ' The basis values record the total and coefficient from before the individual-price step
        ' below, so they match the deduction amount, not the PKG figure.
        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(lngKingakuKei))
        p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(lngHonTanka))
        ' 予備０５ gets the addition name looked up by base date and the record's variable kind,
        ' whereas 002 and 003 store fixed text.
        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        '20140401 0000000246 add ST
        'ＰＫＧ予備１は個別単価で上書きする場合に利用
        If p_eoFNB公定価格情報.getＰＫＧ予備０１().ToString.Trim <> "" AndAlso p_eoFNB公定価格情報.getＰＫＧ予備０１().ToString.Trim <> "0" Then
            ' When the price record's ＰＫＧ予備０１ is neither blank nor 0, that value replaces the base
            ' portion. For example, a total of 105000 with base 100000 and an individual price of
            ' 90000 gives 95000, which is then rounded with the same coefficient and settings.
            lngKingakuKei = lngKingakuKei - p_eoFNB公定価格情報.get基本部分 + Long.Parse(Val(p_eoFNB公定価格情報.getＰＫＧ予備０１().ToString.Trim))
            Dim kanzanGaku2 As String = ""
            端数計算.加算調整額端数処理(lngKingakuKei, lngHonTanka, keta, housiki, kanzanGaku2)
            ' The override result goes to ＰＫＧ予備０２ and ＰＫＧ予備０１ is set to 0. The deduction amount
            ' set earlier keeps the figure without the override.
            p_eoFNB公定調整情報.setＰＫＧ予備０１("0")
            p_eoFNB公定調整情報.setＰＫＧ予備０２(kanzanGaku2)
        End If
        '20140401 0000000246 add ED

        LogClass.OutDebugLog("土曜閉所調整001 終了/ " & iRtn, "")
        ' Returns the lookup status, not a fixed 0 as 002 does.
        Return iRtn
    End Function

    ''' <summary>
    ''' 土曜閉所調整調整002用関数
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_listEOFNB公定加算１情報"></param>
    ''' <param name="p_eoFNB公定調整情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 土曜閉所調整002(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                            ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho), _
                            ByRef p_eoFNB公定調整情報 As 単価取得ロジック.eo.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("土曜閉所調整002 開始", "")

        Dim strTekiyoNengetsu As String = "" '適用年月

        '適用年月取得
        strTekiyoNengetsu = メイン処理.get適用年月(iKijunDT)

        '定員区分取得
        Dim strTeiinKbn As String = p_eoFNB公定施設情報.get定員区分

        '事業定義マスタより事業要件・単位数情報を取得
        Dim tmpEoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Same key-238 lookup as 001, but it always uses the facility's own 定員区分.
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード, "238", p_eoFNB公定調整情報.get年度, p_eoFNB公定調整情報.get改正区分, _
                                                    p_eoFNB公定調整情報.get公定価格算定種別, _
                                                    p_eoFNB公定施設情報.get地域区分, _
                                                    strTeiinKbn, Nothing, Nothing, Nothing, _
                                                    Nothing, Nothing, Nothing, Nothing, strTekiyoNengetsu, tmpEoFZJigyoYoken)

        If iRtn = -1 Then
            LogClass.OutDebugLog("土曜閉所調整002 終了/ " & iRtn, "")
            Return iRtn
        End If

        '計算
        Dim lngTanka As Long = 0
        ' Before 2020 the unit price depends on 保育必要量区分: 00 and 02 take 項目０１, 01 takes 項目０２, and
        ' any other code leaves it at 0.
        Dim strHoiku As String = p_eoFNB公定調整情報.get保育必要量区分.ToString.Trim
        Select Case strHoiku
            Case "00"
                lngTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０１.ToString.Trim))
            Case "01"
                lngTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０２.ToString.Trim))
            Case "02"
                lngTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目０１.ToString.Trim))
        End Select

        Dim 区分 As String = ""
        ' From 2020, 土曜閉所日数区分 picks a field pair: 1 gives 項目０１/０２, 2 gives ０３/０４, 3 gives ０５/０６,
        ' and any other value gives ０７/０８. 保育必要量区分 then takes the first member for 00 and 02 or
        ' the second for 01, so 区分 2 with 01 uses 項目０４. Other codes keep the value found above.
        If 2020 <= p_eoFNB公定調整情報.get年度 Then
            '土曜閉所閉所日数区分
            Dim strTanka1 As String = ""
            Dim strTanka2 As String = ""
            区分 = p_eoFNB公定施設情報.get土曜閉所日数区分
            If 区分.Equals("1") Then
                strTanka1 = tmpEoFZJigyoYoken.get項目０１.ToString.Trim
                strTanka2 = tmpEoFZJigyoYoken.get項目０２.ToString.Trim
            ElseIf 区分.Equals("2") Then
                strTanka1 = tmpEoFZJigyoYoken.get項目０３.ToString.Trim
                strTanka2 = tmpEoFZJigyoYoken.get項目０４.ToString.Trim
            ElseIf 区分.Equals("3") Then
                strTanka1 = tmpEoFZJigyoYoken.get項目０５.ToString.Trim
                strTanka2 = tmpEoFZJigyoYoken.get項目０６.ToString.Trim
            Else
                strTanka1 = tmpEoFZJigyoYoken.get項目０７.ToString.Trim
                strTanka2 = tmpEoFZJigyoYoken.get項目０８.ToString.Trim
            End If
            strHoiku = p_eoFNB公定調整情報.get保育必要量区分.ToString.Trim
            Select Case strHoiku
                Case "00"
                    lngTanka = Long.Parse(Val(strTanka1))
                Case "01"
                    lngTanka = Long.Parse(Val(strTanka2))
                Case "02"
                    lngTanka = Long.Parse(Val(strTanka1))
            End Select
        End If

        'EOF公定調整情報クラスにデータをセット
        p_eoFNB公定調整情報.set加算調整額(0)
        ' The unit price becomes the deduction directly, with no addition total and no rounding
        ' step.
        p_eoFNB公定調整情報.set減算調整額(lngTanka)
        p_eoFNB公定調整情報.set根拠内容名称０３("区分")
        ' 根拠内容０３ stores the closure-days class, which stays empty for years before 2020.
        p_eoFNB公定調整情報.set根拠内容０３(区分)
        p_eoFNB公定調整情報.set予備０５("土曜閉所調整")

        ' Success is reported as 0, whatever non-failure status the lookup returned.
        iRtn = 0

        LogClass.OutDebugLog("土曜閉所調整002 終了/ " & iRtn, "")
        Return iRtn
    End Function

    ''' <summary>
    ''' 土曜閉所調整調整003用関数
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報"></param>
    ''' <param name="p_eoFNB公定価格情報"></param>
    ''' <param name="p_listEOFNB公定加算１情報"></param>
    ''' <param name="p_eoFNB公定調整情報"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 土曜閉所調整003(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                            ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho), _
                            ByRef p_eoFNB公定調整情報 As 単価取得ロジック.eo.EOFNBKoteiChoseiJoho) As Integer

        LogClass.OutDebugLog("土曜閉所調整003 開始", "")

        Dim strTekiyoNengetsu As String = "" '適用年月

        '適用年月取得
        strTekiyoNengetsu = メイン処理.get適用年月(iKijunDT)

        '定員区分取得
        Dim strTeiinKbn As String = p_eoFNB公定施設情報.get定員区分

        '事業定義マスタより事業要件・単位数情報を取得
        Dim tmpEoFZJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード, "238", p_eoFNB公定調整情報.get年度, p_eoFNB公定調整情報.get改正区分, _
                                                    p_eoFNB公定調整情報.get公定価格算定種別, _
                                                    p_eoFNB公定施設情報.get地域区分, _
                                                    strTeiinKbn, Nothing, Nothing, Nothing, _
                                                    Nothing, Nothing, Nothing, Nothing, strTekiyoNengetsu, tmpEoFZJigyoYoken)

        If iRtn = -1 Then
            LogClass.OutDebugLog("土曜閉所調整003 終了/ " & iRtn, "")
            Return iRtn
        End If

        '金額計算
        Dim strVariableSyubetsu As String = String.Empty

        Dim eoFNBKoteiKasan1Joho As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho
        Dim lngKingakuKei As Long = p_eoFNB公定価格情報.get基本部分
        For j As Integer = 1 To 20
            ' The field name is built with full-width digits, so j from 1 to 20 reads 項目２１ through
            ' 項目４０ via getvalue. These are the same fields 001 reads one by one.
            strVariableSyubetsu = tmpEoFZJigyoYoken.getvalue("項目" & StrConv(Convert.ToString(j + 20), VbStrConv.Wide))
            ' The first blank field ends the scan, so kinds listed after a gap are ignored.
            If String.Empty = strVariableSyubetsu.Trim Then
                Exit For
            End If
            strVariableSyubetsu = Module1.Right("000" & strVariableSyubetsu.Trim, 3)
            For i As Integer = 0 To p_listEOFNB公定加算１情報.Count - 1
                eoFNBKoteiKasan1Joho = p_listEOFNB公定加算１情報(i)
                ' Each addition entry whose 保育所変数種別 equals the padded three-character kind adds
                ' its 最終加算額 to the total, which starts from the base portion.
                If strVariableSyubetsu.Equals(eoFNBKoteiKasan1Joho.get保育所変数種別) Then
                    lngKingakuKei += eoFNBKoteiKasan1Joho.get最終加算額
                End If
            Next
        Next

        '本体単価設定
        Dim lngHontaiTanka As Long = 0
        Dim strHoiku As String = p_eoFNB公定調整情報.get保育必要量区分.ToString.Trim

        ' The coefficient follows 保育必要量区分 only: 00 and 02 take 項目１１, 01 takes 項目１２, and other
        ' codes leave 0. There is no 2020 branch and no capacity-class switch here.
        Select Case strHoiku
            Case "00"
                lngHontaiTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１１.ToString.Trim))
            Case "01"
                lngHontaiTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１２.ToString.Trim))
            Case "02"
                lngHontaiTanka = Long.Parse(Val(tmpEoFZJigyoYoken.get項目１１.ToString.Trim))
        End Select

        Dim keta As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim housiki As String = p_eoFNB公定施設情報.get端数処理方法
        Dim kanzanGaku As String = String.Empty

        端数計算.加算調整額端数処理(lngKingakuKei, lngHontaiTanka, keta, housiki, kanzanGaku)

        'EOF公定調整情報クラスにデータをセット
        p_eoFNB公定調整情報.set加算調整額(0)
        ' Val turns an empty or non-numeric rounding result into 0.
        p_eoFNB公定調整情報.set減算調整額(Long.Parse(Val(kanzanGaku)))
        p_eoFNB公定調整情報.set根拠内容名称０１("金額計")
        p_eoFNB公定調整情報.set根拠内容名称０２("係数")

        ' The basis values record the summed total and the chosen coefficient next to their
        ' labels.
        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(lngKingakuKei))
        p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(lngHontaiTanka))
        p_eoFNB公定調整情報.set予備０５("土曜閉所調整")

        LogClass.OutDebugLog("土曜閉所調整003 終了/ " & iRtn, "")
        Return iRtn
    End Function
End Module
