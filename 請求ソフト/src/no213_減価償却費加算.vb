' Computes the depreciation addition from a single item "213" unit-price lookup. It chooses the
' facility or branch unit according to calculation parameter 2 and stores that unit unchanged as
' the addition, the total and the final amount, with no rate scaling or rounding. The function
' returns -1 when no row is found.
Option Explicit On

Imports 請求ソフト.単価取得ロジック.eo

Module no213_減価償却費加算

    ''' <summary>
    ''' 減価償却費加算001
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 減価償却費加算001(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer
        LogClass.OutDebugLog("減価償却費加算001 開始", "")

        ' 年度の取得
        Dim sNendo As String = "" '対象年月
        sNendo = get適用年月(iKijunDT)
        Dim Teiin_Kbn As String = p_eoFNB公定施設情報.get定員区分()
        '一括調理有無　設定がある(<>"")場合は本分園定員区分をセットする
        If p_eoFNB公定施設情報.get一括調理有無().ToString.Trim <> "" Then
            Teiin_Kbn = p_eoFNB公定施設情報.get本分園定員区分().ToString.Trim

        End If
        ' Calculation parameter 1 is passed as an extra lookup key and is also recorded as basis
        ' 04, so the chosen region class stays visible.
        Dim Chikyu_kbn As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim
        Dim serchKBN As String = p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim '検索区分（施設：1、分園：2）

        Dim eoFZ_jigyoyoken_joho_ As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "213", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), Teiin_Kbn, Chikyu_kbn, _
                                  , , , , , , sNendo, eoFZ_jigyoyoken_joho_)
        If ichiji_ = -1 Then
            LogClass.OutDebugLog("減価償却費加算001 終了/ -1", "")
            Return -1
        End If

        '　加算額(検索区分によって基本単価を求める)
        Dim Keisan_Gaku As Long = 0
        ' Only "2" selects the branch unit in item 02; "1", blank or any other value falls back to
        ' the facility unit in item 01.
        If serchKBN = "2" Then
            ' 加算額に分園単価をセット
            Keisan_Gaku = Long.Parse(Val(eoFZ_jigyoyoken_joho_.get項目０２.ToString.Trim))    ' 分園単価

        Else
            ' 加算額に施設単価をセット
            Keisan_Gaku = Long.Parse(Val(eoFZ_jigyoyoken_joho_.get項目０１.ToString.Trim))    ' 施設単価
        End If
        p_eoFNB公定加算１情報.set加算額(Keisan_Gaku)                               ' 加算額
        p_eoFNB公定加算１情報.set加算額計(Keisan_Gaku)                      ' 加算額計
        p_eoFNB公定加算１情報.set最終加算額(Keisan_Gaku)                            ' 最終加算額

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１ 
        p_eoFNB公定加算１情報.set根拠内容名称０４("減価償却費加算地域区分")       ' 根拠内容名称０４

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(Keisan_Gaku))    ' 根拠内容０１

        p_eoFNB公定加算１情報.set根拠内容０４(Chikyu_kbn) ' 根拠内容０４：地域区分に選択された数値を格納(検索区分：1-Ⅰ、2-Ⅱ、3-Ⅲ)

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別)) ' 予備０５

        LogClass.OutDebugLog("減価償却費加算001 終了/ 0", "")
        Return 0

    End Function

End Module
