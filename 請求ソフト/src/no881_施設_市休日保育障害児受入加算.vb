' Computes a holiday-care add-on for accepted children as a master unit price times a head count
' entered on screen, both whole numbers, and stores the amount, its name and the basis price and
' count in the caller's subsidy record. The application month derived from the processing date
' drives the master lookup, and a -1 result returns before any field is written.
Imports 請求ソフト.単価取得ロジック.eo

Module no881_施設_市休日保育障害児受入加算

    ''' <summary>
    ''' 施設_市休日保育障害児受入加算001
    ''' </summary>
    ''' <param name="iKijunDT">処理年月日</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定価格（施設）情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>処理結果 = 0:正常, other:異常</returns>
    Public Function 施設_市休日保育障害児受入加算001(ByVal iKijunDT As Date, _
                             ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                             ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                             ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer

        LogClass.OutDebugLog("施設_市休日保育障害児受入加算001 開始", "")

        Dim strDate As String = ""

        strDate = get適用年月(iKijunDT)


        '********************************************************************
        '人数
        '********************************************************************
        Dim dbl人数 As Long = Long.Parse(Val(p_eoFNB市助成_情報.get画面入力値１.ToString.Trim))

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

        ' Only -1 stops here; any other code is carried through and returned once the record is
        ' filled.
        If iRtn = -1 Then
            LogClass.OutDebugLog("施設_市休日保育障害児受入加算001 終了/ " & iRtn, "")

            Return iRtn
        End If

        ' Val ignores surrounding and embedded spaces, so the untrimmed text still yields the
        ' price.
        Dim int単価 As Long = Long.Parse(Val(eoFzCo.get項目０１))


        ' Both factors are Long, so the product is exact: 3000 yen for 2 children gives 6000.
        p_eoFNB市助成_情報.set加算額(CLng(int単価 * dbl人数))

        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))

        ' 単価（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果単価(int単価)
        ' 数量（根拠表示）にセット。
        p_eoFNB市助成_情報.set結果数量(dbl人数)

        LogClass.OutDebugLog("施設_市休日保育障害児受入加算001 終了/ " & iRtn, "")

        Return iRtn

    End Function

End Module
