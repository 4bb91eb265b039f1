' Sets a dental-checkup add-on to a single master unit price picked by a fee band, with the
' quantity always recorded as 1. The band comes from the facility's first calculation parameter,
' except for pricing kinds 06, 07, 09 and 10, which pass an empty band. Band "0" skips the master
' lookup and leaves the price at 0. Results go into the caller's subsidy record, and a -1 from the
' lookup returns before any field is set.
Imports 請求ソフト.単価取得ロジック.eo

Module no871_施設_歯科検診事業費

    ''' <summary>
    ''' 施設_歯科検診事業費001
    ''' </summary>
    ''' <param name="iKijunDT">処理年月日</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定価格（施設）情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>処理結果 = 0:正常, other:異常</returns>
    Public Function 施設_歯科検診事業費001(ByVal iKijunDT As Date, _
                             ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                             ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                             ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer

        Dim iRtn As Integer = 0

        LogClass.OutDebugLog("施設_歯科検診事業費001 開始", "")

        Dim strDate As String = ""

        strDate = get適用年月(iKijunDT)

        '********************************************************************
        ' 計算用パラメータ１の取得
        '********************************************************************
        Dim str計算用パラメータ１ As String = ""
        ' When the Select below runs, this trimmed text must be numeric; blank or non-numeric text
        ' makes CInt throw.
        str計算用パラメータ１ = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim

        '********************************************************************
        ' 事業者用事業マスタ情報の取得
        '（摘要欄に情報がセットされていた事業者から提出された連携情報）
        '********************************************************************
        Dim str料金区分 As String = ""
        ' VB's Or evaluates every comparison, so the kind getter is called four times; any other
        ' kind goes on to the parameter bands.
        If p_eoFNB市助成_情報.get公定価格算定種別() = "06" Or
            p_eoFNB市助成_情報.get公定価格算定種別() = "07" Or
            p_eoFNB市助成_情報.get公定価格算定種別() = "09" Or
            p_eoFNB市助成_情報.get公定価格算定種別() = "10" Then
            str料金区分 = ""
        Else
            ' A value falls into the first band whose upper bound it does not exceed: 75 gives
            ' "90", 210 gives "210", 211 gives "9999999999", and negative values land in "60".
            Select Case CInt(str計算用パラメータ１)
                Case 0
                    str料金区分 = "0"
                Case Is <= 60
                    str料金区分 = "60"
                Case Is <= 90
                    str料金区分 = "90"
                Case Is <= 120
                    str料金区分 = "120"
                Case Is <= 150
                    str料金区分 = "150"
                Case Is <= 180
                    str料金区分 = "180"
                Case Is <= 210
                    str料金区分 = "210"
                Case Else
                    str料金区分 = "9999999999"
            End Select

        End If

        Dim lon単価 As Long = 0
        ' The empty band set for the four kinds is not "0", so those kinds still look up a price,
        ' passing an empty band argument.
        If str料金区分 <> "0" Then
            Dim eoFzCo As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

            '単価取得
            iRtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                                                     "250", _
                                                     p_eoFNB市助成_情報.get年度(), _
                                                     p_eoFNB市助成_情報.get改正区分(), _
                                                     p_eoFNB市助成_情報.get公定価格算定種別(), _
                                                     p_eoFNB市助成_情報.get保育所変数種別(), _
                                                     str料金区分, , , , , , , , _
                                                     strDate, eoFzCo)

            If iRtn = -1 Then
                LogClass.OutDebugLog("施設_歯科検診事業費001 終了/ " & iRtn, "")

                Return iRtn
            End If

            lon単価 = Long.Parse(Val(eoFzCo.get項目０１.ToString.Trim))
        End If

        ' 算定額にセット。
        p_eoFNB市助成_情報.set加算額(CLng(lon単価))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        ' 単価（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果単価(CLng(lon単価))
        ' 数量（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果数量(1)

        LogClass.OutDebugLog("施設_歯科検診事業費001 終了/ " & iRtn, "")

        Return iRtn

    End Function

End Module
