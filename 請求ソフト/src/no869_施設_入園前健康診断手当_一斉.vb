''' <summary>
''' Computes a pre-enrolment health check allowance from a one-way travel time in minutes, taken
''' from the facility's first calculation parameter. The minutes are bucketed into a time-class key
''' for the unit-price lookup. Zero minutes skips the lookup and yields an amount of 0. The amount,
''' its name, a unit price equal to the amount, and a quantity of 1 are written into the ByRef
''' subsidy entity.
''' </summary>
Module no869_施設_入園前健康診断手当_一斉

    ''' <summary>
    ''' [****]【施設_入園前健康診断手当_一斉】に対する加算減算額を取得する
    ''' </summary>
    Public Function 施設_入園前健康診断手当_一斉001(ByVal iKijunDT As Date,
                                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                        ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer

        Const ThisMethod As String = "施設_入園前健康診断手当_一斉001"
        LogClass.OutDebugLog(ThisMethod & " 開始", "")

        '単価取得用基準日時 YYYYMM
        Dim iKijunNengetsu As String = ""
        iKijunNengetsu = get適用年月(iKijunDT)

        '****** 処理概要（1）単価（公定価格情報）を取得する ******
        'Ⅰ．単価取得に使用するキー情報を設定する。
        Dim keyInfo_01 As String      'ないちかマスタ.距離コード 
        Dim keyInfo_02 As String = "" '片道時間区分

        '施設連絡テーブルから設定する
        keyInfo_01 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim


        Dim iRtn As Integer


        '片道時間を通園実態マスタに設定する
        'No:1 ０分
        'No:2 １～６０分以内

        Select Case CInt(keyInfo_01)
            Case 0  '片道時間
                keyInfo_02 = ""
            Case Is <= 60
                '以内
                keyInfo_02 = "60"
            Case Is <= 180
                keyInfo_02 = "180"
            Case Else
                keyInfo_02 = "9999999999"
        End Select

        '加算減算額
        Dim keigen As Long = 0
        '距離や日付によって「片道時間区分」にNULLが設定される場合、単価マスタの検索は行わず、
        '加算額を0とし処理を終了する
        If keyInfo_02 = "" Then
            ' On this path iRtn is never assigned, so the function returns its default of 0
            ' together with an amount of 0.
            GoTo FINISH
        Else
            'Ⅱ．事業→勘定科目→区分→時点の順に上位情報を単価を取得する。
            Dim eo事業条件情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou()
            ' The time class goes in the first key slot after the nursery variable type, and every
            ' other key slot stays Nothing.
            iRtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), keyInfo_02, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, iKijunNengetsu, eo事業条件情報)
            If iRtn = -1 Then
                LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
                施設_入園前健康診断手当_一斉001 = iRtn
                Exit Function
            End If
            keigen = Long.Parse(Val(eo事業条件情報.get項目０１().ToString.Trim))
        End If

FINISH:
        p_eoFNB市助成_情報.set加算額(keigen)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(CStr(keigen))
        p_eoFNB市助成_情報.set結果数量(1)

        LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
        施設_入園前健康診断手当_一斉001 = iRtn
    End Function
End Module
