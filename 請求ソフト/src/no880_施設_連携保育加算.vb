''' <summary>
''' Computes a collaborative childcare addition for a facility through one unit-price lookup with no
''' extra keys. The lookup's item 01 becomes both the amount and the unit price in the ByRef subsidy
''' entity, with a quantity of 1. A lookup result of -1 returns at once without touching the entity.
''' </summary>
Module no880_施設_連携保育加算

    ''' <summary>
    ''' [****]【施設_連携保育加算】に対する加算減算額を取得する
    ''' </summary>
    Public Function 施設_連携保育加算001(ByVal iKijunDT As Date,
                                    ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                    ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                    ByRef p_eoFNB市助成_情報 As 単価取得ロジック.eo.ShiJoseiJoho) As Integer

        Const ThisMethod As String = "施設_連携保育加算001"
        LogClass.OutDebugLog(ThisMethod & " 開始", "")

        '単価取得用基準日時 YYYYMM
        Dim iKijunNengetsu As String = ""
        iKijunNengetsu = get適用年月(iKijunDT)

        '****** 処理概要（1）単価（公定価格情報）を取得する ******
        'Ⅰ．単価取得に使用するキー情報を設定する。

        'Ⅱ．事業→勘定科目→区分→時点の順に上位情報を単価を取得する。
        Dim eo事業条件情報 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou()

        ' No facility-specific key is passed: only the business code, fiscal year, revision,
        ' calculation type, nursery variable type and applied month go to the lookup.
        Dim iRtn As Integer = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, iKijunNengetsu, eo事業条件情報)
        If iRtn = -1 Then
            'エラーが発生して終了した場合
            LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
            施設_連携保育加算001 = iRtn
            Exit Function
        End If
        ' 金額
        Dim keigen As Long = Long.Parse(Val(eo事業条件情報.get項目０１().ToString.Trim))

        'Ⅲ．市助成事業情報を保持するエンティティに結果を設定する。
        p_eoFNB市助成_情報.set加算額(keigen)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(CStr(keigen))
        ' The quantity is fixed at 1 because the amount is not scaled by any count or screen
        ' input.
        p_eoFNB市助成_情報.set結果数量(1)

        LogClass.OutDebugLog(ThisMethod & " 終了/ " & iRtn, "")
        施設_連携保育加算001 = iRtn
    End Function
End Module
