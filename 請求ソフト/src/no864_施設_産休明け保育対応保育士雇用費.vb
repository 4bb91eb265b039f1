' Computes one subsidy add-on as a master unit price multiplied by a quantity typed on screen, and
' writes the amount, its name and the basis figures back into the caller's subsidy record. The
' processing date becomes an application month, which drives the lookup that fills an
' EOFZJigyoYokenJohou. Only a -1 result from that lookup ends the run before any field is written.
Imports 請求ソフト.単価取得ロジック.eo

Module no864_施設_産休明け保育対応保育士雇用費

    ''' <summary>
    ''' 産休明け保育対応保育士雇用費１
    ''' </summary>
    ''' <param name="iKijunDT">処理年月日</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定価格（施設）情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>処理結果 = 0:正常, other:異常</returns>
    Public Function 施設_産休明け保育対応保育士雇用費001(ByVal iKijunDT As Date, _
                             ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                             ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                             ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer

        LogClass.OutDebugLog("施設_産休明け保育対応保育士雇用費001 開始", "")

        Dim strDate As String = ""

        strDate = get適用年月(iKijunDT)


        '********************************************************************
        '数量
        '********************************************************************
        Dim dbl数量 As Decimal = Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))

        '********************************************************************
        ' 事業者用事業マスタ情報の取得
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

        ' Only -1 ends early; any other result code falls through, the record is filled, and that
        ' code is returned at the end.
        If iRtn = -1 Then
            LogClass.OutDebugLog("施設_産休明け保育対応保育士雇用費001 終了/ " & iRtn, "")

            Return iRtn
        End If

        Dim int単価 As Long = Long.Parse(Val(eoFzCo.get項目０１.ToString.Trim))


        ' 算定額にセット。
        p_eoFNB市助成_情報.set加算額(CLng(int単価 * dbl数量))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        ' 単価（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果単価(int単価)
        ' 数量（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果数量(dbl数量)

        LogClass.OutDebugLog("施設_産休明け保育対応保育士雇用費001 終了/ " & iRtn, "")

        Return iRtn

    End Function

End Module
