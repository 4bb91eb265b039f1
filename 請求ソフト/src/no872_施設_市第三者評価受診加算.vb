' Computes the city third-party evaluation add-on. The facility's evaluation cost from calculation
' parameter 2 is reduced by 150000 and capped by item 01 of the looked-up row, which serves as the
' upper limit.
Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.単価取得ロジック

Module no872_施設_市第三者評価受診加算
    Public Function 施設_市第三者評価受診加算001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_市第三者評価受診加算001
        '   機能   : 施設_市第三者評価受診加算の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_市第三者評価受診加算001 開始", "")

        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 結果値 As Integer
        Dim 事業者上限項目０１ As Long
        Dim 施設値 As Long
        Dim 結果加算額 As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        施設値 = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ２().ToString.Trim()))

        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou
        結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                          "250", _
                           p_eoFNB市助成_情報.get年度(), _
                           p_eoFNB市助成_情報.get改正区分(), _
                           p_eoFNB市助成_情報.get公定価格算定種別(), _
                           p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , , , _
                           適用年月, eo事業者区分)

        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_市第三者評価受診加算001 終了/ " & 結果値, "")
            施設_市第三者評価受診加算001 = 結果値
            Exit Function
        End If

        事業者上限項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        ' With a cap of 30000: a cost of 200000 leaves 50000, which is capped to 30000; a cost of
        ' 170000 leaves 20000, which is kept; a cost of 150000 or less gives 0.
        If (施設値 - 150000) >= 事業者上限項目０１ Then
            結果加算額 = 事業者上限項目０１
        ElseIf 施設値 > 150000 Then
            結果加算額 = 施設値 - 150000
        Else
            結果加算額 = 0
        End If

        p_eoFNB市助成_情報.set加算額(結果加算額)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        ' The unit price is stored as 0. The cap goes into the treatment-improvement price field,
        ' the cost into the quantity and the result into basis field 05.
        p_eoFNB市助成_情報.set結果単価(0)
        p_eoFNB市助成_情報.set結果処遇改善等単価(事業者上限項目０１)
        p_eoFNB市助成_情報.set結果数量(施設値)
        p_eoFNB市助成_情報.set根拠内容０５(結果加算額)
        LogClass.OutDebugLog("施設_市第三者評価受診加算001 終了/ " & 結果値, "")
        施設_市第三者評価受診加算001 = 結果値
        Exit Function


    End Function
End Module
