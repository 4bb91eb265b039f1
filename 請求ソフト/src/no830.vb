''' <summary>
''' Picks an attendance-rate band from the facility's first calculation parameter. For values of 6
''' and above, it looks up the unit price for that band and writes it as the addition amount and the
''' result unit price on the subsidy object passed in. Below 6 no lookup is made, the amount is set
''' to 0 and the method returns 0. A -1 from 単価取得2 returns at once with nothing written.
''' </summary>
Module no830_児童_家庭的保育支援加算
    ''' <summary>
    ''' 　　家庭的保育支援加算
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">自治体助成 情報</param>
    ''' <returns>0:正常終了、0以外:異常終了</returns>
    Public Function 児童_家庭的保育支援加算001(ByVal iKijunDT As DateTime _
                                , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                                , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                                , ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho _
                                ) As Integer
        Call LogClass.OutDebugLog("児童_家庭的保育支援加算001 開始", "")

        Dim l_Nendo As String = "" '適用年月
        l_Nendo = get適用年月(iKijunDT)

        'ADD 2021/05/13 障害種別での「判定必要」項目取得（児童のみ） 障害種別取得
        Dim l_str計算用パラメータ１ As String = p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim

        Dim l_str在園率 As String = ""
        ' CInt rounds the trimmed parameter and throws for non-numeric text; for example 9 falls
        ' in the third case and selects band "10", while 6 or 7 select "7".
        Select Case CInt(l_str計算用パラメータ１)
            Case Is < 6
                l_str在園率 = ""
            Case Is <= 7
                l_str在園率 = "7"
            Case Is <= 10
                l_str在園率 = "10"
            Case Else
                ' All values above 10 share this single band key.
                l_str在園率 = "9999999999"
        End Select

        '2.単価取得
        Dim ILa_Kosuu As Integer
        ' Stays 0 when no band applies, so the addition is set to 0 rather than to any earlier
        ' value.
        Dim l_dec単価 As Long = 0
        ' With no band, ILa_Kosuu keeps its default 0, and that is what the method returns.
        If l_str在園率 <> "" Then
            Dim eoZJIG_Tsuihoki = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
            ' The band goes into the first optional key; all other optional keys are Nothing.
            ILa_Kosuu = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(),
                                                            "250",
                                                            p_eoFNB市助成_情報.get年度(),
                                                            p_eoFNB市助成_情報.get改正区分(),
                                                            p_eoFNB市助成_情報.get公定価格算定種別(),
                                                            p_eoFNB市助成_情報.get保育所変数種別(),
                                                            l_str在園率,
                                                            Nothing,
                                                            Nothing,
                                                            Nothing,
                                                            Nothing,
                                                            Nothing,
                                                            Nothing,
                                                            Nothing,
                                                            l_Nendo,
                                                            eoZJIG_Tsuihoki)
            If ILa_Kosuu = -1 Then
                '単価取得処理の返却値に異常がある場合
                Call LogClass.OutDebugLog("児童_家庭的保育支援加算001 終了/ " & ILa_Kosuu, "")
                児童_家庭的保育支援加算001 = ILa_Kosuu
                Exit Function
            End If
            l_dec単価 = Long.Parse(Val(eoZJIG_Tsuihoki.get項目０１.ToString.Trim))
        End If

        p_eoFNB市助成_情報.set加算額(l_dec単価)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT,
                                                p_eoFNB市助成_情報.get保育所変数種別()))

        '処理結果を追加する
        p_eoFNB市助成_情報.set結果単価(l_dec単価)

        Call LogClass.OutDebugLog("児童_家庭的保育支援加算001 終了/ " & ILa_Kosuu, "")
        児童_家庭的保育支援加算001 = ILa_Kosuu
    End Function
End Module
