' Computes a temporary-staff employment add-on as the lower of a master unit price and a
' screen-entered monthly cap per person, multiplied by a screen-entered rate. The two screen
' values are read first, then the master price is fetched for the application month; a -1 from
' that fetch returns before the record changes. The chosen price, the master price, the amount,
' its name and the rate are then written into the caller's subsidy record.
Imports 請求ソフト.単価取得ロジック.eo

Module no873_施設_産休代替等臨時職員等雇用費_保育士＿栄養士

    ''' <summary>
    ''' 施設_産休代替等臨時職員等雇用費_保育士＿栄養士加算１
    ''' </summary>
    ''' <param name="iKijunDT">処理年月日</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定価格（施設）情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>処理結果 = 0:正常, other:異常</returns>
    Public Function 施設_産休代替等臨時職員等雇用費_保育士＿栄養士001(ByVal iKijunDT As Date, _
                             ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                             ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                             ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer

        LogClass.OutDebugLog("施設_産休代替等臨時職員等雇用費_保育士・栄養士001 開始", "")

        Dim strDate As String = ""

        strDate = get適用年月(iKijunDT)


        '********************************************************************
        '上限月1人当たり単価
        '********************************************************************
        Dim lon上限月1人当たり単価 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))


        '********************************************************************
        '算定率
        '********************************************************************
        Dim dbl算定率 As Double
        ' A blank rate becomes 0, which makes the add-on 0; any other text must be numeric or CDbl
        ' throws.
        If p_eoFNB市助成_情報.get画面入力値２.ToString.Trim = "" Then
            dbl算定率 = 0
        Else
            dbl算定率 = CDbl(p_eoFNB市助成_情報.get画面入力値２.ToString.Trim)
        End If


        '********************************************************************
        ' 事業者用事業マスタ情報の取得
        '（摘要欄に情報がセットされていた事業者から提出された連携情報）
        '********************************************************************
        Dim eoFzCo As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        '単価取得
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                                                 "250", _
                                                 p_eoFNB市助成_情報.get年度(), _
                                                 p_eoFNB市助成_情報.get改正区分(), _
                                                 p_eoFNB市助成_情報.get公定価格算定種別(), _
                                                 p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                                                 strDate, eoFzCo)

        If iRtn = -1 Then
            LogClass.OutDebugLog("施設_産休代替等臨時職員等雇用費_保育士・栄養士001 終了/ " & iRtn, "")

            Return iRtn
        End If

        Dim int単価 As Long = Long.Parse(Val(eoFzCo.get項目０１.ToString.Trim))

        ' The master price is used only when strictly below the cap: a price of 100000 with cap
        ' 150000 and rate 0.5 gives 50000.
        If int単価 < lon上限月1人当たり単価 Then
            'マスタの単価よりも填入されている単価の方が大きければマスタの単価を使用
            p_eoFNB市助成_情報.set加算額(CLng(int単価 * dbl算定率))
            p_eoFNB市助成_情報.set結果単価(int単価)
        Else
            '1円単位未満を切り捨てる
            If int単価 > lon上限月1人当たり単価 Then
                lon上限月1人当たり単価 = CLng(Module1.ToRoundDown(CDbl(lon上限月1人当たり単価), -1)).ToString
            End If
            ' CLng rounds halves to even, so a cap of 100001 at rate 0.5 gives 50000.5, stored as
            ' 50000.
            p_eoFNB市助成_情報.set加算額(CLng(lon上限月1人当たり単価 * dbl算定率))
            p_eoFNB市助成_情報.set結果単価(lon上限月1人当たり単価)

        End If

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        ' 単価（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果処遇改善等単価(int単価)
        ' This copies whichever price the branch above stored, so it must stay after that branch.
        p_eoFNB市助成_情報.set根拠内容０５(p_eoFNB市助成_情報.get結果単価)
        ' 数量（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果数量(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値２.ToString.Trim)))

        LogClass.OutDebugLog("施設_産休代替等臨時職員等雇用費_保育士・栄養士001 終了/ " & iRtn, "")

        Return iRtn

    End Function


End Module
